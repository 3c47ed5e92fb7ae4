''' <summary>
''' Counts down on a WinForms timer: Tick is raised each second with Seconds left, and TimesOut
''' when Seconds reaches zero, after which the count stops.
''' </summary>
Public Class CountDown

    Public Event Tick As EventHandler
    Public Event TimesOut As EventHandler

    Private WithEvents moTimer As New Timer With {.Interval = 1000}
    Private miSeconds As Integer

    ''' <summary>Counts viMinutes minutes and viSeconds seconds.</summary>
    Public Sub New(ByVal viSeconds As Integer, ByVal viMinutes As Integer)
        miSeconds = viMinutes * 60 + viSeconds
    End Sub

    ''' <summary>Seconds left.</summary>
    Public ReadOnly Property Seconds As Integer
        Get
            Return miSeconds
        End Get
    End Property

    Public Sub Start()
        moTimer.Start()
    End Sub

    Private Sub moTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles moTimer.Tick
        miSeconds -= 1
        RaiseEvent Tick(Me, EventArgs.Empty)
        If miSeconds <= 0 Then
            moTimer.Stop()
            RaiseEvent TimesOut(Me, EventArgs.Empty)
        End If
    End Sub

End Class

''' <summary>
''' The program's own status bar (it stands in front of WinForms' StatusBar in this project):
''' AddStatusBarToForm docks a WinForms status bar at the foot of a form, Status shows text in it.
''' </summary>
Public Class StatusBar

    Private moBar As System.Windows.Forms.StatusBar

    ''' <summary>
    ''' Docks a status bar on voForm, in voFont (Nothing keeps the form's font), with a sizing grip
    ''' when vbSizingGrip is True.
    ''' </summary>
    Public Sub AddStatusBarToForm(ByVal voForm As Form, ByVal voFont As Font, ByVal vbSizingGrip As Boolean)
        moBar = New System.Windows.Forms.StatusBar With {.Dock = DockStyle.Bottom, .SizingGrip = vbSizingGrip}
        If voFont IsNot Nothing Then moBar.Font = voFont
        voForm.Controls.Add(moBar)
    End Sub

    ''' <summary>
    ''' Shows vsText, after the text already shown when vbAppend is True; beeps when vbBeep is True.
    ''' </summary>
    Public Sub Status(ByVal vsText As String, ByVal vbAppend As Boolean, ByVal vbBeep As Boolean)
        moBar.Text = If(vbAppend, moBar.Text & vsText, vsText)
        If vbBeep Then Beep()
    End Sub

End Class

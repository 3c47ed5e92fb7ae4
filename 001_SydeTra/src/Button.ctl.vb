' Wraps one inner WinForms button, cmdButton, in a COM-visible UserControl so VB6-style hosts can
' use it as an ActiveX control. Its properties convert between COM-friendly types and the inner
' button's WinForms values, mostly through ActiveXControlHelpers. COM-friendly here means Integer
' OLE colours, stdole pictures and fonts, and small integer enums. Clicks on either the inner
' button or the control surface come back out as parameterless Click and DblClick events. WndProc,
' the LostFocus handler and ValidationHandler rebuild the Enter, Leave and Validating/Validated
' sequence from raw window messages and child focus changes.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Security.Permissions

<ComClass(Button.ClassId, Button.InterfaceId, Button.EventsId)> _
Partial Public Class Button
    Inherits System.Windows.Forms.UserControl

#Region "Windows Form Designer generated code"

#End Region

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Me.OnCreateControl()
    End Sub

    ''' <summary>
    ''' Fixed COM identities passed to ComClass for the class, its default interface and its event
    ''' interface; changing any of them gives COM clients a different type.
    ''' </summary>
    Public Const ClassId As String = "a37d7127-4536-40ee-8446-26a022f438b0"
    Public Const InterfaceId As String = "9a1a26de-a854-4af6-a306-59f3d307fd3c"
    Public Const EventsId As String = "ea15c842-401b-46d7-9575-e15f2e1cb7ca"

#Region "ComRegisterFunction"
    ' *WARNING: EXISTING COM/VB6 CODE COMPATIBILITY*
    '  The following methods are registered as the COM Register and 
    '  UnRegister functions for this interop control. They have been designed to 
    '  mimic the Register and Unregister behavior of on older (VB6) style 
    '  UserControl and were NOT created to be used within a .NET application.
    <ComRegisterFunction(), EditorBrowsable(EditorBrowsableState.Never)> _
    Private Shared Sub Register(ByVal t As Type)
        ' Registration tools call these through the ComRegisterFunction and ComUnregisterFunction
        ' attributes, and both simply hand the registered Type to ComRegistration.
        ComRegistration.RegisterControl(t)
    End Sub

    <ComUnregisterFunction(), EditorBrowsable(EditorBrowsableState.Never)> _
    Private Shared Sub Unregister(ByVal t As Type)
        ComRegistration.UnregisterControl(t)
    End Sub

#End Region

    ''' <summary>
    ''' Shadows the inherited Click with a parameterless event, so COM clients get a VB6-style Click
    ''' with no sender or EventArgs.
    ''' </summary>
    Public Shadows Event Click()
    Public Event DblClick()

    ''' <summary>
    ''' Handles both the control's own Click and the inner button's Click, so a click on either
    ''' surface raises the same COM Click.
    ''' </summary>
    Private Sub InteropUserControl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click, cmdButton.Click

        RaiseEvent Click()

    End Sub
    Private Sub InteropUserControl_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick, cmdButton.DoubleClick

        RaiseEvent DblClick()

    End Sub

    Public Property Caption() As String
        Get
            Return cmdButton.Text
        End Get
        Set(ByVal value As String)
            cmdButton.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Only DialogResult.OK reads as True, so a button given Cancel or Yes in the designer reports
    ''' False. Setting False resets the result to None.
    ''' </summary>
    Public Property DefaultButton() As Boolean
        Get
            If cmdButton.DialogResult = DialogResult.OK Then
                Return True
            End If
            Return False
        End Get
        Set(ByVal value As Boolean)
            If value Then
                cmdButton.DialogResult = DialogResult.OK
            Else
                cmdButton.DialogResult = DialogResult.None
            End If
        End Set
    End Property

    ''' <summary>
    ''' Only FlatStyle.Flat reads back as Flat; Popup, System and Standard all read as Fixed3D.
    ''' Writing anything but Flat, including an out-of-range integer from COM, selects Standard.
    ''' </summary>
    Public Property Appearance() As LIST_APPEARANCE
        Get
            If cmdButton.FlatStyle = FlatStyle.Flat Then
                Return LIST_APPEARANCE.Flat
            End If
            Return LIST_APPEARANCE.Fixed3D
        End Get
        Set(ByVal value As LIST_APPEARANCE)
            If value = LIST_APPEARANCE.Flat Then
                cmdButton.FlatStyle = FlatStyle.Flat
            Else
                cmdButton.FlatStyle = FlatStyle.Standard
            End If
        End Set
    End Property

    <CLSCompliant(False)> _
    Public Property Picture() As stdole.IPicture
        Get
            If cmdButton.Image IsNot Nothing Then
                Return ActiveXControlHelpers.GetIPictureFromPicture(cmdButton.Image)
            End If
            Return Nothing
        End Get
        Set(ByVal value As stdole.IPicture)
            If value IsNot Nothing Then
                cmdButton.Image = ActiveXControlHelpers.GetPictureFromIPicture(value)
            Else
                cmdButton.Image = Nothing
            End If
        End Set
    End Property

    ''' <summary>
    ''' The getter converts a new point-sized copy built from the control's name, size and style,
    ''' not MyBase.Font itself. The setter changes the UserControl's Font, which cmdButton follows
    ''' only while its own Font is unset.
    ''' </summary>
    <CLSCompliant(False)> _
    Public Shadows Property Font() As stdole.IFontDisp
        Get
            Return ActiveXControlHelpers.GetIFontDispFromFont(New System.Drawing.Font(MyBase.Font.Name, MyBase.Font.Size, MyBase.Font.Style, System.Drawing.GraphicsUnit.Point, CByte(0)))
        End Get
        Set(ByVal value As stdole.IFontDisp)
            MyBase.Font = ActiveXControlHelpers.GetFontFromIFontDisp(value)
        End Set
    End Property

    Public Shadows Property Visible() As Boolean
        Get
            Return MyBase.Visible
        End Get
        Set(ByVal value As Boolean)
            MyBase.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' Assigning True runs the inner button's click path through InvokeOnClick, which reaches
    ''' InteropUserControl_Click and raises the COM Click; assigning False does nothing.
    ''' </summary>
    Public WriteOnly Property Value() As Boolean
        Set(ByVal value As Boolean)
            If value Then
                Me.InvokeOnClick(cmdButton, EventArgs.Empty)
            End If
        End Set
    End Property

    Public Shadows Property Enabled() As Boolean
        Get
            Return MyBase.Enabled
        End Get
        Set(ByVal value As Boolean)
            MyBase.Enabled = value
        End Set
    End Property

    ''' <summary>
    ''' Works on the inner button's colour, not the UserControl's, exchanged with COM as an Integer
    ''' OLE colour.
    ''' </summary>
    Public Shadows Property BackColor() As Integer
        Get
            Return ActiveXControlHelpers.GetOleColorFromColor(cmdButton.BackColor)
        End Get
        Set(ByVal value As Integer)
            cmdButton.BackColor = ActiveXControlHelpers.GetColorFromOleColor(value)
        End Set
    End Property

    ''' <summary>
    ''' For No or Inherit the getter falls off the end and returns the Boolean default, False.
    ''' </summary>
    Public Property Right2Left() As Boolean
        Get
            If cmdButton.RightToLeft = System.Windows.Forms.RightToLeft.Yes Then
                Return True
            End If
        End Get
        Set(ByVal value As Boolean)
            If value Then
                cmdButton.RightToLeft = System.Windows.Forms.RightToLeft.Yes
            Else
                cmdButton.RightToLeft = System.Windows.Forms.RightToLeft.No
            End If
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds the font with a single style, so an italic font set to True becomes bold only, and
    ''' False gives Regular. After this runs, cmdButton.Font no longer follows the Font property.
    ''' </summary>
    Public Property FontBold() As Boolean
        Get
            Return cmdButton.Font.Bold
        End Get
        Set(ByVal value As Boolean)
            If value Then
                cmdButton.Font = New System.Drawing.Font(cmdButton.Font, System.Drawing.FontStyle.Bold)
            Else
                cmdButton.Font = New System.Drawing.Font(cmdButton.Font, System.Drawing.FontStyle.Regular)
            End If
        End Set
    End Property

    Public Overrides Sub Refresh()
        MyBase.Refresh()
    End Sub

    Private Sub UserControl_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        ActiveXControlHelpers.HandleFocus(Me)
    End Sub

    <SecurityPermission(SecurityAction.LinkDemand, Flags:=SecurityPermissionFlag.UnmanagedCode)> _
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        Const WM_SETFOCUS As Integer = &H7
        Const WM_PARENTNOTIFY As Integer = &H210
        Const WM_DESTROY As Integer = &H2
        Const WM_LBUTTONDOWN As Integer = &H201
        Const WM_RBUTTONDOWN As Integer = &H204

        ' WM_SETFOCUS raises Enter directly. A left or right button press on a child raises Enter
        ' only when focus is not already inside, so clicking between children does not repeat it.
        ' Every message still reaches MyBase.WndProc.
        If m.Msg = WM_SETFOCUS Then
            Me.OnEnter(New System.EventArgs())
        ElseIf m.Msg = WM_PARENTNOTIFY AndAlso (m.WParam.ToInt32() = WM_LBUTTONDOWN OrElse m.WParam.ToInt32() = WM_RBUTTONDOWN) Then
            If Not Me.ContainsFocus Then
                Me.OnEnter(New System.EventArgs())
            End If
        ElseIf m.Msg = WM_DESTROY AndAlso Not Me.IsDisposed AndAlso Not Me.Disposing Then
            ' The IsDisposed and Disposing checks stop this branch from running again when Dispose
            ' destroys the handle itself.
            Me.Dispose()
            GC.Collect()
        End If

        MyBase.WndProc(m)
    End Sub

    ''' <summary>
    ''' Each child added gets ValidationHandler through WireUpHandlers; which child events it hooks
    ''' is decided by that helper.
    ''' </summary>
    Private Sub InteropUserControl_ControlAdded(ByVal sender As Object, ByVal e As ControlEventArgs) Handles Me.ControlAdded
        ActiveXControlHelpers.WireUpHandlers(e.Control, AddressOf ValidationHandler)
    End Sub

    ''' <summary>
    ''' Acts only once focus has left the whole control, not when it moves between children. It
    ''' raises Leave, then Validating if CausesValidation is set. A cancel refocuses the active
    ''' child; otherwise, or with no active child, Validated gets the original arguments.
    ''' </summary>
    Friend Sub ValidationHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.ContainsFocus Then Return

        Me.OnLeave(e)

        If Me.CausesValidation Then
            Dim validationArgs As New CancelEventArgs()
            Me.OnValidating(validationArgs)

            If validationArgs.Cancel AndAlso Me.ActiveControl IsNot Nothing Then
                Me.ActiveControl.Focus()
            Else
                Me.OnValidated(e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' These integers are what COM callers pass and store: Flat is 0, Fixed3D is 1.
    ''' </summary>
    Public Enum LIST_APPEARANCE As Integer
        Flat = 0
        Fixed3D = 1
    End Enum

End Class

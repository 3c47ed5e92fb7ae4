' Wraps a Windows Forms user control so it can be hosted as a COM/ActiveX control. Fixed GUIDs
' give it a COM identity, and register/unregister hooks add the control's extra COM registration.
' Events and properties are re-exposed in COM-friendly form, with colors converted to OLE integers
' through ActiveXControlHelpers. WndProc raises Enter from window messages the container would
' otherwise swallow. Every child control added is wired to ValidationHandler, which raises Leave,
' Validating and Validated once focus leaves the whole control.
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Security.Permissions
<Global.System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1726")> _
<ComClass(MenuSearchManual.ClassId, MenuSearchManual.InterfaceId, MenuSearchManual.EventsId)> _
Partial Public Class MenuSearchManual
#Region "COM GUIDs"
    ' These  GUIDs provide the COM identity for this class 
    ' and its COM interfaces. If you change them, existing 
    ' clients will no longer be able to access the class.
    Public Const ClassId As String = "b8390e0c-e8e6-4d9f-8c9a-3245e50e3d0d"
    Public Const InterfaceId As String = "76b8579c-c893-4a96-8c72-43a257bcc3cb"
    Public Const EventsId As String = "33a6fd10-c88d-452a-9a03-cf18fca0ed51"
#End Region

#Region "COM Registration"
    ' These routines perform the additional COM registration needed by 
    ' the control 

    <ComRegisterFunction()> _
    <EditorBrowsable(EditorBrowsableState.Never)> _
    Private Shared Sub Register(ByVal t As Type)
        ' Runs when the assembly is registered for COM, receiving this class's Type; the
        ' control-specific registration work is delegated to ComRegistration.
        ComRegistration.RegisterControl(t)
    End Sub

    <ComUnregisterFunction()> _
    <EditorBrowsable(EditorBrowsableState.Never)> _
    Private Shared Sub Unregister(ByVal t As Type)
        ' Counterpart of Register, run when the assembly is unregistered for COM.
        ComRegistration.UnregisterControl(t)
    End Sub

#End Region

#Region "COM-visible Control Implementation"

    ''' <summary>
    ''' Shadows hides the base Click so COM clients see a parameterless Click; it fires both for
    ''' clicks on the control and for item clicks on mnuSearchManual.
    ''' </summary>
    Public Shadows Event Click()
    Public Event DblClick()

    Private Sub InteropUserControl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click, mnuSearchManual.ItemClicked
        RaiseEvent Click()
    End Sub

    Private Sub InteropUserControl_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        RaiseEvent DblClick()
    End Sub

    ''' <summary>
    ''' Re-declared on this class only to forward to the base property, so it appears among this
    ''' class's own public members.
    ''' </summary>
    Public Shadows Property Visible() As Boolean
        Get
            Return MyBase.Visible
        End Get
        Set(ByVal value As Boolean)
            MyBase.Visible = value
        End Set
    End Property

    Property Checked() As Boolean
        Get
            Return mnuFileClose.Checked
        End Get
        Set(ByVal value As Boolean)
            mnuFileClose.Checked = value
        End Set
    End Property

    Shadows Property Enabled() As Boolean
        Get
            Return MyBase.Enabled
        End Get
        Set(ByVal value As Boolean)
            MyBase.Enabled = value
        End Set
    End Property

    ''' <summary>
    ''' COM clients pass colors as OLE color integers, so each get and set converts between that
    ''' form and System.Drawing.Color.
    ''' </summary>
    Property ForegroundColor() As Integer
        Get
            Return ActiveXControlHelpers.GetOleColorFromColor(MyBase.ForeColor)
        End Get
        Set(ByVal Value As Integer)
            MyBase.ForeColor = ActiveXControlHelpers.GetColorFromOleColor(Value)
        End Set
    End Property

    Property BackgroundColor() As Integer
        Get
            Return ActiveXControlHelpers.GetOleColorFromColor(MyBase.BackColor)
        End Get
        Set(ByVal Value As Integer)
            MyBase.BackColor = ActiveXControlHelpers.GetColorFromOleColor(Value)
        End Set
    End Property

    ''' <summary>
    ''' The getter always returns Nothing and the setter always clears the base image, so no
    ''' background image can be set; a non-null value also shows a message.
    ''' </summary>
    Public Overrides Property BackgroundImage() As System.Drawing.Image
        Get
            Return Nothing
        End Get
        Set(ByVal value As System.Drawing.Image)
            If Not value Is Nothing Then
                MsgBox("Setting the background image of an Interop UserControl is not supported, please use a PictureBox instead.", MsgBoxStyle.Information)
            End If
            MyBase.BackgroundImage = Nothing
        End Set
    End Property

    Public Overrides Sub Refresh()
        MyBase.Refresh()
    End Sub
#End Region

#Region "focus events for proper validation"

    Private Sub UserControl_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        ActiveXControlHelpers.HandleFocus(Me)
    End Sub

#End Region

#Region "Constructor"

    ''' <summary>
    ''' OnCreateControl is called explicitly after InitializeComponent so creation-time logic runs
    ''' during construction.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        OnCreateControl()
    End Sub

#End Region

#Region "WndProc handling to update focus state in OCX container"

    <SecurityPermission(SecurityAction.LinkDemand, Flags:=SecurityPermissionFlag.UnmanagedCode)> _
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

        ' Several issues to address.
        ' Control receives WM_SETFOCUS when tabbing in from form compartment, and we need to raise its Enter event.
        ' Additionally, a mouse button pressed on a child control is reported through WM_PARENTNOTIFY.
        ' Finally, handle the fact that certain scenarios can cause OCX Dispose not to be called properly

        Const WM_SETFOCUS As Int32 = &H7
        Const WM_PARENTNOTIFY As Int32 = &H210
        Const WM_LBUTTONDOWN As Int32 = &H201
        Const WM_RBUTTONDOWN As Int32 = &H204
        Const WM_DESTROY As Int32 = &H2

        ' Tabbing in sends WM_SETFOCUS, which raises Enter directly. A left or right button press
        ' on a child arrives as WM_PARENTNOTIFY and raises Enter only if focus was not already
        ' inside the control, so a click on a second child does not raise Enter twice.
        Select Case (m.Msg)
            Case WM_SETFOCUS
                OnEnter(New System.EventArgs)
            Case WM_PARENTNOTIFY
                If m.WParam.ToInt32 = WM_LBUTTONDOWN OrElse m.WParam.ToInt32 = WM_RBUTTONDOWN Then
                    If ContainsFocus Then
                        Exit Select
                    End If
                    OnEnter(New System.EventArgs)
                End If
            Case WM_DESTROY
                ' The IsDisposed and Disposing checks stop a second Dispose when WM_DESTROY
                ' arrives after, or during, normal disposal.
                If Not IsDisposed AndAlso Not Disposing Then
                    Dispose()
                    GC.Collect()
                End If
        End Select

        ' Every message, handled or not, still reaches the base WndProc, so default processing is
        ' kept.
        MyBase.WndProc(m)
    End Sub

#End Region

#Region "Validation Handling"

    ''' <summary>
    ''' Each child added at any time gets its handlers wired to ValidationHandler.
    ''' </summary>
    Private Sub InteropUserControl_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        ActiveXControlHelpers.WireUpHandlers(e.Control, AddressOf ValidationHandler)
    End Sub

    Friend Sub ValidationHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Focus moving between children stays inside the control, so no Leave or validation is
        ' raised.
        If ContainsFocus Then
            Return
        End If

        OnLeave(e)

        ' With CausesValidation off, only Leave is raised. Otherwise, a cancelled Validating
        ' returns focus to the active child, while an uncancelled one raises Validated.
        If CausesValidation Then
            Dim args = New System.ComponentModel.CancelEventArgs()
            OnValidating(args)
            If args.Cancel AndAlso Not ActiveControl Is Nothing Then
                'Validation failed - shift focus back to child control
                ActiveControl.Focus()
            Else
                OnValidated(e)
            End If
        End If

    End Sub
#End Region

End Class

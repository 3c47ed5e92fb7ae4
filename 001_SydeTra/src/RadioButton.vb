Option Explicit On
Imports System.Runtime.InteropServices
Imports System.ComponentModel


<ComClass(RadioButton.ClassId, RadioButton.InterfaceId, RadioButton.EventsId)> _
Partial Public Class RadioButton
  Inherits UserControl

    'These GUIDs provide the COM identity for this class
    'and its COM interfaces.
    Public Const ClassId As String = "be55fd40-8047-4837-a23e-18ceff222ad3"
    ''' <summary>
    ''' Registered hosts refer to these identifiers, so changing any of them breaks existing
    ''' registrations.
    ''' </summary>
    Public Const InterfaceId As String = "1e464526-4626-4357-a6c1-f5f520f8fb52"
    Public Const EventsId As String = "4c5878e5-e6f9-4b69-aac9-748bab9a1e39"

    ''' <summary>
    ''' Called during COM registration of the assembly, for example by regasm.
    ''' </summary>
    <ComRegisterFunction(), EditorBrowsable(EditorBrowsableState.Never)> Private Shared Sub Register(ByVal t As Type)
        ComRegistration.RegisterControl(t)
    End Sub

    <ComUnregisterFunction(), EditorBrowsable(EditorBrowsableState.Never)> Private Shared Sub Unregister(ByVal t As Type)
        ComRegistration.UnregisterControl(t)
    End Sub

#Region "ComEvents"
    ''' <summary>
    ''' Shadows replaces the base events with parameterless ones on the COM events interface.
    ''' </summary>
    Public Shadows Event Click()

    Public Shadows Event DblClick()

    Public Shadows Event KeyPress()

    Public Shadows Event KeyDown()

    Public Shadows Event KeyUp()
#End Region

    ''' <summary>
    ''' Both the inner button and the surrounding margin raise the same COM Click, so hosts cannot
    ''' tell them apart.
    ''' </summary>
    Private Sub InteropUserControl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click, rdradioButton.Click
        RaiseEvent Click()
    End Sub

    Private Sub InteropUserControl_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick
        RaiseEvent DblClick()
    End Sub

    ''' <summary>
    ''' Focusing the inner button checks it, so tabbing onto the control selects it.
    ''' </summary>
    Private Sub RadioButton_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdradioButton.GotFocus
        rdradioButton.Checked = True
    End Sub
    Private Sub RadioButton_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress, rdradioButton.KeyPress
        RaiseEvent KeyPress()
    End Sub
    Private Sub RadioButton_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown, rdradioButton.KeyDown
        RaiseEvent KeyDown()
    End Sub
    Private Sub RadioButton_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp, rdradioButton.KeyUp
        RaiseEvent KeyUp()
    End Sub
	Public Shadows Property Value() As Boolean
		Get
			Value = rdradioButton.Checked
		End Get
		Set(ByVal value As Boolean)
      rdradioButton.Checked = value
		End Set
	End Property
	Public Shadows Property Caption() As String
		Get
			Caption = rdradioButton.Text
		End Get
		Set(ByVal value As String)
      rdradioButton.Text = value
		End Set
	End Property
	Public Shadows Property Visible() As Boolean
		Get
			Visible = MyBase.Visible
		End Get
		Set(ByVal value As Boolean)
			MyBase.Visible = value
		End Set
	End Property
	Public Shadows Property Enabled() As Boolean
		Get
			Enabled = MyBase.Enabled
		End Get
		Set(ByVal value As Boolean)
			MyBase.Enabled = value
		End Set
	End Property
	''' <summary>
	''' The value is an OLE colour integer converted to and from System.Drawing.Color. It is set on
	''' the UserControl, and the inner button inherits it because its own ForeColor is never set.
	''' </summary>
	Public Shadows Property ForegroundColor() As Integer
		Get
			ForegroundColor = ActiveXControlHelpers.GetOleColorFromColor(MyBase.ForeColor)
		End Get
		Set(ByVal value As Integer)
			MyBase.ForeColor = ActiveXControlHelpers.GetColorFromOleColor(value)
		End Set
	End Property
    Public Shadows Property BackgroundColor() As Integer
        Get
            BackgroundColor = ActiveXControlHelpers.GetOleColorFromColor(MyBase.BackColor)
        End Get
        Set(ByVal value As Integer)
            MyBase.BackColor = ActiveXControlHelpers.GetColorFromOleColor(value)
        End Set
    End Property

    ' Special property that excludes BackgroundImage from the default value property page
    Public Overrides Property BackgroundImage() As System.Drawing.Image
        Get
            ' The getter always returns Nothing and the setter always clears the image, so no
            ' image is ever kept.
            Return Nothing
        End Get
        Set(ByVal value As System.Drawing.Image)
            If Not value Is Nothing Then MsgBox("Setting the background image of an Interop UserControl is not supported, please use a PictureBox instead.", MsgBoxStyle.Information)
            MyBase.BackgroundImage = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Only RightToLeft.Yes reads as True; Inherit reads as False even when a parent is
    ''' right-to-left.
    ''' </summary>
    Public Shadows Property Right2Left() As Boolean
        Get
            If rdradioButton.RightToLeft = Windows.Forms.RightToLeft.Yes Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                rdradioButton.RightToLeft = Windows.Forms.RightToLeft.Yes
            Else
                rdradioButton.RightToLeft = Windows.Forms.RightToLeft.No
            End If
        End Set
    End Property
    Public Overrides Sub Refresh()
        MyBase.Refresh()
    End Sub

    Private Sub UserControl_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        ' Interop helper
        Call ActiveXControlHelpers.HandleFocus(Me)
    End Sub

    <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.LinkDemand, Flags:=System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)> _
   Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' When the control is hosted as an ActiveX control it does not always
        ' receive a .net focus event, so the focus messages are turned into
        ' an OnEnter call here.
        Select Case m.Msg
            Case ActiveXControlHelpers.WM_SETFOCUS ' Got focus message
                ' Generate a .net OnEnter event
                Call OnEnter(New System.EventArgs)
            ' Only wParam values 513 and 516 are acted on here; every other value falls through
            ' unchanged.
            Case ActiveXControlHelpers.WM_PARENTNOTIFY
                Select Case m.WParam.ToInt32
                    Case ActiveXControlHelpers.WM_LBUTTONDOWN, ActiveXControlHelpers.WM_RBUTTONDOWN
                        ' 513 is a left-mouse button click, 516 a right-mouse button click
                        ' Raise the focus event only if the control does not
                        ' already contain the focus
                        If Not ContainsFocus Then
                            Call OnEnter(New System.EventArgs)
                        End If
                End Select
            ' The guard stops a second destroy message from disposing twice; the message is still
            ' passed on to the base handler below.
            Case 2  ' Destroy message
                ' Free this instance of the user control when receiving
                ' a windows message to do so
                If Not Me.IsDisposed AndAlso Not Me.Disposing Then
                    Me.Dispose()
                    GC.Collect()
                End If
        End Select
        MyBase.WndProc(m) ' pass the messages to the base class for handling
    End Sub
    Public Sub New()

        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        OnCreateControl()
    End Sub
    ''' <summary>
    ''' Handles clauses are attached before InitializeComponent runs, so rdradioButton itself passes
    ''' through here when it is added.
    ''' </summary>
    Private Sub InteropUserControl_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles MyBase.ControlAdded
        ActiveXControlHelpers.WireUpHandlers(e.Control, AddressOf ValidationHandler)
    End Sub

    ''' <summary>
    ''' On a cancelled validation, focus goes back to the active child and OnValidated is not
    ''' raised. When CausesValidation is False, only OnLeave runs.
    ''' </summary>
    Friend Sub ValidationHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Don't bother raising this event if this event is just the
        ' control's constituent control bubbling up this event
        If Me.ContainsFocus Then Exit Sub

        Call OnLeave(e)
        If Me.CausesValidation Then
            Dim c As New System.ComponentModel.CancelEventArgs
            Me.OnValidating(c)
            If c.Cancel AndAlso Me.ActiveControl IsNot Nothing Then
                Me.ActiveControl.Focus()
            Else
                Me.OnValidated(e)
            End If
        End If
    End Sub

End Class

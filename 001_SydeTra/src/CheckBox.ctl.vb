' Hosts one inner WinForms check box, chkCheckBox, in a COM-visible UserControl so VB6-style
' containers can use it as an ActiveX check box. Caption, alignment, appearance and checked state
' go straight to the inner box. Colours and font are set on the UserControl and reach the child
' only while the child's own values are unset. Click and DblClick are raised without arguments
' from either surface. The window-message, focus and child-hook code turns host focus changes into
' Enter, Leave and validation events.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Security.Permissions

<ComClass(CheckBox.ClassId, CheckBox.InterfaceId, CheckBox.EventsId)> _
Partial Public Class CheckBox
    Inherits System.Windows.Forms.UserControl

#Region "Windows Form Designer generated code"

#End Region

    ''' <summary>
    ''' Calls OnCreateControl straight after InitializeComponent, once the designer-built check box
    ''' exists.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Me.OnCreateControl()
    End Sub

    Public Const ClassId As String = "dc070736-d050-4441-ae9c-b0f73b0a9032"
    Public Const InterfaceId As String = "86089a56-1eb9-4237-83e8-bcb978e13b27"
    Public Const EventsId As String = "00894687-a36e-430a-ada9-9107702f05dd"

#Region "ComRegisterFunction"
    ' *WARNING: EXISTING COM/VB6 CODE COMPATIBILITY*
    '  The following methods are registered as the COM Register and 
    '  UnRegister functions for this interop control. They have been designed to 
    '  mimic the Register and Unregister behavior of on older (VB6) style 
    '  UserControl and were NOT created to be used within a .NET application.
    <ComRegisterFunction(), EditorBrowsable(EditorBrowsableState.Never)> _
    Private Shared Sub Register(ByVal t As Type)
        ComRegistration.RegisterControl(t)
    End Sub

    <ComUnregisterFunction(), EditorBrowsable(EditorBrowsableState.Never)> _
    Private Shared Sub Unregister(ByVal t As Type)
        ComRegistration.UnregisterControl(t)
    End Sub

#End Region

    Public Shadows Event Click()
    Public Event DblClick()

    ''' <summary>
    ''' One handler covers the UserControl and the inner check box, so clicking the box or the space
    ''' around it raises the same argument-free Click.
    ''' </summary>
    Private Sub InteropUserControl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click, chkCheckBox.Click

        RaiseEvent Click()

    End Sub
    Private Sub InteropUserControl_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick, chkCheckBox.DoubleClick

        RaiseEvent DblClick()

    End Sub

    Public Shadows Property Visible() As Boolean
        Get
            Return MyBase.Visible
        End Get
        Set(ByVal value As Boolean)
            MyBase.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' Both colour properties act on the UserControl, not chkCheckBox, and exchange colours with
    ''' COM as Integer OLE colours.
    ''' </summary>
    Public Property ForegroundColor() As Integer
        Get
            Return ActiveXControlHelpers.GetOleColorFromColor(MyBase.ForeColor)
        End Get
        Set(ByVal value As Integer)
            MyBase.ForeColor = ActiveXControlHelpers.GetColorFromOleColor(value)
        End Set
    End Property

    Public Property BackgroundColor() As Integer
        Get
            Return ActiveXControlHelpers.GetOleColorFromColor(MyBase.BackColor)
        End Get
        Set(ByVal value As Integer)
            MyBase.BackColor = ActiveXControlHelpers.GetColorFromOleColor(value)
        End Set
    End Property

    ''' <summary>
    ''' Always reads as Nothing. Assigning a real image shows an information box, and the base image
    ''' is cleared either way, so nothing set here sticks.
    ''' </summary>
    Public Overrides Property BackgroundImage() As System.Drawing.Image
        Get
            Return Nothing
        End Get
        Set(ByVal value As System.Drawing.Image)
            If value IsNot Nothing Then
                MsgBox("Setting the background image of an Interop UserControl is not supported, please use a PictureBox instead.", MsgBoxStyle.Information)
            End If
            MyBase.BackgroundImage = Nothing
        End Set
    End Property

    Public Property Caption() As String
        Get
            Return chkCheckBox.Text
        End Get
        Set(ByVal value As String)
            chkCheckBox.Text = value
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
    ''' Any CheckAlign other than MiddleLeft, such as TopLeft from the designer, reads back as
    ''' Right_Justify. Writing always picks one of the two middle alignments.
    ''' </summary>
    Public Property Alignment() As LIST_ALIGN
        Get
            If chkCheckBox.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft Then
                Return LIST_ALIGN.Left_Justify
            End If
            Return LIST_ALIGN.Right_Justify
        End Get
        Set(ByVal value As LIST_ALIGN)
            If value = LIST_ALIGN.Left_Justify Then
                chkCheckBox.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
            Else
                chkCheckBox.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
            End If
        End Set
    End Property

    ''' <summary>
    ''' Popup, System and Standard styles all read as Fixed3D, and any written value except Flat
    ''' selects Standard.
    ''' </summary>
    Public Property Appearance() As LIST_APPEARANCE
        Get
            If chkCheckBox.FlatStyle = FlatStyle.Flat Then
                Return LIST_APPEARANCE.Flat
            End If
            Return LIST_APPEARANCE.Fixed3D
        End Get
        Set(ByVal value As LIST_APPEARANCE)
            If value = LIST_APPEARANCE.Flat Then
                chkCheckBox.FlatStyle = FlatStyle.Flat
            Else
                chkCheckBox.FlatStyle = FlatStyle.Standard
            End If
        End Set
    End Property

    ''' <summary>
    ''' Returns a converted point-sized copy of the UserControl's font rather than the font object
    ''' in use. Setting it changes the UserControl's Font, which the check box follows while its own
    ''' is unset.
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

    ''' <summary>
    ''' Reading uses Checked, which WinForms also reports for the indeterminate state, so an
    ''' indeterminate box reads as Checked. Writing sets True only for Checked; UnChecked or any
    ''' other integer clears the box.
    ''' </summary>
    Public Property Value() As LIST_CHECKED
        Get
            If chkCheckBox.Checked Then
                Return LIST_CHECKED.Checked
            End If
            Return LIST_CHECKED.UnChecked
        End Get
        Set(ByVal value As LIST_CHECKED)
            If value = LIST_CHECKED.Checked Then
                chkCheckBox.Checked = True
            Else
                chkCheckBox.Checked = False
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

        ' Focus arriving on the window, or a mouse press on a child while focus is outside, raises
        ' Enter once. Every message then goes on to the base procedure.
        If m.Msg = WM_SETFOCUS Then
            Me.OnEnter(New System.EventArgs())
        ElseIf m.Msg = WM_PARENTNOTIFY AndAlso (m.WParam.ToInt32() = WM_LBUTTONDOWN OrElse m.WParam.ToInt32() = WM_RBUTTONDOWN) Then
            If Not Me.ContainsFocus Then
                Me.OnEnter(New System.EventArgs())
            End If
        ElseIf m.Msg = WM_DESTROY AndAlso Not Me.IsDisposed AndAlso Not Me.Disposing Then
            ' Disposes the control when its window is destroyed from outside; the flag checks skip
            ' this while Dispose is already running.
            Me.Dispose()
            GC.Collect()
        End If

        MyBase.WndProc(m)
    End Sub

    ''' <summary>
    ''' Every newly added child is hooked to ValidationHandler through the helper, so focus leaving
    ''' any child can end the Leave and validation sequence.
    ''' </summary>
    Private Sub InteropUserControl_ControlAdded(ByVal sender As Object, ByVal e As ControlEventArgs) Handles Me.ControlAdded
        ActiveXControlHelpers.WireUpHandlers(e.Control, AddressOf ValidationHandler)
    End Sub

    ''' <summary>
    ''' Stops while focus is still somewhere inside the control. Otherwise it raises Leave and, with
    ''' CausesValidation on, Validating. A cancel returns focus to the active child; without one, or
    ''' with no active child, Validated is raised.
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
    ''' Fixed integer values that COM callers pass and store for these properties.
    ''' </summary>
    Public Enum LIST_ALIGN As Integer
        Left_Justify = 0
        Right_Justify = 1
    End Enum

    Public Enum LIST_APPEARANCE As Integer
        Flat = 0
        Fixed3D = 1
    End Enum

    Public Enum LIST_CHECKED As Integer
        UnChecked = 0
        Checked = 1
    End Enum

End Class

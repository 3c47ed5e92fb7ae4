' A COM-visible WinForms UserControl that wraps one inner TextBox (txtText) and re-raises its
' click, key and text events with VB6-style signatures. Each keystroke goes through KeyPress
' filtering: upper-casing first, then the integer-only or numeric rules, which beep and swallow
' rejected characters, then the KeyPress event, whose handler may rewrite or cancel the key
' through KeyAscii. The flags mbUpperCase, mbIntegerOnly, mbNumeric and mbPositive are shared
' state set through properties and read by the key and change handlers, and IntegerOnly and
' Numeric clear each other. Most other properties forward to the inner box or pass through
' ActiveXControlHelpers conversions, while WndProc and ValidationHandler raise Enter, Leave and
' validation events for the host.
Imports System.ComponentModel
Imports System.Runtime.InteropServices ' For ComRegisterFunctionAttribute, ComUnregisterFunctionAttribute
Imports System.Security.Permissions
Imports System.Text.RegularExpressions

<ComClass("e9be1ff9-f8a6-4b62-9295-3bfe5be027a4", "44cadfbf-4bb6-47da-8bc9-c04285ef9049", "3eb90a4f-6549-4c64-bf96-b5307796e053")> _
Public Class TextBox
Inherits System.Windows.Forms.UserControl

#Region "Interop Code - Pattern Rev3"
    'COM GUIDs used to identify Interfaces, Events, and Class Identifiers.
    Public Const ClassId As String = "e9be1ff9-f8a6-4b62-9295-3bfe5be027a4"
    Public Const InterfaceId As String = "44cadfbf-4bb6-47da-8bc9-c04285ef9049"
    Public Const EventsId As String = "3eb90a4f-6549-4c64-bf96-b5307796e053"

    'These routines perform the additional COM registration needed by ActiveX controls
    <ComRegisterFunction()> _
    <EditorBrowsable(EditorBrowsableState.Never)> _
    Private Shared Sub Register(ByVal t As Type)
        ' The runtime calls this during COM registration with the type being registered, and the
        ' extra control registration is handed to ComRegistration.
        ComRegistration.RegisterControl(t)
    End Sub

    <ComUnregisterFunction()> _
    <EditorBrowsable(EditorBrowsableState.Never)> _
    Private Shared Sub Unregister(ByVal t As Type)
        ' The counterpart of Register, called during COM unregistration.
        ComRegistration.UnregisterControl(t)
    End Sub

    ''' <summary>
    ''' The members are declared in the same order as WinForms ScrollBars (0 to 3), so the
    ''' ScrollBars property can cast directly between the two.
    ''' </summary>
    Public Enum LIST_SCROLL
        None
        Horizontal
        Vertical
        Both
    End Enum

    ''' <summary>
    ''' The pattern matches any character outside ASCII letters and digits, so the result is True
    ''' only when there is no such character: "ab1" gives True, "a-b" and "é" give False, and an
    ''' empty string gives True.
    ''' </summary>
    Public Shared Function IsAlphaNumeric(ByVal strToCheck As String) As Boolean
        Dim objComparisonRegEx As New System.Text.RegularExpressions.Regex("[^a-zA-Z0-9]")
        Return Not objComparisonRegEx.IsMatch(strToCheck)
    End Function

#Region "Interop Events"
    'Note that all Click (mouse) events from all constituents must be surfaced in order to see mouse clicks
    'A KeyPress event to make this Interop UserControl act like a VB6 control, returning the Ascii
    ' key pressed to the calling event
    Public Shadows Event Click()
    ''' <summary>
    ''' KeyAscii is ByRef so a host handler can set it to 0 to cancel the key or to another code to
    ''' replace it.
    ''' </summary>
    Public Shadows Event KeyPress(ByRef KeyAscii As Short)
    Public Shadows Event KeyDown(ByVal keyCode As Integer, ByVal Shift As Integer)
    Public Shadows Event KeyUp(ByVal keyCode As Integer, ByVal Shift As Integer)
    Public Event DblClick()
    Public Event Change()
#End Region

#Region "Interop Handlers for Constituent's Events"
    Private Sub InteropUserControl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click, txtText.Click
        RaiseEvent Click()
    End Sub
    Private Sub InteropUserControl_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick, txtText.DoubleClick
        RaiseEvent DblClick()
    End Sub
    Private Sub InteropUserControl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress, txtText.KeyPress
        Dim Source As Integer
        If mbUpperCase Then
            e.KeyChar = Char.ToUpper(e.KeyChar)
        End If
        If mbIntegerOnly Then
            ' Source is 0 for backspace or minus and 1 for anything else, and the Integer is Or'ed
            ' with the Boolean tests below.
            Source = If(Asc(e.KeyChar) = 8 OrElse CStr(e.KeyChar) = "-", 0, 1)
            ' The test passes for any key other than backspace or minus, and for a minus that is
            ' not allowed: Positive is set, the text already has a minus, or the caret is not at
            ' position 0. Digits then pass the range check below, so typing "-" with SelStart 2
            ' beeps, but "5" is accepted.
            If Source Or (CStr(e.KeyChar) = "-" And mbPositive) Or _
                (CStr(e.KeyChar) = "-" And txtText.Text.IndexOf("-", 0) <> -1) Or _
                (CStr(e.KeyChar) = "-" And txtText.SelectionStart > 0) Then
                If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                    Console.Beep(1000, 500)
                    e.Handled = True
                End If
            End If
        End If
        If mbNumeric Then
            ' Here Source is 0 for digits, backspace, the culture decimal separator and minus. A
            ' separator is rejected when the text already contains one, so typing "." into "3.1"
            ' beeps and is swallowed.
            Source = If((CStr(e.KeyChar) >= "0" AndAlso CStr(e.KeyChar) <= "9") OrElse (e.KeyChar = ChrW(8)) OrElse (CStr(e.KeyChar) = msDecimal) OrElse (CStr(e.KeyChar) = "-"), 0, 1)
            If Source Or (CStr(e.KeyChar) = "-" And mbPositive) Or _
                (CStr(e.KeyChar) = "-" And txtText.SelectionStart > 0) Or _
                (CStr(e.KeyChar) = msDecimal And (txtText.Text.IndexOf(msDecimal) <> -1)) Or _
                (CStr(e.KeyChar) = "-" And txtText.Text.IndexOf("-", 0) <> -1) Then
                Console.Beep(1000, 500)
                e.Handled = True
            End If
        End If
        ' KeyPress is still raised for keys the filters above marked Handled, and it receives the
        ' upper-cased character when UpperCase is on.
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        RaiseEvent KeyPress(KeyAscii)
        ' A KeyAscii of 0 from the host cancels the key, and any other changed value replaces the
        ' character that the inner box receives.
        If KeyAscii = 0 Then
            e.Handled = True
        ElseIf KeyAscii <> CShort(Asc(e.KeyChar)) Then
            e.KeyChar = Chr(KeyAscii)
        End If
    End Sub
    Private Sub InteropUserControl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown, txtText.KeyDown
        Dim Shift As Integer
        ' Shift is reported as 1 or 0, and Ctrl or Alt state is not passed on.
        Shift = IIf(e.Shift, 1, 0)
        RaiseEvent KeyDown(CInt(e.KeyCode), Shift)
    End Sub
    Private Sub txtText_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtText.KeyUp, MyBase.KeyUp
        Dim Shift As Integer
        Shift = IIf(e.Shift, 1, 0)
        RaiseEvent KeyUp(CInt(e.KeyCode), Shift)
    End Sub
    Private Sub InteropUserControl_Change() Handles txtText.TextChanged
        ' Text that gets in without KeyPress, such as pasted text, is upper-cased here with the
        ' selection restored. The assignment fires TextChanged again, and that second pass finds
        ' the text already upper-case and raises Change, so the host sees one Change per edit.
        If mbUpperCase AndAlso Not String.Equals(txtText.Text, txtText.Text.ToUpper()) Then
            Dim iStart As Integer = txtText.SelectionStart
            Dim iLength As Integer = txtText.SelectionLength
            txtText.Text = txtText.Text.ToUpper()
            txtText.Select(iStart, iLength)
            Exit Sub
        End If
        RaiseEvent Change()
    End Sub
    Private Sub InteropUserControl_resize() Handles Me.Resize
        ' A multiline box fills the control with no size limits. A single-line box docks to the
        ' top, and the control's height snaps to the inner box's height.
        If txtText.Multiline Then
            Me.MaximumSize = New System.Drawing.Size(0, 0)
            Me.MinimumSize = New System.Drawing.Size(0, 0)
            txtText.Dock = DockStyle.Fill
        Else
            txtText.Dock = DockStyle.Top
            Me.Height = txtText.Height
        End If
    End Sub
#End Region

#Region "Interop Properties, Methods and Events"
    Public Property ScrollBars() As LIST_SCROLL
        Get
            Return CType(txtText.ScrollBars, LIST_SCROLL)
        End Get
        Set(ByVal Value As LIST_SCROLL)
            txtText.ScrollBars = CType(Value, System.Windows.Forms.ScrollBars)
        End Set
    End Property
    Public Property PasswordChar() As String
        Get
            Return CStr(txtText.PasswordChar)
        End Get
        Set(ByVal Value As String)
            ' Only "*" (after trimming) turns on the system password character, and any other
            ' value turns it off. Value must not be Nothing, since Trim is called on it.
            If Value.Trim = "*" Then
                txtText.UseSystemPasswordChar = True
            Else
                txtText.UseSystemPasswordChar = False
            End If
        End Set
    End Property
    Public Property MultiLine() As Boolean
        Get
            Return txtText.Multiline
        End Get
        Set(ByVal Value As Boolean)
            txtText.Multiline = Value
            ' Re-running the resize logic makes docking and height match the new mode straight
            ' away.
            InteropUserControl_resize()
        End Set
    End Property
    <CLSCompliant(False)> _
    Public Shadows Property Font() As stdole.IFontDisp
        Get
            ' The getter builds a new point-sized Font with character set 0 from the base font
            ' before converting it, and the setter changes the UserControl's own Font.
            Return ActiveXControlHelpers.GetIFontDispFromFont(New System.Drawing.Font(MyBase.Font.Name, MyBase.Font.Size, MyBase.Font.Style, GraphicsUnit.Point, 0))
        End Get
        Set(ByVal Value As stdole.IFontDisp)
            MyBase.Font = ActiveXControlHelpers.GetFontFromIFontDisp(Value)
        End Set
    End Property
    Public Property Appearance() As BorderStyle
        Get
            Return txtText.BorderStyle
        End Get
        Set(ByVal Value As BorderStyle)
            txtText.BorderStyle = Value
        End Set
    End Property
    Public Property Alignment() As HorizontalAlignment
        Get
            Return txtText.TextAlign
        End Get
        Set(ByVal Value As HorizontalAlignment)
            txtText.TextAlign = Value
        End Set
    End Property
    Public Shadows Property Visible() As Boolean
        Get
            Return MyBase.Visible
        End Get
        Set(ByVal Value As Boolean)
            MyBase.Visible = Value
        End Set
    End Property
    Public Shadows Property Enabled() As Boolean
        Get
            Return MyBase.Enabled
        End Get
        Set(ByVal Value As Boolean)
            MyBase.Enabled = Value
        End Set
    End Property
    Public Property ForegroundColor() As Integer
        Get
            ' The foreground color is read from and written to the UserControl, while BackColor
            ' below goes to the inner box directly.
            Return ActiveXControlHelpers.GetOleColorFromColor(MyBase.ForeColor)
        End Get
        Set(ByVal Value As Integer)
            MyBase.ForeColor = ActiveXControlHelpers.GetColorFromOleColor(Value)
        End Set
    End Property
    Public Shadows Property BackColor() As Integer
        Get
            Return ActiveXControlHelpers.GetOleColorFromColor(txtText.BackColor)
        End Get
        Set(ByVal Value As Integer)
            txtText.BackColor = ActiveXControlHelpers.GetColorFromOleColor(Value)
        End Set
    End Property
    Public Overrides Property BackgroundImage() As System.Drawing.Image
        Get
            ' Always returns Nothing, and setting a non-null image shows a message and clears the
            ' base image.
            Return Nothing
        End Get
        Set(ByVal Value As System.Drawing.Image)
            If Value IsNot Nothing Then MsgBox("Setting the background image of an Interop UserControl is not supported, please use a PictureBox instead.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information)
            MyBase.BackgroundImage = Nothing
        End Set
    End Property
    Public Overrides Property [Text]() As String
        Get
            Return txtText.Text
        End Get
        Set(ByVal Value As String)
            txtText.Text = Value
        End Set
    End Property
    Public Property Locked() As Boolean
        Get
            Return txtText.ReadOnly
        End Get
        Set(ByVal Value As Boolean)
            txtText.ReadOnly = Value
        End Set
    End Property
    Public Property MaxLength() As Integer
        Get
            Return txtText.MaxLength
        End Get
        Set(ByVal Value As Integer)
            txtText.MaxLength = Value
        End Set
    End Property
    Public Property Right2Left() As Boolean
        Get
            ' Only RightToLeft.Yes reads as True, so Inherit reads as False.
            If txtText.RightToLeft = System.Windows.Forms.RightToLeft.Yes Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal Value As Boolean)
            If Value Then
                txtText.RightToLeft = System.Windows.Forms.RightToLeft.Yes
            Else
                txtText.RightToLeft = System.Windows.Forms.RightToLeft.No
            End If
        End Set
    End Property
    Public Property SelLength() As Integer
        Get
            Return txtText.SelectionLength
        End Get
        Set(ByVal Value As Integer)
            txtText.SelectionLength = Value
        End Set
    End Property
    Public Property SelStart() As Integer
        Get
            Return txtText.SelectionStart
        End Get
        Set(ByVal Value As Integer)
            txtText.SelectionStart = Value
        End Set
    End Property
    Public Property SelText() As String
        Get
            Return txtText.SelectedText
        End Get
        Set(ByVal Value As String)
            txtText.SelectedText = Value
        End Set
    End Property
    Public Property UpperCase() As Boolean
        Get
            Return mbUpperCase
        End Get
        Set(ByVal Value As Boolean)
            mbUpperCase = Value
        End Set
    End Property
    Public Property IntegerOnly() As Boolean
        Get
            Return mbIntegerOnly
        End Get
        Set(ByVal Value As Boolean)
            mbIntegerOnly = Value
            ' Setting IntegerOnly True clears Numeric, and setting it False leaves Numeric
            ' unchanged.
            If mbIntegerOnly Then mbNumeric = False
        End Set
    End Property
    Public Property Numeric() As Boolean
        Get
            Return mbNumeric
        End Get
        Set(ByVal Value As Boolean)
            mbNumeric = Value
            ' Setting Numeric True clears IntegerOnly, so the two filters are never both on
            ' through these setters.
            If mbNumeric Then mbIntegerOnly = False
        End Set
    End Property
    Public Property Positive() As Boolean
        Get
            Return mbPositive
        End Get
        Set(ByVal Value As Boolean)
            ' Positive has effect only while IntegerOnly or Numeric is on, because only those
            ' KeyPress branches read it.
            mbPositive = Value
        End Set
    End Property

    Public Overrides Sub Refresh()
        MyBase.Refresh()
    End Sub

    Private Sub UserControl_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        ActiveXControlHelpers.HandleFocus(Me)
    End Sub
#End Region

#Region "Interop Constructor, Initialization, and Cleanup Methods"
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' OnCreateControl is called from the constructor, after InitializeComponent has created
        ' txtText.
        Me.OnCreateControl()
    End Sub

    <SecurityPermission(SecurityAction.LinkDemand, Flags:=SecurityPermissionFlag.UnmanagedCode)> _
    Protected Overrides Sub WndProc(ByRef m As Message)
        ' Focus arriving through the window message raises Enter on the UserControl.
        If m.Msg = ActiveXControlHelpers.WM_SETFOCUS Then
            Me.OnEnter(New System.EventArgs())
        ElseIf m.Msg = ActiveXControlHelpers.WM_PARENTNOTIFY AndAlso (m.WParam.ToInt32() = ActiveXControlHelpers.WM_LBUTTONDOWN OrElse m.WParam.ToInt32() = ActiveXControlHelpers.WM_RBUTTONDOWN) Then
            ' A mouse-down on a child raises Enter only when focus was not already inside the
            ' control, which avoids a repeated Enter.
            If Me.ContainsFocus Then
                ' Don't invoke OnEnter()
            Else
                Me.OnEnter(New System.EventArgs())
            End If
        ElseIf m.Msg = &H2 AndAlso (Not IsDisposed AndAlso Not Disposing) Then
            Me.Dispose()
            System.GC.Collect()
        End If
        MyBase.WndProc(m)
    End Sub

    Private Sub InteropUserControl_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        ' Each child added to the control is passed with ValidationHandler to WireUpHandlers.
        ActiveXControlHelpers.WireUpHandlers(e.Control, New System.EventHandler(AddressOf ValidationHandler))
    End Sub

    Friend Sub ValidationHandler(ByVal sender As Object, ByVal e As EventArgs)
        ' Nothing happens while focus is still anywhere inside the control, so moving between
        ' children raises no Leave.
        If Me.ContainsFocus Then Exit Sub
        Me.OnLeave(e)
        If (Me.CausesValidation) Then
            Dim cea As New CancelEventArgs()
            Me.OnValidating(cea)
            ' A cancelled Validating returns focus to the active child and skips Validated. If
            ' there is no active child, Validated is raised even after a cancel.
            If cea.Cancel AndAlso Me.ActiveControl IsNot Nothing Then
                Me.ActiveControl.Focus()
            Else
                Me.OnValidated(e)
            End If
        End If
    End Sub
#End Region
#End Region

    ''' <summary>
    ''' The four flags default to False, so no filtering happens until a property sets them.
    ''' </summary>
    Private mbUpperCase As Boolean = False
    Private mbIntegerOnly As Boolean = False
    Private mbNumeric As Boolean = False
    Private mbPositive As Boolean = False
    ''' <summary>
    ''' This is captured once per instance from the application culture. KeyPress compares it with a
    ''' single character, so a separator of more than one character would never match a key.
    ''' </summary>
    Public msDecimal As String = My.Application.Culture.NumberFormat.NumberDecimalSeparator
End Class

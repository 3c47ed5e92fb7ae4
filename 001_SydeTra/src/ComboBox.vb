' Wraps a Windows Forms combo box inside a user control that COM hosts can use as an ActiveX
' control, with properties and methods in the shape of a classic list-style combo box. Calls from
' the host reach the inner cmbCombo through pass-through properties, and events from cmbCombo come
' back to the host as the Click, DblClick and Change COM events. Colors and fonts are converted
' between OLE and .NET forms on each get and set. WndProc and ValidationHandler rebuild the focus,
' leave and validation events that a hosted user control does not get by itself, and AddItem
' records each new item's position in miNewIndex for the NewIndex property.
Imports System.Runtime.InteropServices
Imports SydeTra.ActiveXControlHelpers
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing

''' <summary>
''' The three GUIDs must match ClassId, InterfaceId and EventsId below, so any change must be made
''' in both places and the control registered again.
''' </summary>
<Microsoft.VisualBasic.ComClass("abf9d401-6389-47cf-a193-950450fd21ec", "1a558aae-414d-4ac9-8980-a80cad0c7c91", "47a14db3-eb08-4208-aa55-eae18cf65b8d")> _
Public Class ComboBox


    '*************************************************************************************************'
    '**  Customized UserControl Starts Here                                                         **'
    '*************************************************************************************************'
    '------------------------------------------------------------------------------------------
    ' COM GUIDs
    '------------------------------------------------------------------------------------------
    Public Const ClassId As String = "abf9d401-6389-47cf-a193-950450fd21ec"
    Public Const InterfaceId As String = "1a558aae-414d-4ac9-8980-a80cad0c7c91"
    Public Const EventsId As String = "47a14db3-eb08-4208-aa55-eae18cf65b8d"
    Dim lsComboString As String = ""

    'These routines perform the additional COM registration needed by ActiveX controls
    <EditorBrowsable(EditorBrowsableState.Never)> _
    <ComRegisterFunction()> _
    Private Shared Sub Register(ByVal t As Type)
        ' Runs when the assembly is registered for COM and passes the type to the shared
        ' ComRegistration helper for the extra registry entries an ActiveX control needs.
        ComRegistration.RegisterControl(t)
    End Sub

    <EditorBrowsable(EditorBrowsableState.Never)> _
    <ComUnregisterFunction()> _
    Private Shared Sub Unregister(ByVal t As Type)
        ' Runs when the assembly is unregistered and reverses what Register wrote.
        ComRegistration.UnregisterControl(t)
    End Sub

    '------------------------------------------------------------------------------------------
    ' Declare COM Events
    '------------------------------------------------------------------------------------------
    ' Methods are added to these events to "Raise" the events in the Sink.

    Delegate Sub ClickEventHandler()
    Delegate Sub DblClickEventHandler()
    Delegate Sub ChangeEventHandler()

    Event Click As ClickEventHandler
    Event DblClick As DblClickEventHandler
    Event Change As ChangeEventHandler

    ''' <summary>
    ''' Double-clicks on the user control's own surface and on the inner combo both become the
    ''' single DblClick COM event.
    ''' </summary>
    Private Sub InteropUserControl_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick, cmbCombo.DoubleClick
        RaiseEvent DblClick()
    End Sub

    '------------------------------------------------------------------------------------------'
    '==========================================================================================
    ' CONTROL COM PROPERTIES
    '==========================================================================================
    '------------------------------------------------------------------------------------------'


    Public Enum LIST_DROPDOWN
        Simple = System.Windows.Forms.ComboBoxStyle.Simple
        DropDown = System.Windows.Forms.ComboBoxStyle.DropDown
        DropDownList = System.Windows.Forms.ComboBoxStyle.DropDownList
    End Enum

    ''' <summary>
    ''' Click follows selection changes, not mouse clicks, so setting ListIndex or calling Clear
    ''' while an item is selected also raises it.
    ''' </summary>
    Private Sub InteropUserControl_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCombo.SelectedValueChanged
        RaiseEvent Click()
    End Sub

    ''' <summary>
    ''' Change fires for typed text and for any change made in code, including through the Text
    ''' property.
    ''' </summary>
    Private Sub cmbCombo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCombo.TextChanged
        RaiseEvent Change()
    End Sub

    ' --- Font property ---
    <CLSCompliant(False)> _
    Public Overloads Property Font() As stdole.IFontDisp
        Get
            ' Builds a new Font from the base font's name, size and style in points with character
            ' set 0, then converts it to an IFontDisp for the COM host.
            Return ActiveXControlHelpers.GetIFontDispFromFont(New System.Drawing.Font(MyBase.Font.Name, MyBase.Font.Size, MyBase.Font.Style, GraphicsUnit.Point, 0))
        End Get

        Set(ByVal value As stdole.IFontDisp)
            MyBase.Font = ActiveXControlHelpers.GetFontFromIFontDisp(value)
        End Set
    End Property

    ' --- In Control's Property Section ---
    Public Overloads Property Visible() As Boolean
        Get
            Return MyBase.Visible
        End Get
        Set(ByVal Value As Boolean)
            MyBase.Visible = Value
        End Set
    End Property

    ' --- In Control's Property Section ---
    Public Overloads Property Enabled() As Boolean
        Get
            Return MyBase.Enabled
        End Get
        Set(ByVal Value As Boolean)
            MyBase.Enabled = Value
        End Set
    End Property

    ''' <summary>
    ''' Colors cross the COM boundary as OLE_COLOR integers, converted to and from
    ''' System.Drawing.Color on each access.
    ''' </summary>
    Public Overloads Property ForegroundColor() As Integer
        Get
            Return ActiveXControlHelpers.GetOleColorFromColor(MyBase.ForeColor)
        End Get
        Set(ByVal Value As Integer)
            'Convert OLE_COLOR to Color and assign the value'
            MyBase.ForeColor = ActiveXControlHelpers.GetColorFromOleColor(Value)
        End Set
    End Property

    Public Overloads Property BackgroundColor() As Integer
        Get
            Return ActiveXControlHelpers.GetOleColorFromColor(MyBase.BackColor)
        End Get
        Set(ByVal Value As Integer)
            'Convert OLE_COLOR to Color and assign the value'
            MyBase.BackColor = ActiveXControlHelpers.GetColorFromOleColor(Value)
        End Set
    End Property

    ''' <summary>
    ''' Always reads as Nothing; a non-null value shows an information message box, and the base
    ''' image is cleared either way.
    ''' </summary>
    Public Overrides Property BackgroundImage() As System.Drawing.Image
        Get
            Return Nothing
        End Get
        Set(ByVal Value As System.Drawing.Image)
            If Not Value Is Nothing Then
                MsgBox("Setting the background image of an Interop UserControl is not supported, please use a PictureBox instead.", MsgBoxStyle.Information)
            End If
            MyBase.BackgroundImage = Nothing
        End Set
    End Property

    Public Property Text() As String
        Get
            Return cmbCombo.Text
        End Get

        Set(ByVal Value As String)
            cmbCombo.Text = Value
        End Set
    End Property
    ''' <summary>
    ''' Maps to SelectedIndex, so -1 means nothing is selected, and a value outside -1 to ListCount
    ''' - 1 makes the inner combo throw.
    ''' </summary>
    Public Property ListIndex() As Integer
        Get
            Return cmbCombo.SelectedIndex
        End Get
        Set(ByVal Value As Integer)
            cmbCombo.SelectedIndex = Value
        End Set
    End Property

    ''' <summary>
    ''' Holds the index that Items.Add returned in the last AddItem call; Clear leaves it unchanged,
    ''' and the host can overwrite it.
    ''' </summary>
    Dim miNewIndex As Integer = 0
    Public Property NewIndex() As Integer
        Get
            Return miNewIndex
        End Get
        Set(ByVal Value As Integer)
            miNewIndex = Value
        End Set
    End Property

    Dim msItemData As Integer = 0
    ''' <summary>
    ''' Stores one integer per item through the VB6 compatibility library, keyed by the item's
    ''' position in cmbCombo.
    ''' </summary>
    Public Property ItemData(ByVal iIndex As Integer) As Integer
        Get
            Return Compatibility.VB6.GetItemData(cmbCombo, iIndex)
        End Get
        Set(ByVal Value As Integer)
            Compatibility.VB6.SetItemData(cmbCombo, iIndex, Value)
        End Set
    End Property
    Public Property SelStart() As Integer
        Get
            Return cmbCombo.SelectionStart
        End Get
        Set(ByVal Value As Integer)
            cmbCombo.SelectionStart = Value
        End Set
    End Property
    Public Property SelLength() As Integer
        Get
            Return cmbCombo.SelectionLength
        End Get
        Set(ByVal Value As Integer)
            cmbCombo.SelectionLength = Value
        End Set
    End Property
    Public Property SelText() As String
        Get
            Return cmbCombo.SelectedText
        End Get
        Set(ByVal Value As String)
            cmbCombo.SelectedText = Value
        End Set
    End Property
    ''' <summary>
    ''' The getter returns True only for RightToLeft.Yes; for No or Inherit it falls through and
    ''' returns the Boolean default False.
    ''' </summary>
    Public Property Right2Left() As Boolean
        Get
            If cmbCombo.RightToLeft = RightToLeft.Yes Then
                Return True
            End If

        End Get
        Set(ByVal Value As Boolean)
            If Value Then
                cmbCombo.RightToLeft = RightToLeft.Yes
            Else
                cmbCombo.RightToLeft = RightToLeft.No
            End If
        End Set
    End Property
    ''' <summary>
    ''' The enum values equal the ComboBoxStyle values, so the value is converted directly in both
    ''' directions without a mapping table.
    ''' </summary>
    Public Property Style() As LIST_DROPDOWN
        Get
            Return cmbCombo.DropDownStyle
        End Get
        Set(ByVal Value As LIST_DROPDOWN)
            cmbCombo.DropDownStyle = Value
        End Set
    End Property
    Public ReadOnly Property ListCount() As Integer
        Get
            Return cmbCombo.Items.Count
        End Get
    End Property

    ''' <summary>
    ''' Setting this to True sorts the current items and places later AddItem calls in sorted order.
    ''' </summary>
    Public Property Sorted() As Boolean
        Get
            Return cmbCombo.Sorted
        End Get
        Set(ByVal Value As Boolean)
            cmbCombo.Sorted = Value
        End Set
    End Property
    '------------------------------------------------------------------------------------------'
    '==========================================================================================
    ' CONTROL COM METHODS
    '==========================================================================================
    '------------------------------------------------------------------------------------------'
    Public Overrides Sub Refresh()
        MyBase.Refresh()
    End Sub

    ''' <summary>
    ''' Leaving the user control passes it to the shared focus helper.
    ''' </summary>
    Private Sub UserControl_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.LostFocus
        ActiveXControlHelpers.HandleFocus(Me)
    End Sub

    Public Sub New()
        MyBase.New()

        ' Needed for Windows Form Designer
        InitializeComponent()
        OnCreateControl() ' for the initialization code to execute.

    End Sub

    ''' <summary>
    ''' Hosted user controls do not get some messages that ordinary controls raise as events, so
    ''' they are read here before the base handler runs, and the base handler still sees every
    ''' message.
    ''' </summary>
    <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.LinkDemand, Flags:=System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)> _
     Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        '---------------------------------------------------------------------------------------
        ' NOTE WELL:
        '---------------------------------------------------------------------------------------
        ' Some messages which are public events OF Controls, are actually 'private' to
        ' UserControls.
        ' This method 'hooks' some of those private message events
        '
        'WM_SETFOCUS = 7
        'WM_PARENTNOTIFY = 528 (parent's view)
        'WM_DESTROY = 2
        If m.Msg = WM_SETFOCUS Then
            OnEnter(New EventArgs())
        ElseIf m.Msg = WM_PARENTNOTIFY Then
            ' A mouse button pressed in a child control counts as entering the control, but only
            ' if focus is not already inside it, so Enter is not raised twice.
            If m.WParam.ToInt32 = WM_LBUTTONDOWN OrElse m.WParam.ToInt32 = WM_RBUTTONDOWN Then
                ' filter out garbage events caused by the fact inner controls (like the TextBox) get focus but don't send the
                ' WM_SETFOCUS or the WM_KILLFOCUS
                If Not Me.ContainsFocus Then
                    OnEnter(New EventArgs())
                End If
            End If
        ElseIf m.Msg = 2 Then
            ' WM_DESTROY
            If Not Me.IsDisposed AndAlso Not Me.Disposing Then
                ' Disposes the control when its window is destroyed, unless disposal has already
                ' started or finished.
                Me.Dispose()
            End If

        End If

        MyBase.WndProc(m)
    End Sub

    Private Sub InteropUserControl_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles MyBase.ControlAdded
        ' Each child added, including cmbCombo when InitializeComponent runs, is wired to
        ' ValidationHandler through the shared helper.
        ActiveXControlHelpers.WireUpHandlers(e.Control, AddressOf Me.ValidationHandler)
    End Sub
    Friend Overloads Sub ValidationHandler(ByVal sender As Object, ByVal e As System.EventArgs)

        ' While focus is still on any child of this control, nothing has been left, so Leave and
        ' validation are skipped.
        If Me.ContainsFocus Then
            Exit Sub
        End If

        Me.OnLeave(e)

        If Me.CausesValidation Then
            Dim args As New CancelEventArgs()
            Me.OnValidating(args)

            ' When validation is cancelled and a child holds focus, focus returns to that child;
            ' when there is no active child, Validated is raised even after a cancel.
            If args.Cancel AndAlso Me.ActiveControl IsNot Nothing Then
                Me.ActiveControl.Focus()
            Else
                Me.OnValidated(e)
            End If
        End If
    End Sub


    Public Sub Clear()
        ' If an item is selected, clearing the selection first raises SelectedValueChanged and so
        ' Click.
        cmbCombo.SelectedIndex = -1 'Set as Nothing not changing the Index >0
        cmbCombo.Items.Clear()
    End Sub
    Public Sub AddItem(ByVal vsItem As String)
        ' Items.Add returns the position the item ends up at, which is its sorted place when
        ' Sorted is True; for example, adding "a" to a sorted list of "b" and "c" sets NewIndex to
        ' 0.
        miNewIndex = cmbCombo.Items.Add(vsItem)
    End Sub


    Private Sub cmbCombo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbCombo.SelectedIndexChanged
    End Sub
End Class

''' <summary>
''' COM-visible user control wrapping a single Windows Forms ListBox (lstListBox, docked to fill).
''' The GUID constants fix its COM identity and must not change once clients are registered.
''' </summary>
<ComClass(ListBox.ClassId, ListBox.InterfaceId, ListBox.EventsId)> Public Class ListBox

#Region "VB6 Interop Code"

    ''' <summary>
    ''' Must stay constant; new values make COM see a different class, interface or event source.
    ''' </summary>
    Public Const ClassId As String = "e38870e6-2eec-406e-ab66-211bf136f24d"
    Public Const InterfaceId As String = "e5ace1c5-9ff6-4460-8880-4d4e225ee05e"
    Public Const EventsId As String = "b4804e3d-b5ce-4806-b503-7d2edccdcb1c"

#End Region
#Region "Interop Code - Do Not Modify"

    'The COM 'Register/Unregister' Methods take care of registration with the MS-Interop layer
    ' Do NOT delete these
    'UPGRADE_NOTE: Ce code est marqué pour être injecté durant le lancement Interop Form Tools en tant qu'attribut [ComRegisterFunction]. Cliquez ici ''ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="F431586C-FAF6-4929-9F76-BBD6EF09F235"' pour plus d'informations.
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    <System.Runtime.InteropServices.ComRegisterFunction()> Private Shared Sub Register(ByVal t As Type)
        ' Runs during COM registration because of the ComRegisterFunction attribute; Unregister
        ' must stay its counterpart.
        ComRegistration.RegisterControl(t)
    End Sub

    'UPGRADE_NOTE: Ce code est marqué pour être injecté durant le lancement Interop Form Tools en tant qu'attribut [ComUnregisterFunction]. Cliquez ici ''ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0E000653-D370-4637-A86B-16BB3456070A"' pour plus d'informations.
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    <System.Runtime.InteropServices.ComUnregisterFunction()> Private Shared Sub Unregister(ByVal t As Type)
        ComRegistration.UnregisterControl(t)
    End Sub
#End Region
#Region "Events and miscellaneous default property declarations "

    ' Do NOT modify or remove this code - it is necessary for VB6 interop
    Public Event Click()
    Public Event DblClick()

#End Region
#Region "InteropUserControl internal class controls and events"

    ' Do NOT modify or remove this code - it is necessary for VB6 interop
    Private Sub InteropUserControl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstListBox.Click, MyBase.Click
        ' Raised for clicks on the list or on the control's own surface.
        RaiseEvent Click()
    End Sub

    ' Do NOT modify or remove this code - it is necessary for VB6 interop
    Private Sub InteropUserControl_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick, lstListBox.DoubleClick
        RaiseEvent DblClick()
    End Sub

#End Region
#Region "Property gets/Lets"

    ' Font
    <System.CLSCompliant(False)> _
    Public Property Font() As stdole.IFontDisp
        Get
            ' Reflects the user control's font. lstListBox follows it while it has no font of its
            ' own.
            Return ActiveXControlHelpers.GetIFontDispFromFont( _
                New Font(MyBase.Font.Name, MyBase.Font.Size, MyBase.Font.Style, System.Drawing.GraphicsUnit.Point, 0))
        End Get
        Set(ByVal Value As stdole.IFontDisp)
            MyBase.Font = ActiveXControlHelpers.GetFontFromIFontDisp(Value)
        End Set
    End Property

    ' Visible
    'UPGRADE_NOTE: Hide et Show ont été mis à niveau. Cliquez ici pour en savoir plus 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
    Public Shadows Property Visible() As Boolean
        Get
            ' Redeclared with Shadows only to make it one of this class's own members; it forwards
            ' to the base.
            Visible = MyBase.Visible
        End Get
        Set(ByVal Value As Boolean)
            MyBase.Visible = Value
        End Set
    End Property

    ' Enabled
    'UPGRADE_NOTE: Enabled a été mis à niveau. Cliquez ici pour en savoir plus 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
    Public Shadows Property Enabled() As Boolean
        Get
            Enabled = MyBase.Enabled
        End Get
        Set(ByVal Value As Boolean)
            MyBase.Enabled = Value
        End Set
    End Property

    ' ForegroundColor
    Public Property ForegroundColor() As Integer
        Get
            ' Colours are applied to the user control itself, not assigned to lstListBox.
            Return ActiveXControlHelpers.GetOleColorFromColor(MyBase.ForeColor)
        End Get
        Set(ByVal Value As Integer)
            MyBase.ForeColor = ActiveXControlHelpers.GetColorFromOleColor(Value)
        End Set
    End Property

    ' BackgroundColor
    Public Property BackgroundColor() As Integer
        Get
            Return ActiveXControlHelpers.GetOleColorFromColor(MyBase.BackColor)
        End Get
        Set(ByVal Value As Integer)
            MyBase.BackColor = ActiveXControlHelpers.GetColorFromOleColor(Value)
        End Set
    End Property

    ' BackgroundImage
    Overrides Public Property BackgroundImage() As System.Drawing.Image
        Get
            Return Nothing
        End Get
        Set(ByVal Value As System.Drawing.Image)
            If Value IsNot Nothing Then
                ' A non-null image only triggers this message. The base image is always cleared,
                ' matching the getter's Nothing.
                MsgBox("Setting the background image of an Interop UserControl is not supported, please use a PictureBox instead.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information)
            End If
            MyBase.BackgroundImage = Nothing
        End Set
    End Property

    ' Right2Left
    Public Property Right2Left() As Boolean
        Get
            ' Only an explicit Yes reads as True; the default Inherit reads as False.
            Right2Left = IIf(lstListBox.RightToLeft = System.Windows.Forms.RightToLeft.Yes, True, False)
        End Get
        Set(ByVal Value As Boolean)
            If Value = True Then
                lstListBox.RightToLeft = System.Windows.Forms.RightToLeft.Yes
            Else
                lstListBox.RightToLeft = System.Windows.Forms.RightToLeft.No
            End If
        End Set
    End Property


    ''' <summary>
    ''' Setting True sorts existing items and keeps later AddItem calls in order, so indexes refer
    ''' to sorted positions. Setting False does not restore the previous order.
    ''' </summary>
    Public Property Sorted() As Boolean
        Get
            Sorted = lstListBox.Sorted
        End Get
        Set(ByVal value As Boolean)
            lstListBox.Sorted = value
        End Set
    End Property

    ''' <summary>
    ''' SelectionMode values pass through unchanged. With None, setting ListIndex or Selected raises
    ''' ArgumentException.
    ''' </summary>
    Public Property MultiSelect() As SelectionMode
        Get
            Return lstListBox.SelectionMode
        End Get
        Set(ByVal value As SelectionMode)
            lstListBox.SelectionMode = value
        End Set
    End Property

    ''' <summary>
    ''' -1 means no selection, and setting -1 clears it. Values outside -1 to Count-1 raise
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Public Property ListIndex() As Integer
        Get
            Return lstListBox.SelectedIndex
        End Get
        Set(ByVal value As Integer)
            lstListBox.SelectedIndex = value
        End Set
    End Property

    ' Selected
    Public Property Selected(ByVal viIndex As Integer) As Boolean
        Get
            ' Reading an index outside the items raises ArgumentOutOfRangeException. Setting True
            ' on such an index is ignored.
            Selected = lstListBox.GetSelected(viIndex)
        End Get
        Set(ByVal value As Boolean)
            If value Then
                If viIndex >= 0 AndAlso viIndex < lstListBox.Items.Count Then
                    lstListBox.SetSelected(viIndex, True)
                End If
            Else
                ' False ignores viIndex and clears the whole selection. For example, with items 0
                ' to 2 selected, Selected(1) = False leaves none selected.
                lstListBox.SelectedIndex = -1
            End If
        End Set
    End Property

    'UPGRADE_NOTE: Caption est mis à niveau vers Text. Cliquez ici pour en savoir plus 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
    Public Property Text() As String
        Get
            ' Reading gives the selected item's text. Assigning selects a matching item rather
            ' than adding one.
            Return lstListBox.Text
        End Get
        Set(ByVal value As String)
            lstListBox.Text = value
        End Set
    End Property

#End Region
#Region "Standard Members"

    ' Standard Members
    'UPGRADE_NOTE: Refresh a été mis à niveau. Cliquez ici pour en savoir plus 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
    Overrides Public Sub Refresh()
        ' Repaints only the inner list, not the whole user control.
        lstListBox.Refresh()
    End Sub

#End Region
#Region "UserControl events (for LostFocus)"

    Private Sub UserControl_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        ActiveXControlHelpers.HandleFocus(Me)
    End Sub

#End Region
#Region "Public Subs/functions"

    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' CreateControl() is automatically called for all VB6 Controls, but not for .NET controls
        Call OnCreateControl()
    End Sub

    '///<summary>
    '/// It is important to use Unmanaged Code, as seen below, when accessing unmanaged resources 
    '/// such as a window handle(s)
    '/// This prevents the need for full trust to load the control and ensures that unmanaged resources 
    '/// are disposed of before garbage collection occurs - to mimic the lifetime of a VB6 Control
    '///</summary>
    <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.LinkDemand, Flags:=System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)> _
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' must be GotFocus
        If m.Msg = ActiveXControlHelpers.WM_SETFOCUS Then
            ' call the Enter event
            MyBase.OnEnter(New System.EventArgs)
        ElseIf m.Msg = ActiveXControlHelpers.WM_PARENTNOTIFY Then
            ' A mouse press on lstListBox arrives here as a parent notification. Enter is raised
            ' only when focus was outside the control.
            If (m.WParam.ToInt32 = ActiveXControlHelpers.WM_LBUTTONDOWN) _
            OrElse (m.WParam.ToInt32 = ActiveXControlHelpers.WM_RBUTTONDOWN) Then
                ' Only call validation if .ContainsFocus returns false (i.e. another control on our container control recieved Focus)
                If Not Me.ContainsFocus Then
                    Call MyBase.OnEnter(New System.EventArgs())
                End If
                ' must be DestroyWindow
            End If
        ElseIf m.Msg = &H2 Then
            ' WM_DESTROY is sent to controls when VB6 Forms are unloaded
            '  MSDN states: WM_DESTROY Message - DestroyWindow function generates this message. 
            If Not Me.IsDisposed AndAlso Not Me.Disposing Then
                ' Disposing destroys the window and can send this message again, so the IsDisposed
                ' and Disposing checks stop a second Dispose.
                Me.Dispose()
                System.GC.Collect()
            End If
        End If
        ' always call base version - SUPER IMPORTANT!
        MyBase.WndProc(m)
    End Sub

    ' This sub will loop through the controls on the VB6 UserControl 
    ' and handle the control's Validation if necessary
    Private Sub InteropUserControl_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        ' Attaches ValidationHandler to each child, including lstListBox added in
        ' InitializeComponent.
        ActiveXControlHelpers.WireUpHandlers(e.Control, AddressOf ValidationHandler)
    End Sub

    ''' <summary>
    ''' Raises Leave, then Validating and Validated if CausesValidation is set, only when focus has
    ''' left the control entirely.
    ''' </summary>
    Friend Sub ValidationHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        ' if the container has the focus, then exit - otherwise we will most likely end up
        ' deactivating and activating ourselves - bad stuff (flickering & tickiness!)
        If Me.ContainsFocus Then Exit Sub

        ' call our base validation routine
        Call MyBase.OnLeave(e)
        If Me.CausesValidation Then
            ' must call the validating code, and if cancel = true, set focus.
            Dim validatingArgs As New System.ComponentModel.CancelEventArgs
            Call MyBase.OnValidating(validatingArgs)
            ' unlike original vb6 this will just leave us where we started....
            If validatingArgs.Cancel AndAlso Me.ActiveControl IsNot Nothing Then
                Me.ActiveControl.Focus()
            Else
                Call MyBase.OnValidated(e)
            End If
        End If
    End Sub

    Public Sub SetFocus()
        ' Focuses the inner list so it becomes ActiveControl. The result of Focus is ignored, so a
        ' hidden or disabled list stays unfocused silently.
        lstListBox.Focus()
    End Sub

    Public Sub Clear()
        ' Removes every item, which also clears the selection, so ListIndex returns -1.
        lstListBox.Items.Clear()
    End Sub

    Public Sub AddItem(ByVal vsItem As String)
        ' Duplicates are allowed, and a Nothing item raises ArgumentNullException. When Sorted is
        ' True the item is placed in sort order, not at the end.
        lstListBox.Items.Add(vsItem)
    End Sub

#End Region

    Private Sub lstListBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstListBox.SelectedIndexChanged

    End Sub
End Class

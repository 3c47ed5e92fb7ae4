''' <summary>
''' COM-visible user control wrapping a single Windows Forms Label (lblLabel, docked to fill the
''' control). Only the members declared here form its COM surface. The three GUID constants fix its
''' COM identity, so changing them breaks clients built against the registered control.
''' </summary>
<ComClass(Label.ClassId, Label.InterfaceId, Label.EventsId)> Public Class Label

    Public Event Click()
    Public Event DblClick()

#Region "VB6 Interop Code"

    ''' <summary>
    ''' These values must stay constant once clients are registered. A new GUID is seen as a
    ''' different COM class, interface or event source.
    ''' </summary>
    Public Const ClassId As String = "a5356f5d-081f-4581-aab8-692320ad3bc6"
    Public Const InterfaceId As String = "3f1cbc47-37d1-426e-875d-eac546c16762"
    Public Const EventsId As String = "a2e85380-2c82-465d-8808-8b5c2753a9b3"

#End Region
#Region "Interop Code - Do Not Modify"

    'The COM 'Register/Unregister' Methods take care of registration with the MS-Interop layer
    ' Do NOT delete these
    'UPGRADE_NOTE: Ce code est marqué pour être injecté durant le lancement Interop Form Tools en tant qu'attribut [ComRegisterFunction]. Cliquez ici  ''ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="F431586C-FAF6-4929-9F76-BBD6EF09F235"' pour plus d'informations.
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    <System.Runtime.InteropServices.ComRegisterFunction()> Private Shared Sub Register(ByVal t As Type)
        ' Runs during COM registration of the assembly because of the ComRegisterFunction
        ' attribute. Unregister must stay its counterpart.
        ComRegistration.RegisterControl(t)
    End Sub

    'UPGRADE_NOTE: Ce code est marqué pour être injecté durant le lancement Interop Form Tools en tant qu'attribut [ComUnregisterFunction]. Cliquez ici ''ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0E000653-D370-4637-A86B-16BB3456070A"' pour plus d'informations.
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    <System.Runtime.InteropServices.ComUnregisterFunction()> Private Shared Sub Unregister(ByVal t As Type)
        ComRegistration.UnregisterControl(t)
    End Sub
#End Region
#Region "InteropUserControl internal class controls and events"

    ' Do NOT modify or remove this code - it is necessary for VB6 interop
    Private Sub InteropUserControl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblLabel.Click, MyBase.Click
        ' Handles clicks on both the inner label and the control itself. Because the label fills
        ' the control, nearly every click reaches COM through this one Click event.
        RaiseEvent Click()
    End Sub

    ' Do NOT modify or remove this code - it is necessary for VB6 interop
    Private Sub InteropUserControl_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick, lblLabel.DoubleClick
        RaiseEvent DblClick()
    End Sub

#End Region

#Region "Property gets/Lets"

    ' Visible
    'UPGRADE_NOTE: Hide et Show ont été mis à niveau. Cliquez ici pour en savoir plus 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
    Public Shadows Property Visible() As Boolean
        Get
            ' Redeclared with Shadows only so it is part of this class's own members. It forwards
            ' straight to the base property.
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
            ' COM clients exchange colours as OLE colour integers. The inner label has no colour
            ' of its own, so it follows the control's ForeColor and BackColor.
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
            ' Always Nothing, which matches the setter. The base image is cleared on every
            ' assignment.
            Return Nothing
        End Get
        Set(ByVal Value As System.Drawing.Image)
            If Value IsNot Nothing Then
                ' A non-null image only produces this information box; it is never kept.
                MsgBox("Setting the background image of an Interop UserControl is not supported, please use a PictureBox instead.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information)
            End If
            MyBase.BackgroundImage = Nothing
        End Set
    End Property

    ' AutoSize
    Public Overloads Property AutoSize() As Boolean
        Get
            ' Reads and writes the inner label's AutoSize, not the user control's.
            AutoSize = lblLabel.AutoSize
        End Get
        Set(ByVal value As Boolean)
            lblLabel.AutoSize = value
        End Set
    End Property

    ' MaximumWidth
    Public Property MaximumWidth() As Integer
        Get
            MaximumWidth = lblLabel.MaximumSize.Width
        End Get
        Set(ByVal Value As Integer)
            ' Only the width changes; the current height limit is kept. For example, MaximumSize
            ' (0,0) becomes (200,0) after MaximumWidth = 200. A zero dimension means no limit.
            lblLabel.MaximumSize = New System.Drawing.Size(Value, lblLabel.MaximumSize.Height)
        End Set
    End Property

    ' MaximumHeight
    Public Property MaximumHeight() As Integer
        Get
            MaximumHeight = lblLabel.MaximumSize.Height
        End Get
        Set(ByVal Value As Integer)
            lblLabel.MaximumSize = New System.Drawing.Size(lblLabel.MaximumSize.Width, Value)
        End Set
    End Property

    ' FontBold
    Public Property FontBold() As Boolean
        Get
            FontBold = lblLabel.Font.Bold
        End Get
        Set(ByVal value As Boolean)
            If value Then
                ' Creates a font with exactly this style, so Bold drops italic or underline, and
                ' Regular clears every style flag. Set Font before FontBold: once lblLabel has its
                ' own font, it no longer follows the control's Font.
                lblLabel.Font = New System.Drawing.Font(lblLabel.Font, System.Drawing.FontStyle.Bold)
            Else
                lblLabel.Font = New System.Drawing.Font(lblLabel.Font, System.Drawing.FontStyle.Regular)
            End If
        End Set
    End Property

    ' Alignment
    Public Property Alignment() As HorizontalAlignment
        Get
            ' Direct numeric cast between ContentAlignment and HorizontalAlignment. A top or
            ' bottom alignment comes back as a number outside this enum.
            Return lblLabel.TextAlign
        End Get
        Set(ByVal Value As HorizontalAlignment)
            lblLabel.TextAlign = Value
        End Set
    End Property
    ''' <summary>
    ''' Values equal ContentAlignment MiddleLeft (16), MiddleCenter (32) and MiddleRight (64). Text
    ''' therefore stays vertically centred. The designer default MiddleLeft reads as LEFT.
    ''' </summary>
    Public Enum HorizontalAlignment
        LEFT = &H10
        CENTRE = &H20
        RIGHT = &H40
    End Enum

    ' Appearance
    Public Property Appearance() As System.Windows.Forms.BorderStyle
        Get
            Return lblLabel.BorderStyle
        End Get
        Set(ByVal Value As System.Windows.Forms.BorderStyle)
            lblLabel.BorderStyle = Value
        End Set
    End Property


    ' Font
    <System.CLSCompliant(False)> _
    Public Property Font() As stdole.IFontDisp
        Get
            ' Built from the control's own Font, so a bold style set through FontBold on lblLabel
            ' is not reflected here.
            Return ActiveXControlHelpers.GetIFontDispFromFont( _
                New Font(MyBase.Font.Name, MyBase.Font.Size, MyBase.Font.Style, System.Drawing.GraphicsUnit.Point, 0))
        End Get
        Set(ByVal Value As stdole.IFontDisp)
            MyBase.Font = ActiveXControlHelpers.GetFontFromIFontDisp(Value)
        End Set
    End Property

    'UPGRADE_NOTE: Caption est mis à niveau vers Text. Cliquez ici pour en savoir plus 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
    Public Property Caption() As String
        Get
            ' Maps to the inner label's text; the user control's own Text is not used.
            Return lblLabel.Text
        End Get
        Set(ByVal Value As String)
            lblLabel.Text = Value
        End Set
    End Property

    ' Right2Left
    Public Property Right2Left() As Boolean
        Get
            ' Only an explicit Yes reads as True. The default Inherit reads as False even inside a
            ' right-to-left container.
            Right2Left = IIf(lblLabel.RightToLeft = System.Windows.Forms.RightToLeft.Yes, True, False)
        End Get
        Set(ByVal Value As Boolean)
            If Value = True Then
                lblLabel.RightToLeft = System.Windows.Forms.RightToLeft.Yes
            Else
                lblLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
            End If
        End Set
    End Property

#End Region
#Region "Standard Members"

    ' Standard Members
    'UPGRADE_NOTE: Refresh a été mis à niveau. Cliquez ici pour en savoir plus 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
    Public Overrides Sub Refresh()
        ' Control.Refresh also repaints the child label.
        MyBase.Refresh()
    End Sub

#End Region
#Region "UserControl events (for LostFocus)"

    Private Sub UserControl_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        ActiveXControlHelpers.HandleFocus(Me)
    End Sub

#End Region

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
            ' A mouse press on a child window such as lblLabel reaches the container as a parent
            ' notification.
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
                ' The guard stops re-entry: disposing destroys the window and can deliver this
                ' message again while Disposing is already True. MyBase.WndProc still runs
                ' afterwards.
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
        ' Every child added, including lblLabel in InitializeComponent, gets ValidationHandler
        ' attached.
        ActiveXControlHelpers.WireUpHandlers(e.Control, AddressOf ValidationHandler)
    End Sub

    ''' <summary>
    ''' Raises Leave, Validating and Validated on the container once focus is no longer anywhere
    ''' inside it.
    ''' </summary>
    Friend Sub ValidationHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        ' if the container has the focus, then exit - otherwise we will most likely end up
        ' deactivating and activating ourselves - bad stuff (flickering & tickiness!)
        If Me.ContainsFocus Then Exit Sub

        ' call our base validation routine
        Call MyBase.OnLeave(e)
        ' With CausesValidation False, neither Validating nor Validated is raised, but Leave has
        ' already been raised.
        If Me.CausesValidation Then
            ' must call the validating code, and if cancel = true, set focus.
            Dim validatingArgs As New System.ComponentModel.CancelEventArgs
            ' Cancel from a Validating handler puts focus back on the last active child.
            Call MyBase.OnValidating(validatingArgs)
            ' unlike original vb6 this will just leave us where we started....
            If validatingArgs.Cancel AndAlso Me.ActiveControl IsNot Nothing Then
                Me.ActiveControl.Focus()
            Else
                Call MyBase.OnValidated(e)
            End If
        End If
    End Sub

End Class

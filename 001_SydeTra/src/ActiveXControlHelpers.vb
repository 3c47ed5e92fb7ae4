''' <summary>
''' Conversions and focus wiring shared by the controls: OLE colours, pictures and fonts cross to
''' the host in their COM forms, and leaving a control raises its Leave and validation events.
''' Written in managed code only: no OLE library is called.
''' </summary>
Friend Module ActiveXControlHelpers

#Region "Window messages"
    Friend Const WM_SETFOCUS As Integer = &H7
    Friend Const WM_LBUTTONDOWN As Integer = &H201
    Friend Const WM_RBUTTONDOWN As Integer = &H204
    Friend Const WM_PARENTNOTIFY As Integer = &H210
#End Region

#Region "OLE colours"
    ''' <summary>
    ''' Flag of an OLE colour that names a system colour; the low word is its index.
    ''' </summary>
    Private Const OLE_SYSCOLOR As Integer = &H80000000

    ''' <summary>
    ''' System colours in the order of their indexes (0 scroll bar ... 15 button face ... 30 menu
    ''' bar). Index 25 names no colour.
    ''' </summary>
    Private ReadOnly maeSystemColors() As KnownColor = { _
        KnownColor.ScrollBar, KnownColor.Desktop, KnownColor.ActiveCaption, KnownColor.InactiveCaption, _
        KnownColor.Menu, KnownColor.Window, KnownColor.WindowFrame, KnownColor.MenuText, _
        KnownColor.WindowText, KnownColor.ActiveCaptionText, KnownColor.ActiveBorder, KnownColor.InactiveBorder, _
        KnownColor.AppWorkspace, KnownColor.Highlight, KnownColor.HighlightText, KnownColor.Control, _
        KnownColor.ControlDark, KnownColor.GrayText, KnownColor.ControlText, KnownColor.InactiveCaptionText, _
        KnownColor.ControlLightLight, KnownColor.ControlDarkDark, KnownColor.ControlLight, KnownColor.InfoText, _
        KnownColor.Info, 0, KnownColor.HotTrack, KnownColor.GradientActiveCaption, _
        KnownColor.GradientInactiveCaption, KnownColor.MenuHighlight, KnownColor.MenuBar}

    ''' <summary>
    ''' An OLE colour: &amp;H80000000 Or the index for a system colour, else red in the low byte,
    ''' then green, then blue (pure red is 255).
    ''' </summary>
    Friend Function GetOleColorFromColor(ByVal voColor As Color) As Integer
        If voColor.IsSystemColor Then
            Dim eKnown As KnownColor = voColor.ToKnownColor()
            ' The button colours are other names of the control colours.
            If eKnown = KnownColor.ButtonFace Then eKnown = KnownColor.Control
            If eKnown = KnownColor.ButtonShadow Then eKnown = KnownColor.ControlDark
            If eKnown = KnownColor.ButtonHighlight Then eKnown = KnownColor.ControlLightLight
            Return OLE_SYSCOLOR Or Array.IndexOf(maeSystemColors, eKnown)
        End If
        Return CInt(voColor.R) Or (CInt(voColor.G) << 8) Or (CInt(voColor.B) << 16)
    End Function

    Friend Function GetColorFromOleColor(ByVal viOleColor As Integer) As Color
        If (viOleColor And OLE_SYSCOLOR) <> 0 Then
            Return Color.FromKnownColor(maeSystemColors(viOleColor And &HFFFF))
        End If
        Return Color.FromArgb(viOleColor And &HFF, (viOleColor >> 8) And &HFF, (viOleColor >> 16) And &HFF)
    End Function
#End Region

#Region "Pictures and fonts"
    Friend Function GetIPictureFromPicture(ByVal voImage As Image) As stdole.IPicture
        Return New OlePicture(voImage)
    End Function

    ''' <summary>
    ''' Only a picture handed out by GetIPictureFromPicture can be read back.
    ''' </summary>
    Friend Function GetPictureFromIPicture(ByVal voPicture As stdole.IPicture) As Image
        Return DirectCast(voPicture, OlePicture).Image
    End Function

    ''' <summary>
    ''' Copies the font's face, size in points, style and character set.
    ''' </summary>
    Friend Function GetIFontDispFromFont(ByVal voFont As Font) As stdole.IFontDisp
        Dim oFontDisp As New OleFont()
        oFontDisp.Name = voFont.Name
        oFontDisp.Size = CDec(voFont.SizeInPoints)
        oFontDisp.Bold = voFont.Bold
        oFontDisp.Italic = voFont.Italic
        oFontDisp.Underline = voFont.Underline
        oFontDisp.Strikethrough = voFont.Strikeout
        oFontDisp.Charset = voFont.GdiCharSet
        Return oFontDisp
    End Function

    ''' <summary>
    ''' Reads any IFontDisp through its properties; Nothing gives Nothing, so the control takes
    ''' its parent's font again.
    ''' </summary>
    Friend Function GetFontFromIFontDisp(ByVal voFontDisp As stdole.IFontDisp) As Font
        If voFontDisp Is Nothing Then Return Nothing
        Dim eStyle As FontStyle = FontStyle.Regular
        If voFontDisp.Bold Then eStyle = eStyle Or FontStyle.Bold
        If voFontDisp.Italic Then eStyle = eStyle Or FontStyle.Italic
        If voFontDisp.Underline Then eStyle = eStyle Or FontStyle.Underline
        If voFontDisp.Strikethrough Then eStyle = eStyle Or FontStyle.Strikeout
        Return New Font(voFontDisp.Name, CSng(voFontDisp.Size), eStyle, GraphicsUnit.Point, CByte(voFontDisp.Charset And &HFF))
    End Function

    ''' <summary>
    ''' A picture as the host sees it: its type and its size in HIMETRIC (0.01 mm). Drawing through
    ''' GDI handles and device contexts is not available.
    ''' </summary>
    Private Class OlePicture
        Implements stdole.IPicture

        Private Const PICTYPE_BITMAP As Short = 1
        Private Const PICTYPE_METAFILE As Short = 2
        Private Const PICTYPE_ICON As Short = 3
        Private Const HIMETRIC_PER_INCH As Double = 2540

        Friend ReadOnly Image As Image
        Private mbKeepOriginalFormat As Boolean

        Friend Sub New(ByVal voImage As Image)
            Image = voImage
        End Sub

        Public ReadOnly Property Type As Short Implements stdole.IPicture.Type
            Get
                If TypeOf Image Is Imaging.Metafile Then Return PICTYPE_METAFILE
                If Image.RawFormat.Equals(Imaging.ImageFormat.Icon) Then Return PICTYPE_ICON
                Return PICTYPE_BITMAP
            End Get
        End Property

        Public ReadOnly Property Width As Integer Implements stdole.IPicture.Width
            Get
                Return CInt(Image.Width * HIMETRIC_PER_INCH / Image.HorizontalResolution)
            End Get
        End Property

        Public ReadOnly Property Height As Integer Implements stdole.IPicture.Height
            Get
                Return CInt(Image.Height * HIMETRIC_PER_INCH / Image.VerticalResolution)
            End Get
        End Property

        Public Property KeepOriginalFormat As Boolean Implements stdole.IPicture.KeepOriginalFormat
            Get
                Return mbKeepOriginalFormat
            End Get
            Set(ByVal value As Boolean)
                mbKeepOriginalFormat = value
            End Set
        End Property

        Public ReadOnly Property Attributes As Integer Implements stdole.IPicture.Attributes
            Get
                Return 0
            End Get
        End Property

        Public Sub PictureChanged() Implements stdole.IPicture.PictureChanged
        End Sub

#Region "GDI handles (not available)"
        Public ReadOnly Property Handle As Integer Implements stdole.IPicture.Handle
            Get
                Throw New NotSupportedException()
            End Get
        End Property

        Public Property hPal As Integer Implements stdole.IPicture.hPal
            Get
                Throw New NotSupportedException()
            End Get
            Set(ByVal value As Integer)
                Throw New NotSupportedException()
            End Set
        End Property

        Public ReadOnly Property CurDC As Integer Implements stdole.IPicture.CurDC
            Get
                Throw New NotSupportedException()
            End Get
        End Property

        Public Sub Render(ByVal hdc As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal xSrc As Integer, ByVal ySrc As Integer, ByVal cxSrc As Integer, ByVal cySrc As Integer, ByVal pRcWBounds As IntPtr) Implements stdole.IPicture.Render
            Throw New NotSupportedException()
        End Sub

        Public Sub SelectPicture(ByVal hdcIn As Integer, ByRef phdcOut As Integer, ByRef phbmpOut As Integer) Implements stdole.IPicture.SelectPicture
            Throw New NotSupportedException()
        End Sub

        Public Sub SaveAsFile(ByVal pstm As IntPtr, ByVal fSaveMemCopy As Boolean, ByRef pcbSize As Integer) Implements stdole.IPicture.SaveAsFile
            Throw New NotSupportedException()
        End Sub

        Public Sub SetHdc(ByVal hdc As Integer) Implements stdole.IPicture.SetHdc
            Throw New NotSupportedException()
        End Sub
#End Region
    End Class

    ''' <summary>
    ''' A font as the host sees it. Bold and Weight follow each other (700 bold, 400 normal).
    ''' </summary>
    Private Class OleFont
        Implements stdole.IFontDisp

        Private Const FW_NORMAL As Short = 400
        Private Const FW_BOLD As Short = 700

        Public Property Name As String Implements stdole.IFontDisp.Name
        Public Property Size As Decimal Implements stdole.IFontDisp.Size
        Public Property Italic As Boolean Implements stdole.IFontDisp.Italic
        Public Property Underline As Boolean Implements stdole.IFontDisp.Underline
        Public Property Strikethrough As Boolean Implements stdole.IFontDisp.Strikethrough
        Public Property Charset As Short Implements stdole.IFontDisp.Charset
        Public Property Weight As Short = FW_NORMAL Implements stdole.IFontDisp.Weight

        Public Property Bold As Boolean Implements stdole.IFontDisp.Bold
            Get
                Return Weight >= FW_BOLD
            End Get
            Set(ByVal value As Boolean)
                Weight = If(value, FW_BOLD, FW_NORMAL)
            End Set
        End Property
    End Class
#End Region

#Region "Focus"
    ''' <summary>
    ''' Each control's leave handler, kept for HandleFocus.
    ''' </summary>
    Private ReadOnly moLeaveHandlers As New System.Runtime.CompilerServices.ConditionalWeakTable(Of Object, EventHandler)

    ''' <summary>
    ''' Hooks the handler (a control's ValidationHandler) to the LostFocus of the child and of
    ''' each control inside it, so that focus leaving through any of them reaches it.
    ''' </summary>
    Friend Sub WireUpHandlers(ByVal voControl As Control, ByVal voHandler As EventHandler)
        If voHandler.Target IsNot Nothing Then
            moLeaveHandlers.Remove(voHandler.Target)
            moLeaveHandlers.Add(voHandler.Target, voHandler)
        End If
        HookLostFocus(voControl, voHandler)
    End Sub

    Private Sub HookLostFocus(ByVal voControl As Control, ByVal voHandler As EventHandler)
        AddHandler voControl.LostFocus, voHandler
        For Each oChild As Control In voControl.Controls
            HookLostFocus(oChild, voHandler)
        Next
    End Sub

    ''' <summary>
    ''' The user control itself lost focus (it held it with no child focused, or focus went into a
    ''' child): its leave handler runs, and raises Leave and the validation events only if focus
    ''' is no longer inside.
    ''' </summary>
    Friend Sub HandleFocus(ByVal voUserControl As UserControl)
        Dim oHandler As EventHandler = Nothing
        If moLeaveHandlers.TryGetValue(voUserControl, oHandler) Then
            oHandler(voUserControl, EventArgs.Empty)
        End If
    End Sub
#End Region

End Module

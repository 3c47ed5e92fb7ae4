''' <summary>
''' Form placing helpers used by Main and Location: saved form bounds, centring on the screen or in
''' the desktop work area (the screen less the task bar), filling the work area, and the standard
''' window sizes offered by Location's Size menu.
''' </summary>
Public Module TB_FormTools

#Region " Screen sizes "

    Public Const glVGAWidth As Long = 640
    Public Const glVGAHeight As Long = 480
    Public Const ml800x600Width As Long = 800
    Public Const ml800x600Height As Long = 600
    Public Const ml1024x768Width As Long = 1024
    Public Const ml1024x768Height As Long = 768
    Public Const gl1280x768Width As Long = 1280
    Public Const gl1280x768Height As Long = 768
    Public Const ml1152x864Width As Long = 1152
    Public Const ml1152x864Height As Long = 864
    Public Const ml1280x1024Width As Long = 1280
    Public Const ml1280x1024Height As Long = 1024
    Public Const ml1400x1050Width As Long = 1400
    Public Const ml1400x1050Height As Long = 1050
    Public Const ml1600x1200Width As Long = 1600
    Public Const ml1600x1200Height As Long = 1200

#End Region

#Region " Form information "

    ''' <summary>
    ''' Reads the form's saved window state and bounds (VB's program settings, under vsAppName,
    ''' default the product name, and section vsSection, default the form's name). Returns True only
    ''' when all five values are saved; the ByRef arguments are then filled in.
    ''' </summary>
    Public Function TB_GetFormInformation(ByVal frm As Form, ByRef iState As Integer, ByRef lLeft As Long, ByRef lTop As Long, ByRef lWidth As Long, ByRef lHeight As Long, Optional ByVal vsAppName As String = Nothing, Optional ByVal vsSection As String = Nothing) As Boolean
        Dim sApp As String = If(String.IsNullOrEmpty(vsAppName), Application.ProductName, vsAppName)
        Dim sSection As String = If(String.IsNullOrEmpty(vsSection), frm.Name, vsSection)
        Dim sValues(4) As String
        Dim sKeys() As String = {"State", "Left", "Top", "Width", "Height"}

        For i As Integer = 0 To 4
            sValues(i) = GetSetting(sApp, sSection, sKeys(i), "")
            If Not IsNumeric(sValues(i)) Then Return False
        Next
        iState = CInt(sValues(0))
        lLeft = CLng(sValues(1))
        lTop = CLng(sValues(2))
        lWidth = CLng(sValues(3))
        lHeight = CLng(sValues(4))
        Return True
    End Function

#End Region

#Region " Centring and filling "

    ''' <summary>
    ''' Centres frm on the screen (or, when bInWorkArea is True, in the desktop work area), moved by
    ''' the offsets. When vntIsCentered is passed (not Nothing) the form is not moved: it is set to
    ''' whether the form already stands there.
    ''' </summary>
    Public Sub TB_CenterForm(ByVal frm As Form, Optional ByVal lOffsetLeft As Long = 0, Optional ByVal lOffsetTop As Long = 0, Optional ByVal bInWorkArea As Boolean = False, Optional ByRef vntIsCentered As Object = Nothing)
        Dim oArea As Rectangle = If(bInWorkArea, Screen.PrimaryScreen.WorkingArea, Screen.PrimaryScreen.Bounds)
        Dim lLeft As Integer = CInt(oArea.Left + (oArea.Width - frm.Width) \ 2 + lOffsetLeft)
        Dim lTop As Integer = CInt(oArea.Top + (oArea.Height - frm.Height) \ 2 + lOffsetTop)

        If vntIsCentered IsNot Nothing Then
            vntIsCentered = (frm.Left = lLeft And frm.Top = lTop)
        Else
            frm.SetBounds(lLeft, lTop, frm.Width, frm.Height)
        End If
    End Sub

    ''' <summary>TB_CenterForm in the desktop work area.</summary>
    Public Sub TB_CenterForm32(ByVal frm As Form, Optional ByVal lOffsetLeft As Long = 0, Optional ByVal lOffsetTop As Long = 0, Optional ByRef vntIsCentered As Object = Nothing)
        TB_CenterForm(frm, lOffsetLeft, lOffsetTop, True, vntIsCentered)
    End Sub

    Public Sub TB_GetDesktopWorkArea(ByRef lLeft As Integer, ByRef lTop As Integer, ByRef lWidth As Integer, ByRef lHeight As Integer)
        With Screen.PrimaryScreen.WorkingArea
            lLeft = .Left
            lTop = .Top
            lWidth = .Width
            lHeight = .Height
        End With
    End Sub

    ''' <summary>True when frm's bounds are exactly the desktop work area.</summary>
    Public Function TB_WindowIsItAlreadyFullScreen(ByVal frm As Form) As Boolean
        Return frm.Bounds = Screen.PrimaryScreen.WorkingArea
    End Function

    ''' <summary>Gives frm (restored if maximized) the whole desktop work area.</summary>
    Public Sub TB_FillDesktop32(ByVal frm As Form)
        If frm.WindowState <> FormWindowState.Normal Then frm.WindowState = FormWindowState.Normal
        frm.Bounds = Screen.PrimaryScreen.WorkingArea
    End Sub

    ''' <summary>
    ''' Fits a requested size into the desktop work area: width and height are cut to it, and left
    ''' and top are set so that the window is centred in it.
    ''' </summary>
    Public Sub TB_WindowSizeOnWindow(ByRef lLeft As Integer, ByRef lTop As Integer, ByRef lWidth As Integer, ByRef lHeight As Integer)
        With Screen.PrimaryScreen.WorkingArea
            lWidth = Math.Min(lWidth, .Width)
            lHeight = Math.Min(lHeight, .Height)
            lLeft = .Left + (.Width - lWidth) \ 2
            lTop = .Top + (.Height - lHeight) \ 2
        End With
    End Sub

    ''' <summary>
    ''' Returns True when the bounds lie inside the desktop work area. Otherwise they are moved (and
    ''' cut, if larger) into it and False is returned.
    ''' </summary>
    Public Function TB_MakeSureOnScreen(ByRef lLeft As Integer, ByRef lTop As Integer, ByRef lWidth As Integer, ByRef lHeight As Integer) As Boolean
        Dim oArea As Rectangle = Screen.PrimaryScreen.WorkingArea
        If oArea.Contains(New Rectangle(lLeft, lTop, lWidth, lHeight)) Then Return True

        lWidth = Math.Min(lWidth, oArea.Width)
        lHeight = Math.Min(lHeight, oArea.Height)
        lLeft = Math.Max(oArea.Left, Math.Min(lLeft, oArea.Right - lWidth))
        lTop = Math.Max(oArea.Top, Math.Min(lTop, oArea.Bottom - lHeight))
        Return False
    End Function

    ''' <summary>
    ''' Calls the public method vsMethod (without arguments) of frm's active MDI child, if there is
    ''' one and it has such a method.
    ''' </summary>
    Public Sub TB_InvokeMethodInActiveChild(ByVal frm As Form, ByVal vsMethod As String)
        Dim oChild As Form = frm.ActiveMdiChild
        If oChild Is Nothing Then Exit Sub
        Dim oMethod As System.Reflection.MethodInfo = oChild.GetType().GetMethod(vsMethod, Type.EmptyTypes)
        If oMethod IsNot Nothing Then oMethod.Invoke(oChild, Nothing)
    End Sub

#End Region

End Module

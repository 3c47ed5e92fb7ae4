''' <summary>
''' Builds a Window menu onto a form's MainMenu and carries out the placement its items offer:
''' centering, MDI arranging, preset sizes, filling along a desktop edge and moving to a corner.
''' BuildWindowMenu stores the form and menu in mfrm and mmnu, which every handler reads, so the
''' public helpers that use mfrm also need that call to have run first. Selecting a parent item
''' refreshes which of its children are enabled by comparing the form's current bounds with the
''' desktop work area. Clicking a leaf item picks its action with Select Case on the item's Text.
''' Because matching is done by caption, the constants and the sDock/sFullScreen properties are what
''' tie building, enabling and acting together.
''' </summary>
Public Class Location


#Region " Declarations And Constants "

	''' <summary>
	''' Form the menu acts on. It is set only by BuildWindowMenu and read by every handler, so it
	''' stays Nothing until that call.
	''' </summary>
	Private mfrm As Form
	''' <summary>
	''' Main menu the Window item is appended to, stored alongside mfrm.
	''' </summary>
	Private mmnu As MainMenu

	' Window Menu
	Private Const mcsWinWindow As String = "&Window"
	''' <summary>
	''' Captions double as identifiers: handlers choose their action from the clicked item's Text,
	''' so editing a caption changes both what is shown and what is matched.
	''' </summary>
	Private Const mcsWinCenter As String = "&Center"
	Private Const mcsWinOnScreen As String = "On &Screen"
	Private Const mcsWinInDesktop As String = "In &Desktop"
	Private Const mcsWinArrange As String = "&Arrange"
	Private Const mcsWinTileHorizontal As String = "Tile &Horizontally"
	Private Const mcsWinTileVertical As String = "Tile &Vertically"
	Private Const mcsWinCascade As String = "&Cascade"
	Private Const mcsWinArrangeIcons As String = "Arrange &Icons"
	Private Const mcsDock As String = "&Fill"
	Private Const mcsCorner As String = "&Corner"
	Private Const mcsCornerTopLeft As String = "Top &Left"
	Private Const mcsCornerTopRight As String = "Top &Right"
	Private Const mcsCornerBottomLeft As String = "&Bottom Left"
	Private Const mcsCornerBottomRight As String = "Botto&m Right"
	Private Const mcsSize As String = "&Size"
	Private Const mcs640x480 As String = "&640x480 [VGA]"
	Private Const mcs800x600 As String = "&800x600 [SVGA]"
	Private Const mcs1024x768 As String = "1&024x768 [XVGA]"
	Private Const mcs1280x768 As String = "1280x768 [&Wide]"
	Private Const mcs1152x864 As String = "1&152x864"
	Private Const mcs1280x1024 As String = "1&280x1024"
	Private Const mcs1400x1050 As String = "1&400x1050"
	Private Const mcs1600x1200 As String = "1&600x1200"
	''' <summary>
	''' Unlike the constants, the Fill and Full Screen captions are fields exposed through
	''' properties. A change must be made before BuildWindowMenu, because items keep the Text they
	''' were built with while Dock, SetWindowDockMenu and the Size handlers compare against the
	''' current property values.
	''' </summary>
	Private m_strsDockLeft As String = "&Left"
	Private m_strsDockRight As String = "&Right"
	Private m_strsDockTop As String = "&Top"
	Private m_strsDockBottom As String = "&Bottom"
	Private m_strsFullScreen As String = "&Full Screen"

	Private Enum eDock
		eLeft = 1
		eRight
		eTop
		eBottom
	End Enum

	Private Enum eCorner
		eUpperLeft = 1
		eUpperRight
		eBottomLeft
		eBottomRight
	End Enum

	''' <summary>
	''' For Dock and Corner, Build is -1; for Arrange and Size, Build is 0. Every optional parameter
	''' of BuildWindowMenu defaults to NoBuild, so a call passing only frm and mnu yields a Window
	''' menu holding just Center.
	''' </summary>
	Public Enum eWinBuildDock
		Build = -1
		NoBuild = 0
	End Enum

	Public Enum eWinBuildCorner
		Build = -1
		NoBuild = 0
	End Enum

	Public Enum eWinBuildArrange
		Build = 0
		NoBuild = -1
	End Enum

	Public Enum eWinBuildSize
		Build = 0
		NoBuild = -1
	End Enum

#End Region

#Region " User Code "

	''' <summary>
	''' Each submenu is appended only when its flag equals Build, and its leaf items get click
	''' handlers that dispatch by caption. The Size submenu additionally needs the VGA pair to fit
	''' the work area, and each larger preset is added only if it fits too. Calling this twice
	''' appends a second Window menu and replaces mfrm and mmnu.
	''' </summary>
	Public Sub BuildWindowMenu(ByVal frm As Form, ByVal mnu As MainMenu, Optional ByVal bNoBuildArrangeMenu As eWinBuildArrange = eWinBuildArrange.NoBuild, Optional ByVal bBuildDockMenu As eWinBuildDock = eWinBuildDock.NoBuild, Optional ByVal bNoBuildSizeMenu As eWinBuildSize = eWinBuildSize.NoBuild, Optional ByVal bBuildCornerMenu As eWinBuildCorner = eWinBuildCorner.NoBuild)

		' Puts together the Window menu items
		Dim miCurrent As New System.Windows.Forms.MenuItem
		' miSub starts as the Center item. Later branches assign a fresh MenuItem before reusing
		' it, so each Add receives a distinct instance.
		Dim miSub As New System.Windows.Forms.MenuItem
		Dim miSubSub As New System.Windows.Forms.MenuItem

		mfrm = frm
		mmnu = mnu

		' Add Window
		With mmnu
			miCurrent.Text = mcsWinWindow
			' MdiList invokes list of opened MDI child forms in the Window menu
			If mfrm.IsMdiContainer Then miCurrent.MdiList = True
			' Adding to mmnu sets miCurrent.Index to its position, and the With below uses that
			' index to fetch the same item back before wiring it.
			.MenuItems.Add(miCurrent)

			' The Select handler on the top-level item refreshes the Center, Fill and Corner items
			' each time the menu is opened.
			With .MenuItems.Item(miCurrent.Index)

				' Add handler to process Windows menu
				AddHandler .Select, AddressOf WindowMenu_Select

				' Add Window/Center
				miSub.Text = mcsWinCenter
				.MenuItems.Add(miSub)
				' Center is wired to WindowMenuItem_Click, which passes mfrm to TB_CenterForm32.
				AddHandler .MenuItems(miSub.Index).Click, AddressOf WindowMenuItem_Click

				' Add Window/Arrange, if specified
				If bNoBuildArrangeMenu = eWinBuildArrange.Build Then

					miSub = New System.Windows.Forms.MenuItem
					miSub.Text = mcsWinArrange
					.MenuItems.Add(miSub)

					With .MenuItems(miSub.Index)
						AddHandler .Select, AddressOf WindowMenuItem_Select

						' Add Window/Arrange/TileHorizontal
						miSubSub = New System.Windows.Forms.MenuItem
						miSubSub.Text = mcsWinTileHorizontal
						.MenuItems.Add(miSubSub)
						AddHandler .MenuItems(miSubSub.Index).Click, AddressOf WindowMenuSubItemArrange_Click

						' Add Window/Arrange/TileVertical
						miSubSub = New System.Windows.Forms.MenuItem
						miSubSub.Text = mcsWinTileVertical
						.MenuItems.Add(miSubSub)
						AddHandler .MenuItems(miSubSub.Index).Click, AddressOf WindowMenuSubItemArrange_Click

						' Add Window/Arrange/Cascade
						miSubSub = New System.Windows.Forms.MenuItem
						miSubSub.Text = mcsWinCascade
						.MenuItems.Add(miSubSub)
						AddHandler .MenuItems(miSubSub.Index).Click, AddressOf WindowMenuSubItemArrange_Click

						' Add Window/Arrange/Arrange Icons
						miSubSub = New System.Windows.Forms.MenuItem
						miSubSub.Text = mcsWinArrangeIcons
						.MenuItems.Add(miSubSub)
						AddHandler .MenuItems(miSubSub.Index).Click, AddressOf WindowMenuSubItemArrange_Click
					End With
				End If

				' Add Window/Size, if this size is supported by the user's current screen
				If bNoBuildSizeMenu = eWinBuildSize.Build Then

					' The Size submenu is created only if the glVGAWidth/glVGAHeight pair fits
					' within the work area. Otherwise no Size item appears at all, not even Full
					' Screen.
					If SizeSupportedOnUsersScreen(glVGAWidth, glVGAHeight) Then

						miSub = New System.Windows.Forms.MenuItem
						miSub.Text = mcsSize
						.MenuItems.Add(miSub)

						With .MenuItems.Item(miSub.Index)
							AddHandler .Select, AddressOf WindowMenuItem_Select

							' Add Window/Size/640x480
							miSubSub = New System.Windows.Forms.MenuItem
							miSubSub.Text = mcs640x480
							.MenuItems.Add(miSubSub)
							AddHandler .MenuItems(miSubSub.Index).Click, AddressOf WindowMenuSubItemSize_Click

							' Add Window/Size/800x600, if supported
							If SizeSupportedOnUsersScreen(ml800x600Width, ml800x600Height) Then
								miSubSub = New System.Windows.Forms.MenuItem
								miSubSub.Text = mcs800x600
								.MenuItems.Add(miSubSub)
								AddHandler .MenuItems(miSubSub.Index).Click, AddressOf WindowMenuSubItemSize_Click
							End If

							' Add Window/Size/1024x768, if supported
							If SizeSupportedOnUsersScreen(ml1024x768Width, ml1024x768Height) Then
								miSubSub = New System.Windows.Forms.MenuItem
								miSubSub.Text = mcs1024x768
								.MenuItems.Add(miSubSub)
								AddHandler .MenuItems(miSubSub.Index).Click, AddressOf WindowMenuSubItemSize_Click
							End If

							' Add Window/Size/1280x768, if supported
							If SizeSupportedOnUsersScreen(gl1280x768Width, gl1280x768Height) Then
								miSubSub = New System.Windows.Forms.MenuItem
								miSubSub.Text = mcs1280x768
								.MenuItems.Add(miSubSub)
								AddHandler .MenuItems(miSubSub.Index).Click, AddressOf WindowMenuSubItemSize_Click
							End If

							' Add Window/Size/1152x864, if supported
							If SizeSupportedOnUsersScreen(ml1152x864Width, ml1152x864Height) Then
								miSubSub = New System.Windows.Forms.MenuItem
								miSubSub.Text = mcs1152x864
								.MenuItems.Add(miSubSub)
								AddHandler .MenuItems(miSubSub.Index).Click, AddressOf WindowMenuSubItemSize_Click
							End If

							' Add Window/Size/1280x1024, if supported
							If SizeSupportedOnUsersScreen(ml1280x1024Width, ml1280x1024Height) Then
								miSubSub = New System.Windows.Forms.MenuItem
								miSubSub.Text = mcs1280x1024
								.MenuItems.Add(miSubSub)
								AddHandler .MenuItems(miSubSub.Index).Click, AddressOf WindowMenuSubItemSize_Click
							End If

							' Add Window/Size/1400x1050, if supported
							If SizeSupportedOnUsersScreen(ml1400x1050Width, ml1400x1050Height) Then
								miSubSub = New System.Windows.Forms.MenuItem
								miSubSub.Text = mcs1400x1050
								.MenuItems.Add(miSubSub)
								AddHandler .MenuItems(miSubSub.Index).Click, AddressOf WindowMenuSubItemSize_Click
							End If

							' Add Window/Size/1600x1200, if supported
							If SizeSupportedOnUsersScreen(ml1600x1200Width, ml1600x1200Height) Then
								miSubSub = New System.Windows.Forms.MenuItem
								miSubSub.Text = mcs1600x1200
								.MenuItems.Add(miSubSub)
								AddHandler .MenuItems(miSubSub.Index).Click, AddressOf WindowMenuSubItemSize_Click
							End If

							' Add Window/Size/Full Screen
							miSubSub = New System.Windows.Forms.MenuItem
							' Full Screen appears both here and under Fill. The Size click handler
							' routes it to TB_FillDesktop32 instead of WindowItemSize.
							miSubSub.Text = sFullScreen
							.MenuItems.Add(miSubSub)
							AddHandler .MenuItems(miSubSub.Index).Click, AddressOf WindowMenuSubItemSize_Click
						End With
					End If
				End If

				' Add Window/Fill, if specified
				If bBuildDockMenu = eWinBuildDock.Build Then

					miSub = New System.Windows.Forms.MenuItem
					miSub.Text = mcsDock
					.MenuItems.Add(miSub)

					With .MenuItems(miSub.Index)
						AddHandler .Select, AddressOf WindowMenuItem_Select

						' Add Window/Fill/Left
						miSubSub = New System.Windows.Forms.MenuItem
						miSubSub.Text = sDockLeft
						.MenuItems.Add(miSubSub)
						AddHandler .MenuItems(miSubSub.Index).Click, AddressOf WindowMenuSubItemDock_Click

						' Add Window/Fill/Right
						miSubSub = New System.Windows.Forms.MenuItem
						miSubSub.Text = sDockRight
						.MenuItems.Add(miSubSub)
						AddHandler .MenuItems(miSubSub.Index).Click, AddressOf WindowMenuSubItemDock_Click

						' Add Window/Fill/Top
						miSubSub = New System.Windows.Forms.MenuItem
						miSubSub.Text = sDockTop
						.MenuItems.Add(miSubSub)
						AddHandler .MenuItems(miSubSub.Index).Click, AddressOf WindowMenuSubItemDock_Click

						' Add Window/Fill/Bottom
						miSubSub = New System.Windows.Forms.MenuItem
						miSubSub.Text = sDockBottom
						.MenuItems.Add(miSubSub)
						AddHandler .MenuItems(miSubSub.Index).Click, AddressOf WindowMenuSubItemDock_Click

						' Add Window/Fill/Full Screen
						miSubSub = New System.Windows.Forms.MenuItem
						miSubSub.Text = sFullScreen
						.MenuItems.Add(miSubSub)
						AddHandler .MenuItems(miSubSub.Index).Click, AddressOf WindowMenuSubItemDock_Click
					End With
				End If

				' Add Window/Corner, if specified
				If bBuildCornerMenu = eWinBuildCorner.Build Then

					miSub = New System.Windows.Forms.MenuItem
					miSub.Text = mcsCorner
					.MenuItems.Add(miSub)

					With .MenuItems(miSub.Index)
						AddHandler .Select, AddressOf WindowMenuItem_Select

						' Add Window/Corner/Top Left
						miSubSub = New System.Windows.Forms.MenuItem
						miSubSub.Text = mcsCornerTopLeft
						.MenuItems.Add(miSubSub)
						AddHandler .MenuItems(miSubSub.Index).Click, AddressOf WindowMenuSubItemCorner_Click

						' Add Window/Corner/Top Right
						miSubSub = New System.Windows.Forms.MenuItem
						miSubSub.Text = mcsCornerTopRight
						.MenuItems.Add(miSubSub)
						AddHandler .MenuItems(miSubSub.Index).Click, AddressOf WindowMenuSubItemCorner_Click

						' Add Window/Corner/Bottom Left
						miSubSub = New System.Windows.Forms.MenuItem
						miSubSub.Text = mcsCornerBottomLeft
						.MenuItems.Add(miSubSub)
						AddHandler .MenuItems(miSubSub.Index).Click, AddressOf WindowMenuSubItemCorner_Click

						' Add Window/Corner/Bottom Right
						miSubSub = New System.Windows.Forms.MenuItem
						miSubSub.Text = mcsCornerBottomRight
						.MenuItems.Add(miSubSub)
						AddHandler .MenuItems(miSubSub.Index).Click, AddressOf WindowMenuSubItemCorner_Click
					End With
				End If
			End With
		End With

	End Sub

	''' <summary>
	''' Runs when the top-level Window item is selected, with sender being that item.
	''' ProcessMenuItem updates each child whose Text is Center, Fill or Corner. Arrange and Size
	''' children are refreshed later, by WindowMenuItem_Select, when those parents are themselves
	''' selected.
	''' </summary>
	Private Sub WindowMenu_Select(ByVal sender As Object, ByVal e As System.EventArgs)

		' Processes the Windows menu items

		Dim miEach As MenuItem
		' Implicit conversion from Object; BuildWindowMenu attaches this handler only to MenuItem
		' instances.
		Dim miCurrent As MenuItem = sender

		Select Case miCurrent.Text

			Case mcsWinWindow	' Window menu
				For Each miEach In miCurrent.MenuItems
					ProcessMenuItem(miEach)
				Next
		End Select

	End Sub

	Private Sub WindowMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

		Dim miCurrent As MenuItem = sender

		With miCurrent
			Select Case .Text
				Case mcsWinCenter
					TB_CenterForm32(mfrm)
			End Select
		End With

	End Sub

	''' <summary>
	''' Scans mfrm.MdiChildren once: a minimized child enables Arrange Icons, and any child in
	''' another state enables Tile and Cascade. For example, one minimized and one normal child
	''' enable all four items. With no children, both flags stay False and all four are disabled.
	''' </summary>
	Private Sub SetWindowArrangeMenu(ByVal m As MenuItem)

		' Enables/Disables Arrange submenus
		Dim bIsThereAnyNormalFormOpen As Boolean, bIsThereAnyMinimizedForm As Boolean
		Dim frmEach As Form
		Dim miCurrent As MenuItem

		For Each frmEach In mfrm.MdiChildren
			With frmEach
				If .WindowState = FormWindowState.Minimized Then
					bIsThereAnyMinimizedForm = True
				Else
					bIsThereAnyNormalFormOpen = True
				End If
			End With
		Next

		With m
			For Each miCurrent In .MenuItems
				With miCurrent
					Select Case .Text
						Case mcsWinTileHorizontal, mcsWinTileVertical, mcsWinCascade
							.Enabled = bIsThereAnyNormalFormOpen
						Case mcsWinArrangeIcons
							.Enabled = bIsThereAnyMinimizedForm
					End Select
				End With
			Next
		End With

	End Sub

	''' <summary>
	''' For a normal-state form, Center is disabled when IsCentered32 reports it is already
	''' centered, and Fill and Corner are disabled when TB_WindowIsItAlreadyFullScreen reports True.
	''' A maximized form disables all three. In any other state, such as minimized, Enabled keeps
	''' its previous value.
	''' </summary>
	Private Sub ProcessMenuItem(ByVal m As MenuItem)

		With m
			Select Case .Text
				Case mcsWinCenter
					If mfrm.WindowState = FormWindowState.Normal Then
						.Enabled = Not IsCentered32()
					ElseIf mfrm.WindowState = FormWindowState.Maximized Then
						.Enabled = False
					End If

				Case mcsDock, mcsCorner
					If mfrm.WindowState = FormWindowState.Normal Then
						.Enabled = Not TB_WindowIsItAlreadyFullScreen(mfrm)
					ElseIf mfrm.WindowState = FormWindowState.Maximized Then
						.Enabled = False
					End If
			End Select
		End With

	End Sub

	''' <summary>
	''' Shared Select handler for the Arrange, Size, Fill and Corner parents. IsParent skips leaf
	''' items, and the caption decides which refresh routine runs.
	''' </summary>
	Private Sub WindowMenuItem_Select(ByVal sender As Object, ByVal e As EventArgs)

		Dim miCurrent As MenuItem = sender

		With miCurrent
			If .IsParent Then
				Select Case .Text
					Case mcsWinArrange
						SetWindowArrangeMenu(miCurrent)
					Case mcsSize
						SetWindowSizeMenu(miCurrent)
					Case mcsDock
						SetWindowDockMenu(miCurrent)
					Case mcsCorner
						SetWindowCornerMenu(miCurrent)
				End Select
			End If
		End With

	End Sub

	''' <summary>
	''' Disables a corner item when the form's top-left already sits at that corner of the work
	''' area. The far positions are computed as work-area left plus width minus form width, and
	''' work-area top plus height minus form height. Example: work area 0,0,1280x1000 and a 400x300
	''' form at 880,700 disable only Bottom Right. bEnable is reset to True for each item, so any
	''' other caption ends up enabled.
	''' </summary>
	Private Sub SetWindowCornerMenu(ByVal m As MenuItem)

		' Enables/disables Corner items

		Dim lComputedLeft As Integer
		Dim lComputedTop As Integer
		Dim lComputedWorkingAreaWidth As Integer
		Dim lComputedWorkingAreaHeight As Integer

		Dim bEnable As Boolean

		' The four locals are filled by this call and serve as the work-area rectangle for every
		' test in the loop.
		TB_GetDesktopWorkArea(lComputedLeft, lComputedTop, lComputedWorkingAreaWidth, lComputedWorkingAreaHeight)

		For Each miCurrent As MenuItem In m.MenuItems
			With miCurrent
				bEnable = True

				Select Case .Text

					Case mcsCornerTopLeft
						With mfrm
							If .Left = lComputedLeft And .Top = lComputedTop Then
								bEnable = False
							End If
						End With

					Case mcsCornerTopRight
						With mfrm
							If .Left = (lComputedLeft + lComputedWorkingAreaWidth - .Width) Then
								If .Top = lComputedTop Then
									bEnable = False
								End If
							End If
						End With

					Case mcsCornerBottomLeft
						With mfrm
							If .Left = lComputedLeft Then
								If .Top = (lComputedTop + lComputedWorkingAreaHeight - .Height) Then
									bEnable = False
								End If
							End If
						End With

					Case mcsCornerBottomRight
						With mfrm
							If .Left = (lComputedLeft + lComputedWorkingAreaWidth - .Width) Then
								If .Top = (lComputedTop + lComputedWorkingAreaHeight - .Height) Then
									bEnable = False
								End If
							End If
						End With
				End Select
			End With
			miCurrent.Enabled = bEnable
		Next

	End Sub

	''' <summary>
	''' An edge item is disabled when the form already fills that edge. Left and Right need the
	''' matching x, the work-area top and the full work-area height. Top and Bottom need the
	''' work-area left, the matching y and the full work-area width. The form's own width for
	''' Left/Right, or height for Top/Bottom, is not compared, mirroring the dimension Dock keeps
	''' unchanged.
	''' </summary>
	Private Sub SetWindowDockMenu(ByVal m As MenuItem)

		' Enables/disables Dock items

		Dim lComputedLeft As Integer
		Dim lComputedTop As Integer
		Dim lComputedWorkingAreaWidth As Integer
		Dim lComputedWorkingAreaHeight As Integer

		TB_GetDesktopWorkArea(lComputedLeft, lComputedTop, lComputedWorkingAreaWidth, lComputedWorkingAreaHeight)

		Dim miCurrent As MenuItem
		Dim bEnable As Boolean

		For Each miCurrent In m.MenuItems
			With miCurrent
				bEnable = True

				Select Case .Text

					Case sDockLeft
						With mfrm
							If .Left = lComputedLeft Then
								If .Top = lComputedTop Then
									If .Height = lComputedWorkingAreaHeight Then
										bEnable = False
									End If
								End If
							End If
						End With

					Case sDockRight
						With mfrm
							If .Left = (lComputedLeft + lComputedWorkingAreaWidth - .Width) Then
								If .Top = lComputedTop Then
									If .Height = lComputedWorkingAreaHeight Then
										bEnable = False
									End If
								End If
							End If
						End With

					Case sDockTop
						With mfrm
							If .Left = lComputedLeft Then
								If .Top = lComputedTop Then
									If .Width = lComputedWorkingAreaWidth Then
										bEnable = False
									End If
								End If
							End If
						End With

					Case sDockBottom
						With mfrm
							If .Left = lComputedLeft Then
								If .Top = lComputedTop + lComputedWorkingAreaHeight - .Height Then
									If .Width = lComputedWorkingAreaWidth Then
										bEnable = False
									End If
								End If
							End If
						End With

					Case sFullScreen
						' Full Screen stays enabled unless TB_WindowIsItAlreadyFullScreen reports
						' True for mfrm.
						bEnable = Not TB_WindowIsItAlreadyFullScreen(mfrm)
				End Select
				.Enabled = bEnable
			End With
		Next

	End Sub

	''' <summary>
	''' Each preset is disabled only when the form's Width and Height both equal it exactly. Full
	''' Screen follows the same rule as in the Fill submenu.
	''' </summary>
	Private Sub SetWindowSizeMenu(ByVal m As MenuItem)

		' Enables/Disables Size submenus

		Dim miCurrent As MenuItem

		For Each miCurrent In m.MenuItems
			With miCurrent
				Select Case .Text
					Case mcs640x480
						.Enabled = Not SizeIsSame(glVGAWidth, glVGAHeight)
					Case mcs800x600
						.Enabled = Not SizeIsSame(ml800x600Width, ml800x600Height)
					Case mcs1024x768
						.Enabled = Not SizeIsSame(ml1024x768Width, ml1024x768Height)
					Case mcs1280x768
						.Enabled = Not SizeIsSame(gl1280x768Width, gl1280x768Height)
					Case mcs1152x864
						.Enabled = Not SizeIsSame(ml1152x864Width, ml1152x864Height)
					Case mcs1280x1024
						.Enabled = Not SizeIsSame(ml1280x1024Width, ml1280x1024Height)
					Case mcs1400x1050
						.Enabled = Not SizeIsSame(ml1400x1050Width, ml1400x1050Height)
					Case mcs1600x1200
						.Enabled = Not SizeIsSame(ml1600x1200Width, ml1600x1200Height)
					Case sFullScreen
						.Enabled = Not TB_WindowIsItAlreadyFullScreen(mfrm)
				End Select
			End With
		Next

	End Sub

	''' <summary>
	''' Exact comparison of the outer size, so a form that differs by one pixel in either dimension
	''' keeps the item enabled.
	''' </summary>
	Private Function SizeIsSame(ByVal lWidth As Long, ByVal lHeight As Long) As Boolean

		If mfrm.Width = lWidth And mfrm.Height = lHeight Then
			SizeIsSame = True
		Else
			SizeIsSame = False
		End If

	End Function

	Private Sub WindowMenuSubItemCenter_Click(ByVal sender As Object, ByVal e As EventArgs)

		' Centers the window on the screen or within the Desktop

		Dim miCurrent As MenuItem = sender

		Select Case miCurrent.Text
			Case mcsWinOnScreen
				TB_CenterForm(mfrm)
			Case mcsWinInDesktop
				TB_CenterForm32(mfrm)
		End Select

	End Sub

	''' <summary>
	''' Maps the caption to an MdiLayout value and applies it to mfrm. Only the four Arrange items
	''' are wired to this handler.
	''' </summary>
	Private Sub WindowMenuSubItemArrange_Click(ByVal sender As Object, ByVal e As EventArgs)

		' Arranges minimized icons, cascades, or tiles the windows

		Dim miCurrent As MenuItem = sender
		Dim frmArrange As MdiLayout

		Select Case miCurrent.Text

			Case mcsWinTileHorizontal
				frmArrange = MdiLayout.TileHorizontal
			Case mcsWinTileVertical
				frmArrange = MdiLayout.TileVertical
			Case mcsWinCascade
				frmArrange = MdiLayout.Cascade
			Case mcsWinArrangeIcons
				frmArrange = MdiLayout.ArrangeIcons
		End Select

		mfrm.LayoutMdi(frmArrange)

	End Sub

	''' <summary>
	''' Public, so other code can invoke it with a MenuItem sender. Every caption other than Full
	''' Screen goes to WindowItemSize with no skip value, so the form is recentred after resizing.
	''' </summary>
	Public Sub WindowMenuSubItemSize_Click(ByVal sender As Object, ByVal e As EventArgs)

		Dim miCurrent As MenuItem = sender

		With miCurrent
			Select Case .Text
				Case sFullScreen
					TB_FillDesktop32(mfrm)
				Case Else
					WindowItemSize(miCurrent)
			End Select
		End With

	End Sub

	''' <summary>
	''' Passes the clicked caption straight to Dock along with mfrm; Full Screen is handled inside
	''' Dock as well.
	''' </summary>
	Public Sub WindowMenuSubItemDock_Click(ByVal sender As Object, ByVal e As EventArgs)

		Dim miCurrent As MenuItem = sender

		Dock(mfrm, miCurrent.Text)

	End Sub

	''' <summary>
	''' Moves frm against one work-area edge and stretches it along that edge while keeping its
	''' other dimension. Example: work area 0,0,1280x1000 and a 400-wide form with Right give bounds
	''' 880,0,400,1000. A caption matching no case leaves frm untouched. Dock works on frm rather
	''' than mfrm, so it does not depend on BuildWindowMenu.
	''' </summary>
	Public Sub Dock(ByVal frm As Form, ByVal sText As String)

		Dim lComputedLeft As Integer
		Dim lComputedTop As Integer
		Dim lComputedWorkingAreaWidth As Integer
		Dim lComputedWorkingAreaHeight As Integer

		TB_GetDesktopWorkArea(lComputedLeft, lComputedTop, lComputedWorkingAreaWidth, lComputedWorkingAreaHeight)

		With frm
			Select Case sText
				Case sDockLeft
					.SetBounds(lComputedLeft, lComputedTop, .Width, lComputedWorkingAreaHeight)

				Case sDockRight
					.SetBounds(lComputedLeft + lComputedWorkingAreaWidth - .Width, lComputedTop, .Width, lComputedWorkingAreaHeight)

				Case sDockTop
					.SetBounds(lComputedLeft, lComputedTop, lComputedWorkingAreaWidth, .Height)

				Case sDockBottom
					.SetBounds(lComputedLeft, lComputedTop + lComputedWorkingAreaHeight - .Height, lComputedWorkingAreaWidth, .Height)

				Case sFullScreen
					TB_FillDesktop32(frm)
			End Select
		End With

	End Sub

	''' <summary>
	''' Calls TB_CenterForm32 with 0, 0 and a fourth argument that starts as False, then returns
	''' that argument's value after the call, converted to Boolean. If the argument comes back as
	''' Nothing, the function's default of False is returned.
	''' </summary>
	Public Function IsCentered32() As Boolean

		Dim vntIsCentered As Object = False
		TB_CenterForm32(mfrm, 0, 0, vntIsCentered)

		If IsNothing(vntIsCentered) = False Then
			IsCentered32 = vntIsCentered
		Else
			' skip
		End If

	End Function

	''' <summary>
	''' Compares against the primary screen's full bounds, not the work area, using integer
	''' division. Example: a 1024x768 screen and a 600x400 form give an expected left of 212 and top
	''' of 184. Any other position leaves the default result of False.
	''' </summary>
	Public Function IsCentered() As Boolean

		' Returns True if window is in the center of the screen
		Dim lScreenW As Integer, lScreenH As Integer
		Dim lExpNewLeft As Integer, lExpNewTop As Integer
		lScreenW = Screen.PrimaryScreen.Bounds.Width
		lScreenH = Screen.PrimaryScreen.Bounds.Height

		lExpNewLeft = (lScreenW - mfrm.Width) \ 2
		lExpNewTop = (lScreenH - mfrm.Height) \ 2

		If lExpNewLeft = mfrm.Left And _
				lExpNewTop = mfrm.Top Then
			IsCentered = True
		End If

	End Function

	''' <summary>
	''' Resolves the caption to a preset size and passes it with left and top through
	''' TB_WindowSizeOnWindow. It then applies only the resulting width and height at the form's
	''' current position. A caption matching no preset sends width and height of 0 into that call.
	''' </summary>
	Public Sub WindowItemSize(ByVal m As MenuItem, Optional ByVal vntSkipCenter As Object = Nothing)

		Dim lComputedLeft As Integer
		Dim lComputedTop As Integer
		Dim lComputedWidth As Integer
		Dim lComputedHeight As Integer
		Dim bSkipCenter As Boolean

		' To skip centering simply pass anything as the second parameter
		If IsNothing(vntSkipCenter) = False Then
			' Any non-Nothing value is converted to Boolean, so passing False or 0 still centers
			' the form, and a value that cannot convert raises an exception.
			bSkipCenter = vntSkipCenter
		End If

		Select Case m.Text

			Case mcs640x480
				lComputedWidth = glVGAWidth
				lComputedHeight = glVGAHeight

			Case mcs800x600
				lComputedWidth = ml800x600Width
				lComputedHeight = ml800x600Height

			Case mcs1024x768
				lComputedWidth = ml1024x768Width
				lComputedHeight = ml1024x768Height

			Case mcs1280x768
				lComputedWidth = gl1280x768Width
				lComputedHeight = gl1280x768Height

			Case mcs1152x864
				lComputedWidth = ml1152x864Width
				lComputedHeight = ml1152x864Height

			Case mcs1280x1024
				lComputedWidth = ml1280x1024Width
				lComputedHeight = ml1280x1024Height

			Case mcs1400x1050
				lComputedWidth = ml1400x1050Width
				lComputedHeight = ml1400x1050Height

			Case mcs1600x1200
				lComputedWidth = ml1600x1200Width
				lComputedHeight = ml1600x1200Height

		End Select

		' Fits the requested size into the available desktop area
		TB_WindowSizeOnWindow(lComputedLeft, lComputedTop, lComputedWidth, lComputedHeight)

		With mfrm
			'===>Pre-Process<===
			If .WindowState = FormWindowState.Maximized Then
				' The form leaves the maximized state before SetBounds, so the new size applies to
				' the normal window.
				.WindowState = FormWindowState.Normal
			End If

			'===>Process<===
			.SetBounds(.Left, .Top, lComputedWidth, lComputedHeight)
		End With

		'===>Post-Process<===
		If bSkipCenter = False Then
			' Centering uses TB_CenterForm32, the same routine the Center menu item calls.
			TB_CenterForm32(mfrm)
		Else
			' Make sure it's on the screen
			With mfrm
				lComputedLeft = .Left
				lComputedTop = .Top
				lComputedWidth = .Width
				lComputedHeight = .Height
				' The four locals are reloaded from the form's actual bounds and passed in. When
				' the call returns False, their values after the call become the new bounds.
				If TB_MakeSureOnScreen(lComputedLeft, lComputedTop, lComputedWidth, lComputedHeight) = False Then
					.SetBounds(lComputedLeft, lComputedTop, lComputedWidth, lComputedHeight)
				End If
			End With
		End If

		' Runs, by name, a method called FormResize in the active MDI child. This happens last,
		' once the final bounds are in place.
		TB_InvokeMethodInActiveChild(mfrm, "FormResize")

	End Sub

	''' <summary>
	''' Only the work-area width and height are compared, and both must fit inclusively, so a size
	''' exactly equal to the work area counts as supported.
	''' </summary>
	Private Function SizeSupportedOnUsersScreen(ByVal lWidth As Long, ByVal lHeight As Long) As Boolean

		Dim lComputedLeft As Integer
		Dim lComputedTop As Integer
		Dim lComputedWidth As Integer
		Dim lComputedHeight As Integer

		TB_GetDesktopWorkArea(lComputedLeft, lComputedTop, lComputedWidth, lComputedHeight)

		If lWidth <= lComputedWidth And lHeight <= lComputedHeight Then
			SizeSupportedOnUsersScreen = True
		Else
			SizeSupportedOnUsersScreen = False
		End If

	End Function

	Private Sub WindowMenuSubItemCorner_Click(ByVal sender As Object, ByVal e As EventArgs)

		Dim miCurrent As MenuItem = sender

		' Passes the clicked caption and mfrm to Corner.
		Corner(mfrm, miCurrent.Text)

	End Sub

	''' <summary>
	''' Keeps frm's size and moves it flush with the chosen work-area corner; right and bottom
	''' positions subtract the form's width or height from the work area's far edge. With a caption
	''' matching no case, lNewLeft and lNewTop stay 0 and frm is moved to 0,0.
	''' </summary>
	Public Sub Corner(ByVal frm As Form, ByVal sText As String)

		Dim lComputedLeft As Integer
		Dim lComputedTop As Integer
		Dim lComputedWorkingAreaWidth As Integer
		Dim lComputedWorkingAreaHeight As Integer

		Dim lNewLeft As Integer
		Dim lNewTop As Integer

		' Known working area - exclusive of tray
		TB_GetDesktopWorkArea(lComputedLeft, lComputedTop, lComputedWorkingAreaWidth, lComputedWorkingAreaHeight)

		Dim lWidth As Integer
		Dim lHeight As Integer

		With frm
			' The size is captured once, so the corner offsets and the final SetBounds use the
			' same width and height.
			lWidth = .Width
			lHeight = .Height
		End With

		With frm
			Select Case sText
				Case mcsCornerTopLeft
					lNewLeft = lComputedLeft
					lNewTop = lComputedTop

				Case mcsCornerTopRight
					lNewLeft = (lComputedLeft + lComputedWorkingAreaWidth) - lWidth
					lNewTop = lComputedTop

				Case mcsCornerBottomLeft
					lNewLeft = lComputedLeft
					lNewTop = (lComputedTop + lComputedWorkingAreaHeight) - lHeight

				Case mcsCornerBottomRight
					lNewLeft = (lComputedLeft + lComputedWorkingAreaWidth) - lWidth
					lNewTop = (lComputedTop + lComputedWorkingAreaHeight) - lHeight
			End Select
			.SetBounds(lNewLeft, lNewTop, lWidth, lHeight)
		End With

	End Sub

	Public Property sDockLeft() As String
		Get
			sDockLeft = m_strsDockLeft
		End Get
		Set(ByVal Value As String)
			m_strsDockLeft = Value
		End Set
	End Property

	Public Property sDockRight() As String
		Get
			sDockRight = m_strsDockRight
		End Get
		Set(ByVal Value As String)
			m_strsDockRight = Value
		End Set
	End Property

	Public Property sDockTop() As String
		Get
			sDockTop = m_strsDockTop
		End Get
		Set(ByVal Value As String)
			m_strsDockTop = Value
		End Set
	End Property

	Public Property sDockBottom() As String
		Get
			sDockBottom = m_strsDockBottom
		End Get
		Set(ByVal Value As String)
			m_strsDockBottom = Value
		End Set
	End Property

	''' <summary>
	''' This caption is shared by the Size and Fill submenus. Each submenu's own click handler
	''' decides the route, and both routes end in TB_FillDesktop32.
	''' </summary>
	Public Property sFullScreen() As String
		Get
			sFullScreen = m_strsFullScreen
		End Get
		Set(ByVal Value As String)
			m_strsFullScreen = Value
		End Set
	End Property


#End Region

End Class

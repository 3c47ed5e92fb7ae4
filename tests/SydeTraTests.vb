Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms
Imports Microsoft.Win32

''' <summary>
''' Stands for the VB6 form: a top-level window that places the controls and does no .NET focus
''' management of its own (unlike a Windows Forms Form), as an ActiveX site would.
''' </summary>
Friend Class Vb6Host
    Inherits Control

    ''' <summary>
    ''' Replaces the base window style outright and clears the parent, so the host is created as its
    ''' own overlapped top-level window rather than as a child; this lets a plain Control carry the
    ''' test controls without a Form's focus and validation handling.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim oParams As CreateParams = MyBase.CreateParams
            oParams.Style = &HCF0000 ' WS_OVERLAPPEDWINDOW, not a child window
            oParams.Parent = IntPtr.Zero
            Return oParams
        End Get
    End Property

    ''' <summary>
    ''' A second focus target beside the controls under test; the leave and validation test moves
    ''' focus here to take it away from each control in turn.
    ''' </summary>
    Public ReadOnly Other As New System.Windows.Forms.TextBox()

    Public Sub New(ByVal ParamArray voControls() As Control)
        Size = New Size(500, 400)
        ' Top 370 puts this box near the bottom of the 400-pixel host, below the controls that the
        ' leave test stacks 40 pixels apart from the top.
        Other.Top = 370
        Controls.AddRange(voControls)
        Controls.Add(Other)
        ' The window handles must exist before any test sends messages through Handle, and the
        ' pump then lets the layout and show messages run.
        CreateControl()
        Show()
        Pump()
    End Sub

    ''' <summary>
    ''' Five rounds of DoEvents, each followed by a 5 ms sleep, give posted messages and deferred
    ''' work several chances to run; tests call this after a focus change or layout before they
    ''' assert.
    ''' </summary>
    Public Shared Sub Pump()
        For i As Integer = 1 To 5
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Next
    End Sub

    ''' <summary>Delivers a window message to a control as its window would receive it.</summary>
    Public Shared Sub Send(ByVal voTarget As Control, ByVal viMsg As Integer, ByVal viWParam As Integer, Optional ByVal viLParam As Integer = &H50005)
        ' Reading Handle creates the window if it does not exist yet. The default lParam &H50005
        ' packs the point x = 5, y = 5, which lies inside each control under test.
        Dim oMsg As Message = Message.Create(voTarget.Handle, viMsg, New IntPtr(viWParam), New IntPtr(viLParam))
        ' The call is made through the base Control.WndProc MethodInfo, and reflection still
        ' dispatches to the target's own override, so the message is handled synchronously, as
        ' though the window had received it, without passing through the message queue.
        GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(voTarget, New Object() {oMsg})
    End Sub

    ''' <summary>Moves the pointer onto the control (at viLParam: y in the high word, x in the low) and clicks there.</summary>
    Public Shared Sub Click(ByVal voTarget As Control, Optional ByVal viLParam As Integer = &H50005)
        ' The move comes first so that mouse-enter and hover tracking see the pointer before the
        ' press. wParam 1 on the button-down is the left-button flag, and the button-up carries 0
        ' because the button has been released.
        Send(voTarget, &H200, 0, viLParam) ' WM_MOUSEMOVE
        Send(voTarget, &H201, 1, viLParam) ' WM_LBUTTONDOWN
        Send(voTarget, &H202, 0, viLParam) ' WM_LBUTTONUP
        ' Pumps so that any work the click posted runs before the test checks its effects.
        Pump()
    End Sub

    ''' <summary>
    ''' Sends only WM_CHAR, one per character with its UTF-16 code, and no key down or key up, so
    ''' only character handling such as KeyPress and the text filters runs.
    ''' </summary>
    Public Shared Sub TypeKeys(ByVal voTarget As Control, ByVal vsKeys As String)
        For Each cKey As Char In vsKeys
            Send(voTarget, &H102, AscW(cKey)) ' WM_CHAR
        Next
    End Sub
End Class

''' <summary>
''' Each test wraps one or more SydeTra controls in a Vb6Host, reaches the wrapped Windows Forms
''' control through Controls(0), and drives it through its properties and through simulated window
''' messages.
''' </summary>
Public Class SydeTraTests

    ''' <summary>
    ''' Event handlers append one letter per event, so one string comparison checks both the order
    ''' and the number of events; xUnit makes a new instance for each test, so every test starts
    ''' with an empty log.
    ''' </summary>
    Private msLog As String = ""

#Region "Jobs"
    <Fact>
    Public Sub ButtonShowsCaptionPictureAndClicksOnValue()
        Dim oButton As New SydeTra.Button()
        Using oHost As New Vb6Host(oButton)
            Dim oInner As System.Windows.Forms.Button = CType(oButton.Controls(0), System.Windows.Forms.Button)
            AddHandler oButton.Click, Sub() msLog &= "C"
            oButton.Caption = "OK"
            ' The assertion below expects DefaultButton to give the inner button a DialogResult of
            ' OK.
            oButton.DefaultButton = True
            oButton.Appearance = SydeTra.Button.LIST_APPEARANCE.Flat
            oButton.Right2Left = True
            ' OLE colours keep red in the low byte and blue in the high byte, so &HFF0000 must
            ' come out as pure blue (0, 0, 255).
            oButton.BackColor = &HFF0000
            oButton.FontBold = True
            Assert.Equal("OK", oInner.Text)
            Assert.Equal(DialogResult.OK, oInner.DialogResult)
            Assert.Equal(FlatStyle.Flat, oInner.FlatStyle)
            Assert.True(oButton.Right2Left)
            Assert.Equal(Color.FromArgb(0, 0, 255), oInner.BackColor)
            Assert.True(oInner.Font.Bold)
            ' Setting Value to False then True, followed by the real click, must leave "CC", so
            ' the True assignment raises Click once and the False assignment raises nothing.
            oButton.Value = False
            oButton.Value = True
            Vb6Host.Click(oInner)
            Assert.Equal("CC", msLog)
            oButton.DefaultButton = False
            oButton.Right2Left = False
            ' Or on Booleans evaluates both sides, so both properties must read back False.
            Assert.False(oButton.DefaultButton Or oButton.Right2Left)
        End Using
    End Sub

    <Fact>
    Public Sub CheckBoxTogglesOnClickAndTakesValueAndLayout()
        Dim oCheck As New SydeTra.CheckBox()
        Using oHost As New Vb6Host(oCheck)
            Dim oInner As System.Windows.Forms.CheckBox = CType(oCheck.Controls(0), System.Windows.Forms.CheckBox)
            AddHandler oCheck.Click, Sub() msLog &= "C"
            oCheck.Caption = "Urgent"
            oCheck.Alignment = SydeTra.CheckBox.LIST_ALIGN.Right_Justify
            oCheck.Appearance = SydeTra.CheckBox.LIST_APPEARANCE.Flat
            ' &HFF is red in the OLE byte order.
            oCheck.ForegroundColor = &HFF
            Assert.Equal("Urgent", oInner.Text)
            Assert.Equal(ContentAlignment.MiddleRight, oInner.CheckAlign)
            Assert.Equal(FlatStyle.Flat, oInner.FlatStyle)
            Assert.Equal(Color.FromArgb(255, 0, 0), oInner.ForeColor)
            Vb6Host.Click(oInner)
            Assert.Equal("C", msLog)
            Assert.Equal(SydeTra.CheckBox.LIST_CHECKED.Checked, oCheck.Value)
            ' The raw value 2 is cast through the enum; the wrapper must leave the inner box
            ' unchecked for it.
            oCheck.Value = CType(2, SydeTra.CheckBox.LIST_CHECKED)
            Assert.False(oInner.Checked)
            oCheck.Value = SydeTra.CheckBox.LIST_CHECKED.Checked
            Assert.True(oInner.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub ComboBoxKeepsItemDataThroughSortingAndClear()
        Dim oCombo As New SydeTra.ComboBox()
        Using oHost As New Vb6Host(oCombo)
            AddHandler oCombo.Click, Sub() msLog &= "C"
            AddHandler oCombo.Change, Sub() msLog &= "T"
            ' Sorted is set before any item is added, so AddItem inserts in order and NewIndex
            ' reports where the last item landed. pear goes in at 0, apple at 0, then fig at 1
            ' between apple and pear.
            oCombo.Sorted = True
            For Each sItem As String In {"pear", "apple", "fig"}
                oCombo.AddItem(sItem)
                oCombo.ItemData(oCombo.NewIndex) = sItem.Length
            Next
            Assert.Equal(1, oCombo.NewIndex)
            Assert.Equal(3, oCombo.ListCount)
            ' ItemData must travel with its item through the insertions. pear was given 4 at index
            ' 0 and ends at index 2, apple has 5 at 0, and fig has 3 at 1.
            Assert.Equal({5, 3, 4}, {oCombo.ItemData(0), oCombo.ItemData(1), oCombo.ItemData(2)})
            ' Selecting through ListIndex raises Click but not Change, as the log check below
            ' shows.
            oCombo.ListIndex = 2
            Assert.Equal("pear", oCombo.Text)
            Assert.Equal("C", msLog)
            oCombo.Clear()
            Assert.Equal(0, oCombo.ListCount)
            Assert.Equal(-1, oCombo.ListIndex)
            oCombo.AddItem("kiwi")
            ' An item added after Clear starts with ItemData 0, so no data from the cleared list
            ' carries over.
            Assert.Equal(0, oCombo.ItemData(0))
            oCombo.Style = SydeTra.ComboBox.LIST_DROPDOWN.DropDown
            msLog = ""
            ' Text can only be typed in DropDown style; assigning it raises Change once and no
            ' Click.
            oCombo.Text = "melon"
            Assert.Equal("T", msLog)
            oCombo.SelStart = 1
            oCombo.SelLength = 3
            ' On "melon", a SelStart of 1 and a SelLength of 3 select "elo".
            Assert.Equal("elo", oCombo.SelText)
        End Using
    End Sub

    <Fact>
    Public Sub LabelShowsCaptionAndGrowsWithinMaximumSize()
        Dim oLabel As New SydeTra.Label()
        Using oHost As New Vb6Host(oLabel)
            Dim oInner As System.Windows.Forms.Label = CType(oLabel.Controls(0), System.Windows.Forms.Label)
            oLabel.Alignment = SydeTra.Label.HorizontalAlignment.CENTRE
            oLabel.Appearance = BorderStyle.FixedSingle
            oLabel.FontBold = True
            oLabel.MaximumWidth = 60
            oLabel.MaximumHeight = 40
            ' The limits are set before AutoSize and the caption, so the long caption has to wrap
            ' inside 60 by 40. The final check needs a height above one line (Font.Height) and
            ' still no more than 40.
            oLabel.AutoSize = True
            oLabel.Caption = "a caption far longer than sixty pixels"
            ' Lets the automatic resize run before the sizes are read.
            Vb6Host.Pump()
            Assert.Equal(ContentAlignment.MiddleCenter, oInner.TextAlign)
            Assert.Equal(SydeTra.Label.HorizontalAlignment.CENTRE, oLabel.Alignment)
            Assert.Equal(BorderStyle.FixedSingle, oInner.BorderStyle)
            Assert.True(oInner.Font.Bold)
            Assert.Equal(New Size(60, 40), oInner.MaximumSize)
            Assert.True(oInner.Width <= 60 AndAlso oInner.Height <= 40 AndAlso oInner.Height > oInner.Font.Height)
        End Using
    End Sub

    <Fact>
    Public Sub ListBoxSelectsAndClicks()
        Dim oList As New SydeTra.ListBox()
        Using oHost As New Vb6Host(oList)
            Dim oInner As System.Windows.Forms.ListBox = CType(oList.Controls(0), System.Windows.Forms.ListBox)
            AddHandler oList.Click, Sub() msLog &= "C"
            ' With Sorted on, c, a and b are stored as a, b, c, so the click at (5, 5) below lands
            ' on the first row and gives ListIndex 0.
            oList.Sorted = True
            For Each sItem As String In {"c", "a", "b"}
                oList.AddItem(sItem)
            Next
            Vb6Host.Click(oInner)
            Assert.Equal("C", msLog)
            Assert.Equal(0, oList.ListIndex)
            ' Assigning Text selects the item with that text, which is "b" at index 1.
            oList.Text = "b"
            Assert.Equal(1, oList.ListIndex)
            oList.MultiSelect = SelectionMode.MultiSimple
            oList.Selected(0) = True
            oList.Selected(2) = True
            ' And on Booleans evaluates both sides, so both items must be selected.
            Assert.True(oList.Selected(0) And oList.Selected(2))
            oList.Selected(1) = False
            Assert.Equal(0, oInner.SelectedIndices.Count)
            oList.Clear()
            Assert.Equal(-1, oList.ListIndex)
        End Using
    End Sub

    <Fact>
    Public Sub RadioButtonChecksOnClickAndRaisesKeyEvents()
        Dim oRadio As New SydeTra.RadioButton()
        Using oHost As New Vb6Host(oRadio)
            Dim oInner As Control = oRadio.Controls(0)
            AddHandler oRadio.Click, Sub() msLog &= "C"
            AddHandler oRadio.KeyDown, Sub() msLog &= "D"
            AddHandler oRadio.KeyPress, Sub() msLog &= "P"
            AddHandler oRadio.KeyUp, Sub() msLog &= "U"
            oRadio.Caption = "Air mail"
            ' &HFF00 is green in the OLE byte order.
            oRadio.BackgroundColor = &HFF00
            Assert.Equal("Air mail", oInner.Text)
            Assert.Equal(Color.FromArgb(0, 255, 0), oInner.BackColor)
            Vb6Host.Click(oInner)
            Assert.True(oRadio.Value)
            ' &H100 is WM_KEYDOWN and &H101 is WM_KEYUP. With the WM_CHAR between them, after the
            ' click the log must read "CDPU": one event each, in that order.
            Vb6Host.Send(oInner, &H100, Keys.A)
            Vb6Host.TypeKeys(oInner, "a")
            Vb6Host.Send(oInner, &H101, Keys.A)
            Assert.Equal("CDPU", msLog)
            oRadio.Value = False
            Assert.False(CType(oInner, System.Windows.Forms.RadioButton).Checked)
        End Using
    End Sub

    <Fact>
    Public Sub TextBoxFiltersKeysAndRaisesChangeAndKeyPress()
        Dim oText As New SydeTra.TextBox()
        Using oHost As New Vb6Host(oText)
            Dim oInner As System.Windows.Forms.TextBox = CType(oText.Controls(0), System.Windows.Forms.TextBox)
            ' KeyPress hands KeyAscii ByRef, so handlers can change or cancel the key. The log
            ' shows that handlers already see the upper-cased character and that Change follows
            ' each accepted key.
            AddHandler oText.KeyPress, Sub(ByRef iKeyAscii As Short) msLog &= ChrW(iKeyAscii)
            AddHandler oText.Change, Sub() msLog &= "~"
            oText.UpperCase = True
            Vb6Host.TypeKeys(oInner, "ab")
            Assert.Equal("AB", oText.Text)
            Assert.Equal("A~B~", msLog)
            ' The host cancels a key by setting KeyAscii to 0; a paste is upper-cased in place, with one Change.
            AddHandler oText.KeyPress, Sub(ByRef iKeyAscii As Short)
                                           ' The handlers run in the order they were added, so the
                                           ' first one still logs "C" before this one sets it to 0
                                           ' and the key is dropped with no Change.
                                           If iKeyAscii = AscW("C") Then iKeyAscii = 0
                                       End Sub
            Vb6Host.TypeKeys(oInner, "c")
            ' SelectedText inserts text as a paste would, without any WM_CHAR, so no KeyPress
            ' runs. "cd" becomes "CD" in place with one Change, and the caret stays after it at 4.
            oInner.SelectedText = "cd"
            Assert.Equal("ABCD", oText.Text)
            Assert.Equal(4, oInner.SelectionStart)
            Assert.Equal("A~B~C~", msLog)
            oText.UpperCase = False
            oText.Text = ""
            oText.IntegerOnly = True
            ' Under IntegerOnly, "-1x-.2" gives "-12": the minus is kept only in first place, and
            ' the letter, the second minus and the point are all dropped.
            Vb6Host.TypeKeys(oInner, "-1x-.2")
            Assert.Equal("-12", oText.Text)
            oText.Text = ""
            oText.Numeric = True
            ' Turning Numeric on switches IntegerOnly off, so the two modes never hold at once.
            Assert.False(oText.IntegerOnly)
            oText.Positive = True
            ' With Positive set, "-3.5.7" gives "3.57": the minus is refused, the first point is
            ' kept and the second point is dropped.
            Vb6Host.TypeKeys(oInner, "-3.5.7")
            Assert.Equal("3.57", oText.Text)
            oText.Numeric = False
            ' The limit applies to typed keys: "3.57" plus "890" fills six characters with
            ' "3.5789", and the 0 is refused.
            oText.MaxLength = 6
            Vb6Host.TypeKeys(oInner, "890")
            Assert.Equal("3.5789", oText.Text)
            oText.SelStart = 1
            oText.SelLength = 2
            Assert.Equal(".5", oText.SelText)
            ' Replacing the selected ".5" with "," gives "3,789"; the comma is accepted because
            ' Numeric is now off.
            oText.SelText = ","
            Assert.Equal("3,789", oText.Text)
            oText.Locked = True
            ' A locked box ignores typed characters, so the text stays "3,789".
            Vb6Host.TypeKeys(oInner, "1")
            Assert.Equal("3,789", oText.Text)
            ' The test expects this PasswordChar string to turn on the system password character
            ' in the inner box.
            oText.PasswordChar = " * "
            Assert.True(oInner.UseSystemPasswordChar)
            oText.MultiLine = True
            oText.ScrollBars = SydeTra.TextBox.LIST_SCROLL.Vertical
            ' The height only holds while MultiLine is on; once MultiLine is turned off, the outer
            ' control must take the inner box's single-line height again.
            oText.Height = 120
            Assert.Equal(ScrollBars.Vertical, oInner.ScrollBars)
            Assert.Equal(120, oInner.Height)
            oText.MultiLine = False
            Assert.Equal(oInner.Height, oText.Height)
        End Using
    End Sub

    <Fact>
    Public Sub MenuSearchManualChecksCloseItemAndRaisesClick()
        Dim oMenu As New SydeTra.MenuSearchManual()
        Using oHost As New Vb6Host(oMenu)
            ' The wrapped control is a MenuStrip with a fixed set of top-level items.
            Dim oStrip As MenuStrip = CType(oMenu.Controls(0), MenuStrip)
            Dim asTop As New List(Of String)
            For Each oItem As ToolStripItem In oStrip.Items
                asTop.Add(oItem.Text)
            Next
            Assert.Equal({"File", "Search", "Display", "Options", "Help"}, asTop)
            ' Close is the first drop-down entry under File, and the control's Checked property
            ' drives its tick mark.
            Dim oClose As ToolStripMenuItem = CType(CType(oStrip.Items(0), ToolStripMenuItem).DropDownItems(0), ToolStripMenuItem)
            Assert.Equal("C&lose", oClose.Text)
            oMenu.Checked = True
            Assert.True(oClose.Checked)
            ' &HFFFF gives red and green in the OLE byte order, so yellow (255, 255, 0).
            oMenu.BackgroundColor = &HFFFF
            Assert.Equal(Color.FromArgb(255, 255, 0), CType(oMenu, Control).BackColor)

            'A click on a top-level item (File, at 10,10) is the control's Click
            AddHandler oMenu.Click, Sub() msLog &= "C"
            ' &HA000A packs x = 10 and y = 10, which lands on the File item.
            Vb6Host.Click(oStrip, &HA000A)
            Assert.Equal("C", msLog)
            ' Closes File's drop-down in case the click opened it, before the host is disposed.
            CType(oStrip.Items(0), ToolStripMenuItem).HideDropDown()
        End Using
    End Sub

    <Fact>
    Public Sub DialogsGiveChosenPathOrEmptyOnCancel()
        Dim oDialog As New SydeTra.Dialog()
        ' GetTempFileName creates a real empty file, so the Open dialog is given a path that
        ' exists.
        Dim sFile As String = Path.GetTempFileName()
        Dim bAccept As Boolean = False
        ' Each of the dialog calls below blocks while its modal form runs. This timer ticks inside
        ' that modal message loop and acts on the form: it stops itself after the first tick that
        ' finds the form, so each Start serves one dialog.
        Dim oTimer As New Timer() With {.Interval = 200}
        AddHandler oTimer.Tick,
            Sub()
                ' Until a modal form is open, the tick returns and the timer tries again 200 ms
                ' later.
                Dim oForm As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal)
                If oForm Is Nothing Then Return
                oTimer.Stop()
                ' When cancelling, the form is closed without accepting, and the dialog method
                ' must then return "".
                If Not bAccept Then
                    oForm.Close()
                    Return
                End If
                ' When accepting, the path goes into every editable combo in the form, and the
                ' form's accept button is clicked.
                For Each oCombo As System.Windows.Forms.ComboBox In FindCombos(oForm)
                    If oCombo.DropDownStyle = ComboBoxStyle.DropDown Then oCombo.Text = sFile
                Next
                oForm.AcceptButton.PerformClick()
            End Sub
        Try
            oTimer.Start()
            ' The first three calls are cancelled; only the last, with bAccept set, accepts and
            ' must return the temp file's path.
            Assert.Equal("", oDialog.OpenFileDialog())
            oTimer.Start()
            Assert.Equal("", oDialog.SaveFileDialog("Save", "Text (*.txt)|*.txt", "out.txt"))
            oTimer.Start()
            Assert.Equal("", oDialog.BrowseFolderDialog(Path.GetTempPath()))
            bAccept = True
            oTimer.Start()
            Assert.Equal(sFile, oDialog.OpenFileDialog("Open"))
        Finally
            ' The timer and the temp file are cleaned up even when an assertion fails.
            oTimer.Dispose()
            File.Delete(sFile)
        End Try
    End Sub

    ''' <summary>
    ''' Searches depth-first, adding each combo before the combos nested inside its children.
    ''' </summary>
    Private Shared Function FindCombos(ByVal voParent As Control) As List(Of System.Windows.Forms.ComboBox)
        Dim oFound As New List(Of System.Windows.Forms.ComboBox)
        For Each oChild As Control In voParent.Controls
            If TypeOf oChild Is System.Windows.Forms.ComboBox Then oFound.Add(CType(oChild, System.Windows.Forms.ComboBox))
            oFound.AddRange(FindCombos(oChild))
        Next
        Return oFound
    End Function

    ''' <summary>
    ''' As regasm does: each control's ComRegisterFunction writes the ActiveX keys under its CLSID,
    ''' its ComUnregisterFunction removes them.
    ''' </summary>
    <Fact>
    Public Sub ComRegistrationWritesAndRemovesControlKeys()
        ' Picks every type in the SydeTra assembly that derives from UserControl; the count of 8
        ' matches the eight controls under test.
        Dim aoControls As Type() = GetType(SydeTra.Button).Assembly.GetTypes().Where(Function(t) GetType(UserControl).IsAssignableFrom(t)).ToArray()
        Assert.Equal(8, aoControls.Length)
        For Each oType As Type In aoControls
            ' ClassId is read as a shared field, hence GetValue(Nothing), and wrapped in braces to
            ' form the CLSID key name.
            Dim sKey As String = "CLSID\{" & CStr(oType.GetField("ClassId").GetValue(Nothing)) & "}"
            Try
                ' The registration function is passed the control's type, as regasm does when it
                ' calls it.
                RegistrationFunction(oType, GetType(Runtime.InteropServices.ComRegisterFunctionAttribute)).Invoke(Nothing, {oType})
                Using oKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(sKey)
                    Assert.NotNull(oKey.OpenSubKey("Control"))
                    ' GetValue("") reads the key's default value.
                    Assert.Equal("131473", oKey.OpenSubKey("MiscStatus\1").GetValue(""))
                    Assert.Equal("{5c0a3f64-2d7e-4b1a-9e83-71f4a6c2d918}", oKey.OpenSubKey("TypeLib").GetValue(""))
                    Assert.Equal("1.0", oKey.OpenSubKey("Version").GetValue(""))
                End Using
                RegistrationFunction(oType, GetType(Runtime.InteropServices.ComUnregisterFunctionAttribute)).Invoke(Nothing, {oType})
                Using oKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(sKey)
                    ' After unregistering, the CLSID key itself must still open, but it must have
                    ' no subkeys left.
                    Assert.Empty(oKey.GetSubKeyNames())
                End Using
            Finally
                ' Removes the whole key tree whatever the outcome; False means no exception if the
                ' key is already gone.
                Registry.ClassesRoot.DeleteSubKeyTree(sKey, False)
            End Try
        Next
    End Sub

    Private Shared Function RegistrationFunction(ByVal voType As Type, ByVal voAttribute As Type) As MethodInfo
        ' Single throws unless exactly one non-public shared method carries the attribute.
        Return voType.GetMethods(BindingFlags.NonPublic Or BindingFlags.Static).Single(Function(m) m.IsDefined(voAttribute, False))
    End Function
#End Region

#Region "Rules"
    <Fact>
    Public Sub OleColoursCarryRgbAndSystemColours()
        Dim oCheck As New SydeTra.CheckBox()
        ' Values with the high bit &H80000000 set are system colour indexes, not RGB; the low part
        ' selects the colour.
        Assert.Equal(&H8000000F, oCheck.BackgroundColor) ' button face
        Assert.Equal(&H80000012, oCheck.ForegroundColor) ' button text
        oCheck.BackgroundColor = &H80000005
        Assert.Equal(SystemColors.Window, CType(oCheck, Control).BackColor)
        ' A system colour that is set reads back as the same system code, not as its current RGB
        ' value.
        Assert.Equal(&H80000005, oCheck.BackgroundColor)
        oCheck.ForegroundColor = &H123456
        ' &H123456 splits as red &H56, green &H34, blue &H12.
        Assert.Equal(Color.FromArgb(&H56, &H34, &H12), CType(oCheck, Control).ForeColor)
        CType(oCheck, Control).ForeColor = Color.Red
        ' Color.Red reads back as &HFF, since red sits in the low byte.
        Assert.Equal(255, oCheck.ForegroundColor)
        CType(oCheck, Control).ForeColor = SystemColors.ButtonHighlight
        ' A .NET system colour maps back to its OLE system code.
        Assert.Equal(&H80000014, oCheck.ForegroundColor)
    End Sub

    <Fact>
    Public Sub PictureAndFontCrossToTheHostAndBack()
        Dim oFrom As New SydeTra.Button()
        Dim oTo As New SydeTra.Button()
        Dim oImage As New Bitmap(96, 48)
        ' At 96 dpi, 96 by 48 pixels is 1 by 0.5 inch, which is 2540 by 1270 HIMETRIC units of
        ' 0.01 mm.
        oImage.SetResolution(96, 96)
        CType(oFrom.Controls(0), System.Windows.Forms.Button).Image = oImage
        Dim oPicture As stdole.IPicture = oFrom.Picture
        ' Picture type 1 is a bitmap.
        Assert.Equal({1, 2540, 1270}, {CInt(oPicture.Type), oPicture.Width, oPicture.Height})
        oTo.Picture = oPicture
        ' Same checks identity: the Bitmap passed back in through the picture must be the very
        ' object that came out, not a copy.
        Assert.Same(oImage, CType(oTo.Controls(0), System.Windows.Forms.Button).Image)
        oTo.Picture = Nothing
        Assert.Null(oTo.Picture)

        Dim oFont As stdole.IFontDisp = oFrom.Font
        oFont.Name = "DejaVu Serif"
        ' IFontDisp gives Size as Currency, which is a Decimal here.
        oFont.Size = 12.5D
        oFont.Bold = True
        oFont.Italic = True
        ' Bold shows in the font weight as 700.
        Assert.Equal(700S, oFont.Weight)
        oTo.Font = oFont
        Dim oResult As Font = CType(oTo, Control).Font
        Assert.Equal("DejaVu Serif", oResult.Name)
        Assert.Equal(12.5F, oResult.SizeInPoints)
        Assert.Equal(FontStyle.Bold Or FontStyle.Italic, oResult.Style)
        ' And evaluates every operand, so all three font flags are checked.
        Assert.True(oTo.Font.Bold And oTo.Font.Italic And Not oTo.Font.Underline)
        Assert.Equal(12.5D, oTo.Font.Size)
    End Sub

    ''' <summary>
    ''' Leaving raises Leave, Validating and Validated once, whether focus sat in a child or in the
    ''' control itself (Label, menu); moving inside raises nothing; a cancelled Validating keeps focus.
    ''' </summary>
    <Fact>
    Public Sub LeavingAControlValidatesItOnce()
        ' Covers all eight controls; a Top of i * 40 stacks them so none overlap.
        Dim aoControls As UserControl() = {New SydeTra.Button(), New SydeTra.CheckBox(), New SydeTra.ComboBox(), New SydeTra.Label(),
            New SydeTra.ListBox(), New SydeTra.RadioButton(), New SydeTra.TextBox(), New SydeTra.MenuSearchManual()}
        For i As Integer = 0 To aoControls.Length - 1
            aoControls(i).Top = i * 40
        Next
        Using oHost As New Vb6Host(aoControls)
            For Each oControl As UserControl In aoControls
                ' sLog is declared inside the loop body, so each control's lambdas capture a log
                ' of their own.
                Dim sLog As String = ""
                AddHandler oControl.Leave, Sub() sLog &= "L"
                AddHandler oControl.Validating, Sub() sLog &= "V"
                AddHandler oControl.Validated, Sub() sLog &= "D"
                oControl.Focus()
                Vb6Host.Pump()
                Assert.True(oControl.ContainsFocus, oControl.Name)
                oHost.Other.Focus()
                Vb6Host.Pump()
                ' The control's name is put on both sides so a failure shows which control logged
                ' what.
                Assert.Equal(oControl.Name & " LVD", oControl.Name & " " & sLog)
            Next
            ' Index 6 is the TextBox.
            Dim oText As UserControl = aoControls(6)
            Dim sCancelled As String = ""
            ' Cancelling Validating must keep focus inside the text box and suppress Validated, as
            ' checked below.
            AddHandler oText.Validating, Sub(s As Object, e As System.ComponentModel.CancelEventArgs) e.Cancel = True
            AddHandler oText.Validated, Sub() sCancelled &= "D"
            oText.Focus()
            Vb6Host.Pump()
            oHost.Other.Focus()
            Vb6Host.Pump()
            Assert.True(oText.ContainsFocus)
            Assert.Equal("", sCancelled)
        End Using
    End Sub
#End Region

End Class

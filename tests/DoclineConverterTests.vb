Imports System.Windows.Forms
Imports System.Xml.Linq
Imports Docline_SourceConverter

''' <summary>
''' The Docline Source Converter (002) through its form's default instance, as the program joins it.
''' The program folder is this test output folder (run with -noshadow, so that liburlmon.so is
''' beside the program): Scanner\, Download\Requests\ and Logs\ are made and removed here.
''' </summary>
Public Class DoclineConverterTests
    Implements IDisposable

    ''' <summary>
    ''' BaseDirectory ends with a slash. Trimming it makes the Scanner path equal to the folder path
    ''' the program prefills, minus the trailing separator.
    ''' </summary>
    Private ReadOnly msProgramDir As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)
    Private ReadOnly msSample As String = Path.Combine(msProgramDir, "DoclineRequests.html")
    Private ReadOnly msScanner As String = Path.Combine(msProgramDir, "Scanner")
    ''' <summary>
    ''' Files that the tests make are kept out of the program folder.
    ''' </summary>
    Private ReadOnly msWork As String = Path.Combine(Path.GetTempPath(), "docline-tests")

    ''' <summary>
    ''' xUnit creates an instance for each test and disposes it afterwards, so this cleanup runs
    ''' both before and after every test.
    ''' </summary>
    Public Sub New()
        Cleanup()
        Directory.CreateDirectory(msWork)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Cleanup()
    End Sub

    Private Sub Cleanup()
        ' Setting the My.Forms default instance to Nothing makes the next access build a new form,
        ' so Load runs again.
        Docline_SourceConverter.My.MyProject.Forms.Form_Docline_Source_Converter = Nothing
        ' Removing these folders means each test starts with no output, no backup and no log of
        ' its own.
        For Each sDir As String In {msScanner, Path.Combine(msProgramDir, "Download"), Path.Combine(msProgramDir, "Logs"), msWork}
            If Directory.Exists(sDir) Then Directory.Delete(sDir, True)
        Next
    End Sub

    ''' <summary>The form as the program starts it (Load runs), with message boxes off.</summary>
    Private Function StartForm() As Form_Docline_Source_Converter
        Dim oForm As Form_Docline_Source_Converter = Docline_SourceConverter.My.MyProject.Forms.Form_Docline_Source_Converter
        ' Show raises Load, and DoEvents handles the pending messages before user prompts are
        ' switched off for the conversion.
        oForm.Show()
        Application.DoEvents()
        oForm.Docline_obj.Enable_User_Prompts = False
        Return oForm
    End Function

    Private Function WorkFile(sName As String, sText As String) As String
        Dim sPath As String = Path.Combine(msWork, sName)
        File.WriteAllText(sPath, sText)
        Return sPath
    End Function

    <Fact>
    Public Sub DroppingOneFileShowsItsPath()
        Dim oForm As Form_Docline_Source_Converter = StartForm()
        Dim oDrop As Func(Of String(), DragEventArgs) =
            Function(vsFiles) New DragEventArgs(New DataObject(DataFormats.FileDrop, vsFiles), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)

        Dim oArgs As DragEventArgs = oDrop({msSample})
        ' The shared handlers are called directly with the event args; no real drag takes place.
        Custom_Controls.Form_DragEnter(oArgs)
        Assert.Equal(DragDropEffects.Copy, oArgs.Effect)
        Custom_Controls.Form_DragDrop(oArgs)
        Assert.Equal(msSample, oForm.RTB_Input_File.Text)

        ' Two files, or a folder, leave the box as it was; text is not a file drop.
        Custom_Controls.Form_DragDrop(oDrop({WorkFile("a.html", "a"), WorkFile("b.html", "b")}))
        Custom_Controls.Form_DragDrop(oDrop({msWork}))
        Assert.Equal(msSample, oForm.RTB_Input_File.Text)
        ' Text data is not a file drop, so DragEnter sets no effect.
        oArgs = New DragEventArgs(New DataObject(DataFormats.Text, "x"), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
        Custom_Controls.Form_DragEnter(oArgs)
        Assert.Equal(DragDropEffects.None, oArgs.Effect)
    End Sub

    <Fact>
    Public Sub DestinationIsPrefilledOnlyWhenScannerFolderExists()
        ' With no Scanner folder the destination box stays empty.
        Assert.Equal("", StartForm().RTB_Output_Folder.Text)
        ' Clearing the default instance makes the next StartForm run Load again, this time with
        ' the folder present.
        Docline_SourceConverter.My.MyProject.Forms.Form_Docline_Source_Converter = Nothing

        Directory.CreateDirectory(msScanner)
        ' The prefilled destination ends with a separator.
        Assert.Equal(msScanner & "/", StartForm().RTB_Output_Folder.Text)
    End Sub

    <Fact>
    Public Sub ConvertWritesXmlBacksUpSourceAndLogs()
        Directory.CreateDirectory(msScanner)
        Dim oForm As Form_Docline_Source_Converter = StartForm()
        oForm.RTB_Input_File.Text = msSample
        ' PerformClick runs the conversion just as the Convert button does.
        oForm.BT_Convert.PerformClick()

        Dim vsOut As String() = Directory.GetFiles(msScanner)
        Assert.Single(vsOut)
        Dim sName As String = Path.GetFileName(vsOut(0))
        ' The output name is the source name, then an eight-digit and a six-digit date-time stamp,
        ' then .txt.
        Assert.Matches("^DoclineRequests - \d{8}-\d{6}\.txt$", sName)
        Dim vbOut As Byte() = File.ReadAllBytes(vsOut(0))
        ' The file begins with the FF FE byte order mark of UTF-16 little-endian.
        Assert.Equal({&HFF, &HFE}, vbOut.Take(2).Select(Function(b) CInt(b)))

        Dim oBody As XElement = XDocument.Load(vsOut(0)).Root
        Assert.Equal("BODY", oBody.Name.LocalName)
        ' For each TABLE, the text of its TD children in order. Each request gives one table of 64
        ' cells.
        Dim vvsTables = oBody.Elements("TABLE").Select(Function(t) t.Elements("TD").Select(Function(td) td.Value).ToList()).ToList()
        Assert.Equal(3, vvsTables.Count)
        Assert.All(vvsTables, Sub(vsTd) Assert.Equal(64, vsTd.Count))
        Dim vsFirst = vvsTables(0)
        ' The first six cells are checked in order. Later fields are found by their label cell,
        ' with the value in the cell that follows.
        Assert.Equal({"*200001*", "Request: 200001", "Received:", "2024/01/02 09:15", "Email (PDF) To: ill@example.org", "Example Medical Library"}, vsFirst.Take(6))
        Assert.Contains("DOCLINE: Journal Copy", vsFirst)
        Assert.Contains("An example article", vsFirst)
        Assert.Equal("0028-4793", vsFirst(vsFirst.IndexOf("ISSN: ") + 1))
        Assert.Equal("Copyright Compliance Law", vsFirst(vsFirst.IndexOf("Copyright:") + 1))
        Assert.Equal("Free", vsFirst(vsFirst.IndexOf("Maximum Cost:") + 1))
        Assert.Contains("Web (PDF) For: Patron Desk", vvsTables(1))
        Assert.Contains("RUSH DOCLINE: Book Original", vvsTables(1))
        Assert.Equal("9780123456789", vvsTables(1)(vvsTables(1).IndexOf("ISBN: ") + 1))
        Assert.Contains("Urgent Patient Care DOCLINE: Journal Original", vvsTables(2))

        ' The source is copied byte for byte to Download/Requests under the output's name.
        Dim sBackup As String = Path.Combine(msProgramDir, "Download", "Requests", sName)
        Assert.Equal(File.ReadAllBytes(msSample), File.ReadAllBytes(sBackup))
        Dim sLog As String = File.ReadAllText(Path.Combine(msProgramDir, "Logs", "DoclineSourceConverter.log"))
        ' Every listed message code must appear in the log at least once.
        For Each sCode As String In {"LDF000", "LDF001", "GXO002", "GXO003", "BDS001", "BDS004"}
            Assert.Contains("Message Code: " & sCode, sLog)
        Next
        Assert.Contains("3 Docline request(s) were successfully parsed", sLog)

        ' A second run starts afresh: the same three requests, not six, and a successful backup.
        Custom_Controls.Convert_2_XML()
        ' The count is still 3, so the request list starts empty on each run.
        Assert.Equal(3, oForm.Docline_obj.Request_Count)
        Assert.Equal(Docline_Converter.Process_Status.Success, oForm.Docline_obj.Status_Backup_Docline_Source)
        Assert.All(Directory.GetFiles(msScanner), Sub(sFile) Assert.Equal(3, XDocument.Load(sFile).Root.Elements("TABLE").Count()))

        ' A request without an ISSN/ISBN cell converts too.
        oForm.RTB_Input_File.Text = WorkFile("noissn.html", File.ReadAllText(msSample).Replace("<td class=""req-issns"">1234-5678</td>", ""))
        Custom_Controls.Convert_2_XML()
        Assert.Equal(3, oForm.Docline_obj.Request_Count)
        Assert.Equal(Docline_Converter.Process_Status.Success, oForm.Docline_obj.Status_XML_Creation)

        ' A page that the user may read but not write is a Docline page too.
        AliasUser.Ensure()
        Dim sReadOnly As String = WorkFile("readonly.html", File.ReadAllText(msSample))
        ' The file check runs under the alias account. EndImpersonation sits in Finally so that
        ' later steps and tests run under the original identity even if the check throws.
        Dim oAlias As New Org.Veltarix.Ixletec.Security.AliasAccount(AliasUser.Name, AliasUser.Password)
        oAlias.BeginImpersonation()
        Try
            Assert.True(CBool(oForm.Docline_obj.Docline_File_check(sReadOnly)))
        Finally
            oAlias.EndImpersonation()
        End Try
    End Sub

    <Fact>
    Public Sub PageWithoutExtensionConverts()
        Directory.CreateDirectory(msScanner)
        Dim oForm As Form_Docline_Source_Converter = StartForm()
        ' A source file with no extension at all.
        oForm.RTB_Input_File.Text = WorkFile("requests", File.ReadAllText(msSample))
        Custom_Controls.Convert_2_XML()
        Assert.Equal(Docline_Converter.Process_Status.Success, oForm.Docline_obj.Status_XML_Creation)
        ' The output name is the bare file name plus the stamp.
        Assert.Matches("/requests - \d{8}-\d{6}\.txt$", Directory.GetFiles(msScanner).Single())
    End Sub

    <Fact>
    Public Sub ConvertStopsOnEachError()
        Directory.CreateDirectory(msScanner)
        Dim oForm As Form_Docline_Source_Converter = StartForm()
        Dim oConverter As Docline_Converter = oForm.Docline_obj
        ' The line whose presence on one line of a page makes it a Docline page.
        Dim sMarker As String = "<input value=""Mark All As Receipted and Return To DOCLINE"">"

        ' No source file: the user is sent back to the source Browse button.
        oForm.BT_Convert.Select()
        Custom_Controls.Convert_2_XML()
        Assert.True(oConverter.On_Error)
        Assert.Same(oForm.BT_Browse_Input, oForm.ActiveControl)

        ' A destination folder that does not exist: back to the destination Browse button.
        oForm.RTB_Input_File.Text = msSample
        ' A trailing backslash, as a Windows path would have. The folder does not exist, so
        ' parsing never starts and its status stays None.
        oForm.RTB_Output_Folder.Text = Path.Combine(msWork, "missing") & "\"
        Custom_Controls.Convert_2_XML()
        Assert.True(oConverter.On_Error)
        Assert.Same(oForm.BT_Browse_Output, oForm.ActiveControl)
        Assert.Equal(Docline_Converter.Process_Status.None, oConverter.Status_Docline_Parse)
        oForm.RTB_Output_Folder.Text = msScanner

        ' Not a Docline page: no marker line, the marker split over two lines, or binary content.
        Dim vsNotDocline As String() = {
            WorkFile("plain.txt", "<!DOCTYPE HTML>" & vbLf & "<table class=""request-table"">"),
            WorkFile("split.html", "<!DOCTYPE HTML>" & vbLf & "Mark All As Receipted and" & vbLf & "Return To DOCLINE"),
            WorkFile("binary.html", sMarker & vbLf & ChrW(1) & ChrW(2))}
        ' A Docline page without requests.
        Dim sEmpty As String = WorkFile("empty.html", "<!DOCTYPE HTML>" & vbLf & "<html><body>" & vbLf & sMarker & vbLf & "</body></html>")
        ' For the three other files isDocline is False. The empty page counts as a Docline page
        ' but holds no requests. Every case fails parsing, skips XML creation and counts no
        ' requests.
        For Each sFile As String In vsNotDocline.Concat({sEmpty})
            oForm.RTB_Input_File.Text = sFile
            Custom_Controls.Convert_2_XML()
            Assert.Equal(sFile <> sEmpty, Not oConverter.isDocline)
            Assert.Equal(Docline_Converter.Process_Status.Failure, oConverter.Status_Docline_Parse)
            Assert.Equal(Docline_Converter.Process_Status.None, oConverter.Status_XML_Creation)
            Assert.Equal(0, oConverter.Request_Count)
        Next
        ' None of the failed runs produced output or made the backup folder.
        Assert.Empty(Directory.GetFiles(msScanner))
        Assert.False(Directory.Exists(Path.Combine(msProgramDir, "Download")))
        Dim sLog As String = File.ReadAllText(Path.Combine(msProgramDir, "Logs", "DoclineSourceConverter.log"))
        ' Both codes are logged across these failed runs.
        Assert.Contains("Message Code: LDF003", sLog)
        Assert.Contains("Message Code: LDF002", sLog)
    End Sub

End Class

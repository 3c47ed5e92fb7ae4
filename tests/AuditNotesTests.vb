Imports Org.Veltarix.Ixletec.AuditNotes

''' <summary>
''' Each test writes the same two-note catalogue. The file name passed to WriteCatalogue decides
''' whether the constructor accepts it.
''' </summary>
Public Class AuditNotesTests

    ''' <summary>
    ''' Both notes have code SENT, and the tests expect the first, with stat function S. The escaped
    ''' &amp;amp;Data; reaches the file as the literal &amp;Data; placeholder, which the Build
    ''' methods replace with their optional data argument.
    ''' </summary>
    Private Const Catalogue As String =
        "<IxletecAuditNotes><Language>EN</Language>" &
        "<Note><Code>SENT</Code><Text>Sent to &amp;Data;</Text><StatFunction>S</StatFunction>" &
        "<SubNote><Part>A</Part><Text>by &amp;Data; mail</Text></SubNote></Note>" &
        "<Note><Code>SENT</Code><Text>hidden</Text><StatFunction>X</StatFunction></Note>" &
        "</IxletecAuditNotes>"

    Private Shared Function WriteCatalogue(ByVal vsFolder As String, ByVal vsName As String) As String
        Dim sFile As String = Path.Combine(vsFolder, vsName)
        File.WriteAllText(sFile, Catalogue)
        Return sFile
    End Function

    <Fact>
    Public Sub BuildsNotesFromTheCatalogue()
        ' The upper-case .XML extension is accepted, so the extension check ignores case.
        Dim oManager As New AuditNotesManager(WriteCatalogue(Path.GetTempPath(), "IxletecNotes.XML"))
        Dim sStatFunction As String = ""
        ' The stat function comes back through the ByRef argument together with the built text.
        Assert.Equal("Sent to LIB01", oManager.BuildAuditNote("SENT", sStatFunction, "LIB01"))
        Assert.Equal("S", sStatFunction)
        ' With no data argument the placeholder is replaced by nothing, which leaves the trailing
        ' space.
        Assert.Equal("Sent to ", oManager.BuildAuditNote("SENT", sStatFunction))
        sStatFunction = ""
        ' A sub note is found by note code plus part, and it reports its parent note's stat
        ' function.
        Assert.Equal("by e mail", oManager.BuildAuditSubNote("SENT", "A", sStatFunction, "e"))
        Assert.Equal("S", sStatFunction)
    End Sub

    <Fact>
    Public Sub UnconfiguredNotesAndBadFilesThrow()
        Dim oManager As New AuditNotesManager(WriteCatalogue(Path.GetTempPath(), "IxletecNotes.xml"))
        Dim sStatFunction As String = "keep"
        ' An unknown code throws with the code in the message and leaves the ByRef stat function
        ' as it was.
        Assert.Equal("Audit Note: NONE has not been configured", Assert.ThrowsAny(Of Exception)(Function() oManager.BuildAuditNote("NONE", sStatFunction)).Message)
        Assert.Equal("keep", sStatFunction)
        ' The message joins the note code and part, so SENT and B give SENTB.
        Assert.Equal("Audit SubNote: SENTB has not been configured", Assert.ThrowsAny(Of Exception)(Function() oManager.BuildAuditSubNote("SENT", "B", sStatFunction)).Message)
        ' The same content under a .txt name is rejected, and a missing file also throws.
        Assert.ThrowsAny(Of Exception)(Function() New AuditNotesManager(WriteCatalogue(Path.GetTempPath(), "IxletecNotes.txt")))
        Assert.ThrowsAny(Of Exception)(Function() New AuditNotesManager(Path.Combine(Path.GetTempPath(), "missing.xml")))
    End Sub

    <Fact>
    Public Sub ReadsTheCatalogueAsTheAliasAccount()
        AliasUser.Ensure()
        Dim sFile As String = WriteCatalogue(AliasUser.OpenFolder(), "IxletecNotes.xml")
        Dim sStatFunction As String = ""

        ' Readable but not writable by the alias account; blank credentials read without impersonation.
        AliasUser.Run("chmod", "644 " & sFile)
        Assert.Equal("Sent to x", New AuditNotesManager(sFile, AliasUser.Name, AliasUser.Password).BuildAuditNote("SENT", sStatFunction, "x"))
        Assert.Equal("Sent to y", New AuditNotesManager(sFile, "", "").BuildAuditNote("SENT", sStatFunction, "y"))
        ' Mode 600 on a root-owned file shuts the alias account out, so reading under its identity
        ' throws.
        AliasUser.Run("chmod", "600 " & sFile)
        Assert.ThrowsAny(Of Exception)(Function() New AuditNotesManager(sFile, AliasUser.Name, AliasUser.Password))
        AliasUser.Run("chown", AliasUser.Name & " " & sFile)
        ' Once the alias account owns the file, mode 600 lets it read again.
        Assert.Equal("Sent to x", New AuditNotesManager(sFile, AliasUser.Name, AliasUser.Password).BuildAuditNote("SENT", sStatFunction, "x"))
        ' A wrong password makes the constructor throw even though the alias account could read
        ' the file.
        Assert.ThrowsAny(Of Exception)(Function() New AuditNotesManager(sFile, AliasUser.Name, "wrong"))
    End Sub

End Class

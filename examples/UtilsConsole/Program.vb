Imports Org.Veltarix.Ixletec.AuditNotes
Imports Org.Veltarix.Ixletec.DatabaseConnection
Imports Org.Veltarix.Ixletec.Logging

''' <summary>
''' Example host for the utilities library: each command runs one of its jobs on the arguments
''' given and prints the result.
''' </summary>
Module Program

    Function Main(ByVal vsArgs() As String) As Integer
        ' BuildAuditNote and BuildAuditSubNote fill this through their ByRef argument. It stays ""
        ' for every other command.
        Dim sStatFunction As String = ""

        ' Only two arguments are checked here. Commands that need more read further indexes
        ' directly.
        If vsArgs.Length < 2 Then
            Console.WriteLine("Usage: UtilsConsole.exe country <code|name> | region <code|name> [country code] | currency <code|name>" & vbLf &
                              "       | xml <file.xml> <element> | json <json text> <attribute> | notes <catalogue.xml> <code> [data] [part]" & vbLf &
                              "       | log <folder> <message> | connect <server> <database> <user> <password> [schema]")
            Return 1
        End If

        ' Commands are matched case-insensitively; any unknown word falls to Case Else and returns
        ' 1.
        Select Case vsArgs(0).ToLower()
            Case "country"
                Dim oCountry As Country = Nothing
                ' The code is returned and the matching Country comes back through the ByRef
                ' argument. Nothing there means no match, whatever sCode holds.
                Dim sCode As String = CountryUtilities.FindCountryCode(vsArgs(1), oCountry)
                ' FindAllRegionsOfCountry may give Nothing; ?.Count then yields Nothing and If
                ' turns it into 0.
                Console.WriteLine(If(oCountry Is Nothing, "No country found", sCode & " " & oCountry.IsoAlpha3Code & " " & oCountry.CountryName &
                                  ", currency " & CountryUtilities.FindCurrencyOfCountry(sCode) & ", regions " & If(CountryUtilities.FindAllRegionsOfCountry(sCode)?.Count, 0)))
            Case "region"
                Dim sRegion As String = ""
                Dim sCountry As String = ""
                ' With a country code, the region is searched only within that country. Without
                ' one, FindRegionAndCountryCode fills both codes through its ByRef arguments.
                If vsArgs.Length > 2 Then
                    sCountry = vsArgs(2)
                    sRegion = CountryUtilities.FindRegionCode(vsArgs(1), sCountry)
                Else
                    CountryUtilities.FindRegionAndCountryCode(vsArgs(1), sRegion, sCountry)
                End If
                ' An empty region code is how a failed search shows in both branches.
                Console.WriteLine(If(sRegion = "", "No region found", sRegion & " in " & sCountry))
            Case "currency"
                Dim oCurrency As Currency = Nothing
                Dim sCode As String = CurrencyUtilities.FindCurrencyCode(vsArgs(1), oCurrency)
                Console.WriteLine(If(oCurrency Is Nothing, "No single currency found", sCode & " " & oCurrency.CurrencyName & " " & oCurrency.NumericCode))
            Case "xml"
                ' The file is read here only to print it indented; GetValueFromXMLFile opens the
                ' path again itself.
                Console.WriteLine(XMLUtilities.IndentXMLString(System.IO.File.ReadAllText(vsArgs(1))))
                Console.WriteLine(vsArgs(2) & " = " & XMLUtilities.GetValueFromXMLFile(vsArgs(1), vsArgs(2)))
            Case "json"
                Console.WriteLine(vsArgs(2) & " = " & JSONUtilities.GetStringFromJson(vsArgs(1), vsArgs(2)))
            Case "notes"
                Dim oNotes As New AuditNotesManager(vsArgs(1))
                ' The data argument is optional. A fifth argument selects the part and switches to
                ' BuildAuditSubNote.
                Dim sData As String = If(vsArgs.Length > 3, vsArgs(3), "")
                If vsArgs.Length > 4 Then
                    Console.WriteLine(oNotes.BuildAuditSubNote(vsArgs(2), vsArgs(4), sStatFunction, sData))
                Else
                    Console.WriteLine(oNotes.BuildAuditNote(vsArgs(2), sStatFunction, sData))
                End If
                Console.WriteLine("Stat function: " & sStatFunction)
            Case "log"
                Dim oLogger As New SimpleLogger(vsArgs(1), "UtilsConsole")
                oLogger.WriteToAppLog(vsArgs(2), True)
                ' The printed path is built here from the folder and the name given to
                ' SimpleLogger, not returned by the logger.
                Console.WriteLine("Written to " & System.IO.Path.Combine(vsArgs(1), "UtilsConsole.log"))
            Case "connect"
                Dim oConn As SqlClient.SqlConnection = Nothing
                Dim sMsgErr As String = ""
                ' The schema name falls back to "" when no sixth argument is given.
                Dim oSettings As New DatabaseConnectionSettings With {.DBServer = vsArgs(1), .DBName = vsArgs(2), .DBUserName = vsArgs(3), .DBUserPass = vsArgs(4),
                                                                      .DBSchemaName = If(vsArgs.Length > 5, vsArgs(5), "")}
                ' The connection and the error text come back through ByRef arguments. The
                ' connection is closed only when it was opened, and a failure exits with 1.
                If DatabaseConnectionManager.EstablishDBConnection(oSettings, oConn, sMsgErr) Then
                    Console.WriteLine("Connected to " & oConn.DataSource & ", database " & oConn.Database)
                    oConn.Close()
                Else
                    Console.WriteLine(sMsgErr)
                    Return 1
                End If
            Case Else
                Console.WriteLine("Unknown command: " & vsArgs(0))
                Return 1
        End Select

        Return 0
    End Function

End Module

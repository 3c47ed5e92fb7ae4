' Gathers, for one supplier and one request, the settings needed to send that supplier a message,
' and fills the STSupplierGeneralData passed by reference. GetSupplierMessagingData opens one
' connection and runs up to five queries on it in a fixed order: the supplier's method, format,
' account and service; the name of the address column for that method; the address itself; the ISO
' service symbol; and a per-request maximum cost. Later queries use values read by earlier ones,
' so the order matters. Values that no query supplies fall back to the request data, and failures
' are raised as exceptions whose text is also left in sMsgErr.
Imports Org.Veltarix.Ixletec.Utils
Imports System.Data.SqlClient
Imports Org.Veltarix.Ixletec.DatabaseConnection

Namespace Global.Org.Veltarix.Ixletec.Data.Supplier
    Public NotInheritable Class SupplierDataRetrieval

        ''' <summary>
        ''' Getting all the information needed for automated creating a message to be sent to a supplier who hasn't responded in a given time.
        ''' </summary>
        ''' <param name="voDBConnectionSettings">Connection to the Database</param>
        ''' <param name="vsSupplierCode">Supplier code</param>
        ''' <param name="voReqData">General request data</param>
        ''' <param name="voSupplierMessagingInfo">Supplier's relevant information for sending a message</param>
        ''' <param name="sMsgErr">Returns error information in case of failure</param>
        ''' <returns>Indicator for executing success or failure</returns>
        ''' <remarks></remarks>
        Public Shared Function GetSupplierMessagingData(ByVal voDBConnectionSettings As DatabaseConnectionSettings, ByVal vsSupplierCode As String, ByVal voReqData As IxletecData.STRequestGeneralData, ByRef voSupplierMessagingInfo As IxletecData.STSupplierGeneralData, ByRef sMsgErr As String) As Boolean

            Dim voConnection As SqlConnection = Nothing
            Dim sSQL As String = ""
            Dim DR As SqlDataReader
            ' The schema name is placed directly in front of each table name, so it must carry its
            ' own trailing separator (such as "dbo.") or be empty.
            Dim sDBSchemaName As String = ""
            Dim sReqMethodAddr As String = ""
            Dim bGetReqMethodAddr As Boolean = False
            Dim bGetSupplierServiceInfo As Boolean = False
            Dim bSuppMessagingnDataRetreived As Boolean = False

            ' Cleared first so the Catch block can tell whether the connection helper already
            ' wrote a message.
            sMsgErr = ""
            Try
                sDBSchemaName = voDBConnectionSettings.DBSchemaName

                If DatabaseConnectionManager.EstablishDBConnection(voDBConnectionSettings, voConnection, sMsgErr) Then

                    ' The LEFT JOIN with IsNull lets an ID_SUPPLIER_SEQ row for this request type
                    ' and delivery type override the supplier defaults column by column. For
                    ' example, if that row has REQ_FORMAT null but REQ_METHOD set, the format
                    ' comes from ID_SUPPLIER and the method from ID_SUPPLIER_SEQ. A supplier with
                    ' no such row gets all four values from ID_SUPPLIER.
                    sSQL = "SELECT IsNull(SQ.REQ_METHOD, S.REQ_METHOD) AS REQ_METHOD, IsNull(SQ.REQ_FORMAT, S.REQ_FORMAT) AS REQ_FORMAT, " & _
                                  "IsNull(SQ.SUPPLIER_ACCT, S.SUPPLIER_ACCOUNT) AS SUPPLIER_ACCOUNT, IsNull(SQ.SUPPLIER_SERVICE, S.SUPPLIER_SERVICE) AS SUPPLIER_SERVICE " & _
                             "FROM " & sDBSchemaName & "ID_SUPPLIER S LEFT JOIN " & sDBSchemaName & "ID_SUPPLIER_SEQ SQ " & _
                                    "    ON S.SUPPLIER_CODE = SQ.SUPPLIER_CODE " & _
                                    "    AND SQ.REQUEST_TYPE= @requestType AND SQ.DELIVERY_TYPE= @delivType " & _
                             "WHERE S.SUPPLIER_CODE = @supplierCode "
                    Try

                        Using voSuppInfoCmd As SqlCommand = New SqlCommand(sSQL, voConnection)
                            voSuppInfoCmd.Parameters.Add("@requestType", SqlDbType.NChar, 3)
                            voSuppInfoCmd.Parameters.Add("@delivType", SqlDbType.NChar, 1)
                            voSuppInfoCmd.Parameters.Add("@supplierCode", SqlDbType.NVarChar, 15)

                            voSuppInfoCmd.Parameters("@requestType").Value = voReqData.RequestType
                            voSuppInfoCmd.Parameters("@delivType").Value = voReqData.DeliveryType
                            voSuppInfoCmd.Parameters("@supplierCode").Value = vsSupplierCode

                            DR = voSuppInfoCmd.ExecuteReader()

                            ' If the supplier code has no row, no flags are set and the messaging
                            ' fields keep their incoming values. MaxCost and NeedByDate are still
                            ' filled below.
                            If DR.Read() Then
                                voSupplierMessagingInfo.SupplierCode = vsSupplierCode
                                voSupplierMessagingInfo.MessagingMethod = IIf(Not IsDBNull(DR("REQ_METHOD")), DR("REQ_METHOD"), Nothing)

                                voSupplierMessagingInfo.MessagingFormat = IIf(Not IsDBNull(DR("REQ_FORMAT")), DR("REQ_FORMAT"), Nothing)
                                voSupplierMessagingInfo.SupplierAccount = IIf(Not IsDBNull(DR("SUPPLIER_ACCOUNT")), DR("SUPPLIER_ACCOUNT"), Nothing)
                                voSupplierMessagingInfo.SupplierService = IIf(Not IsDBNull(DR("SUPPLIER_SERVICE")), DR("SUPPLIER_SERVICE"), Nothing)


                                ' The address lookup is skipped when the method is null or is "M"
                                ' in any case.
                                If Not IsDBNull(DR("REQ_METHOD")) Then
                                    If Not DR("REQ_METHOD").ToString().ToUpper() = "M" Then
                                        bGetReqMethodAddr = True

                                    End If
                                End If


                                If Not IsDBNull(DR("SUPPLIER_SERVICE")) Then
                                    bGetSupplierServiceInfo = True

                                End If

                            End If
                            ' Each reader is closed before the next command runs on the same
                            ' connection, because a SqlConnection without multiple active result
                            ' sets allows only one open reader.
                            DR.Close()
                        End Using

                        If bGetReqMethodAddr Then
                            sReqMethodAddr = ""
                            ' ID_REQ_METHOD gives the name of the ID_SUPPLIER column that holds
                            ' this supplier's address for the chosen method.
                            sSQL = "SELECT REQ_METHOD_ADDR FROM " & sDBSchemaName & "ID_REQ_METHOD WHERE REQ_METHOD = @reqMethod"
                            Using oSuppMessagingnfoCmd As SqlCommand = New SqlCommand(sSQL, voConnection)
                                oSuppMessagingnfoCmd.Parameters.Add("@reqMethod", SqlDbType.NVarChar, 1)
                                oSuppMessagingnfoCmd.Parameters("@reqMethod").Value = voSupplierMessagingInfo.MessagingMethod

                                DR = oSuppMessagingnfoCmd.ExecuteReader()

                                If DR.Read() Then
                                    If Not IsDBNull(DR("REQ_METHOD_ADDR")) Then
                                        sReqMethodAddr = DR("REQ_METHOD_ADDR").ToString()
                                    End If
                                End If
                                DR.Close()

                            End Using

                            ' If there is no mapping row, or it is null or blank, MessagingAddress
                            ' keeps its incoming value.
                            If Not String.IsNullOrWhiteSpace(sReqMethodAddr) Then
                                ' The column name comes from data, so it is wrapped in brackets
                                ' and any "]" is doubled. For example, A]B becomes [A]]B]. The
                                ' value is read by ordinal (DR(0)) because the column name varies.
                                sSQL = "SELECT [" & sReqMethodAddr.Replace("]", "]]") & "] FROM " & sDBSchemaName & "ID_SUPPLIER" & _
                                       " WHERE SUPPLIER_CODE = @supplierCode "
                                Using oSuppMessagingnfoCmd As SqlCommand = New SqlCommand(sSQL, voConnection)
                                    oSuppMessagingnfoCmd.Parameters.Add("@supplierCode", SqlDbType.NVarChar, 15)
                                    oSuppMessagingnfoCmd.Parameters("@supplierCode").Value = vsSupplierCode

                                    DR = oSuppMessagingnfoCmd.ExecuteReader()

                                    If DR.Read() Then
                                        voSupplierMessagingInfo.MessagingAddress = IIf(Not IsDBNull(DR(0)), DR(0).ToString(), Nothing)

                                    End If
                                    DR.Close()

                                End Using
                            End If
                        End If

                        If bGetSupplierServiceInfo Then
                            ' The ISO service symbol is keyed by both the supplier and the service
                            ' resolved in the first query.
                            sSQL = "SELECT ISO_SERVICE_SYMBOL FROM " & sDBSchemaName & "ID_SUPPLIER_SERVICE" & _
                                   " WHERE SUPPLIER_CODE = @supplierCode AND SUPPLIER_SERVICE= @supplierService"
                            Using oSuppMessagingnfoCmd As SqlCommand = New SqlCommand(sSQL, voConnection)
                                oSuppMessagingnfoCmd.Parameters.Add("@supplierCode", SqlDbType.NVarChar, 15)
                                oSuppMessagingnfoCmd.Parameters.Add("@supplierService", SqlDbType.NVarChar, 20)
                                oSuppMessagingnfoCmd.Parameters("@supplierCode").Value = vsSupplierCode
                                oSuppMessagingnfoCmd.Parameters("@supplierService").Value = voSupplierMessagingInfo.SupplierService

                                DR = oSuppMessagingnfoCmd.ExecuteReader()

                                If DR.Read() Then
                                    voSupplierMessagingInfo.ISOServiceLevel = DR("ISO_SERVICE_SYMBOL").ToString()
                                End If
                                DR.Close()
                            End Using
                        End If

                        ' Only supplier code "VELTARIX" (any case) has a per-request maximum cost,
                        ' kept in ID_ISO_VELTARIX.
                        If vsSupplierCode.ToUpperInvariant() = "VELTARIX" Then
                            ' The request number is sent as a fixed-length NChar(12) parameter. If
                            ' there is no row or the value is null, MaxCost is left for the
                            ' fallback below.
                            sSQL = "SELECT VELTARIX_MAX_COST FROM " & sDBSchemaName & "ID_ISO_VELTARIX WHERE REQUEST_NUMBER = @reqNum "
                            Using oReqApprInfoCmd As SqlCommand = New SqlCommand(sSQL, voConnection)
                                oReqApprInfoCmd.Parameters.Add("@reqNum", SqlDbType.NChar, 12)
                                oReqApprInfoCmd.Parameters("@reqNum").Value = voReqData.RequestNumber

                                DR = oReqApprInfoCmd.ExecuteReader()

                                If DR.Read() Then
                                    voSupplierMessagingInfo.MaxCost = IIf(Not IsDBNull(DR("VELTARIX_MAX_COST")), DR("VELTARIX_MAX_COST"), Nothing)
                                End If
                                DR.Close()
                            End Using

                        End If

                        ' Fields are not reset on entry. If the caller already set MaxCost, that
                        ' value stays, and the request's MaxCost is used only when MaxCost is
                        ' still empty here.
                        If Not voSupplierMessagingInfo.MaxCost.HasValue Then
                            voSupplierMessagingInfo.MaxCost = voReqData.MaxCost
                        End If

                        ' NeedByDate is always copied from the request, replacing whatever the
                        ' caller passed in.
                        voSupplierMessagingInfo.NeedByDate = voReqData.NeedByDate
                        bSuppMessagingnDataRetreived = True

                    Finally
                        ' The connection opened by EstablishDBConnection is closed whether the
                        ' queries succeed or throw.
                        voConnection.Close()
                    End Try

                Else
                    ' The helper's message gets function and request context added. It is then
                    ' thrown into the Catch below, which keeps the message because it is not
                    ' empty.
                    sMsgErr = sMsgErr & vbNewLine & "Error in function 'GetSupplierMessagingData' - Request: " & voReqData.RequestNumber
                    Throw New Exception(sMsgErr)
                End If
            Catch ex As Exception

                ' A message is built from the exception only when none exists yet, so a connection
                ' failure's message passes through unchanged.
                If String.IsNullOrWhiteSpace(sMsgErr) Then
                    sMsgErr = "Error in function 'GetSupplierMessagingData' - Request: " & voReqData.RequestNumber & vbNewLine & ex.Message
                End If

                Throw New Exception(sMsgErr)
            End Try

            ' This line is reached only after every step has run, so the result is True. Failures
            ' leave through exceptions instead.
            Return bSuppMessagingnDataRetreived
        End Function

    End Class
End Namespace

''' <summary>
''' Part of the SQL Server stand-in: builds the reply tokens of TDS 7.4 (little-endian values,
''' UCS-2 text) for one request. TdsSession cuts the result into packets.
''' </summary>
Public Class TdsWriter

#Region "Constants"
    Public Const TOKEN_DONE As Byte = &HFD
    Public Const TOKEN_DONEPROC As Byte = &HFE
    Public Const TOKEN_DONEINPROC As Byte = &HFF
    Public Const DONE_MORE As Integer = &H1
    Public Const DONE_ERROR As Integer = &H2
    Public Const DONE_COUNT As Integer = &H10
    Public Const DONE_ATTN As Integer = &H20
    ''' <summary>Collation of every string column and of the login reply (Latin1_General, LCID 0x0409).</summary>
    Public Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}
#End Region

    Private ReadOnly moStream As New MemoryStream()

    Public ReadOnly Property Length As Integer
        Get
            Return CInt(moStream.Length)
        End Get
    End Property

    Public Function ToArray() As Byte()
        Return moStream.ToArray()
    End Function

#Region "Plain values"
    Public Sub WriteByte(ByVal viValue As Integer)
        moStream.WriteByte(CByte(viValue And &HFF))
    End Sub

    Public Sub WriteBytes(ByVal vaBytes As Byte())
        moStream.Write(vaBytes, 0, vaBytes.Length)
    End Sub

    Public Sub WriteUShort(ByVal viValue As Integer)
        WriteBytes(BitConverter.GetBytes(CUShort(viValue And &HFFFF)))
    End Sub

    Public Sub WriteInt(ByVal viValue As Integer)
        WriteBytes(BitConverter.GetBytes(viValue))
    End Sub

    Public Sub WriteLong(ByVal vlValue As Long)
        WriteBytes(BitConverter.GetBytes(vlValue))
    End Sub

    ''' <summary>B_VARCHAR: a one-byte count of UCS-2 characters, then the characters.</summary>
    Public Sub WriteBVarChar(ByVal vsText As String)
        WriteByte(vsText.Length)
        WriteBytes(Encoding.Unicode.GetBytes(vsText))
    End Sub

    ''' <summary>US_VARCHAR: a two-byte count of UCS-2 characters, then the characters.</summary>
    Public Sub WriteUsVarChar(ByVal vsText As String)
        WriteUShort(vsText.Length)
        WriteBytes(Encoding.Unicode.GetBytes(vsText))
    End Sub
#End Region

#Region "Tokens"
    Public Sub WriteDone(ByVal viToken As Byte, ByVal viStatus As Integer, ByVal viCurCmd As Integer, ByVal vlRowCount As Long)
        WriteByte(viToken)
        WriteUShort(viStatus)
        WriteUShort(viCurCmd)
        WriteLong(vlRowCount)
    End Sub

    Public Sub WriteError(ByVal viNumber As Integer, ByVal viClass As Integer, ByVal vsMessage As String, Optional ByVal vsProcName As String = "")
        Dim oBody As New TdsWriter()
        oBody.WriteInt(viNumber)
        ' State and line number are fixed at 1, while SQL Server reports each error's own state
        ' and its line in the batch.
        oBody.WriteByte(1)                  ' state
        oBody.WriteByte(viClass)
        oBody.WriteUsVarChar(vsMessage)
        oBody.WriteBVarChar(Program.ServerName)
        oBody.WriteBVarChar(vsProcName)
        oBody.WriteInt(1)                   ' line number
        WriteByte(&HAA)
        WriteUShort(oBody.Length)
        WriteBytes(oBody.ToArray())
    End Sub

    ''' <summary>ENVCHANGE with text values (database 1, language 2, packet size 4).</summary>
    Public Sub WriteEnvChange(ByVal viType As Integer, ByVal vsNew As String, ByVal vsOld As String)
        WriteByte(&HE3)
        WriteUShort(3 + 2 * (vsNew.Length + vsOld.Length))
        WriteByte(viType)
        WriteBVarChar(vsNew)
        WriteBVarChar(vsOld)
    End Sub

    ''' <summary>ENVCHANGE with binary values (collation 7, transaction 8/9/10, reset 18).</summary>
    Public Sub WriteEnvChange(ByVal viType As Integer, ByVal vaNew As Byte(), ByVal vaOld As Byte())
        WriteByte(&HE3)
        WriteUShort(3 + vaNew.Length + vaOld.Length)
        WriteByte(viType)
        WriteByte(vaNew.Length)
        WriteBytes(vaNew)
        WriteByte(vaOld.Length)
        WriteBytes(vaOld)
    End Sub

    Public Sub WriteReturnStatus(ByVal viStatus As Integer)
        WriteByte(&H79)
        WriteInt(viStatus)
    End Sub

    ''' <summary>RETURNVALUE of an int output parameter (the handle of sp_prepexec).</summary>
    Public Sub WriteReturnValue(ByVal vsName As String, ByVal viValue As Integer)
        WriteByte(&HAC)
        WriteUShort(0)
        WriteBVarChar(vsName)
        WriteByte(1)
        WriteInt(0)
        WriteUShort(0)
        WriteBytes({&H26, 4, 4})
        WriteInt(viValue)
    End Sub

    Public Sub WriteColMetadata(ByVal voColumns As List(Of SqlColumn))
        WriteByte(&H81)
        WriteUShort(voColumns.Count)
        For Each oCol As SqlColumn In voColumns
            WriteInt(0)                     ' user type
            ' Every column is flagged nullable, while SQL Server clears the flag for NOT NULL
            ' columns.
            WriteUShort(&H1 Or &H8)         ' nullable, updatable unknown
            oCol.WriteTypeInfo(Me)
            WriteBVarChar(oCol.Name)
        Next
    End Sub

    Public Sub WriteRow(ByVal voColumns As List(Of SqlColumn), ByVal voValues As Object())
        WriteByte(&HD1)
        For i As Integer = 0 To voColumns.Count - 1
            voColumns(i).WriteValue(Me, voValues(i))
        Next
    End Sub
#End Region

End Class

''' <summary>
''' One result column of the SQL Server stand-in: its SQL Server type, taken from SQLite's declared
''' column type (or, for an expression, from its values), and how its TYPE_INFO and values are written.
''' </summary>
Public Class SqlColumn

    Public Enum EKind
        Int
        BigInt
        Bit
        Float
        DateTime
        [Decimal]
        NChar
        NVarChar
        NVarCharMax
        VarBinary
    End Enum

    Public Property Name As String
    Public Property Kind As EKind
    Public Property Size As Integer
    Public Property Precision As Integer
    Public Property Scale As Integer

    Private Shared ReadOnly mdBaseDate As New Date(1900, 1, 1)

    Public Sub New(ByVal vsName As String, ByVal veKind As EKind, Optional ByVal viSize As Integer = 0, Optional ByVal viPrecision As Integer = 0, Optional ByVal viScale As Integer = 0)
        Name = vsName
        Kind = veKind
        Size = viSize
        Precision = viPrecision
        Scale = viScale
    End Sub

    ''' <summary>Maps a declared type such as "nchar(12)", "DECIMAL(12,2)" or "datetime"; Nothing when blank.</summary>
    Public Shared Function FromDeclaredType(ByVal vsName As String, ByVal vsDeclType As String) As SqlColumn
        Dim oMatch As Match = Regex.Match(If(vsDeclType, ""), "^\s*(\w+)\s*(?:\(\s*(\d+)\s*(?:,\s*(\d+))?\s*\))?")
        If Not oMatch.Success Then Return Nothing
        Dim iSize As Integer = If(oMatch.Groups(2).Success, CInt(oMatch.Groups(2).Value), 0)
        Dim iScale As Integer = If(oMatch.Groups(3).Success, CInt(oMatch.Groups(3).Value), 0)
        Select Case oMatch.Groups(1).Value.ToUpperInvariant()
            Case "BIGINT" : Return New SqlColumn(vsName, EKind.BigInt)
            ' smallint and tinyint come out as 4-byte int, while SQL Server sends them as INTN of
            ' length 2 and 1.
            Case "INT", "INTEGER", "SMALLINT", "TINYINT" : Return New SqlColumn(vsName, EKind.Int)
            Case "BIT", "BOOLEAN" : Return New SqlColumn(vsName, EKind.Bit)
            ' real also comes out as an 8-byte float, while SQL Server sends it with length 4.
            Case "FLOAT", "REAL", "DOUBLE" : Return New SqlColumn(vsName, EKind.Float)
            ' date, smalldatetime and datetime2 all come out as datetime with its 1/300-second
            ' ticks, while SQL Server sends each as its own type to TDS 7.3 and later clients.
            Case "DATETIME", "DATE", "SMALLDATETIME", "DATETIME2" : Return New SqlColumn(vsName, EKind.DateTime)
            Case "DECIMAL", "NUMERIC" : Return New SqlColumn(vsName, EKind.Decimal, 0, If(iSize = 0, 18, iSize), iScale)
            ' money and smallmoney come out as decimal(19,4), while SQL Server sends them as
            ' MONEYN.
            Case "MONEY", "SMALLMONEY" : Return New SqlColumn(vsName, EKind.Decimal, 0, 19, 4)
            ' char and varchar come out as the UCS-2 types nchar and nvarchar, while SQL Server
            ' sends single-byte BIGCHAR and BIGVARCHAR in the column collation's code page.
            Case "NCHAR", "CHAR" : Return New SqlColumn(vsName, EKind.NChar, Math.Max(iSize, 1))
            Case "NVARCHAR", "VARCHAR"
                If iSize = 0 OrElse iSize > 4000 Then Return New SqlColumn(vsName, EKind.NVarCharMax)
                Return New SqlColumn(vsName, EKind.NVarChar, iSize)
            ' text and ntext become nvarchar(max), while SQL Server sends the legacy TEXT and
            ' NTEXT types.
            Case "TEXT", "NTEXT", "CLOB" : Return New SqlColumn(vsName, EKind.NVarCharMax)
            ' image becomes varbinary, while SQL Server sends the legacy IMAGE type.
            Case "BLOB", "VARBINARY", "BINARY", "IMAGE" : Return New SqlColumn(vsName, EKind.VarBinary, 8000)
        End Select
        Return Nothing
    End Function

    ''' <summary>For a column with no declared type: the type of its first non-null value.</summary>
    Public Shared Function FromValues(ByVal vsName As String, ByVal voRows As List(Of Object()), ByVal viIndex As Integer) As SqlColumn
        Dim eKind As EKind = EKind.NVarChar
        For Each aRow As Object() In voRows
            Dim oValue As Object = aRow(viIndex)
            If TypeOf oValue Is Long OrElse TypeOf oValue Is Integer Then
                eKind = EKind.Int
                ' Any value outside int's range makes the whole column bigint.
                If voRows.Exists(Function(r) TypeOf r(viIndex) Is Long AndAlso (CLng(r(viIndex)) > Integer.MaxValue OrElse CLng(r(viIndex)) < Integer.MinValue)) Then eKind = EKind.BigInt
            ElseIf TypeOf oValue Is Double Then
                eKind = EKind.Float
            ElseIf TypeOf oValue Is Decimal Then
                Return New SqlColumn(vsName, EKind.Decimal, 0, 38, 10)
            ElseIf TypeOf oValue Is Boolean Then
                eKind = EKind.Bit
            ElseIf TypeOf oValue Is Date Then
                eKind = EKind.DateTime
            ElseIf TypeOf oValue Is Byte() Then
                Return New SqlColumn(vsName, EKind.VarBinary, 8000)
            ElseIf oValue Is Nothing OrElse IsDBNull(oValue) Then
                Continue For
            End If
            Exit For
        Next
        Return New SqlColumn(vsName, eKind, 4000)
    End Function

    ''' <summary>The SQL Server name of the type, e.g. "nvarchar(20)" or "decimal(12,2)".</summary>
    Public ReadOnly Property TypeName As String
        Get
            Select Case Kind
                Case EKind.Decimal : Return "decimal(" & Precision & "," & Scale & ")"
                Case EKind.NChar, EKind.NVarChar : Return Kind.ToString().ToLowerInvariant() & "(" & Size & ")"
                Case EKind.NVarCharMax : Return "nvarchar(max)"
                Case EKind.VarBinary : Return "varbinary(max)"
            End Select
            Return Kind.ToString().ToLowerInvariant()
        End Get
    End Property

    Public Sub WriteTypeInfo(ByVal voOut As TdsWriter)
        Select Case Kind
            Case EKind.Int : voOut.WriteByte(&H26) : voOut.WriteByte(4)
            Case EKind.BigInt : voOut.WriteByte(&H26) : voOut.WriteByte(8)
            Case EKind.Bit : voOut.WriteByte(&H68) : voOut.WriteByte(1)
            Case EKind.Float : voOut.WriteByte(&H6D) : voOut.WriteByte(8)
            Case EKind.DateTime : voOut.WriteByte(&H6F) : voOut.WriteByte(8)
            ' The length is always 17 bytes, while SQL Server picks 5, 9, 13 or 17 by precision.
            Case EKind.Decimal : voOut.WriteByte(&H6C) : voOut.WriteByte(17) : voOut.WriteByte(Precision) : voOut.WriteByte(Scale)
            Case EKind.NChar : voOut.WriteByte(&HEF) : voOut.WriteUShort(Size * 2) : voOut.WriteBytes(TdsWriter.Collation)
            Case EKind.NVarChar : voOut.WriteByte(&HE7) : voOut.WriteUShort(Size * 2) : voOut.WriteBytes(TdsWriter.Collation)
            Case EKind.NVarCharMax : voOut.WriteByte(&HE7) : voOut.WriteUShort(&HFFFF) : voOut.WriteBytes(TdsWriter.Collation)
            Case EKind.VarBinary : voOut.WriteByte(&HA5) : voOut.WriteUShort(Size)
        End Select
    End Sub

    Public Sub WriteValue(ByVal voOut As TdsWriter, ByVal voValue As Object)
        Dim bNull As Boolean = voValue Is Nothing OrElse IsDBNull(voValue)
        Select Case Kind
            Case EKind.NChar, EKind.NVarChar, EKind.VarBinary
                If bNull Then voOut.WriteUShort(&HFFFF) : Return
                Dim aBytes As Byte() = ValueBytes(voValue)
                voOut.WriteUShort(aBytes.Length)
                voOut.WriteBytes(aBytes)
            Case EKind.NVarCharMax
                If bNull Then voOut.WriteLong(-1) : Return
                Dim aBytes As Byte() = ValueBytes(voValue)
                voOut.WriteLong(aBytes.Length)
                If aBytes.Length > 0 Then voOut.WriteInt(aBytes.Length) : voOut.WriteBytes(aBytes)
                voOut.WriteInt(0)
            Case Else
                If bNull Then voOut.WriteByte(0) : Return
                Select Case Kind
                    Case EKind.Int : voOut.WriteByte(4) : voOut.WriteInt(CInt(voValue))
                    Case EKind.BigInt : voOut.WriteByte(8) : voOut.WriteLong(CLng(voValue))
                    Case EKind.Bit : voOut.WriteByte(1) : voOut.WriteByte(If(CBool(voValue), 1, 0))
                    Case EKind.Float : voOut.WriteByte(8) : voOut.WriteBytes(BitConverter.GetBytes(CDbl(voValue)))
                    Case EKind.DateTime
                        Dim dValue As Date = ToDate(voValue)
                        Dim iTicks As Long = CLng(Math.Round(dValue.TimeOfDay.TotalMilliseconds * 0.3))
                        voOut.WriteByte(8)
                        voOut.WriteInt(CInt((dValue.Date - mdBaseDate).TotalDays))
                        voOut.WriteInt(CInt(iTicks))
                    Case EKind.Decimal
                        ' Sign byte, then the value times 10^scale as a 16-byte little-endian integer.
                        Dim dcValue As Decimal = Decimal.Truncate(Math.Round(CDec(voValue), Scale) * CDec(10 ^ Scale))
                        Dim aBits As Integer() = Decimal.GetBits(Math.Abs(dcValue))
                        voOut.WriteByte(17)
                        voOut.WriteByte(If(dcValue < 0, 0, 1))
                        voOut.WriteInt(aBits(0)) : voOut.WriteInt(aBits(1)) : voOut.WriteInt(aBits(2)) : voOut.WriteInt(0)
                End Select
        End Select
    End Sub

    Private Shared Function ValueBytes(ByVal voValue As Object) As Byte()
        If TypeOf voValue Is Byte() Then Return DirectCast(voValue, Byte())
        If TypeOf voValue Is Date Then Return Encoding.Unicode.GetBytes(CDate(voValue).ToString("yyyy-MM-dd HH:mm:ss.fff"))
        Return Encoding.Unicode.GetBytes(Convert.ToString(voValue, Globalization.CultureInfo.InvariantCulture))
    End Function

    Public Shared Function ToDate(ByVal voValue As Object) As Date
        If TypeOf voValue Is Date Then Return CDate(voValue)
        Return Date.Parse(voValue.ToString(), Globalization.CultureInfo.InvariantCulture)
    End Function

End Class

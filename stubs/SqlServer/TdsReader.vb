''' <summary>
''' Part of the SQL Server stand-in: reads the body of one TDS message (little-endian values, UCS-2
''' text) and the typed values of RPC parameters.
''' </summary>
Public Class TdsReader

    Private ReadOnly maData As Byte()
    Private miPos As Integer
    Private Shared ReadOnly mdBaseDate As New Date(1900, 1, 1)

    Public Sub New(ByVal vaData As Byte())
        maData = vaData
    End Sub

    Public ReadOnly Property Remaining As Integer
        Get
            Return maData.Length - miPos
        End Get
    End Property

#Region "Plain values"
    Public Function Peek() As Integer
        Return maData(miPos)
    End Function

    Public Function ReadByte() As Integer
        miPos += 1
        Return maData(miPos - 1)
    End Function

    Public Function ReadBytes(ByVal viCount As Integer) As Byte()
        Dim aBytes(viCount - 1) As Byte
        Array.Copy(maData, miPos, aBytes, 0, viCount)
        miPos += viCount
        Return aBytes
    End Function

    Public Function ReadUShort() As Integer
        miPos += 2
        Return BitConverter.ToUInt16(maData, miPos - 2)
    End Function

    Public Function ReadInt() As Integer
        miPos += 4
        Return BitConverter.ToInt32(maData, miPos - 4)
    End Function

    Public Function ReadLong() As Long
        miPos += 8
        Return BitConverter.ToInt64(maData, miPos - 8)
    End Function

    Public Function ReadChars(ByVal viCount As Integer) As String
        Return Encoding.Unicode.GetString(ReadBytes(viCount * 2))
    End Function

    Public Function ReadBVarChar() As String
        Return ReadChars(ReadByte())
    End Function

    Public Function IntAt(ByVal viOffset As Integer) As Integer
        Return BitConverter.ToInt32(maData, viOffset)
    End Function

    ''' <summary>LOGIN7 text: the offset and character count stored at viField, from the start of the record.</summary>
    Public Function TextAt(ByVal viField As Integer) As String
        Return Encoding.Unicode.GetString(maData, BitConverter.ToUInt16(maData, viField), BitConverter.ToUInt16(maData, viField + 2) * 2)
    End Function

    ''' <summary>Skips ALL_HEADERS (its first DWORD is its whole length), which TDS 7.2 and later put before each request.</summary>
    Public Sub SkipAllHeaders()
        If Remaining >= 4 Then
            Dim iLength As Integer = BitConverter.ToInt32(maData, miPos)
            If iLength >= 4 AndAlso iLength <= Remaining Then miPos += iLength
        End If
    End Sub
#End Region

#Region "Typed values"
    ''' <summary>TYPE_INFO and value of one RPC parameter; DBNull.Value for NULL.</summary>
    Public Function TypedValue() As Object
        Dim iType As Integer = ReadByte()
        Select Case iType
            Case &H26, &H68, &H6D, &H6E, &H6F                 ' INTN, BITN, FLTN, MONEYN, DATETIMN
                ReadByte()
                Dim iLength As Integer = ReadByte()
                If iLength = 0 Then Return DBNull.Value
                Select Case iType
                    Case &H26
                        Select Case iLength
                            Case 1 : Return ReadByte()
                            Case 2 : Return CShort(BitConverter.ToInt16(ReadBytes(2), 0))
                            Case 4 : Return ReadInt()
                            Case Else : Return ReadLong()
                        End Select
                    Case &H68 : Return ReadByte() <> 0
                    Case &H6D : Return If(iLength = 4, CDbl(BitConverter.ToSingle(ReadBytes(4), 0)), BitConverter.ToDouble(ReadBytes(8), 0))
                    Case &H6E
                        If iLength = 4 Then Return ReadInt() / 10000D
                        Dim lHigh As Long = ReadInt()
                        Return ((lHigh << 32) Or (ReadInt() And &HFFFFFFFFL)) / 10000D
                    Case Else
                        If iLength = 4 Then Return mdBaseDate.AddDays(ReadUShort()).AddMinutes(ReadUShort())
                        Return mdBaseDate.AddDays(ReadInt()).AddMilliseconds(Math.Round((ReadInt() And &HFFFFFFFFL) / 0.3))
                End Select
            Case &H6A, &H6C                                   ' DECIMALN, NUMERICN
                ReadByte()
                ReadByte()
                Dim iScale As Integer = ReadByte()
                Dim iLength As Integer = ReadByte()
                If iLength = 0 Then Return DBNull.Value
                Dim bPositive As Boolean = ReadByte() = 1
                Dim aInt(15) As Byte
                Array.Copy(ReadBytes(iLength - 1), aInt, iLength - 1)
                Return New Decimal(BitConverter.ToInt32(aInt, 0), BitConverter.ToInt32(aInt, 4), BitConverter.ToInt32(aInt, 8), Not bPositive, CByte(iScale))
            Case &HE7, &HEF, &HA7, &HAF                       ' NVARCHAR, NCHAR, VARCHAR, CHAR
                Dim iMax As Integer = ReadUShort()
                ReadBytes(5)
                Dim aText As Byte() = If(iMax = &HFFFF, PlpBytes(), ShortBytes())
                If aText Is Nothing Then Return DBNull.Value
                ' The five skipped bytes are the collation. VARCHAR and CHAR are always decoded as
                ' Latin-1 here, unlike SQL Server, which uses the code page of the collation sent.
                Return If(iType = &HE7 OrElse iType = &HEF, Encoding.Unicode.GetString(aText), Encoding.GetEncoding(28591).GetString(aText))
            Case &HA5, &HAD                                   ' VARBINARY, BINARY
                Dim aBytes As Byte() = If(ReadUShort() = &HFFFF, PlpBytes(), ShortBytes())
                Return If(aBytes, CObj(DBNull.Value))
            Case &H63, &H23                                   ' NTEXT, TEXT
                ReadInt()
                ReadBytes(5)
                Dim iLength As Integer = ReadInt()
                If iLength = -1 Then Return DBNull.Value
                Return If(iType = &H63, Encoding.Unicode.GetString(ReadBytes(iLength)), Encoding.GetEncoding(28591).GetString(ReadBytes(iLength)))
        End Select
        ' Any other type, such as uniqueidentifier, date or datetime2, ends the request with this
        ' exception in this stub, whereas SQL Server accepts such parameters.
        Throw New NotSupportedException("The SQL Server stand-in does not take parameters of TDS type 0x" & Hex(iType) & ".")
    End Function

    Private Function ShortBytes() As Byte()
        Dim iLength As Integer = ReadUShort()
        Return If(iLength = &HFFFF, Nothing, ReadBytes(iLength))
    End Function

    ''' <summary>PLP value: total length (all ones for NULL), then chunks until a zero-length one.</summary>
    Private Function PlpBytes() As Byte()
        If ReadLong() = -1 Then Return Nothing
        Dim oData As New MemoryStream()
        Do
            Dim iChunk As Integer = ReadInt()
            If iChunk = 0 Then Return oData.ToArray()
            oData.Write(ReadBytes(iChunk), 0, iChunk)
        Loop
    End Function
#End Region

End Class

' STAND-IN for SQL Server, which cannot be had here. A small TDS server on 127.0.0.1 that serves
' what the program's System.Data.SqlClient sends (PRELOGIN without encryption, LOGIN7 with any
' login, SQL batches, RPC sp_executesql) and hands each statement to SQLite in one database file.
' Every result comes from SQLite. Parameter and column names match without regard to case, as
' SQL Server's do under its default collation.
' Usage: mono SqlServer.exe PORT DATABASE-FILE SCHEMA.sql [SETUP.sql ...] (a database file that does
' not exist is made by running the schema, then each setup file).
Imports System.IO
Imports System.Linq
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports Mono.Data.Sqlite

Module TdsServer
    Private Const PacketSize As Integer = 4096
    Private Const DoneMore As Short = &H1, DoneError As Short = &H2, DoneCount As Short = &H10
    Private ReadOnly Collation() As Byte = {&H9, &H4, &HD0, &H0, &H34}
    Private ReadOnly StoreLock As New Object
    Private sDatabase As String

    Sub Main(ByVal args() As String)
        sDatabase = args(1)
        If Not File.Exists(sDatabase) Then
            Using oStore As SqliteConnection = OpenStore()
                For Each sFile As String In args.Skip(2)
                    Call New SqliteCommand(File.ReadAllText(sFile), oStore).ExecuteNonQuery()
                Next
            End Using
        End If
        Dim oListener As New TcpListener(IPAddress.Loopback, Integer.Parse(args(0)))
        oListener.Start()
        Console.WriteLine("SQL Server stand-in on 127.0.0.1," & args(0) & " over " & sDatabase)
        Do
            Dim oClient As TcpClient = oListener.AcceptTcpClient()
            ' Each client gets its own thread, but Run holds StoreLock, so statements from all
            ' connections run one at a time, unlike SQL Server, which runs sessions side by side.
            Dim oThread As New Thread(Sub() Serve(oClient))
            oThread.IsBackground = True
            oThread.Start()
        Loop
    End Sub

    Private Function OpenStore() As SqliteConnection
        Dim oStore As New SqliteConnection("Data Source=" & sDatabase)
        oStore.Open()
        Return oStore
    End Function

    Private Sub Serve(ByVal oClient As TcpClient)
        Try
            Using oStore As SqliteConnection = OpenStore()
                Dim oStream As NetworkStream = oClient.GetStream()
                Dim bType As Byte, aMsg() As Byte = Nothing
                Do While ReadMessage(oStream, bType, aMsg)
                    Dim oOut As New MemoryStream
                    Dim w As New BinaryWriter(oOut)
                    Select Case bType
                        Case &H12 : WritePrelogin(w)
                        Case &H10 : WriteLogin(w, aMsg)
                        Case &H1
                            Dim iStart As Integer = BitConverter.ToInt32(aMsg, 0)
                            Dim sSql As String = Encoding.Unicode.GetString(aMsg, iStart, aMsg.Length - iStart)
                            Dim iCount As Long, iStatus As Short = Run(oStore, sSql, New List(Of SqliteParameter), w, &HFD, iCount)
                            WriteDone(w, &HFD, iStatus, iCount)
                        Case &H3
                            Dim iCount As Long, iStatus As Short = RunRpc(oStore, aMsg, w, iCount)
                            w.Write(CByte(&H79))
                            w.Write(0)
                            WriteDone(w, &HFE, iStatus, iCount)
                        Case &H6 : WriteDone(w, &HFD, &H20, 0)
                    End Select
                    SendMessage(oStream, oOut.ToArray())
                Loop
            End Using
        Catch ex As IOException
            ' The client went away.
        Finally
            oClient.Close()
        End Try
    End Sub

    ' A message is one or more packets; the last has status bit 0x01.
    Private Function ReadMessage(ByVal oStream As Stream, ByRef bType As Byte, ByRef aMsg() As Byte) As Boolean
        Dim oMsg As New MemoryStream
        Dim aHeader() As Byte
        Do
            aHeader = ReadBytes(oStream, 8)
            If aHeader Is Nothing Then Return False
            bType = aHeader(0)
            Dim aBody() As Byte = ReadBytes(oStream, aHeader(2) * 256 + aHeader(3) - 8)
            If aBody Is Nothing Then Return False
            oMsg.Write(aBody, 0, aBody.Length)
        Loop Until (aHeader(1) And 1) = 1
        aMsg = oMsg.ToArray()
        Return True
    End Function

    Private Function ReadBytes(ByVal oStream As Stream, ByVal iCount As Integer) As Byte()
        Dim aData(iCount - 1) As Byte
        Dim iRead As Integer = 0
        Do While iRead < iCount
            Dim n As Integer = oStream.Read(aData, iRead, iCount - iRead)
            If n = 0 Then Return Nothing
            iRead += n
        Loop
        Return aData
    End Function

    Private Sub SendMessage(ByVal oStream As Stream, ByVal aData() As Byte)
        Dim iPos As Integer = 0, bPacket As Byte = 1
        Do
            Dim n As Integer = Math.Min(PacketSize - 8, aData.Length - iPos)
            Dim iLength As Integer = n + 8
            Dim bLast As Byte = If(iPos + n = aData.Length, CByte(1), CByte(0))
            oStream.Write(New Byte() {&H4, bLast, CByte(iLength >> 8), CByte(iLength And &HFF), 0, 0, bPacket, 0}, 0, 8)
            oStream.Write(aData, iPos, n)
            iPos += n
            bPacket = CByte((bPacket + 1) And &HFF)
        Loop While iPos < aData.Length
    End Sub

    ' PRELOGIN: VERSION, ENCRYPTION (2 = not supported), INSTOPT, THREADID, MARS; offsets big-endian.
    Private Sub WritePrelogin(ByVal w As BinaryWriter)
        Dim aOptions(,) As Integer = {{0, 26, 6}, {1, 32, 1}, {2, 33, 1}, {3, 34, 4}, {4, 38, 1}}
        For i As Integer = 0 To 4
            w.Write(New Byte() {CByte(aOptions(i, 0)), 0, CByte(aOptions(i, 1)), 0, CByte(aOptions(i, 2))})
        Next
        w.Write(CByte(&HFF))
        w.Write(New Byte() {16, 0, 0, 0, 0, 0, &H2, 0, 0, 0, 0, 0, 0})
    End Sub

    ' LOGIN7 is accepted whoever logs in; the database it names is echoed back.
    Private Sub WriteLogin(ByVal w As BinaryWriter, ByVal aMsg() As Byte)
        Dim sDb As String = Encoding.Unicode.GetString(aMsg, BitConverter.ToUInt16(aMsg, 68), BitConverter.ToUInt16(aMsg, 70) * 2)
        ' Whatever database the login names is reported back as current, with no check that it
        ' exists and no check of user or password, whereas SQL Server refuses such a login.
        WriteEnvChange(w, 1, UsText(sDb, False), New Byte() {0})
        WriteEnvChange(w, 7, New Byte() {5}.Concat(Collation).ToArray(), New Byte() {0})
        WriteEnvChange(w, 4, UsText(CStr(PacketSize), False), UsText(CStr(PacketSize), False))
        Dim oAck As New MemoryStream
        oAck.WriteByte(1)
        oAck.Write(New Byte() {&H74, 0, 0, &H4}, 0, 4)
        Dim aName() As Byte = UsText("WheelBC SQL stand-in", False)
        oAck.Write(aName, 0, aName.Length)
        oAck.Write(New Byte() {16, 0, 0, 0}, 0, 4)
        WriteToken(w, &HAD, oAck.ToArray())
        WriteDone(w, &HFD, 0, 0)
    End Sub

    Private Sub WriteEnvChange(ByVal w As BinaryWriter, ByVal bType As Byte, ByVal aNew() As Byte, ByVal aOld() As Byte)
        Dim aBody(aNew.Length + aOld.Length) As Byte
        aBody(0) = bType
        aNew.CopyTo(aBody, 1)
        aOld.CopyTo(aBody, 1 + aNew.Length)
        WriteToken(w, &HE3, aBody)
    End Sub

    Private Sub WriteToken(ByVal w As BinaryWriter, ByVal bToken As Byte, ByVal aBody() As Byte)
        w.Write(bToken)
        w.Write(CUShort(aBody.Length))
        w.Write(aBody)
    End Sub

    ' A text with its length in characters before it: one byte (B_VARCHAR) or two (US_VARCHAR).
    Private Function UsText(ByVal s As String, ByVal bWide As Boolean) As Byte()
        Dim aText() As Byte = Encoding.Unicode.GetBytes(s)
        Dim aLen() As Byte = If(bWide, BitConverter.GetBytes(CUShort(s.Length)), New Byte() {CByte(s.Length)})
        Dim aAll(aLen.Length + aText.Length - 1) As Byte
        aLen.CopyTo(aAll, 0)
        aText.CopyTo(aAll, aLen.Length)
        Return aAll
    End Function

    Private Sub WriteDone(ByVal w As BinaryWriter, ByVal bToken As Byte, ByVal iStatus As Short, ByVal iCount As Long)
        w.Write(bToken)
        w.Write(iStatus)
        w.Write(CShort(0))
        w.Write(iCount)
    End Sub

    ' RPC: only sp_executesql (proc id 10): the statement, its declarations, then the values.
    Private Function RunRpc(ByVal oStore As SqliteConnection, ByVal aMsg() As Byte, ByVal w As BinaryWriter, ByRef iCount As Long) As Short
        Dim r As New BinaryReader(New MemoryStream(aMsg))
        r.BaseStream.Position = r.ReadInt32()
        If r.ReadUInt16() <> &HFFFF OrElse r.ReadUInt16() <> 10 Then Return WriteError(w, "Only sp_executesql is served.")
        r.ReadUInt16()
        Dim aValues As New List(Of SqliteParameter)
        Try
            Do While r.BaseStream.Position < aMsg.Length
                Dim sName As String = Encoding.Unicode.GetString(r.ReadBytes(r.ReadByte() * 2))
                r.ReadByte()
                aValues.Add(New SqliteParameter(sName, ReadValue(r)))
            Loop
        Catch ex As NotSupportedException
            Return WriteError(w, ex.Message)
        End Try
        Dim sSql As String = aValues(0).Value
        aValues.RemoveRange(0, 2)
        Return Run(oStore, sSql, aValues, w, &HFF, iCount)
    End Function

    ' A parameter's TYPE_INFO and value, for the types the program's client sends.
    Private Function ReadValue(ByVal r As BinaryReader) As Object
        Dim bType As Byte = r.ReadByte()
        Select Case bType
            Case &HE7, &HA7
                Dim iMax As Integer = r.ReadUInt16()
                ' The five collation bytes are skipped, so varchar values are always decoded as
                ' Windows-1252 below, whatever collation the client sent, where SQL Server decodes
                ' by that collation.
                r.ReadBytes(5)
                Dim aText() As Byte
                If iMax = &HFFFF Then
                    If r.ReadUInt64() = &HFFFFFFFFFFFFFFFFUL Then Return DBNull.Value
                    Dim oText As New MemoryStream
                    Dim iChunk As Integer = r.ReadInt32()
                    Do While iChunk > 0
                        oText.Write(r.ReadBytes(iChunk), 0, iChunk)
                        iChunk = r.ReadInt32()
                    Loop
                    aText = oText.ToArray()
                Else
                    Dim iLen As Integer = r.ReadUInt16()
                    If iLen = &HFFFF Then Return DBNull.Value
                    aText = r.ReadBytes(iLen)
                End If
                Return If(bType = &HE7, Encoding.Unicode, Encoding.GetEncoding(1252)).GetString(aText)
            Case &H26, &H68, &H6D, &H6F
                r.ReadByte()
                Dim iLen As Integer = r.ReadByte()
                If iLen = 0 Then Return DBNull.Value
                Select Case bType * 16 + iLen
                    Case &H261 : Return r.ReadByte()
                    Case &H262 : Return r.ReadInt16()
                    Case &H264 : Return r.ReadInt32()
                    Case &H268 : Return r.ReadInt64()
                    Case &H681 : Return r.ReadByte() <> 0
                    Case &H6D4 : Return r.ReadSingle()
                    Case &H6D8 : Return r.ReadDouble()
                    Case &H6F4 : Return New DateTime(1900, 1, 1).AddDays(r.ReadUInt16()).AddMinutes(r.ReadUInt16())
                    Case &H6F8 : Return New DateTime(1900, 1, 1).AddDays(r.ReadInt32()).AddMilliseconds(Math.Round(r.ReadUInt32() / 0.3))
                End Select
        End Select
        Throw New NotSupportedException("Parameter type 0x" & Hex(bType) & " is not served.")
    End Function

    ' Runs the statement on SQLite: each result set as COLMETADATA and ROWs closed by a DONE
    ' token of the given kind. Returns the closing status; iCount takes the rows changed.
    Private Function Run(ByVal oStore As SqliteConnection, ByVal sSql As String, ByVal aValues As List(Of SqliteParameter), ByVal w As BinaryWriter, ByVal bDone As Byte, ByRef iCount As Long) As Short
        Try
            SyncLock StoreLock
                Using oCmd As New SqliteCommand(sSql, oStore)
                    oCmd.Parameters.AddRange(aValues.ToArray())
                    Using oReader As SqliteDataReader = oCmd.ExecuteReader()
                        Dim bSets As Boolean = False
                        Do
                            If oReader.FieldCount > 0 Then
                                WriteResultSet(w, oReader, bDone)
                                bSets = True
                            End If
                        Loop While oReader.NextResult()
                        ' A batch that changes rows is answered with one DONE carrying SQLite's
                        ' total for the whole batch, where SQL Server sends a DONE for each
                        ' statement; a batch with result sets reports no count here.
                        iCount = If(bSets, 0, oReader.RecordsAffected)
                        Return If(bSets, 0, DoneCount)
                    End Using
                End Using
            End SyncLock
        Catch ex As Exception
            Return WriteError(w, ex.Message)
        End Try
    End Function

    Private Function WriteError(ByVal w As BinaryWriter, ByVal sMessage As String) As Short
        Dim oBody As New BinaryWriter(New MemoryStream)
        oBody.Write(50000)
        oBody.Write(New Byte() {1, 16})
        oBody.Write(UsText(sMessage, True))
        oBody.Write(UsText("WheelBC", False))
        oBody.Write(CByte(0))
        oBody.Write(1)
        WriteToken(w, &HAA, CType(oBody.BaseStream, MemoryStream).ToArray())
        Return DoneError
    End Function

    ' Column types come from the values (SQLite converts them by the declared types: INT, BIGINT,
    ' BIT, DATETIME, VARCHAR); a column with no value takes its declared type.
    Private Sub WriteResultSet(ByVal w As BinaryWriter, ByVal oReader As SqliteDataReader, ByVal bDone As Byte)
        Dim iCols As Integer = oReader.FieldCount
        Dim aRows As New List(Of Object())
        Do While oReader.Read()
            Dim aRow(iCols - 1) As Object
            oReader.GetValues(aRow)
            aRows.Add(aRow)
        Loop
        Dim aTypes(iCols - 1) As Type
        w.Write(CByte(&H81))
        w.Write(CShort(iCols))
        For i As Integer = 0 To iCols - 1
            aTypes(i) = oReader.GetFieldType(i)
            For Each aRow As Object() In aRows
                If Not IsDBNull(aRow(i)) Then aTypes(i) = aRow(i).GetType() : Exit For
            Next
            w.Write(0)
            w.Write(CShort(1))
            Select Case Type.GetTypeCode(aTypes(i))
                Case TypeCode.Boolean : w.Write(New Byte() {&H68, 1})
                ' Byte and Int16 values go out as a 4-byte int, so the client reads an Int32 where
                ' a SQL Server tinyint or smallint column would give Byte or Int16; Decimal goes
                ' out as an 8-byte float and reaches the client as Double.
                Case TypeCode.Byte, TypeCode.Int16, TypeCode.Int32 : w.Write(New Byte() {&H26, 4})
                Case TypeCode.Int64 : w.Write(New Byte() {&H26, 8})
                Case TypeCode.Single, TypeCode.Double, TypeCode.Decimal : w.Write(New Byte() {&H6D, 8})
                Case TypeCode.DateTime : w.Write(New Byte() {&H6F, 8})
                Case Else
                    w.Write(CByte(&HE7))
                    w.Write(CUShort(8000))
                    w.Write(Collation)
            End Select
            w.Write(UsText(oReader.GetName(i), False))
        Next
        For Each aRow As Object() In aRows
            w.Write(CByte(&HD1))
            For i As Integer = 0 To iCols - 1
                WriteValue(w, aTypes(i), aRow(i))
            Next
        Next
        WriteDone(w, bDone, DoneCount Or DoneMore, aRows.Count)
    End Sub

    Private Sub WriteValue(ByVal w As BinaryWriter, ByVal oType As Type, ByVal oValue As Object)
        Dim bNull As Boolean = IsDBNull(oValue)
        Select Case Type.GetTypeCode(oType)
            Case TypeCode.Boolean : w.Write(If(bNull, New Byte() {0}, New Byte() {1, If(CBool(oValue), 1, 0)}))
            Case TypeCode.Byte, TypeCode.Int16, TypeCode.Int32, TypeCode.Int64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal, TypeCode.DateTime
                If bNull Then w.Write(CByte(0)) : Return
                Select Case Type.GetTypeCode(oType)
                    Case TypeCode.Int64 : w.Write(CByte(8)) : w.Write(CLng(oValue))
                    Case TypeCode.Single, TypeCode.Double, TypeCode.Decimal : w.Write(CByte(8)) : w.Write(CDbl(oValue))
                    Case TypeCode.DateTime
                        Dim d As DateTime = oValue
                        w.Write(CByte(8))
                        w.Write((d.Date - New DateTime(1900, 1, 1)).Days)
                        w.Write(CUInt(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3)))
                    Case Else : w.Write(CByte(4)) : w.Write(CInt(oValue))
                End Select
            Case Else
                If bNull Then w.Write(&HFFFFUS) : Return
                Dim aText() As Byte = Encoding.Unicode.GetBytes(CStr(oValue))
                w.Write(CUShort(aText.Length))
                w.Write(aText)
        End Select
    End Sub
End Module

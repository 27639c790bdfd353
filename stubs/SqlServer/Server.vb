' Stand-in for Microsoft SQL Server, which no registry here serves. It answers the TDS exchange of
' Mono's SqlClient on TCP 127.0.0.1 (port 1433, or the one on its command line): PRELOGIN with no
' encryption, LOGIN7 letting any user and password in, then SQL batches, each run in SQLite on the
' database that aging.sql beside it loads at start. "exec [name] arg, ..." runs the body stored for
' name in its Procedures table. It also answers the SQL Server Browser's query on UDP
' 127.0.0.1:1434 with its TCP port, so a Data Source such as .\SQLSERVER2022 reaches it.
Public Module Server
    Private ReadOnly db As New SqliteConnection("Data Source=:memory:")

    Sub Main(args As String())
        Console.WriteLine("Listening on 127.0.0.1:" & Start(If(args.Length > 0, CInt(args(0)), 1433)))
        Thread.Sleep(Timeout.Infinite)
    End Sub

    ' Loads the database and starts listening; port 0 takes a free port. Returns the port.
    Public Function Start(port As Integer) As Integer
        db.Open()
        Using cmd As New SqliteCommand(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "aging.sql")), db)
            cmd.ExecuteNonQuery()
        End Using
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        port = CType(listener.LocalEndpoint, IPEndPoint).Port
        RunInBackground(Sub()
                            Do
                                Dim client = listener.AcceptTcpClient()
                                RunInBackground(Sub() Serve(client))
                            Loop
                        End Sub)
        Try
            Dim browser As New UdpClient(New IPEndPoint(IPAddress.Loopback, 1434))
            RunInBackground(Sub() AnswerBrowser(browser, port))
        Catch ex As SocketException
            Console.WriteLine("No SQL Server Browser answers here: " & ex.Message)
        End Try
        Return port
    End Function

    Private Sub RunInBackground(work As ThreadStart)
        Call New Thread(work) With {.IsBackground = True}.Start()
    End Sub

    ' Each request names an instance; every instance is this server.
    Private Sub AnswerBrowser(browser As UdpClient, port As Integer)
        Do
            Dim from As IPEndPoint = Nothing
            Dim request = browser.Receive(from)
            Dim instance = Encoding.ASCII.GetString(request, 1, request.Length - 1).TrimEnd(ChrW(0))
            Dim text = Encoding.ASCII.GetBytes(String.Format("ServerName;{0};InstanceName;{1};IsClustered;No;Version;15.0.2000.5;tcp;{2};;", Environment.MachineName, instance, port))
            Dim reply = New Byte() {5, CByte(text.Length And 255), CByte(text.Length >> 8)}.Concat(text).ToArray()
            browser.Send(reply, reply.Length, from)
        Loop
    End Sub

    Private Sub Serve(client As TcpClient)
        Using client
            Dim stream = client.GetStream()
            Dim reader As New BinaryReader(stream)
            Try
                Do
                    Dim message As New MemoryStream()
                    Dim header As Byte()
                    Do
                        header = reader.ReadBytes(8)
                        If header.Length < 8 Then Exit Sub
                        Dim body = reader.ReadBytes(header(2) * 256 + header(3) - 8)
                        message.Write(body, 0, body.Length)
                    Loop Until (header(1) And 1) = 1
                    Dim payload = message.ToArray()
                    Select Case header(0)
                        Case &H12 ' PRELOGIN: VERSION 15.0, ENCRYPTION not supported
                            Send(stream, New Byte() {0, 0, 11, 0, 6, 1, 0, 17, 0, 1, &HFF, 15, 0, 0, 0, 0, 0, 2})
                        Case &H10 ' LOGIN7
                            Send(stream, Tokens(Sub(w)
                                                    w.Write(CByte(&HAD))
                                                    w.Write(CShort(10 + 2 * 6))
                                                    w.Write(New Byte() {1, &H74, 0, 0, 4, 6})
                                                    w.Write("SQLite".ToCharArray())
                                                    w.Write(New Byte() {15, 0, 0, 0})
                                                    WriteDone(w, 0, 0)
                                                End Sub))
                        Case &H1 ' SQL_BATCH: ALL_HEADERS, then the text
                            Dim skip = BitConverter.ToInt32(payload, 0)
                            Send(stream, RunBatch(Encoding.Unicode.GetString(payload, skip, payload.Length - skip)))
                        Case Else
                            Send(stream, Tokens(Sub(w) WriteDone(w, 0, 0)))
                    End Select
                Loop
            Catch ex As IOException
                ' The client went away.
            End Try
        End Using
    End Sub

    ' A reply as packets of type 4, the last with status 1.
    Private Sub Send(stream As Stream, payload As Byte())
        Dim offset = 0, packet = 1
        Do
            Dim size = Math.Min(4088, payload.Length - offset)
            Dim last = offset + size = payload.Length
            stream.Write(New Byte() {4, CByte(If(last, 1, 0)), CByte((size + 8) >> 8), CByte((size + 8) And 255), 0, 0, CByte(packet And 255), 0}, 0, 8)
            stream.Write(payload, offset, size)
            offset += size
            packet += 1
        Loop Until offset = payload.Length
    End Sub

    Private Function Tokens(write As Action(Of BinaryWriter)) As Byte()
        Dim buffer As New MemoryStream()
        write(New BinaryWriter(buffer, Encoding.Unicode))
        Return buffer.ToArray()
    End Function

    Private Sub WriteDone(w As BinaryWriter, status As Short, count As Long)
        w.Write(CByte(&HFD))
        w.Write(status)
        w.Write(CShort(0))
        w.Write(count)
    End Sub

    ' Every result of the batch, or the error that stopped it.
    Private Function RunBatch(sql As String) As Byte()
        Try
            SyncLock db
                Using cmd = Prepare(sql), reader = cmd.ExecuteReader()
                    Return Tokens(Sub(w)
                                      Do
                                          If reader.FieldCount > 0 Then WriteResult(w, reader)
                                      Loop While reader.NextResult()
                                      WriteDone(w, 0, 0)
                                  End Sub)
                End Using
            End SyncLock
        Catch ex As Exception
            Return Tokens(Sub(w)
                              Dim server = Environment.MachineName
                              w.Write(CByte(&HAA))
                              w.Write(CShort(14 + 2 * (ex.Message.Length + server.Length)))
                              w.Write(50000)
                              w.Write(New Byte() {1, 16})
                              w.Write(CShort(ex.Message.Length))
                              w.Write(ex.Message.ToCharArray())
                              w.Write(CByte(server.Length))
                              w.Write(server.ToCharArray())
                              w.Write(CByte(0))
                              w.Write(1)
                              WriteDone(w, 2, 0)
                          End Sub)
        End Try
    End Function

    ' A plain batch, or "exec [name] arg, ..." as the procedure's body with the call's arguments
    ' bound by position to @p1, @p2, ...
    Private Function Prepare(sql As String) As SqliteCommand
        Dim exec = Regex.Match(sql, "^\s*exec(?:ute)?\s+\[?(\w+)\]?(.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        If Not exec.Success Then Return New SqliteCommand(sql, db)
        Dim cmd As New SqliteCommand("SELECT Body FROM Procedures WHERE Name = @name", db)
        cmd.Parameters.AddWithValue("@name", exec.Groups(1).Value)
        Dim body = cmd.ExecuteScalar()
        If body Is Nothing Then Throw New ArgumentException(String.Format("Could not find stored procedure '{0}'.", exec.Groups(1).Value))
        cmd = New SqliteCommand(CStr(body), db)
        Dim args = Regex.Matches(exec.Groups(2).Value, "N?'((?:[^']|'')*)'|[^,\s]+")
        For i = 0 To args.Count - 1
            cmd.Parameters.AddWithValue("@p" & (i + 1), If(args(i).Groups(1).Success, args(i).Groups(1).Value.Replace("''", "'"), CObj(Val(args(i).Value))))
        Next
        Return cmd
    End Function

    ' COLMETADATA, then a ROW token a row, then DONE with the count. A column is an integer, a
    ' floating point number or text: the narrowest that its declared type and all its values fit.
    ' Every column is nullable.
    Private Sub WriteResult(w As BinaryWriter, reader As SqliteDataReader)
        Dim kinds(reader.FieldCount - 1) As Integer
        For i = 0 To kinds.Length - 1
            kinds(i) = Math.Max(0, Array.IndexOf({GetType(Long), GetType(Double), GetType(String)}, reader.GetFieldType(i)))
        Next
        Dim rows As New List(Of Object())
        While reader.Read()
            Dim row(reader.FieldCount - 1) As Object
            reader.GetValues(row)
            rows.Add(row)
        End While
        For Each row In rows
            For i = 0 To row.Length - 1
                If TypeOf row(i) Is Double Then
                    kinds(i) = Math.Max(kinds(i), 1)
                ElseIf Not TypeOf row(i) Is Long AndAlso row(i) IsNot DBNull.Value Then
                    kinds(i) = 2
                End If
            Next
        Next
        w.Write(CByte(&H81))
        w.Write(CShort(kinds.Length))
        For i = 0 To kinds.Length - 1
            w.Write(0)
            w.Write(CShort(1))
            w.Write(If(kinds(i) = 2, New Byte() {&HE7, &H40, &H1F, 9, 4, &HD0, 0, &H34}, New Byte() {If(kinds(i) = 0, &H26, &H6D), 8}))
            w.Write(CByte(reader.GetName(i).Length))
            w.Write(reader.GetName(i).ToCharArray())
        Next
        For Each row In rows
            w.Write(CByte(&HD1))
            For i = 0 To row.Length - 1
                If row(i) Is DBNull.Value Then
                    If kinds(i) = 2 Then w.Write(CShort(-1)) Else w.Write(CByte(0))
                ElseIf kinds(i) = 2 Then
                    w.Write(CShort(2 * row(i).ToString().Length))
                    w.Write(row(i).ToString().ToCharArray())
                Else
                    w.Write(CByte(8))
                    If kinds(i) = 0 Then w.Write(CLng(row(i))) Else w.Write(CDbl(row(i)))
                End If
            Next
        Next
        WriteDone(w, &H11, rows.Count)
    End Sub
End Module

' A stand-in for SQL Server, for running and testing RST2SAP where none can be had. It speaks
' the part of TDS that Mono's SqlClient uses (prelogin, login, SQL batches and sp_executesql
' with string and date parameters) on 127.0.0.1, at the port of App.config's connection string,
' and runs every statement on a SQLite database file, made from RST2SAP.sql when it is new.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports Mono.Data.Sqlite

Public Module SqlServer
    Private ReadOnly Collation As Byte() = {9, 4, &HD0, 0, &H34}
    Private ConnectionString As String

    Sub Main(ByVal args As String())
        Start(args(0))
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    ''' <summary>
    ''' Opens the database file and serves connections in the background.
    ''' </summary>
    Public Sub Start(ByVal file As String)
        ConnectionString = "Data Source=" & file
        If Not IO.File.Exists(file) Then
            Using db As New SqliteConnection(ConnectionString), schema As New SqliteCommand(IO.File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "RST2SAP.sql")), db)
                db.Open()
                schema.ExecuteNonQuery()
            End Using
        End If
        Dim port = New SqlClient.SqlConnectionStringBuilder(ConfigurationManager.ConnectionStrings("RST2SAP").ConnectionString).DataSource.Split(","c)(1)
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(port))
        listener.Start()
        Task.Run(Sub()
                     Do
                         Dim client = listener.AcceptTcpClient()
                         Task.Run(Sub() Serve(client))
                     Loop
                 End Sub)
    End Sub

    Private Sub Serve(ByVal client As TcpClient)
        Using db As New SqliteConnection(ConnectionString), stream = client.GetStream()
            db.Open()
            Dim input As New BinaryReader(stream)
            Do
                ' A message is one or more packets, each with an 8-byte header; the status bit 1 marks the last.
                Dim message As New MemoryStream, header As Byte()
                Do
                    header = input.ReadBytes(8)
                    If header.Length < 8 Then Return
                    Dim body = input.ReadBytes(header(2) * 256 + header(3) - 8)
                    message.Write(body, 0, body.Length)
                Loop Until (header(1) And 1) = 1
                message.Position = 0
                Dim r As New BinaryReader(message, Encoding.Unicode)
                Dim o As New MemoryStream, w As New BinaryWriter(o, Encoding.Unicode)
                Select Case header(0)
                    Case &H12 ' PRELOGIN: version, and encryption not supported
                        w.Write(New Byte() {0, 0, 11, 0, 6, 1, 0, 17, 0, 1, &HFF, 10, 0, 0, 0, 0, 0, 2})
                    Case &H10 ' LOGIN7: the collation, LOGINACK, DONE
                        w.Write(New Byte() {&HE3, 8, 0, 7, 5}) : w.Write(Collation) : w.Write(CByte(0))
                        w.Write(CByte(&HAD)) : w.Write(CShort(1 + 4 + 1 + 2 * "SqlServer".Length + 4))
                        w.Write(New Byte() {1, &H74, 0, 0, 4}) : BVarChar(w, "SqlServer") : w.Write(New Byte() {10, 0, 0, 0})
                        Done(w, &HFD, 0, 0)
                    Case &H1 ' SQL batch: ALL_HEADERS, then the text
                        r.ReadBytes(r.ReadInt32() - 4)
                        Run(w, db, New String(r.ReadChars(CInt(message.Length - message.Position) \ 2)), New List(Of SqliteParameter), &HFD)
                    Case &H3 ' RPC sp_executesql: ALL_HEADERS, procedure id and options, then the parameters
                        r.ReadBytes(r.ReadInt32() - 4 + 6)
                        Dim parameters As New List(Of SqliteParameter)
                        While message.Position < message.Length
                            Dim name As New String(r.ReadChars(r.ReadByte()))
                            Dim value As Object = DBNull.Value
                            r.ReadByte()
                            Select Case r.ReadByte()
                                Case &HE7 ' NVARCHAR: max length, collation, length (FFFF for null), UTF-16
                                    r.ReadBytes(7)
                                    Dim length = r.ReadUInt16()
                                    If length <> &HFFFF Then value = New String(r.ReadChars(length \ 2))
                                Case &H6F ' DATETIMN: days since 1900 and 1/300 s ticks
                                    r.ReadByte()
                                    If r.ReadByte() = 8 Then value = New DateTime(1900, 1, 1).AddDays(r.ReadInt32()).AddMilliseconds(r.ReadUInt32() * 10 / 3)
                            End Select
                            parameters.Add(New SqliteParameter(name, value))
                        End While
                        Run(w, db, parameters(0).Value, parameters.Skip(2).ToList(), &HFE)
                End Select
                ' Replies are type 4 packets of at most 4096 bytes.
                Dim reply = o.ToArray(), at = 0
                Do
                    Dim n = Math.Min(4088, reply.Length - at)
                    stream.Write(New Byte() {4, If(at + n = reply.Length, 1, 0), (n + 8) >> 8, (n + 8) And 255, 0, 0, 1, 0}, 0, 8)
                    stream.Write(reply, at, n)
                    at += n
                Loop While at < reply.Length
            Loop
        End Using
    End Sub

    ''' <summary>
    ''' Runs the statements on SQLite and writes each result set back as NVARCHAR columns; an
    ''' error goes back as an ERROR token.
    ''' </summary>
    Private Sub Run(ByVal w As BinaryWriter, ByVal db As SqliteConnection, ByVal sql As String, ByVal parameters As List(Of SqliteParameter), ByVal last As Byte)
        Try
            Using command As New SqliteCommand(sql, db)
                command.Parameters.AddRange(parameters.ToArray())
                Using r = command.ExecuteReader()
                    Do
                        If r.FieldCount > 0 Then
                            w.Write(CByte(&H81)) : w.Write(CShort(r.FieldCount))
                            For i = 0 To r.FieldCount - 1
                                w.Write(0) : w.Write(CShort(1)) : w.Write(CByte(&HE7)) : w.Write(CShort(8000)) : w.Write(Collation) : BVarChar(w, r.GetName(i))
                            Next
                            Dim rows = 0
                            While r.Read()
                                w.Write(CByte(&HD1))
                                For i = 0 To r.FieldCount - 1
                                    Dim value = If(r.IsDBNull(i), Nothing, CStr(r.GetValue(i)))
                                    w.Write(CShort(If(value Is Nothing, -1, value.Length * 2))) : w.Write(If(value, "").ToCharArray())
                                Next
                                rows += 1
                            End While
                            Done(w, &HFD, &H11, rows)
                        End If
                    Loop While r.NextResult()
                    Done(w, last, &H10, Math.Max(r.RecordsAffected, 0))
                End Using
            End Using
        Catch ex As SqliteException
            w.Seek(0, SeekOrigin.Begin) : w.BaseStream.SetLength(0)
            Dim text = ex.Message
            w.Write(CByte(&HAA)) : w.Write(CShort(4 + 1 + 1 + 2 + 2 * text.Length + 1 + 1 + 4))
            w.Write(50000) : w.Write(New Byte() {1, 16}) : w.Write(CShort(text.Length)) : w.Write(text.ToCharArray())
            w.Write(New Byte() {0, 0}) : w.Write(0)
            Done(w, last, 2, 0)
        End Try
    End Sub

    Private Sub BVarChar(ByVal w As BinaryWriter, ByVal text As String)
        w.Write(CByte(text.Length)) : w.Write(text.ToCharArray())
    End Sub

    Private Sub Done(ByVal w As BinaryWriter, ByVal token As Byte, ByVal status As Short, ByVal count As Long)
        w.Write(token) : w.Write(status) : w.Write(CShort(0)) : w.Write(count)
    End Sub
End Module

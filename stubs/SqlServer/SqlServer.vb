' STAND-IN for Microsoft SQL Server, for the AS program, which reaches its database through
' System.Data.SqlClient. Not the real thing: a small TDS 7.4 server for Mono's SqlClient that keeps
' each database as a SQLite file <data folder>/<name>.db and runs every statement on SQLite after
' translating the T-SQL that AS sends (see Translate).
'
'   mono SqlServer.exe <data folder> <tcp port>
'
' It listens on 127.0.0.1: Mono's SqlClient takes "(local)", "." and "localhost" as "localhost" and
' connects over IPv4 first. It also answers the SQL Server browser on UDP 127.0.0.1:1434 for any
' instance name with that TCP port, so "(local)\SQLExpress" reaches it. Any SQL login is accepted.
' master always exists; its sys.databases lists the database files, which CREATE DATABASE and
' DROP DATABASE make and delete.
Module Program
    Public Folder As String
    Public Port As Integer
    Public LastTransaction As Long

    Sub Main(args As String())
        Folder = Path.GetFullPath(args(0))
        Directory.CreateDirectory(Folder)
        Port = CInt(args(1))
        Dim listener As New TcpListener(IPAddress.Loopback, Port)
        listener.Start()
        Dim udp As New UdpClient(New IPEndPoint(IPAddress.Loopback, 1434))
        Dim browser As New Thread(Sub() Browse(udp)) With {.IsBackground = True}
        browser.Start()
        Console.WriteLine("SQL Server stand-in: data " & Folder & ", TCP 127.0.0.1:" & Port & ", browser UDP 1434")
        Do
            Dim s As New Session(listener.AcceptTcpClient())
            Dim t As New Thread(AddressOf s.Run) With {.IsBackground = True}
            t.Start()
        Loop
    End Sub

    ''' <summary>
    ''' SQL Server Browser: 0x02/0x03 (all instances) and 0x04 + instance name get SVR_RESP (0x05)
    ''' naming that instance with the TCP port.
    ''' </summary>
    Sub Browse(udp As UdpClient)
        Do
            Try
                Dim from As IPEndPoint = Nothing
                Dim q = udp.Receive(from)
                If q.Length > 0 AndAlso q(0) >= 2 AndAlso q(0) <= 4 Then
                    Dim instance = If(q(0) = 4, Encoding.ASCII.GetString(q, 1, q.Length - 1).TrimEnd(ChrW(0)), "SQLEXPRESS")
                    Dim b = Encoding.ASCII.GetBytes("ServerName;" & Environment.MachineName & ";InstanceName;" & instance.ToUpperInvariant() &
                                                    ";IsClustered;No;Version;15.0.2000.5;tcp;" & Port & ";;")
                    Dim r(b.Length + 2) As Byte
                    r(0) = 5 : r(1) = CByte(b.Length And 255) : r(2) = CByte(b.Length >> 8)
                    b.CopyTo(r, 3)
                    udp.Send(r, r.Length, from)
                End If
            Catch ex As SocketException
            End Try
        Loop
    End Sub

    Public Function FindDatabase(name As String) As String
        For Each f In Directory.GetFiles(Folder, "*.db")
            If Path.GetFileNameWithoutExtension(f).Equals(name, StringComparison.OrdinalIgnoreCase) Then Return f
        Next
        Return Nothing
    End Function
End Module

''' <summary>
''' One client connection on its own thread, with its own SQLite connection.
''' </summary>
Class Session
    Private Shared ReadOnly Collation As Byte() = {9, 4, &HD0, 0, &H34}
    Private Shared ReadOnly TextFunctions As String() = {"LTRIM", "RTRIM", "UPPER", "LOWER", "REPLACE", "SUBSTRING", "STR", "PRINTF"}
    Private ReadOnly client As TcpClient
    Private ReadOnly net As NetworkStream
    Private packetSize As Integer = 4096
    Private db As SqliteConnection
    Private dbName As String
    ''' <summary>Descriptor of the open transaction, 0 when none.</summary>
    Private tran As Long
    Private response As MemoryStream
    ' Of the statement being run: its parameters, the tables of the database and their declared
    ' column types, and the tables the statement names.
    Private prms As Dictionary(Of String, Object)
    Private schema As Dictionary(Of String, Dictionary(Of String, String))
    Private tables As List(Of String)
    Private aliases As Dictionary(Of String, String)

    Sub New(c As TcpClient)
        client = c
        client.NoDelay = True
        net = c.GetStream()
    End Sub

    Sub Run()
        Try
            Do
                Dim type As Byte, status As Byte
                Dim m = Receive(type, status)
                If m Is Nothing Then Exit Do
                response = New MemoryStream
                Select Case type
                    Case &H12
                        ' PRELOGIN: VERSION 15.0.2000, ENCRYPTION NOT_SUP, INSTOPT 0, MARS off.
                        W(0, 0, 21, 0, 6, 1, 0, 27, 0, 1, 2, 0, 28, 0, 1, 4, 0, 29, 0, 1, &HFF, 15, 0, 7, &HD0, 0, 0, 2, 0, 0)
                    Case &H10
                        If Not Login(m) Then
                            Send()
                            Exit Do
                        End If
                    Case 6
                        Done(&HFD, &H20, 0, 0)
                    Case 1, 3, &HE
                        Dim p = Headers(m, status)
                        If type = 1 Then
                            Execute(Encoding.Unicode.GetString(m, p, m.Length - p), New Dictionary(Of String, Object), &HFD)
                        ElseIf type = 3 Then
                            Rpc(m, p)
                        Else
                            TransactionRequest(m, p)
                        End If
                End Select
                Send()
            Loop
        Catch ex As IOException
        Catch ex As Exception
            Console.WriteLine(ex)
        Finally
            ' Closing SQLite rolls back a transaction left open.
            If db IsNot Nothing Then db.Dispose()
            client.Close()
        End Try
    End Sub

#Region "Packets and tokens"
    Function Receive(ByRef type As Byte, ByRef status As Byte) As Byte()
        Dim m As New MemoryStream
        Dim first = True
        Do
            Dim h = ReadBytes(8)
            If h Is Nothing Then Return Nothing
            If first Then
                type = h(0)
                status = h(1)
                first = False
            End If
            Dim b = ReadBytes(h(2) * 256 + h(3) - 8)
            If b Is Nothing Then Return Nothing
            m.Write(b, 0, b.Length)
            If (h(1) And 1) = 1 Then Return m.ToArray()
        Loop
    End Function

    Function ReadBytes(n As Integer) As Byte()
        Dim b(n - 1) As Byte
        Dim i = 0
        While i < n
            Dim k = net.Read(b, i, n - i)
            If k <= 0 Then Return Nothing
            i += k
        End While
        Return b
    End Function

    ''' <summary>
    ''' Sends the response as tabular result packets of the agreed size.
    ''' </summary>
    Sub Send()
        Dim data = response.ToArray()
        Dim pos = 0, id = 1
        Do
            Dim n = Math.Min(packetSize - 8, data.Length - pos)
            Dim last = pos + n >= data.Length
            Dim p(n + 7) As Byte
            p(0) = 4 : p(1) = If(last, 1, 0) : p(2) = CByte((n + 8) >> 8) : p(3) = CByte((n + 8) And 255)
            p(5) = 51 : p(6) = CByte(id And 255)
            Array.Copy(data, pos, p, 8, n)
            net.Write(p, 0, p.Length)
            pos += n
            id += 1
            If last Then Exit Do
        Loop
    End Sub

    Sub W(ParamArray b As Byte())
        response.Write(b, 0, b.Length)
    End Sub

    Sub U16(v As Integer)
        W(CByte(v And 255), CByte((v >> 8) And 255))
    End Sub

    Sub I32(v As Integer)
        W(BitConverter.GetBytes(v))
    End Sub

    ''' <summary>B_VARCHAR: length in characters, then UCS-2.</summary>
    Sub BText(s As String)
        W(CByte(s.Length))
        W(Encoding.Unicode.GetBytes(s))
    End Sub

    Shared Function U16At(m As Byte(), p As Integer) As Integer
        Return m(p) + m(p + 1) * 256
    End Function

    ''' <summary>
    ''' ENVCHANGE; text values (database, packet size) count characters, the others bytes.
    ''' </summary>
    Sub EnvChange(type As Byte, newValue As Byte(), oldValue As Byte(), Optional text As Boolean = False)
        Dim d = If(text, 2, 1)
        W(&HE3)
        U16(3 + newValue.Length + oldValue.Length)
        W(type, CByte(newValue.Length \ d))
        W(newValue)
        W(CByte(oldValue.Length \ d))
        W(oldValue)
    End Sub

    Sub ErrorToken(number As Integer, severity As Byte, message As String)
        Dim server = Environment.MachineName
        W(&HAA)
        U16(4 + 1 + 1 + 2 + message.Length * 2 + 1 + server.Length * 2 + 1 + 4)
        I32(number)
        W(1, severity)
        U16(message.Length)
        W(Encoding.Unicode.GetBytes(message))
        BText(server)
        BText("")
        I32(1)
    End Sub

    ''' <summary>DONE (0xFD), DONEPROC (0xFE) or DONEINPROC (0xFF).</summary>
    Sub Done(token As Byte, status As Integer, command As Integer, count As Long)
        W(token)
        U16(status)
        U16(command)
        W(BitConverter.GetBytes(count))
    End Sub
#End Region

#Region "Requests"
    Function Login(m As Byte()) As Boolean
        packetSize = BitConverter.ToInt32(m, 8)
        Dim user = Encoding.Unicode.GetString(m, U16At(m, 40), U16At(m, 42) * 2)
        Dim name = Encoding.Unicode.GetString(m, U16At(m, 68), U16At(m, 70) * 2)
        If name = "" Then name = "master"
        If name.Equals("master", StringComparison.OrdinalIgnoreCase) Then
            db = New SqliteConnection("Data Source=:memory:")
            db.Open()
            Run("ATTACH ':memory:' AS sys; CREATE TABLE sys.databases (name NVARCHAR(128) COLLATE NOCASE)")
            dbName = "master"
        Else
            Dim f = FindDatabase(name)
            If f Is Nothing Then
                ErrorToken(4060, 11, "Cannot open database """ & name & """ requested by the login. The login failed.")
                ErrorToken(18456, 14, "Login failed for user '" & user & "'.")
                Done(&HFD, 2, 0, 0)
                Return False
            End If
            db = New SqliteConnection("Data Source=" & f)
            db.Open()
            Run("PRAGMA busy_timeout=20000")
            dbName = Path.GetFileNameWithoutExtension(f)
        End If
        EnvChange(1, Encoding.Unicode.GetBytes(dbName), Encoding.Unicode.GetBytes("master"), True)
        EnvChange(7, Collation, {})
        Dim product = "Microsoft SQL Server"
        ' LOGINACK: SQL_TSQL, TDS 7.4, program name and version 15.0.2000.
        W(&HAD)
        U16(1 + 4 + 1 + product.Length * 2 + 4)
        W(1, &H74, 0, 0, 4)
        BText(product)
        W(15, 0, 7, &HD0)
        EnvChange(4, Encoding.Unicode.GetBytes(packetSize.ToString()), Encoding.Unicode.GetBytes("4096"), True)
        Done(&HFD, 0, 0, 0)
        Return True
    End Function

    ''' <summary>
    ''' Reads ALL_HEADERS and returns where the request proper starts. A connection reset (pooling)
    ''' is acknowledged and, unless it keeps the transaction, rolls the open one back, as does a
    ''' request whose transaction descriptor is no longer the open one.
    ''' </summary>
    Function Headers(m As Byte(), status As Byte) As Integer
        Dim total = BitConverter.ToInt32(m, 0)
        Dim descriptor As Long = 0
        Dim p = 4
        While p < total
            If BitConverter.ToInt16(m, p + 4) = 2 Then descriptor = BitConverter.ToInt64(m, p + 6)
            p += BitConverter.ToInt32(m, p)
        End While
        If (status And &H18) <> 0 Then EnvChange(18, {}, {})
        If tran <> 0 AndAlso ((status And &H18) = 8 OrElse descriptor <> tran) Then
            tran = 0
            Try
                Run("ROLLBACK")
            Catch ex As SqliteException
            End Try
        End If
        Return total
    End Function

    ''' <summary>
    ''' RPC: sp_executesql, whose first parameter is the statement, the second the declarations,
    ''' and the rest the values.
    ''' </summary>
    Sub Rpc(m As Byte(), p As Integer)
        Dim values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Dim sql As String = Nothing
        Dim ok = False
        Try
            Dim nameLength = U16At(m, p)
            p += If(nameLength = &HFFFF, 4, 2 + nameLength * 2) + 2
            Dim k = 0
            While p < m.Length
                Dim name = Encoding.Unicode.GetString(m, p + 1, m(p) * 2)
                p += 2 + m(p) * 2
                Dim v = Value(m, p)
                If k = 0 Then
                    sql = v
                ElseIf k > 1 Then
                    values(If(name.StartsWith("@"), name, "@" & name)) = v
                End If
                k += 1
            End While
        Catch ex As Exception
            ErrorToken(50000, 16, ex.Message)
            sql = Nothing
        End Try
        If sql IsNot Nothing Then ok = Execute(sql, values, &HFF)
        W(&H79)
        I32(0)
        Done(&HFE, If(ok, 0, 2), 0, 0)
    End Sub

    ''' <summary>
    ''' One RPC parameter: TYPE_INFO and value, as SqlClient sends them. Dates become the text
    ''' 'yyyy-MM-dd HH:mm:ss.fff' in which DATE and DATETIME columns are kept.
    ''' </summary>
    Function Value(m As Byte(), ByRef p As Integer) As Object
        Dim t = m(p)
        p += 1
        Select Case t
            Case &H26, &H68, &H6D, &H6F, &H6A, &H6C ' INTN BITN FLTN DATETIMN DECIMALN NUMERICN
                Dim scale = 0
                If t = &H6A OrElse t = &H6C Then
                    scale = m(p + 2)
                    p += 2
                End If
                Dim n = m(p + 1)
                p += 2
                If n = 0 Then Return DBNull.Value
                Dim r As Object
                If t = &H26 Then
                    r = If(n = 1, CLng(m(p)), If(n = 2, CLng(BitConverter.ToInt16(m, p)), If(n = 4, CLng(BitConverter.ToInt32(m, p)), BitConverter.ToInt64(m, p))))
                ElseIf t = &H68 Then
                    r = CLng(m(p))
                ElseIf t = &H6D Then
                    r = If(n = 4, CDbl(BitConverter.ToSingle(m, p)), BitConverter.ToDouble(m, p))
                ElseIf t = &H6F Then
                    r = DateText(New Data.SqlTypes.SqlDateTime(BitConverter.ToInt32(m, p), BitConverter.ToInt32(m, p + 4)).Value)
                Else
                    Dim magnitude As Double = 0
                    For i = n - 1 To 1 Step -1
                        magnitude = magnitude * 256 + m(p + i)
                    Next
                    r = If(m(p) = 1, 1, -1) * magnitude / 10 ^ scale
                End If
                p += n
                Return r
            Case &H28 ' DATE
                Dim n = m(p)
                p += 1
                If n = 0 Then Return DBNull.Value
                p += 3
                Return DateText(Date.MinValue.AddDays(m(p - 3) + m(p - 2) * 256 + m(p - 1) * 65536))
            Case &HE7, &HEF, &HA7, &HAF ' NVARCHAR NCHAR VARCHAR CHAR
                Dim max = U16At(m, p)
                p += 7
                Dim data As New MemoryStream
                If max = &HFFFF Then
                    ' PLP: total length, then chunks until a zero-length one.
                    If BitConverter.ToInt64(m, p) = -1 Then
                        p += 8
                        Return DBNull.Value
                    End If
                    p += 8
                    Do
                        Dim c = BitConverter.ToInt32(m, p)
                        p += 4
                        If c = 0 Then Exit Do
                        data.Write(m, p, c)
                        p += c
                    Loop
                Else
                    Dim n = U16At(m, p)
                    p += 2
                    If n = &HFFFF Then Return DBNull.Value
                    data.Write(m, p, n)
                    p += n
                End If
                Return If(t = &HE7 OrElse t = &HEF, Encoding.Unicode, Encoding.GetEncoding(28591)).GetString(data.ToArray())
            Case &H63 ' NTEXT: a statement longer than 4000 characters
                Dim n = BitConverter.ToInt32(m, p + 9)
                p += 13
                If n = -1 Then Return DBNull.Value
                p += n
                Return Encoding.Unicode.GetString(m, p - n, n)
        End Select
        Throw New Exception("Parameter type 0x" & Hex(t) & " is not supported.")
    End Function

    ''' <summary>
    ''' Transaction manager: begin (5), commit (7), rollback (8), answered with ENVCHANGE 8, 9, 10.
    ''' BEGIN IMMEDIATE takes the write lock at once; other connections keep reading what is
    ''' committed (WAL).
    ''' </summary>
    Sub TransactionRequest(m As Byte(), p As Integer)
        Dim request = U16At(m, p)
        Try
            If request = 5 Then
                Run("BEGIN IMMEDIATE")
                tran = Interlocked.Increment(LastTransaction)
                EnvChange(8, BitConverter.GetBytes(tran), {})
            ElseIf request = 7 OrElse request = 8 Then
                Dim old = BitConverter.GetBytes(tran)
                ' A rollback that fails leaves no transaction either.
                If request = 8 Then tran = 0
                Run(If(request = 7, "COMMIT", "ROLLBACK"))
                tran = 0
                EnvChange(CByte(If(request = 7, 9, 10)), {}, old)
            End If
            Done(&HFD, 0, 0, 0)
        Catch ex As Exception
            Failed(ex, "", &HFD)
        End Try
    End Sub
#End Region

#Region "Statements"
    Sub Run(sql As String)
        Using c As New SqliteCommand(sql, db)
            c.ExecuteNonQuery()
        End Using
    End Sub

    Shared Function DateText(d As Date) As String
        Return d.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture)
    End Function

    Sub Failed(ex As Exception, sql As String, ending As Byte)
        ' SqliteException: "SQLite error" or the like, a line break, then SQLite's message.
        Dim message = ex.Message.Split({vbLf}, StringSplitOptions.None).Last().Trim()
        Dim number = If(message.StartsWith("UNIQUE constraint failed"), 2627, 50000)
        If message.StartsWith("CHECK constraint failed: length(") Then
            number = 8152
            message = "String or binary data would be truncated."
        End If
        Console.WriteLine(dbName & ": " & message & " | " & sql)
        ErrorToken(number, 16, message)
        Done(ending, 2, 0, 0)
    End Sub

    ''' <summary>
    ''' Runs one statement on SQLite and writes what it gives: a result set with its row count, or
    ''' the rows affected, or an ERROR token. ending is DONE (batch) or DONEINPROC (RPC).
    ''' </summary>
    Function Execute(sql As String, values As Dictionary(Of String, Object), ending As Byte) As Boolean
        Try
            prms = values
            Dim t = Tokens(sql)
            Dim first = Up(t, 0)
            If dbName = "master" Then ListDatabases()
            If first = "CREATE" AndAlso Up(t, 1) = "DATABASE" Then
                CreateDatabase(Bare(t(2)))
                Done(ending, 0, 0, 0)
                Return True
            End If
            If first = "DROP" AndAlso Up(t, 1) = "DATABASE" Then
                Dim f = FindDatabase(Bare(t(2)))
                If f Is Nothing Then Throw New Exception("Cannot drop the database '" & Bare(t(2)) & "', because it does not exist.")
                For Each dbFile In {f, f & "-wal", f & "-shm"}
                    File.Delete(dbFile)
                Next
                Done(ending, 0, 0, 0)
                Return True
            End If
            schema = New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)
            Using c As New SqliteCommand("SELECT m.name, p.name, p.type FROM sqlite_master m JOIN pragma_table_info(m.name) p WHERE m.type = 'table'", db)
                Using r = c.ExecuteReader()
                    While r.Read()
                        If Not schema.ContainsKey(r.GetString(0)) Then schema(r.GetString(0)) = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                        schema(r.GetString(0))(r.GetString(1)) = r.GetString(2)
                    End While
                End Using
            End Using
            tables = t.Select(AddressOf Bare).Where(Function(x) schema.ContainsKey(x)).ToList()
            ' "FROM table x" and "FROM table AS x"; a keyword taken for an alias does no harm.
            aliases = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For k = 0 To t.Count - 2
                If schema.ContainsKey(Bare(t(k))) Then aliases(Bare(If(Up(t, k + 1) = "AS" AndAlso k + 2 < t.Count, t(k + 2), t(k + 1)))) = Bare(t(k))
            Next
            Dim types As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Dim text = Translate(t, types)
            If text Is Nothing Then
                Done(ending, 0, 0, 0)
                Return True
            End If
            Using c As New SqliteCommand(text, db)
                For Each v In values
                    c.Parameters.Add(New SqliteParameter(v.Key, v.Value))
                Next
                If first = "SELECT" Then
                    Using r = c.ExecuteReader()
                        Done(ending, &H10, &HC1, Results(r, types))
                    End Using
                Else
                    Dim n = c.ExecuteNonQuery()
                    Dim counted = first = "INSERT" OrElse first = "UPDATE" OrElse first = "DELETE"
                    Done(ending, If(counted, &H10, 0), 0, If(counted, n, 0))
                End If
            End Using
            Return True
        Catch ex As Exception
            Failed(ex, sql, ending)
            Return False
        End Try
    End Function

    Sub ListDatabases()
        Run("DELETE FROM sys.databases")
        For Each name In {"master"}.Concat(Directory.GetFiles(Folder, "*.db").Select(AddressOf Path.GetFileNameWithoutExtension))
            Using c As New SqliteCommand("INSERT INTO sys.databases (name) VALUES (@name)", db)
                c.Parameters.Add(New SqliteParameter("@name", name))
                c.ExecuteNonQuery()
            End Using
        Next
    End Sub

    ''' <summary>
    ''' CREATE DATABASE name [ON ... LOG ON ...]: the file clauses are ignored, the database is
    ''' name.db in the data folder.
    ''' </summary>
    Sub CreateDatabase(name As String)
        If name.Equals("master", StringComparison.OrdinalIgnoreCase) OrElse FindDatabase(name) IsNot Nothing Then
            Throw New Exception("Database '" & name & "' already exists. Choose a different database name.")
        End If
        Using c As New SqliteConnection("Data Source=" & Path.Combine(Folder, name & ".db"))
            c.Open()
            Using cmd As New SqliteCommand("PRAGMA journal_mode=WAL", c)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' COLMETADATA with SQL Server types, then the rows; returns the row count. A column's type is
    ''' the declared one; an expression's comes from Translate, or else from its values.
    ''' </summary>
    Function Results(r As SqliteDataReader, types As Dictionary(Of String, String)) As Integer
        Dim rows As New List(Of Object())
        While r.Read()
            Dim v(r.FieldCount - 1) As Object
            r.GetValues(v)
            rows.Add(v)
        End While
        Dim kinds(r.FieldCount - 1) As Byte, sizes(r.FieldCount - 1) As Integer
        W(&H81)
        U16(r.FieldCount)
        For i = 0 To r.FieldCount - 1
            Dim k = i
            Dim name = r.GetName(i)
            Dim declared = r.GetDataTypeName(i)
            If declared = "" AndAlso Not types.TryGetValue(name, declared) Then declared = ""
            If declared = "" Then
                Dim sample = rows.Select(Function(x) x(k)).FirstOrDefault(Function(x) Not IsDBNull(x))
                If TypeOf sample Is String Then
                    declared = "NVARCHAR(4000)"
                ElseIf TypeOf sample Is Double Then
                    declared = "FLOAT"
                ElseIf rows.Any(Function(x) Not IsDBNull(x(k)) AndAlso Math.Abs(CDbl(x(k))) > Integer.MaxValue) Then
                    declared = "BIGINT"
                Else
                    declared = "INT"
                End If
            End If
            ' SQL Server leaves an expression without alias unnamed.
            If Not Regex.IsMatch(name, "^\w+$") Then name = ""
            Dim d = declared.ToUpperInvariant()
            Dim length = Regex.Match(d, "\((\d+)")
            If d.StartsWith("TINYINT") Then
                kinds(i) = &H26 : sizes(i) = 1
            ElseIf d.StartsWith("SMALLINT") Then
                kinds(i) = &H26 : sizes(i) = 2
            ElseIf d.StartsWith("BIGINT") Then
                kinds(i) = &H26 : sizes(i) = 8
            ElseIf d.StartsWith("INT") Then
                kinds(i) = &H26 : sizes(i) = 4
            ElseIf d = "BIT" Then
                kinds(i) = &H68 : sizes(i) = 1
            ElseIf d.StartsWith("DATETIME") Then
                kinds(i) = &H6F : sizes(i) = 8
            ElseIf d = "DATE" Then
                kinds(i) = &H28
            ElseIf d.Contains("CHAR") OrElse d.Contains("TEXT") Then
                kinds(i) = &HE7 : sizes(i) = If(length.Success, CInt(length.Groups(1).Value), 4000)
            Else
                kinds(i) = &H6D : sizes(i) = 8
            End If
            I32(0)
            U16(9) ' nullable, updatability unknown
            W(kinds(i))
            If kinds(i) = &HE7 Then
                U16(sizes(i) * 2)
                W(Collation)
            ElseIf kinds(i) <> &H28 Then
                W(CByte(sizes(i)))
            End If
            BText(name)
        Next
        For Each row In rows
            W(&HD1)
            For i = 0 To row.Length - 1
                Dim v = row(i)
                If IsDBNull(v) Then
                    If kinds(i) = &HE7 Then U16(&HFFFF) Else W(0)
                    Continue For
                End If
                Select Case kinds(i)
                    Case &H26
                        W(CByte(sizes(i)))
                        response.Write(BitConverter.GetBytes(Convert.ToInt64(v)), 0, sizes(i))
                    Case &H68
                        W(1, If(Convert.ToBoolean(v), 1, 0))
                    Case &H6D
                        W(8)
                        W(BitConverter.GetBytes(Convert.ToDouble(v)))
                    Case &H6F
                        Dim d = New Data.SqlTypes.SqlDateTime(ToDate(v))
                        W(8)
                        I32(d.DayTicks)
                        I32(d.TimeTicks)
                    Case &H28
                        Dim n = (ToDate(v).Date - Date.MinValue).Days
                        W(3, CByte(n And 255), CByte((n >> 8) And 255), CByte(n >> 16))
                    Case Else
                        Dim s = Encoding.Unicode.GetBytes(Convert.ToString(v, CultureInfo.InvariantCulture))
                        U16(s.Length)
                        W(s)
                End Select
            Next
        Next
        Return rows.Count
    End Function

    Shared Function ToDate(v As Object) As Date
        If TypeOf v Is Date Then Return v
        Return Date.Parse(CStr(v), CultureInfo.InvariantCulture)
    End Function
#End Region

#Region "T-SQL to SQLite"
    ''' <summary>
    ''' Words, numbers, @parameters, 'strings' (N'' as ''), [names], and operators; comments dropped.
    ''' </summary>
    Shared Function Tokens(sql As String) As List(Of String)
        Dim t As New List(Of String)
        Dim i = 0
        While i < sql.Length
            Dim c = sql(i)
            Dim j = i + 1
            If Char.IsWhiteSpace(c) Then
                i = j
                Continue While
            ElseIf c = "-"c AndAlso j < sql.Length AndAlso sql(j) = "-"c Then
                While j < sql.Length AndAlso sql(j) <> vbLf
                    j += 1
                End While
                i = j
                Continue While
            ElseIf (c = "N"c OrElse c = "n"c) AndAlso j < sql.Length AndAlso sql(j) = "'"c Then
                i = j
                Continue While
            ElseIf c = "'"c Then
                Do While j < sql.Length
                    If sql(j) = "'"c Then
                        If j + 1 < sql.Length AndAlso sql(j + 1) = "'"c Then j += 1 Else Exit Do
                    End If
                    j += 1
                Loop
                j += 1
            ElseIf c = "["c OrElse c = """"c Then
                j = sql.IndexOf(If(c = "["c, "]"c, """"c), j) + 1
            ElseIf Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "@"c OrElse c = "#"c Then
                While j < sql.Length AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse "_@#$".Contains(sql(j)) OrElse (sql(j) = "."c AndAlso Char.IsDigit(c)))
                    j += 1
                End While
            ElseIf j < sql.Length AndAlso {"<=", ">=", "<>", "!=", "||"}.Contains(sql.Substring(i, 2)) Then
                j += 1
            End If
            t.Add(sql.Substring(i, Math.Min(j, sql.Length) - i))
            i = j
        End While
        Return t
    End Function

    Shared Function Bare(s As String) As String
        Return s.Trim("["c, "]"c, """"c)
    End Function

    Shared Function Up(t As List(Of String), i As Integer) As String
        Return If(i >= 0 AndAlso i < t.Count, t(i).ToUpperInvariant(), "")
    End Function

    ''' <summary>
    ''' Declared type of the column named at t(i), upper case, or "" when unknown. dir -1: t(i)
    ''' ends the name (table.column); dir 1: t(i) starts it.
    ''' </summary>
    Function ColumnType(t As List(Of String), i As Integer, dir As Integer) As String
        If i < 0 OrElse i >= t.Count Then Return ""
        Dim table As String = Nothing, column = Bare(t(i))
        If dir < 0 AndAlso Up(t, i - 1) = "." Then table = Bare(t(i - 2))
        If dir > 0 AndAlso Up(t, i + 1) = "." Then
            table = column
            column = Bare(t(i + 2))
        End If
        If table IsNot Nothing AndAlso Not schema.ContainsKey(table) AndAlso aliases.ContainsKey(table) Then table = aliases(table)
        For Each n In If(table Is Nothing, tables, New List(Of String) From {table})
            Dim columns As Dictionary(Of String, String) = Nothing
            If schema.TryGetValue(n, columns) AndAlso columns.ContainsKey(column) Then Return columns(column).ToUpperInvariant()
        Next
        Return ""
    End Function

    ''' <summary>
    ''' True when the operand at t(i) (before "+" for dir -1, after it for dir 1) is text: a
    ''' literal, a text parameter, a text function or a character column.
    ''' </summary>
    Function IsText(t As List(Of String), i As Integer, dir As Integer) As Boolean
        Dim x = Up(t, i)
        If x.StartsWith("'") Then Return True
        If x.StartsWith("@") Then Return prms.ContainsKey(x) AndAlso TypeOf prms(x) Is String
        If dir < 0 AndAlso x = ")" Then
            Dim depth = 0
            For j = i To 1 Step -1
                If t(j) = ")" Then depth += 1
                If t(j) = "(" Then depth -= 1
                If depth = 0 Then Return TextFunctions.Contains(Up(t, j - 1))
            Next
            Return False
        End If
        If dir > 0 AndAlso Up(t, i + 1) = "(" Then Return TextFunctions.Contains(x)
        Dim c = ColumnType(t, i, dir)
        Return c.Contains("CHAR") OrElse c.Contains("TEXT")
    End Function

    Function IsDateComparison(t As List(Of String), i As Integer, dir As Integer) As Boolean
        Return {"=", "<", ">", "<=", ">=", "<>", "!="}.Contains(Up(t, i)) AndAlso ColumnType(t, i + dir, dir).StartsWith("DATE")
    End Function

    ''' <summary>
    ''' Rewrites the statement for SQLite; Nothing when there is nothing to run. Fills types with
    ''' the SQL Server type of each SELECT expression that SQLite does not type, by its name.
    ''' - CREATE TABLE / ALTER TABLE ADD: character columns compare case-insensitively (COLLATE
    '''   NOCASE) and refuse longer text, as SQL Server does; a table with a key is WITHOUT ROWID,
    '''   which keeps NULL out of the key.
    ''' - ALTER TABLE t WITH NOCHECK ADD CONSTRAINT / NOCHECK CONSTRAINT: the foreign keys AS
    '''   declares but does not enforce; nothing to do.
    ''' - DELETE t WHERE: DELETE FROM t WHERE.
    ''' - "+" with a text operand joins text (||); STR(x) is printf('%10.0f', x).
    ''' - 'yyyyMMdd' compared with a DATE/DATETIME column becomes 'yyyy-MM-dd 00:00:00.000', the
    '''   form dates are kept in.
    ''' </summary>
    Function Translate(t As List(Of String), types As Dictionary(Of String, String)) As String
        If Up(t, 0) = "ALTER" AndAlso (Up(t, 3) = "WITH" OrElse Up(t, 3) = "NOCHECK" OrElse Up(t, 3) = "CHECK" OrElse Up(t, 4) = "CONSTRAINT") Then
            If Not schema.ContainsKey(Bare(t(2))) Then Throw New Exception("no such table: " & Bare(t(2)))
            Return Nothing
        End If
        If Up(t, 0) = "DELETE" AndAlso Up(t, 1) <> "FROM" Then t.Insert(1, "FROM")
        Dim ddl = (Up(t, 0) = "CREATE" AndAlso Up(t, 1) = "TABLE") OrElse (Up(t, 0) = "ALTER" AndAlso Up(t, 3) = "ADD")
        Dim i = 0
        While i < t.Count
            Dim x = Up(t, i)
            If ddl AndAlso {"NVARCHAR", "VARCHAR", "NCHAR", "CHAR"}.Contains(x) AndAlso Up(t, i + 1) = "(" Then
                t(i + 3) &= " COLLATE NOCASE" & If(IsNumeric(t(i + 2)), " CHECK (length(" & t(i - 1) & ") <= " & t(i + 2) & ")", "")
            ElseIf x = "+" AndAlso (IsText(t, i - 1, -1) OrElse IsText(t, i + 1, 1)) Then
                t(i) = "||"
            ElseIf x = "STR" AndAlso Up(t, i + 1) = "(" Then
                t(i) = "printf"
                t.InsertRange(i + 2, {"'%10.0f'", ","})
            ElseIf Regex.IsMatch(x, "^'\d{8}'$") AndAlso (IsDateComparison(t, i - 1, -1) OrElse IsDateComparison(t, i + 1, 1)) Then
                t(i) = "'" & DateText(Date.ParseExact(x.Trim("'"c), "yyyyMMdd", CultureInfo.InvariantCulture)) & "'"
            End If
            i += 1
        End While
        If Up(t, 0) = "SELECT" Then
            ' The select list, item by item: its name as SQLite gives it, and its type.
            Dim item As New List(Of String), depth = 0
            For i = 1 To t.Count
                If i < t.Count AndAlso t(i) = "(" Then depth += 1
                If i < t.Count AndAlso t(i) = ")" Then depth -= 1
                If i = t.Count OrElse (depth = 0 AndAlso (t(i) = "," OrElse Up(t, i) = "FROM")) Then
                    Dim name = String.Join(" ", item)
                    If item.Count > 2 AndAlso Up(item, item.Count - 2) = "AS" Then
                        name = Bare(item.Last())
                        item.RemoveRange(item.Count - 2, 2)
                    End If
                    Dim f = Up(item, 0)
                    If item.Contains("||") OrElse TextFunctions.Contains(f) OrElse f.StartsWith("'") Then
                        types(name) = "NVARCHAR(4000)"
                    ElseIf f = "COUNT" Then
                        types(name) = "INT"
                    ElseIf {"MAX", "MIN", "SUM", "AVG"}.Contains(f) Then
                        types(name) = ColumnType(item, 2, 1)
                    End If
                    item = New List(Of String)
                    If i = t.Count OrElse Up(t, i) = "FROM" Then Exit For
                Else
                    item.Add(t(i))
                End If
            Next
        End If
        Dim sql = String.Join(" ", t)
        If Up(t, 0) = "CREATE" AndAlso t.Any(Function(x) x.ToUpperInvariant() = "PRIMARY") Then sql &= " WITHOUT ROWID"
        Return sql
    End Function
#End Region
End Class

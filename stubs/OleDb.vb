' Stand-in for System.Data.OleDb, which Mono does not implement. It holds only the members the
' program calls. SQL Server (Provider=SQLOLEDB) and Jet (…\sysdb.mdb) databases hand on to
' PostgreSQL through Npgsql; Excel workbooks (Extended Properties 'Excel …') hand on to
' ExcelDataReader. Declared under Global.System.Data.OleDb so that it wins over System.Data's
' own classes of these names.
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Npgsql
Imports NpgsqlTypes

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Public Property ConnectionString As String
        Friend pg As NpgsqlConnection
        Friend sheets As DataSet
        Friend hdr As Boolean

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                If pg IsNot Nothing Then Return pg.State
                If sheets IsNot Nothing Then Return ConnectionState.Open
                Return ConnectionState.Closed
            End Get
        End Property

        ' Splits "key=value;…" into its parts; a value in single quotes may hold ";".
        Private Shared Function parts(ByVal cs As String) As Dictionary(Of String, String)
            Dim d As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            ' Only single quotes group a value here; OLE DB connection strings also accept
            ' double-quoted values, which this pattern cuts at the first ';'.
            For Each m As Match In Regex.Matches(If(cs, ""), "\s*([^=;]+?)\s*=\s*('[^']*'|[^;]*)\s*(;|$)")
                d(m.Groups(1).Value) = m.Groups(2).Value.Trim("'"c).Trim()
            Next
            Return d
        End Function

        Public Sub Open()
            Dim p As Dictionary(Of String, String) = parts(ConnectionString)
            Dim v As String = Nothing
            Dim source As String = If(p.TryGetValue("Data Source", v), v, "")
            If p.TryGetValue("Extended Properties", v) AndAlso v.IndexOf("Excel", StringComparison.OrdinalIgnoreCase) >= 0 Then
                ' Without an HDR entry the first row is read as data here, while the Jet and ACE
                ' Excel providers take HDR=Yes as the default.
                hdr = Regex.IsMatch(v, "HDR\s*=\s*yes", RegexOptions.IgnoreCase)
                sheets = readworkbook(source)
                Return
            End If
            Dim b As New NpgsqlConnectionStringBuilder()
            Dim port As String = Environment.GetEnvironmentVariable("PGPORT")
            If Not String.IsNullOrEmpty(port) Then b.Port = CInt(port)
            If p.TryGetValue("Provider", v) AndAlso v.StartsWith("SQLOLEDB", StringComparison.OrdinalIgnoreCase) Then
                b.Host = source
                b.Database = If(p.TryGetValue("Initial Catalog", v), v, "")
                b.Username = If(p.TryGetValue("User ID", v), v, "")
                b.Password = If(p.TryGetValue("Password", v), v, "")
            Else
                b.Host = If(Environment.GetEnvironmentVariable("PGHOST"), "localhost")
                b.Database = Path.GetFileNameWithoutExtension(source.Replace("\", "/"))
            End If
            pg = New NpgsqlConnection(b.ConnectionString)
            pg.Open()
        End Sub

        ' Reads every sheet of the workbook into a table named after the sheet, cells as they are,
        ' empty cells as DBNull.
        Private Shared Function readworkbook(ByVal file As String) As DataSet
            Dim ds As New DataSet
            Using s As Stream = IO.File.Open(file.Replace("\", "/"), FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                Using r As ExcelDataReader.IExcelDataReader = ExcelDataReader.ExcelReaderFactory.CreateReader(s)
                    Do
                        Dim t As New DataTable(r.Name)
                        While r.Read()
                            While t.Columns.Count < r.FieldCount
                                ' Every column is typed Object, whereas Jet guesses a type for
                                ' each column from its first rows.
                                t.Columns.Add("", GetType(Object))
                            End While
                            Dim row As DataRow = t.NewRow()
                            For i As Integer = 0 To r.FieldCount - 1
                                row(i) = If(r.GetValue(i), DBNull.Value)
                            Next
                            t.Rows.Add(row)
                        End While
                        ds.Tables.Add(t)
                    Loop While r.NextResult()
                End Using
            End Using
            Return ds
        End Function

        ' "tables" lists the sheets as Jet does: TABLE_NAME, the third column, is "Name$".
        Public Function GetSchema(ByVal collectionName As String) As DataTable
            ' collectionName is ignored: any name gives this Tables layout, and a database
            ' connection lists no tables, while OleDbConnection.GetSchema returns the collection
            ' asked for.
            Dim t As New DataTable("Tables")
            For Each c As String In {"TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "TABLE_TYPE"}
                t.Columns.Add(c)
            Next
            If sheets IsNot Nothing Then
                For Each s As DataTable In sheets.Tables
                    t.Rows.Add(Nothing, Nothing, s.TableName & "$", "TABLE")
                Next
            End If
            Return t
        End Function

        ' SELECT * FROM [Name$]: the sheet's cells, the first row as column names with HDR=yes,
        ' else columns F1, F2, ….
        Friend Function sheet(ByVal sql As String) As DataTable
            Dim name As String = Regex.Match(sql, "\[([^\]]*)\]").Groups(1).Value.TrimEnd("$"c)
            Dim src As DataTable = sheets.Tables(name)
            If src Is Nothing Then Throw New InvalidOperationException("'" & name & "$' is not a sheet of this workbook.")
            Dim t As New DataTable(name)
            Dim first As Integer = If(hdr AndAlso src.Rows.Count > 0, 1, 0)
            For i As Integer = 0 To src.Columns.Count - 1
                Dim c As String = "F" & (i + 1)
                If first = 1 AndAlso Not IsDBNull(src.Rows(0)(i)) Then c = src.Rows(0)(i).ToString()
                If t.Columns.Contains(c) Then c = "F" & (i + 1)
                t.Columns.Add(c, GetType(Object))
            Next
            For r As Integer = first To src.Rows.Count - 1
                t.Rows.Add(src.Rows(r).ItemArray)
            Next
            Return t
        End Function

        Public Sub Close()
            If pg IsNot Nothing Then pg.Close()
            pg = Nothing
            sheets = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbParameter
        Public Property ParameterName As String
        Public Property Value As Object
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly list As New List(Of OleDbParameter)

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter With {.ParameterName = parameterName, .Value = value}
            list.Add(p)
            Return p
        End Function

        Public Sub Clear()
            list.Clear()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        ' The statement PostgreSQL runs: each "?" outside quotes becomes the next parameter and
        ' Jet's bare "now" becomes now(). Parameters go untyped, as text, so the server converts
        ' them to the column's type as SQL Server and Jet do.
        Friend Function pgcommand() As NpgsqlCommand
            Dim sb As New StringBuilder
            Dim n As Integer = 0
            For Each m As Match In Regex.Matches(CommandText, "'[^']*'|\?|\bnow\b(?!\s*\()|[^'?n]+|.", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
                If m.Value = "?" Then
                    n += 1
                    sb.Append("@p" & n)
                ElseIf String.Equals(m.Value, "now", StringComparison.OrdinalIgnoreCase) Then
                    sb.Append("now()")
                Else
                    sb.Append(m.Value)
                End If
            Next
            Dim c As New NpgsqlCommand(sb.ToString(), Connection.pg)
            For i As Integer = 0 To Parameters.list.Count - 1
                c.Parameters.Add(New NpgsqlParameter("p" & (i + 1), NpgsqlDbType.Unknown) With {.Value = text(Parameters.list(i).Value)})
            Next
            Return c
        End Function

        Private Shared Function text(ByVal v As Object) As Object
            If v Is Nothing OrElse IsDBNull(v) Then Return DBNull.Value
            If TypeOf v Is Date Then Return CDate(v).ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture)
            If TypeOf v Is Boolean Then Return If(CBool(v), "1", "0")
            Return Convert.ToString(v, CultureInfo.InvariantCulture)
        End Function

        ' The rows are taken at once, so the connection is free for the next command while the
        ' reader is still open.
        Friend Function fill(ByVal t As DataTable) As Integer
            Using c As NpgsqlCommand = pgcommand()
                Return New NpgsqlDataAdapter(c).Fill(t)
            End Using
        End Function

        ''' <summary>
        ''' ExecuteReader and ExecuteNonQuery always go through the PostgreSQL connection; only the
        ''' adapter's Fill reads sheets, whereas OleDb commands can query a workbook too.
        ''' </summary>
        Public Function ExecuteReader() As OleDbDataReader
            Dim t As New DataTable
            fill(t)
            Return New OleDbDataReader(t)
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using c As NpgsqlCommand = pgcommand()
                Return c.ExecuteNonQuery()
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataReader
        Private ReadOnly table As DataTable
        Private row As Integer = -1

        Friend Sub New(ByVal t As DataTable)
            table = t
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return table.Rows.Count > 0
            End Get
        End Property

        Public Function Read() As Boolean
            row += 1
            Return row < table.Rows.Count
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return table.Rows(row)(name)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return table.Rows(row)(ordinal)
            End Get
        End Property

        ''' <summary>
        ''' Does nothing, and Read keeps working afterwards, unlike OleDbDataReader, whose Close
        ''' ends reading.
        ''' </summary>
        Public Sub Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Public Property SelectCommand As OleDbCommand

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Dim t As DataTable = dataSet.Tables(srcTable)
            If t Is Nothing Then t = dataSet.Tables.Add(srcTable)
            If SelectCommand.Connection.sheets IsNot Nothing Then
                Dim s As DataTable = SelectCommand.Connection.sheet(SelectCommand.CommandText)
                t.Merge(s, False, MissingSchemaAction.Add)
                Return s.Rows.Count
            End If
            Return SelectCommand.fill(t)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace

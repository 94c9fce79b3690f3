' Stand-in for the Access (Jet) engine behind System.Data.OleDb, which can't be had here: the
' OleDb members that the program calls, handing the work on to SQLite (Mono.Data.Sqlite). The
' data file named in an Access connection string is an SQLite database, made from Schema.sql
' beside the program when it doesn't exist yet. The Jet SQL that the screens send is turned into
' SQLite's; text inside quotes is never changed. Parameters are positional, their names ignored.
' A connection whose Extended Properties name Excel or text reads a workbook's sheet (through
' ExcelDataReader) or a CSV file instead, the first row giving the column names.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Private ReadOnly m_Properties As New Common.DbConnectionStringBuilder
        Private m_Sqlite As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            m_Properties.ConnectionString = connectionString
        End Sub

        Public ReadOnly Property State() As ConnectionState
            Get
                If m_Sqlite Is Nothing AndAlso Not m_FileOpen Then Return ConnectionState.Closed
                Return ConnectionState.Open
            End Get
        End Property

        Friend ReadOnly Property DataSource() As String
            Get
                Return Convert.ToString(m_Properties("Data Source"))
            End Get
        End Property

        ' "Excel" or "Text" for a connection on a workbook or a CSV file's folder, else Nothing.
        Friend ReadOnly Property FileKind() As String
            Get
                Dim props As String = ""
                If m_Properties.ContainsKey("Extended Properties") Then props = m_Properties("Extended Properties").ToString.ToLower
                If props.StartsWith("excel") Then Return "Excel"
                If props.StartsWith("text") Then Return "Text"
                Return Nothing
            End Get
        End Property

        Private m_FileOpen As Boolean

        Public Sub Open()
            If FileKind IsNot Nothing Then
                If Not IO.File.Exists(DataSource) AndAlso Not IO.Directory.Exists(DataSource) Then
                    Throw New IO.FileNotFoundException("Could not find file '" & DataSource & "'.")
                End If
                m_FileOpen = True
                Return
            End If
            If m_Sqlite IsNot Nothing Then Return
            Dim isNew As Boolean = Not IO.File.Exists(DataSource)
            Dim sqlite As New SqliteConnection("Data Source=" & DataSource & ";Version=3")
            sqlite.Open()
            If isNew Then
                ' The real Jet provider throws when the .mdb file does not exist. This stub
                ' instead creates an SQLite database there and runs Schema.sql on it.
                Using cmd As New SqliteCommand(IO.File.ReadAllText(IO.Path.Combine(Application.StartupPath, "Schema.sql")), sqlite)
                    cmd.ExecuteNonQuery()
                End Using
            End If
            m_Sqlite = sqlite
        End Sub

        Friend ReadOnly Property Sqlite() As SqliteConnection
            Get
                Return m_Sqlite
            End Get
        End Property

        Public Sub Close()
            If m_Sqlite IsNot Nothing Then m_Sqlite.Dispose()
            m_Sqlite = Nothing
            m_FileOpen = False
        End Sub

        ' The rows of the sheet (Excel, "$" at the end of its name) or of the CSV file (Text) named
        ' in the brackets of the query; the first row names the columns, empty cells are DBNull.
        Friend Function ReadFile(ByVal sql As String) As DataTable
            Dim name As String = Regex.Match(sql, "\[([^\]]*)\]").Groups(1).Value
            Dim rows As New List(Of Object())
            If FileKind = "Excel" Then
                Using stream As IO.Stream = IO.File.OpenRead(DataSource), reader As ExcelDataReader.IExcelDataReader = ExcelDataReader.ExcelReaderFactory.CreateReader(stream)
                    Do Until String.Equals(reader.Name, name.TrimEnd("$"c), StringComparison.OrdinalIgnoreCase)
                        If Not reader.NextResult() Then Throw New InvalidOperationException("The engine could not find the object '" & name & "'.")
                    Loop
                    While reader.Read()
                        Dim values(reader.FieldCount - 1) As Object
                        For i As Integer = 0 To reader.FieldCount - 1
                            values(i) = reader.GetValue(i)
                        Next
                        rows.Add(values)
                    End While
                End Using
            Else
                Using parser As New FileIO.TextFieldParser(IO.Path.Combine(DataSource, name))
                    parser.SetDelimiters(",")
                    While Not parser.EndOfData
                        rows.Add(parser.ReadFields())
                    End While
                End Using
            End If
            Dim table As New DataTable
            If rows.Count = 0 Then Return table
            For i As Integer = 0 To rows(0).Length - 1
                Dim header As String = Convert.ToString(rows(0)(i))
                ' Every column here is typed Object and holds the raw cell value. The real Jet
                ' Excel and text drivers give each column a type guessed from its data.
                table.Columns.Add(If(header = "", "F" & (i + 1), header), GetType(Object))
            Next
            For Each values As Object() In rows.Skip(1)
                Dim row As DataRow = table.NewRow()
                For i As Integer = 0 To Math.Min(values.Length, table.Columns.Count) - 1
                    If values(i) IsNot Nothing AndAlso Convert.ToString(values(i)) <> "" Then row(i) = values(i)
                Next
                table.Rows.Add(row)
            Next
            Return table
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

    End Class

    Public Class OleDbParameterCollection

        Friend ReadOnly Values As New List(Of Object)

        ''' <summary>
        ''' The real AddWithValue returns the new OleDbParameter, not the value. This stub keeps
        ''' only the value and ignores the name, so parameters bind strictly in the order they are
        ''' added.
        ''' </summary>
        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As Object
            Values.Add(value)
            Return value
        End Function

    End Class

    Public Class OleDbCommand

        Private ReadOnly m_Sql As String
        Private ReadOnly m_Connection As OleDbConnection
        Public ReadOnly Parameters As New OleDbParameterCollection

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            m_Sql = cmdText
            m_Connection = connection
        End Sub

        Friend ReadOnly Property CommandText() As String
            Get
                Return m_Sql
            End Get
        End Property

        Friend ReadOnly Property Connection() As OleDbConnection
            Get
                Return m_Connection
            End Get
        End Property

        ' An SQLite command for this one; the connection must be open.
        Friend Function ToSqlite() As SqliteCommand
            Dim cmd As New SqliteCommand(JetToSqlite(m_Sql), m_Connection.Sqlite)
            For Each value As Object In Parameters.Values
                cmd.Parameters.Add(New SqliteParameter With {.Value = value})
            Next
            Return cmd
        End Function

        Public Function ExecuteNonQuery() As Integer
            If m_Connection.State <> ConnectionState.Open Then
                Throw New InvalidOperationException("ExecuteNonQuery requires an open connection.")
            End If
            Using cmd As SqliteCommand = ToSqlite()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Private Shared ReadOnly JetSyntax As New Regex(
            "'(?:[^']|'')*'" &
            "|""[^""]*""" &
            "|\bformat\(\s*(?<col>[\w.]+)\s*,\s*'dd/MM/yyyy HH:MM:SS AMPM'\s*\)" &
            "|#(?<date>[^#']*)#" &
            "|\b(?<true>yes|true)\b" &
            "|\b(?<false>no|false)\b" &
            "|^\s*select\s+top\s+(?<top>\d+)\s",
            RegexOptions.IgnoreCase)

        ' Turns the program's Jet SQL into SQLite's.
        Friend Shared Function JetToSqlite(ByVal sql As String) As String
            Dim limit As String = ""
            Dim result As String = JetSyntax.Replace(sql,
                Function(m As Match) As String
                    If m.Groups("col").Success Then
                        Dim col As String = m.Groups("col").Value
                        Dim hour As String = "CAST(strftime('%H', " & col & ") AS INTEGER)"
                        Return "(strftime('%d/%m/%Y ', " & col & ") || printf('%02d', (" & hour & " + 11) % 12 + 1)" &
                               " || strftime(':%M:%S ', " & col & ") || CASE WHEN " & hour & " < 12 THEN 'AM' ELSE 'PM' END)"
                    ElseIf m.Groups("date").Success Then
                        ' Jet reads a date literal month first, whatever the machine's date format.
                        Return "'" & Date.Parse(m.Groups("date").Value, Globalization.CultureInfo.InvariantCulture).ToString("yyyy-MM-dd HH:mm:ss") & "'"
                    ElseIf m.Groups("true").Success Then
                        Return "1"
                    ElseIf m.Groups("false").Success Then
                        Return "0"
                    ElseIf m.Groups("top").Success Then
                        limit = " LIMIT " & m.Groups("top").Value
                        Return m.Value.Substring(0, m.Value.ToLower.IndexOf("top"))
                    End If
                    Return m.Value
                End Function)
            Return result & limit
        End Function

    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Public SelectCommand As OleDbCommand
        Public ReadOnly TableMappings As New Common.DataTableMappingCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        ' Opens the connection when it is closed and closes it again, as a data adapter does.
        Public Function Fill(ByVal dataSet As DataSet) As Integer
            Dim connection As OleDbConnection = SelectCommand.Connection
            If connection.FileKind IsNot Nothing Then
                Dim table As DataTable = connection.ReadFile(SelectCommand.CommandText)
                table.TableName = "Table"
                If TableMappings.Contains("Table") Then table.TableName = TableMappings("Table").DataSetTable
                dataSet.Tables.Add(table)
                Return table.Rows.Count
            End If
            Dim wasClosed As Boolean = connection.State = ConnectionState.Closed
            If wasClosed Then connection.Open()
            Try
                Using cmd As SqliteCommand = SelectCommand.ToSqlite(), adapter As New SqliteDataAdapter(cmd)
                    For Each mapping As Common.DataTableMapping In TableMappings
                        adapter.TableMappings.Add(mapping.SourceTable, mapping.DataSetTable)
                    Next
                    Return adapter.Fill(dataSet)
                End Using
            Finally
                If wasClosed Then connection.Close()
            End Try
        End Function

        ''' <summary>
        ''' This stub's Dispose does nothing and leaves SelectCommand and its connection untouched.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

    End Class

End Namespace

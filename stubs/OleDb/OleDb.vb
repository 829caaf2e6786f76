' Stand-in for the Jet OLE DB provider (System.Data.OleDb), which Mono does not implement. It hands
' each call on to SQLite through Mono.Data.Sqlite and has only the members connect.vb uses. What it
' keeps of Jet: the file named by "Data Source" must exist, CDate(text) and Len(text) are SQL
' functions, and text written into a date column is stored as a date. Every date is stored as the
' text 'yyyy-MM-dd HH:mm:ss', so dates compare and sort as text.
Imports System.Collections.Generic
Imports System.Data.Common
Imports System.Globalization
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb
    Public Class OleDbConnection
        Friend ReadOnly Sqlite As SqliteConnection

        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(CDateFunction))
            SqliteFunction.RegisterFunction(GetType(LenFunction))
        End Sub

        ' Only the Data Source value is used, e.g. "Provider=...;Data Source='/app/DB_CRM.mdb'".
        Public Sub New(ByVal connectionString As String)
            Dim jet As New DbConnectionStringBuilder()
            jet.ConnectionString = connectionString
            Dim target As New SqliteConnectionStringBuilder()
            target.DataSource = CStr(jet("Data Source"))
            ' Like Jet, a missing file is an error; SQLite would create an empty database.
            target.FailIfMissing = True
            Sqlite = New SqliteConnection(target.ConnectionString)
        End Sub

        Public Sub Open()
            Sqlite.Open()
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub
    End Class

    Public Class OleDbCommand
        ' Matches a date in the stored form.
        Private Const StoredDate As String = "[0-9][0-9][0-9][0-9]-[0-9][0-9]-[0-9][0-9] [0-9][0-9]:[0-9][0-9]:[0-9][0-9]"
        Private Const FindDateColumns As String = "SELECT m.name, p.name FROM sqlite_master AS m, " &
            "pragma_table_info(m.name) AS p WHERE m.type = 'table' AND upper(p.type) = 'DATETIME'"

        Private ReadOnly connection As OleDbConnection
        Private ReadOnly command As SqliteCommand

        Public Sub New(ByVal commandText As String, ByVal connection As OleDbConnection)
            Me.connection = connection
            command = New SqliteCommand(commandText, connection.Sqlite)
        End Sub

        ' Runs the statement, then converts every date column value not in the stored form with
        ' CDate, as Jet converted text written into a date column. Both run in one transaction, so
        ' a text that is not a date undoes the whole statement.
        Public Function ExecuteNonQuery() As Integer
            Using transaction As SqliteTransaction = connection.Sqlite.BeginTransaction()
                command.Transaction = transaction
                Dim count As Integer = command.ExecuteNonQuery()
                StoreDates(transaction)
                transaction.Commit()
                Return count
            End Using
        End Function

        Public Function ExecuteScalar() As Object
            Return command.ExecuteScalar()
        End Function

        Private Sub StoreDates(ByVal transaction As SqliteTransaction)
            Dim updates As New List(Of String)
            Using find As New SqliteCommand(FindDateColumns, connection.Sqlite, transaction)
                Using reader As SqliteDataReader = find.ExecuteReader()
                    While reader.Read()
                        updates.Add(String.Format("UPDATE ""{0}"" SET ""{1}"" = CDate(""{1}"") WHERE ""{1}"" NOT GLOB '{2}'",
                                                  reader.GetString(0), reader.GetString(1), StoredDate))
                    End While
                End Using
            End Using
            For Each update As String In updates
                Using convert As New SqliteCommand(update, connection.Sqlite, transaction)
                    convert.ExecuteNonQuery()
                End Using
            Next
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly adapter As SqliteDataAdapter

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            adapter = New SqliteDataAdapter(selectCommandText, selectConnection.Sqlite)
        End Sub

        ' SQLite names a column read through a bracketed join "Name:1" where the join repeats the
        ' name (CONTRACT and CUSTOMER both have Cust_ID); Jet kept "Name".
        Public Function Fill(ByVal dataSet As DataSet) As Integer
            Dim count As Integer = adapter.Fill(dataSet)
            For Each table As DataTable In dataSet.Tables
                For Each column As DataColumn In table.Columns
                    Dim name As String = Text.RegularExpressions.Regex.Replace(column.ColumnName, ":[0-9]+$", "")
                    If Not table.Columns.Contains(name) Then column.ColumnName = name
                Next
            Next
            Return count
        End Function
    End Class

    ' The program declares one but never makes one, so it has no members.
    Public Class OleDbDataReader
        Private Sub New()
        End Sub
    End Class

    ' The SQL function CDate(text): reads the text as a date in the current culture (ISO also
    ' works) and returns it in the stored form. Null gives null.
    <SqliteFunction(Name:="CDate", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class CDateFunction
        Inherits SqliteFunction

        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If TypeOf args(0) Is DBNull Then Return DBNull.Value
            Try
                Return DateTime.Parse(CStr(args(0)), CultureInfo.CurrentCulture).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
            Catch ex As Exception
                ' Mono.Data.Sqlite turns a returned exception into an SQL error, which fails the
                ' statement as Jet did; a thrown one would cross SQLite's native code.
                Return ex
            End Try
        End Function
    End Class

    ' The SQL function Len(text): the number of characters in the text. Null gives null.
    <SqliteFunction(Name:="Len", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class LenFunction
        Inherits SqliteFunction

        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If TypeOf args(0) Is DBNull Then Return DBNull.Value
            Return CStr(args(0)).Length
        End Function
    End Class
End Namespace

' Runs OLE DB commands against a connection string that the constructor reads from dsn.txt beside
' the executable. Callers set Query or nonQuery and then call CRM_Find, CRM_Scalar or CRM_Save.
' Each of these opens a new connection, runs the stored text and closes it. Failures show a
' message box and the call returns Nothing instead of throwing.
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.IO


Public Class connect
    Dim strCmd As String, strQry As String, ds As DataSet
    Private cmd As OleDbCommand, ad As OleDbDataAdapter
    Private dr As OleDbDataReader, con As OleDbConnection
    ''' <summary>
    ''' Reset on each open attempt, so it reflects only the most recent call.
    ''' </summary>
    Dim conFailed As Boolean = False
    Public constr As String
    ''' <summary>
    ''' Runs the nonQuery text, not Query, so set nonQuery before calling.
    ''' </summary>
    Function CRM_Save()
        Dim Ex As Exception
        Me.con = New OleDbConnection(Me.constr)

        Try
            Me.con.Open()
            conFailed = False
        Catch
            MessageBox.Show("Connection Failed...")
            conFailed = True
        End Try
        If conFailed = False Then
            Try
                Me.cmd = New OleDbCommand(Me.strCmd, con)
                Me.cmd.ExecuteNonQuery()
            Catch Ex
                MessageBox.Show(Ex.ToString())
            Finally
                Me.con.Close()
            End Try
        End If
    End Function
    Function CRM_Find() As DataSet
        Dim Ex As Exception
        Me.con = New OleDbConnection(Me.constr)
        Try
            Me.con.Open()
            conFailed = False
        Catch
            MessageBox.Show("Connection Failed...")
            conFailed = True
        End Try

        If conFailed = False Then
            Me.ds = New DataSet()
            Me.ad = New OleDbDataAdapter(Me.strQry, con)
            Try
                Me.ad.Fill(ds)
                Me.con.Close()
                ' The Finally block closes the connection again after this return, and
                ' OleDbConnection allows Close on an already closed connection.
                Return ds
            Catch Ex
                MessageBox.Show(Ex.ToString())
            Finally
                Me.con.Close()
            End Try
        End If

    End Function
    ''' <summary>
    ''' Returns the DataSet from the last CRM_Find whose connection opened. A later failed open
    ''' leaves the previous result in place.
    ''' </summary>
    Public ReadOnly Property CRM_DATASET()
        Get
            Return Me.ds
        End Get
    End Property
    Function CRM_Scalar() As String
        Dim Ex As Exception
        Me.con = New OleDbConnection(Me.constr)
        Try
            Me.con.Open()
            conFailed = False
        Catch Ex
            MessageBox.Show("Connection Failed...")
            conFailed = True
        End Try
        If conFailed = False Then
            Try
                Me.cmd = New OleDbCommand(Me.strQry, con)
                Dim scaleData As Object = cmd.ExecuteScalar
                ' A DBNull result becomes Nothing. ExecuteScalar also gives Nothing when the query
                ' returns no rows.
                If IsDBNull(scaleData) Then Return Nothing
                Return scaleData
            Catch Ex
                MessageBox.Show(Ex.ToString())
            Finally
                Me.con.Close()
            End Try
        End If
     
    End Function
    Public Property Query()
        Get
            Return Me.strQry
        End Get
        Set(ByVal Value)
            Me.strQry = Value
        End Set
    End Property
    Public Property nonQuery()
        Get
            Return Me.strCmd
        End Get
        Set(ByVal Value)
            Me.strCmd = Value
        End Set
    End Property

    Dim dsnpath As String
    Sub New() 'class constructor
        Dim file As FileStream
        Dim strm As StreamReader
        Dim path As String = Application.ExecutablePath
        Dim strArr As String() = Split(path, IO.Path.DirectorySeparatorChar)
        Dim n As Integer
        path = Nothing
        ' n starts at 0 and stops before the last part, so the file name is dropped.
        ' "C:\App\Rent.exe" gives "C:\App\" on Windows, "/app/Rent.exe" gives "/app/" on Linux.
        For n = n To strArr.GetUpperBound(0) - 1
            path += strArr(n) + IO.Path.DirectorySeparatorChar
        Next
        dsnpath = path
        path += "dsn.txt"
        ' dsn.txt must exist in the executable's folder and have a non-empty first line, or the
        ' constructor throws.
        file = New FileStream(path, FileMode.Open, FileAccess.Read)
        strm = New StreamReader(file)
        constr = strm.ReadLine
        strm.Close()
        ' Example: for a line ending Data Source= "db.mdb" run from C:\App\, the text after the
        ' last "=" is trimmed to "db.mdb" and the folder is inserted after its first character,
        ' giving "C:\App\db.mdb". With no "=", index is -1 and the folder is inserted into the
        ' whole trimmed line.
        Dim index As Integer = constr.LastIndexOf("=")
        Dim str As String
        str = constr.Substring(index + 1)
        str = Trim(str)
        str = str.Insert(1, dsnpath)
        constr = constr.Substring(0, index + 1)
        constr += str
    End Sub
End Class

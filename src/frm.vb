Imports System.Data.SqlClient

Public Class frm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private objcon As connect
    ''' <summary>
    ''' Only set in frm_Load, so it is Nothing until the form has loaded.
    ''' </summary>
    Private ds As DataSet

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim TextBox1 As New TextBox

        objcon = New connect
        ' Loads every DTL_EXPENSE row; the search text and type choices do not filter this query.
        objcon.Query = "SELECT * from DTL_EXPENSE"
        ds = objcon.CRM_Find()
    End Sub

End Class

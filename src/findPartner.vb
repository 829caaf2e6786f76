''' <summary>
''' Shows the active partners of one fixed business in a grid, listing all of them on load and, on
''' Find, filtering by name prefix or exact ID depending on the name radio button. binddata builds
''' the SQL, fetches through connect and binds the first table.
''' </summary>
Public Class findPartner
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private objCon As connect
    Private dsFind As DataSet
    Private strBusinessID As String = "CRM001"
    Private Sub findPartner_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        binddata("ALL")
    End Sub

    Public Function binddata(ByVal strSearch As String)
        objCon = New connect
        ' Typing ALL in any case, or *, lists every partner.
        If UCase(strSearch) = "ALL" Or strSearch = "*" Then
            objCon.Query = "Select prtnr_ID ,prtnr_name,prtnr_commisn from MST_PARTNER where Business_ID = '" & strBusinessID & "' and Del_Flag ='N'"
        Else
            If rbtnName.Checked = True Then
                ' Doubled quotes keep names like O'Neil inside the literal, and % makes a prefix
                ' match.
                objCon.Query = "Select prtnr_ID,prtnr_name,prtnr_commisn from MST_PARTNER where prtnr_Name like '" & txtSearch.Text.Replace("'", "''") & "%'" & "and Business_ID = '" & strBusinessID & "' and Del_Flag ='N'"
            Else
                objCon.Query = "Select prtnr_ID,prtnr_name,prtnr_commisn from MST_PARTNER where prtnr_ID = " & "'" & txtSearch.Text.Replace("'", "''") & "'" & " and Business_ID = '" & strBusinessID & "' and Del_Flag ='N'"
            End If
        End If
        dsFind = New DataSet
        ' Replaces the empty DataSet made just above.
        dsFind = objCon.CRM_Find()
        dgPartner.DataSource = dsFind.Tables(0)
    End Function

    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        ' Whitespace-only text skips the search, leaving the grid unchanged.
        If Trim(txtSearch.Text) <> "" Then
            Call binddata(txtSearch.Text)
        End If
    End Sub

End Class

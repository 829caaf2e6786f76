' Searches customers and shows the matches in the dgCustomer grid, and relabels the form's
' controls from a resource file when it loads. The Find button passes the search text to binddata,
' which builds one SQL query on a connect object, fetches a DataSet through CRM_Find and binds its
' first table to the grid.
Option Strict Off
Option Explicit On
Partial Public Class FindCustomer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private objCon As connect
    Private dsFind As DataSet
    Private strBusinessId As String = "CRM001"

    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        ' Empty or whitespace-only input runs no search, so the grid keeps its previous rows.
        If Trim(txtSearch.Text) <> "" Then
            binddata(txtSearch.Text)
        End If
    End Sub

    Private Sub FindCustomer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadResource()
    End Sub
    Public Function binddata(ByVal strSearch As String)
        Dim dt As DateTime


        Try
            objCon = New connect
            dt = DateTime.Today.ToString()
            ' The keyword NewCustomer lists customers whose pre-booking has not been deleted and
            ' starts today or later, comparing against today's date embedded as text.
            If strSearch = "NewCustomer" Then
                objCon.Query = "select c.cust_Id, Cust_Name, Cust_Phone,Cust_PassportNo,Cust_DrLicenseNo from  Customer c ,PRE_BOOKING b " & _
                                "where  c.Del_flag ='N' and b.Del_Flag ='N' and  b.PreBook_ID = c.PreBook_ID " & _
                                "and b.PreBook_Start >= CDate('" & dt & "') "
            ElseIf UCase(strSearch) = "ALL" Or strSearch = "*" Then
                ' ALL in any letter case, or a single asterisk, lists every customer not flagged
                ' as deleted.
                objCon.Query = "select c.cust_Id, Cust_Name, Cust_Phone,Cust_PassportNo,Cust_DrLicenseNo from  Customer c where  c.Del_Flag='N' "
            Else
                ' The name option does a prefix match, so "Sm" finds "Smith"; otherwise Cust_ID
                ' must match exactly. Both read the search box and double single quotes so the
                ' text stays inside the SQL literal.
                If rbtnName.Checked = True Then
                    objCon.Query = "select c.cust_Id, Cust_Name, Cust_Phone,Cust_PassportNo,Cust_DrLicenseNo from  Customer c where  c.Del_Flag='N' " & _
                      " and c.Cust_Name like '" & Replace(txtSearch.Text, "'", "''") & "%' "
                Else
                    objCon.Query = "select c.cust_Id, Cust_Name, Cust_Phone,Cust_PassportNo,Cust_DrLicenseNo from  Customer c where  c.Del_Flag='N'" & _
                      "and Cust_ID = '" & Replace(txtSearch.Text, "'", "''") & "' "
                End If
            End If
            dsFind = New DataSet
            dsFind = objCon.CRM_Find()
            UnSelectRows(dgCustomer)
            ' Only the first table of the result is shown.
            dgCustomer.DataSource = dsFind.Tables(0)
        Catch ex As Exception
            ' Any failure while querying or binding closes the form rather than showing an error.
            Me.Close()
        End Try
    End Function
    Public Function LoadResource()
        Dim intLanguage As Integer
        intLanguage = TextToResource.Read("Strings")
        Dim rd As System.Resources.ResourceReader
        Dim dicEnumerator As System.Collections.IDictionaryEnumerator
        Dim dictEntry As System.Collections.DictionaryEntry
        Dim strKey As String

        ' When the file is absent, the designer's captions stay in place.
        If System.IO.File.Exists("Strings.resources") = True Then
            rd = New System.Resources.ResourceReader("Strings.resources")
            dicEnumerator = rd.GetEnumerator()

            Dim i As IDictionaryEnumerator = rd.GetEnumerator()
            While i.MoveNext
                dictEntry = CType(i.Current, DictionaryEntry)
                ' Keys are upper-cased so matching ignores case; keys not listed below are
                ' skipped.
                strKey = dictEntry.Key.ToString.ToUpper
                Select Case strKey
                    Case "FINDCUSTOMER"
                        Me.Text = dictEntry.Value.ToString
                    Case "BTNCANCEL"
                        btnCancel.Text = dictEntry.Value.ToString

                    Case "BTNSELECT"
                        btnSelect.Text = dictEntry.Value.ToString
                    Case "BTNFIND"
                        btnFind.Text = dictEntry.Value.ToString
                    Case "LBLSEARCH"
                        lblSearch.Text = dictEntry.Value.ToString

                    Case "GBOXOPTIONS"
                        gboxOptions.Text = dictEntry.Value.ToString
                    Case "RBTNNAME"
                        rbtnName.Text = dictEntry.Value.ToString
                    Case "RBTNCODE"
                        rbtnCode.Text = dictEntry.Value.ToString

                End Select
            End While
            ' Closing the reader releases the resource file.
            rd.Close()
        End If
    End Function

End Class

' Searches non-deleted car records by car type or number plate and shows the matches in a grid. On
' load, the form replaces its captions with entries from a Strings resource file. Each change to
' the search text rebuilds the query, runs it through the connect object and rebinds the grid. Any
' error during a search closes the form.
Imports System.Data.SqlClient
Public Class frmFindCarNumber

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private strBusinessID As String = "CRM001"
    Private objCon As connect
    Private ds As DataSet

    Private Sub findVehicle_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadResource()
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click

    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        bindData()
    End Sub
    Function bindData()
        Try
            objCon = New connect
            ' The text is trimmed and upper-cased before comparing with "ALL", so " all " lists
            ' every car, but "*" must match exactly.
            If UCase(Trim(txtSearch.Text)) = "ALL" Or txtSearch.Text = "*" Then
                objCon.Query = "Select Car_Type,Car_Num_Plate from MST_CAR Where Del_Flag = 'N' "
            Else
                ' Single quotes are doubled to keep the text inside the SQL literal, so O'Neil
                ' becomes O''Neil and matches as a substring of either column.
                objCon.Query = "Select Car_Type,Car_Num_Plate from MST_CAR where  " & _
                                                    "(Car_Type like '%" & txtSearch.Text.Replace("'", "''") & _
                                        "%' or  Car_Num_Plate like '%" & txtSearch.Text.Replace("'", "''") & _
                                                    "%') and Del_Flag = 'N'"
            End If
            ds = New DataSet
            ds = objCon.CRM_Find()
            UnSelectRows(dgCar)
            ' The grid shows only the first table of the returned set.
            dgCar.DataSource = ds.Tables(0)
        Catch
            ' Any exception while building, running or binding the query closes the form without a
            ' message.
            Me.Close()
        End Try
    End Function
    Function LoadResource() As Object
        Dim iReturn As Integer = TextToResource.Read("Strings")
        Dim resMan As System.Resources.ResourceReader
        ' Captions change only when Strings.resources exists in the current directory; otherwise
        ' the designer text stays.
        If IO.File.Exists("Strings.resources") Then
            resMan = New System.Resources.ResourceReader("Strings.resources")
            Dim dicEnum As System.Collections.IDictionaryEnumerator
            dicEnum = resMan.GetEnumerator

            Do While dicEnum.MoveNext
                Dim de As System.Collections.DictionaryEntry = dicEnum.Current
                ' Keys are upper-cased so they match case-insensitively, and keys not listed below
                ' are ignored.
                Dim sKey As String = de.Key.ToString().ToUpper

                Select Case sKey
                    Case "FRMFINDCARNUMBER"
                        Me.Text = de.Value.ToString
                    Case "BTNCANCEL"
                        btnCancel.Text = de.Value.ToString
                    Case "BTNSELECT"
                        btnSelect.Text = de.Value.ToString
                    Case "LBLSEARCH"
                        lblSearch.Text = de.Value.ToString
                End Select

            Loop
            'once the text is showing on the screen, close the reader.
            resMan.Close()
        End If
    End Function

End Class

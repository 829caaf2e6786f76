Imports System.Resources
Imports System.IO

Partial Public Class findVehicle
    ''' <summary>
    ''' Every query is limited to this business and to rows whose Del_Flag is 'N'.
    ''' </summary>
    Dim strBusinessID As String = "CRM001"
    Dim objCon As connect
    Dim ds As DataSet

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub findVehicle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadResource()
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        ' This queries again on every keystroke, and trims first, so " all " counts as ALL.
        Call bindData(Trim(txtSearch.Text))
    End Sub
    Public Function bindData(ByVal strSearch As String)
        objCon = New connect
        ' "ALL" in any case, or "*", lists every active type with no name filter.
        If UCase(strSearch) = "ALL" Or strSearch = "*" Then
            objCon.Query = "Select distinct Car_Type from MST_CAR Where Business_Id = '" & strBusinessID & "' and Del_Flag = 'N'"
        Else
            ' Apostrophes are doubled so typed text stays inside the SQL literal, and the trailing
            ' % makes this a starts-with match, e.g. "Se" finds "Sedan". Empty text matches every
            ' type.
            objCon.Query = "Select distinct Car_Type from MST_CAR where  Car_Type like '" & Replace(strSearch, "'", "''") & "%'and Business_Id = '" & strBusinessID & "' and Del_Flag = 'N' "
        End If
        ds = New DataSet
        ds = objCon.CRM_Find()
        dgCar.DataSource = ds.Tables(0)
    End Function
    Public Function LoadResource()
        ' Resource reader and Dictionary entry object is use to read a resource
        ' entry by entry. DictionaryEntry.Key is the key and DictionaryEntry.Value
        ' is the actual string value.
        ' The Check variable is the value return after the reading of resource file
        Dim Check As Integer = TextToResource.Read("Strings")
        Dim reader As ResourceReader
        Dim enu As IDictionaryEnumerator
        Dim entry As DictionaryEntry
        Dim key As String ' Will hold the key
        Dim keyupper As String ' Will hold the key

        ' Read resource only if file exists
        If File.Exists("Strings.resources") Then
            reader = New ResourceReader("Strings.resources")
            enu = reader.GetEnumerator()

            ' Search contents by Key selectively like below.... (Not efficient, but possible)
            ' read all the values and assign to controls individually
            Dim myEnumerator As IDictionaryEnumerator = reader.GetEnumerator()
            While (myEnumerator.MoveNext())
                entry = CType(myEnumerator.Current, DictionaryEntry)
                key = entry.Key.ToString()
                keyupper = key.ToUpper
                ' Keys match regardless of case and unknown keys are ignored. If a key repeats,
                ' its last value wins.
                Select Case keyupper
                    Case "FINDVEHICLE"
                        Me.Text = entry.Value.ToString
                    Case "BTNCANCEL"
                        btnCancel.Text = entry.Value.ToString
                    Case "BTNSELECT"
                        btnSelect.Text = entry.Value.ToString
                    Case "LBLSEARCH"
                        lblSearch.Text = entry.Value.ToString
                End Select
            End While
            reader.Close()
        End If
    End Function

End Class

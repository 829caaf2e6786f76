Imports System.IO
Imports System.Reflection
Imports Mono.Data.Sqlite

' What the tests share: a fresh database beside the runner, reads through connect, a form's own
' handler called by name, and answers to the modal windows a job opens.
Module Helpers
    Public ReadOnly Folder As String = Path.GetDirectoryName(Application.ExecutablePath)

    ' DB_CRM.mdb made anew from DB_CRM.sql, then the given rows.
    Public Sub FreshDatabase(ByVal ParamArray statements() As String)
        Dim file As String = Path.Combine(Folder, "DB_CRM.mdb")
        IO.File.Delete(file)
        Using con As New SqliteConnection("Data Source=" & file)
            con.Open()
            Dim script As String = IO.File.ReadAllText(Path.Combine(Folder, "DB_CRM.sql")) & String.Join(";" & vbLf, statements)
            Using cmd As New SqliteCommand(script, con)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Function Rows(ByVal sql As String) As DataRowCollection
        Dim con As New connect
        con.Query = sql
        Return con.CRM_Find().Tables(0).Rows
    End Function

    Public Function Scalar(ByVal sql As String) As Object
        Return Rows(sql)(0)(0)
    End Function

    ' Calls a private event handler of the form, as its control would.
    Public Sub Handle(ByVal target As Object, ByVal handler As String, Optional ByVal e As EventArgs = Nothing)
        Dim method As MethodInfo = target.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        method.Invoke(target, New Object() {target, If(e, EventArgs.Empty)})
    End Sub

    Public Function Field(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(target)
    End Function

    ' A control's own event (Click, MouseHover...), as the mouse raises it.
    Public Sub Raise(ByVal target As Control, ByVal name As String, ByVal e As EventArgs)
        GetType(Control).GetMethod("On" & name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, New Object() {e})
    End Sub

    ' A mouse press on a grid row's header (the grey left column), which selects the row.
    Public Sub Press(ByVal grid As DataGrid, ByVal row As Integer)
        Dim cell As Drawing.Rectangle = grid.GetCellBounds(row, 0)
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, cell.Left - grid.RowHeaderWidth \ 2, cell.Top + 5, 0)
        Raise(grid, "MouseDown", e)
        Raise(grid, "MouseUp", e)
    End Sub

    ' Texts of the message boxes answered so far.
    Public ReadOnly Shown As New List(Of String)

    ' Each modal window that opens next (a MessageBox or a dialog) gets the next action, from a
    ' timer on this thread; a message box's text is kept in Shown. Stopping the returned timer
    ' drops the actions no window took.
    Public Function Answer(ByVal ParamArray actions() As Action(Of Form)) As Timer
        Dim queue As New Queue(Of Action(Of Form))(actions)
        Dim answered As Form = Nothing
        Dim timer As New Timer With {.Interval = 40}
        AddHandler timer.Tick,
            Sub()
                Dim modal As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                If modal Is Nothing OrElse modal Is answered Then Return
                answered = modal
                Dim text As FieldInfo = modal.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                If text IsNot Nothing Then Shown.Add(CStr(text.GetValue(modal)))
                Dim action As Action(Of Form) = queue.Dequeue()
                If queue.Count = 0 Then timer.Stop()
                action(modal)
            End Sub
        timer.Start()
        Return timer
    End Function

    Public ReadOnly Yes As Action(Of Form) = Sub(f) f.DialogResult = DialogResult.Yes
    Public ReadOnly No As Action(Of Form) = Sub(f) f.DialogResult = DialogResult.No
    Public ReadOnly Ok As Action(Of Form) = Sub(f) f.DialogResult = DialogResult.OK
End Module

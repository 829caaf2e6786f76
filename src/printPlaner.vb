''' <summary>
''' Prints a snapshot of the fifth tab page of the open Form1's monthTab, and lets the user set page
''' options first. On print, this form is sent behind the others and the tab page's on-screen pixels
''' are copied into a shared bitmap through GDI BitBlt. The form is then brought back and the print
''' job starts, and its page handler draws that bitmap at the page's top-left corner.
''' </summary>
Public Class printPlaner
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub printPlaner_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Starts each combo box on its first entry so none is left unselected.
        Me.ComboBox1.SelectedIndex = 0
        Me.ComboBox2.SelectedIndex = 0
        Me.ComboBox3.SelectedIndex = 0


    End Sub

    ''' <summary>
    ''' The preview box becomes tall (32 wide by 50 high) for portrait and wide (50 by 24)
    ''' otherwise, so it mirrors the chosen orientation.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnPortrate.CheckedChanged
        If rbtnPortrate.Checked Then
            PictureBox1.Height = 50
            PictureBox1.Width = 32
        Else
            PictureBox1.Height = 24
            PictureBox1.Width = 50
        End If
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' BitBlt copies what is visible on screen, so this form must not cover the tab page during
        ' the capture.
        Me.SendToBack()
        CaptureScreen()
        Me.BringToFront()
        PrintDocument1.Print()
    End Sub
    ''' <summary>
    ''' Shared between CaptureScreen, which fills it, and PrintPage, which draws it; it is replaced
    ''' on every print.
    ''' </summary>
    Dim memoryImage As Bitmap

    Private Sub CaptureScreen()

        Dim myForm As Form1 = Nothing
        ' If several Form1 windows are open, the last one found is captured.
        For Each openForm As Form In Application.OpenForms
            If TypeOf openForm Is Form1 Then myForm = DirectCast(openForm, Form1)
        Next

        Dim myGraphics As Graphics = myForm.monthTab.TabPages.Item(4).CreateGraphics()
        Dim s As Size = myForm.monthTab.TabPages.Item(4).Size
        ' Frees the previous capture before a new bitmap replaces it.
        If memoryImage IsNot Nothing Then memoryImage.Dispose()
        memoryImage = New Bitmap(s.Width, s.Height, myGraphics)
        Dim memoryGraphics As Graphics = Graphics.FromImage(memoryImage)
        Dim dc1 As IntPtr = myGraphics.GetHdc
        Dim dc2 As IntPtr = memoryGraphics.GetHdc
        ' The copied block is 30 pixels narrower and 50 shorter than the client area, so a 600x400
        ' client area yields 570x350.
        BitBlt(dc2, myForm.monthTab.TabPages.Item(4).Left, myForm.monthTab.TabPages.Item(4).Top, myForm.monthTab.TabPages.Item(4).ClientRectangle.Width - 30, myForm.monthTab.TabPages.Item(4).ClientRectangle.Height - 50, dc1, 0, 0, 13369376)
        ' Each device context is released before its Graphics object is disposed.
        myGraphics.ReleaseHdc(dc1)
        memoryGraphics.ReleaseHdc(dc2)
        memoryGraphics.Dispose()
        myGraphics.Dispose()
    End Sub

    Private Declare Function BitBlt Lib "gdi32.dll" (ByVal hdcDest As IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As Integer) As Long

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' The capture is drawn unscaled at the page origin.
        e.Graphics.DrawImage(memoryImage, 0, 0)
    End Sub
End Class

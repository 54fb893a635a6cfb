''' <summary>
''' Test window. The caller's loop fills the labels from the unit; Button2 to Button6 set
''' DialogResult.Yes to send a test command, and Button1 sets Abort to end the loop.
''' </summary>
Public Class Form3

    ' The two lamps show the comparator inputs the caller writes into Label10 and Label11.
    Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        If Label10.Text = "ON" Then e.Graphics.Clear(Color.Lime)
    End Sub

    Private Sub PictureBox2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox2.Paint
        If Label11.Text = "ON" Then e.Graphics.Clear(Color.Lime)
    End Sub

End Class

''' <summary>
''' Draws two horizontal bars whose widths follow numbers shown in text controls, and keeps two
''' NumericUpDown/TrackBar pairs in step with each other. Each paint handler parses its text on
''' every repaint, so a bar reflects its value only after its panel is repainted.
''' </summary>
Public Class Form2

#Region "TPS画像生成"
    Private Sub TPSgraph_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TPSgraph.Paint
        Dim g As Graphics = e.Graphics
        ' Width is value/5 of 255 pixels: "2.5" gives 127.5 and "5" fills 255. Single.Parse throws
        ' if the text isn't a number in the current culture.
        g.FillRectangle(Brushes.Red, 0, 0, (Single.Parse(TPSvalue.Text) / 5) * 255, 30)
    End Sub

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        ' Convert.ToInt32 rounds half to even, so 2.5 becomes 2. The paired handlers don't loop
        ' forever, because setting an equal value raises no further ValueChanged.
        TrackBar1.Value = Convert.ToInt32(NumericUpDown1.Value)
    End Sub

    Private Sub NumericUpDown2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown2.ValueChanged
        TrackBar2.Value = Convert.ToInt32(NumericUpDown2.Value)
    End Sub

    Private Sub TrackBar1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar1.ValueChanged
        NumericUpDown1.Value = TrackBar1.Value
    End Sub

    Private Sub TrackBar2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar2.ValueChanged
        NumericUpDown2.Value = TrackBar2.Value
    End Sub
#End Region

    Private Sub AVPgraph_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles AVPgraph.Paint
        Dim g As Graphics = e.Graphics
        ' Uses the same scale as the TPS bar, drawn in blue.
        g.FillRectangle(Brushes.Blue, 0, 0, (Single.Parse(AVPvalue.Text) / 5) * 255, 30)
    End Sub

    Private Sub ETSgraph_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    Private Sub AVTgraph_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    Private Sub VVgraph_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)
    End Sub
End Class

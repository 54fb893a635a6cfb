''' <summary>The program builds, starts and its main window opens; the version dialog and 終了.</summary>
Public Class StartTests

    <Fact>
    Public Sub MainWindowShowsBothGridsAndThe3DChart()
        Dim main As Form = Started()
        Try
            For Each number As Integer In {1, 2}
                Dim dgv As DataGridView = Grid(main, number)
                ' Columns run from 1000 to 15000; 29 of them fit an even step of 500 (14000 / 500
                ' + 1).
                Assert.Equal(29, dgv.ColumnCount)
                ' Rows run from 0% to 100%; 21 of them fit an even step of 5%.
                Assert.Equal(21, dgv.RowCount)
                Assert.Equal("1000", dgv.Columns(0).HeaderText)
                Assert.Equal("15000", dgv.Columns(28).HeaderText)
                Assert.Equal("0%", dgv.Rows(0).HeaderCell.Value)
                Assert.Equal("100%", dgv.Rows(20).HeaderCell.Value)
            Next
            Dim chart As PictureBox = Part(main, "PictureBox5")
            Assert.True(chart.Visible)
            Assert.Equal("全て", Part(main, "ComboBoxEditTh").Text)
            ' The chart paints (a zero step would never end) and its surface lies inside the box.
            Using shot As New Bitmap(chart.Width, chart.Height)
                chart.DrawToBitmap(shot, New Rectangle(0, 0, chart.Width, chart.Height))
                ' The pixel at (400, 150) must be pure blue, which also requires the chart to be
                ' at least 401 by 151 pixels.
                Assert.Equal(Color.Blue.ToArgb(), shot.GetPixel(400, 150).ToArgb())
            End Using
        Finally
            Finish(main)
        End Try
    End Sub

    <Fact>
    Public Sub VersionDialogOpensFromItsMenuItemAndCloses()
        Dim main As Form = Started()
        Dim shownText As String = Nothing
        Try
            Using New Answers(Sub()
                                  Dim open As Form = OpenForm(Of eBREAKER_PCX_DAT.VerInfoDialog)()
                                  If open IsNot Nothing Then
                                      shownText = Part(open, "LabelProductName").Text & " " & Part(open, "LabelVersion").Text
                                      Click(open, "OKButton")
                                  End If
                              End Sub)
                Click(main, "バージョン情報AToolStripMenuItem")
            End Using
            ' The joined product name and version text must contain the version string.
            Assert.Contains("Version 1.0.0.0", shownText)
            Assert.Null(OpenForm(Of eBREAKER_PCX_DAT.VerInfoDialog)())
        Finally
            Finish(main)
        End Try
    End Sub

    <Fact>
    Public Sub ExitClosesTheMainWindow()
        Dim main As Form = Started()
        Click(main, "exitToolStripMenuItem")
        Assert.True(main.IsDisposed)
        ' Finish still runs on the window the exit already disposed.
        Finish(main)
    End Sub
End Class

''' <summary>Map editing without the unit: files, clipboard, cell, row and column edits, selection, map copy, views.</summary>
Public Class EditTests

    ''' <summary>Selects exactly the given cells (column, row pairs) of a grid, with no current cell.</summary>
    Private Sub SelectCells(ByVal dgv As DataGridView, ByVal ParamArray cells() As Integer)
        ' Cleared before ClearSelection, since changing the current cell can itself change which
        ' cells are selected.
        dgv.CurrentCell = Nothing
        dgv.ClearSelection()
        ' cells holds flat pairs, column then row, so its count must be even: (1, 1, 2, 1) selects
        ' column 1 and column 2 of row 1.
        For i As Integer = 0 To cells.Length - 1 Step 2
            dgv.Item(cells(i), cells(i + 1)).Selected = True
        Next
    End Sub

    ''' <summary>Fills the map with value(column, row) = row * 100 + column - 1000.</summary>
    Private Sub Fill(ByVal dgv As DataGridView)
        ' All 21 rows by 29 columns. Every value is distinct: row 4 reads -600 to -572 and cell
        ' (0, 0) is -1000, which the assertions below rely on.
        For row As Integer = 0 To 20
            For column As Integer = 0 To 28
                dgv.Item(column, row).Value = CSng(row * 100 + column - 1000)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Saves a filled map, then spoils one row, the memo and the save date, reopens the file and
    ''' expects all three back. A file whose Version header names another program is refused.
    ''' </summary>
    <Fact>
    Public Sub SavedFileOpensAgainAndAForeignFileIsRefused()
        ' A fresh path each run, so no leftover file can satisfy the reload.
        Dim path As String = IO.Path.GetTempPath() & Guid.NewGuid().ToString() & ".ebd"
        Dim foreign As String = IO.Path.GetTempFileName()
        ' The expected refusal is the default message, which stays when no Version header ever
        ' matches.
        File.WriteAllLines(foreign, {"""Version"",""other"",""1.0""", """SUB"",0,""x"""})
        Dim main As Form = Started()
        Try
            Dim dgv As DataGridView = Grid(main, 2)
            Fill(dgv)
            Part(main, "CommentBox_Sub").Text = "memo1"
            Using answers As New Answers()
                ' One path is queued before each click that picks a file: the save here and each
                ' open below.
                answers.Files.Enqueue(path)
                Click(main, "保存")
                Assert.True(answers.Has("保存が完了しました"))
                Dim savedate As String = Part(main, "savedate").Text
                Assert.StartsWith("保存日: ", savedate)
                ' Row 4 and both text fields are spoiled so the reload has something to restore.
                dgv.Item(3, 4).Value = 0
                Part(main, "CommentBox_Sub").Text = ""
                Part(main, "savedate").Text = ""
                answers.Files.Enqueue(path)
                Click(main, "開くToolStripMenuItem")
                ' Row 4 must read -600 + column again, not 0.
                Assert.Equal(Enumerable.Range(0, 29).Select(Function(c) CSng(-600 + c)).ToArray(), Values(dgv, 4))
                Assert.Equal(CSng(-1000), CSng(dgv.Item(0, 0).Value))
                Assert.Equal("memo1", Part(main, "CommentBox_Sub").Text)
                ' The save date must come back from the file, not from the moment of opening.
                Assert.Equal(savedate, Part(main, "savedate").Text)
                answers.Files.Enqueue(foreign)
                Click(main, "開く")
                Assert.True(answers.Has("読み込みデータファイル異常" & vbLf & "このプログラムのファイルではありません"))
            End Using
        Finally
            Finish(main)
        End Try
    End Sub

    <Fact>
    Public Sub AMemoOverTheLimitKeepsItsWholeCharactersWithinTheLimit()
        ' 1 + 200 x 2 bytes in code page 932: the 256-byte limit falls inside a double-byte character.
        Dim path As String = MapFile(Pattern(-2000, 2000, 1), Pattern(0, 12000, 2), "a" & New String("あ"c, 200), "b")
        Dim main As Form = Started()
        Try
            Using answers As New Answers()
                answers.Files.Enqueue(path)
                Click(main, "開く")
            End Using
            ' 1 + 127 x 2 = 255 bytes fit. A 128th character would need bytes 256 and 257, so it
            ' is dropped whole rather than split.
            Assert.Equal("a" & New String("あ"c, 127), Part(main, "CommentBox_Sub").Text)
        Finally
            Finish(main)
        End Try
    End Sub

    <Fact>
    Public Sub CopiedCellsAndRowsPasteAndTextThatIsNoNumberIsRefused()
        Dim main As Form = Started()
        Try
            Dim dgv As DataGridView = Grid(main, 2)
            Fill(dgv)
            Using answers As New Answers()
                ' A block, through the cell menu.
                SelectCells(dgv, 1, 1, 2, 1, 1, 2, 2, 2)
                ' Copies the 2 x 2 block holding -899, -898, -799, -798. Pasting at (10, 5) keeps
                ' its shape and its values, not values for the new position.
                Click(main, "ToolStripMenuItem2")
                SelectCells(dgv, 10, 5, 11, 5, 10, 6, 11, 6)
                Click(main, "貼り付けToolStripMenuItem")
                Assert.Equal({-899.0F, -898.0F, -799.0F, -798.0F}, {CSng(dgv.Item(10, 5).Value), CSng(dgv.Item(11, 5).Value), CSng(dgv.Item(10, 6).Value), CSng(dgv.Item(11, 6).Value)})
                ' A whole row onto two selected rows, through the row header menu.
                ClickCell(dgv, -1, 3)
                Click(main, "ToolStripMenuItem6")
                ClickCell(dgv, -1, 1)
                ' Ctrl adds row 5 to row 1, so the copied row 3 goes onto both.
                ClickCell(dgv, -1, 5, Keys.Control)
                Click(main, "貼り付けToolStripMenuItem3")
                Assert.Equal(Values(dgv, 3), Values(dgv, 1))
                Assert.Equal(Values(dgv, 3), Values(dgv, 5))
                ' Row 4 lies between the two targets and must keep -600 in column 0.
                Assert.Equal(CSng(-600), CSng(dgv.Item(0, 4).Value))
                ' Text that is no number, through the column header menu; the menu offers paste
                ' only while the clipboard holds text.
                Clipboard.Clear()
                Dim columnMenu As ContextMenuStrip = Part(main, "ContextMenuStrip2")
                columnMenu.Show(dgv, New Point(5, 5))
                Assert.False(Part(main, "貼り付けToolStripMenuItem2").Enabled)
                columnMenu.Close()
                ' A tab splits columns. "12" is a number but "abc" is not, and the whole paste is
                ' refused, so (0, 0) keeps -1000.
                Clipboard.SetText("12" & vbTab & "abc")
                SelectCells(dgv, 0, 0, 1, 0)
                columnMenu.Show(dgv, New Point(5, 5))
                Click(main, "貼り付けToolStripMenuItem2")
                Assert.True(answers.Has("このデータは貼り付けられません(abc)"))
                Assert.Equal(CSng(-1000), CSng(dgv.Item(0, 0).Value))
                ' More fields or lines than the grid has room for from the selection.
                Clipboard.SetText("1" & vbTab & "2" & vbTab & "3")
                ' Three fields from column 27 would need columns 27 to 29, but the grid ends at
                ' column 28.
                SelectCells(dgv, 27, 0, 28, 0)
                Click(main, "貼り付けVToolStripMenuItem")
                Assert.True(answers.Has("このデータは貼り付けられません(列オーバー)"))
                Clipboard.SetText("1" & vbCrLf & "2" & vbCrLf & "3")
                ' Three lines from row 19 would need rows 19 to 21, but the last row is 20.
                SelectCells(dgv, 0, 19, 0, 20)
                Click(main, "貼り付けVToolStripMenuItem")
                Assert.True(answers.Has("このデータは貼り付けられません(行オーバー)"))
                ' Neither overflowing paste wrote anything: column 27 of row 0 keeps -973 and
                ' column 0 of row 19 keeps 900.
                Assert.Equal({-973.0F, 900.0F}, {CSng(dgv.Item(27, 0).Value), CSng(dgv.Item(0, 19).Value)})
            End Using
        Finally
            Finish(main)
        End Try
    End Sub

    <Fact>
    Public Sub ValueEditsChangeTheSelectedCellsWithinTheMapsRange()
        Dim main As Form = Started()
        Try
            Dim dgv As DataGridView = Grid(main, 2)
            ' Two cells far apart. Both must change alike, so each step records them as
            ' "first/second".
            SelectCells(dgv, 0, 0, 5, 5)
            Dim steps As New List(Of String)
            Dim record As Action = Sub() steps.Add(dgv.Item(0, 0).Value & "/" & dgv.Item(5, 5).Value)
            Part(main, "値変更値").Value = 100D
            Click(main, "値変更") : record()
            Part(main, "倍率値").SelectedItem = "2.0"
            Click(main, "倍率変更") : record()
            Part(main, "増減値").SelectedItem = "100"
            Click(main, "増") : record()
            Click(main, "減") : record()
            Click(main, "X2ToolStripMenuItem") : record()
            Click(main, "ToolStripMenuItem23") : record()
            Click(main, "ToolStripMenuItem25") : record()
            Click(main, "ToolStripMenuItem29") : record()
            Click(main, "ToolStripMenuItem31") : record()
            Click(main, "ToolStripMenuItem20") : record()
            ' A value typed or pasted into a cell is text; + still adds to it.
            dgv.Item(0, 0).Value = "150"
            Click(main, "増") : record()
            ' Reads as a chain: set 100, x2 gives 200, +100 gives 300, -100 gives 200, X2 gives
            ' 400. Later values never pass 2000 or -2000, the range this grid accepts in the
            ' typing test. The last step adds 100 to the text "150" and to -2000.
            Assert.Equal({"100/100", "200/200", "300/300", "200/200", "400/400", "1400/1400", "2000/2000", "1000/1000", "-2000/-2000", "-2000/-2000", "250/-1900"}, steps.ToArray())
        Finally
            Finish(main)
        End Try
    End Sub

    <Fact>
    Public Sub RowsAndColumnsAreInsertedAndDeletedWithTheChangeValue()
        Dim main As Form = Started()
        Try
            Dim dgv As DataGridView = Grid(main, 2)
            Fill(dgv)
            Dim row19() As Single = Values(dgv, 19)
            Part(main, "値変更値").Value = 7D
            ClickCell(dgv, -1, 3)
            ' Inserting at row 3 fills the new row with the change value 7 and pushes the rows
            ' below down one. The old row 20 drops off, old row 19 lands on 20, and old row 3
            ' (-700 in column 0) moves to row 4.
            Click(main, "行挿入ToolStripMenuItem")
            Assert.True(Values(dgv, 3).All(Function(v) v = 7))
            Assert.Equal(row19, Values(dgv, 20))
            Assert.Equal(CSng(-700), CSng(dgv.Item(0, 4).Value))
            ClickCell(dgv, -1, 3)
            ClickCell(dgv, -1, 4, Keys.Control)
            ' Deleting rows 3 and 4, the inserted 7s and old row 3, pulls -600 up to row 3 and
            ' refills the two bottom rows with 7.
            Click(main, "行削除ToolStripMenuItem")
            Assert.Equal(CSng(-600), CSng(dgv.Item(0, 3).Value))
            Assert.True(Values(dgv, 19).Concat(Values(dgv, 20)).All(Function(v) v = 7))
            ClickCell(dgv, 2, -1)
            ' Inserting at column 2 sets it to 7 and moves old column 2 (-998) to 3. Old column 27
            ' (-973) ends at 28 as old 28 drops off.
            Click(main, "列挿入ToolStripMenuItem")
            Assert.Equal({7.0F, -999.0F, -998.0F, -973.0F}, {CSng(dgv.Item(2, 0).Value), CSng(dgv.Item(1, 0).Value), CSng(dgv.Item(3, 0).Value), CSng(dgv.Item(28, 0).Value)})
            ClickCell(dgv, 0, -1)
            ClickCell(dgv, 1, -1, Keys.Control)
            ' Deleting columns 0 and 1 shifts all left by two. The inserted 7 reaches 0 and -998
            ' reaches 1, and the two freed right columns take 7.
            Click(main, "列削除ToolStripMenuItem")
            Assert.Equal({7.0F, -998.0F, 7.0F, 7.0F}, {CSng(dgv.Item(0, 0).Value), CSng(dgv.Item(1, 0).Value), CSng(dgv.Item(27, 0).Value), CSng(dgv.Item(28, 0).Value)})
        Finally
            Finish(main)
        End Try
    End Sub

    <Fact>
    Public Sub HeadersSelectWithShiftAndCtrlOnBothGrids()
        Dim main As Form = Started()
        Try
            For Each number As Integer In {1, 2}
                Dim dgv As DataGridView = Grid(main, number)
                ' Each grid is shown through its own edit menu item before its headers are
                ' clicked.
                Click(main, If(number = 1, "リミット燃料編集ToolStripMenuItem", "サブコン時燃料編集ToolStripMenuItem"))
                ' A click on the corner header selects all 29 x 21 cells, and a second click
                ' clears them.
                ClickCell(dgv, -1, -1)
                Assert.Equal(29 * 21, dgv.SelectedCells.Count)
                ClickCell(dgv, -1, -1)
                Assert.Equal(0, dgv.SelectedCells.Count)
                ClickCell(dgv, -1, 2)
                ' Shift extends from row 2 to row 5, four full rows, so row 4 is inside and row 6
                ' outside.
                ClickCell(dgv, -1, 5, Keys.Shift)
                Assert.Equal(4 * 29, dgv.SelectedCells.Count)
                Assert.True(dgv.Item(10, 4).Selected And Not dgv.Item(10, 6).Selected)
                ClickCell(dgv, 3, -1)
                ' Ctrl adds column 6 to column 3 without the columns between: 2 x 21 cells.
                ClickCell(dgv, 6, -1, Keys.Control)
                Assert.Equal(2 * 21, dgv.SelectedCells.Count)
                Assert.True(dgv.Item(6, 20).Selected And Not dgv.Item(4, 20).Selected)
            Next
        Finally
            Finish(main)
        End Try
    End Sub

    <Fact>
    Public Sub TypingOutOfRangeOrNotANumberIsRefused()
        Dim main As Form = Started()
        Try
            For Each number As Integer In {1, 2}
                Dim dgv As DataGridView = Grid(main, number)
                dgv.CurrentCell = dgv.Item(4, 4)
                dgv.BeginEdit(True)
                Dim editor As Control = dgv.EditingControl
                Dim keys As New List(Of String)
                ' Grid 1 keeps only digits and grid 2 also the minus sign; both refuse the letter.
                For Each key As Char In "5-a"
                    Dim press As New KeyPressEventArgs(key)
                    Run(editor, "OnKeyPress", press)
                    If Not press.Handled Then keys.Add(key)
                Next
                Assert.Equal(If(number = 1, {"5"}, {"5", "-"}), keys.ToArray())
                ' One past each grid's limit: 12001 above grid 1's top, -2001 below grid 2's
                ' bottom. EndEdit fails and the cancelled cell stays 0.
                editor.Text = If(number = 1, "12001", "-2001")
                Assert.False(dgv.EndEdit())
                dgv.CancelEdit()
                Assert.Equal(0, CInt(dgv.Item(4, 4).Value))
                dgv.BeginEdit(True)
                ' The limits themselves are accepted.
                dgv.EditingControl.Text = If(number = 1, "12000", "-2000")
                Assert.True(dgv.EndEdit())
                Assert.Equal(If(number = 1, 12000, -2000), CInt(dgv.Item(4, 4).Value))
            Next
        Finally
            Finish(main)
        End Try
    End Sub

    <Fact>
    Public Sub MapCopyCopiesOneThrottleRowOntoAnotherAndCancelChangesNothing()
        Dim main As Form = Started()
        Try
            Dim dgv As DataGridView = Grid(main, 2)
            Fill(dgv)
            Dim row11() As Single = Values(dgv, 11)
            Dim cancel As Boolean = False
            Using New Answers(Sub()
                                  Dim copy As Form = OpenForm(Of eBREAKER_PCX_DAT.Dialog3)()
                                  ' Returns at once unless the copy dialog is open and visible.
                                  If copy Is Nothing OrElse Not copy.Visible Then Return
                                  ' Rows are 5% apart, so source 20% is row 4 and target 50% row
                                  ' 10. The cancelled pass aims at 55%, row 11, which must stay
                                  ' unchanged.
                                  Part(copy, "ComboBox1").SelectedItem = "20%"
                                  Part(copy, "ComboBox2").SelectedItem = If(cancel, "55%", "50%")
                                  Click(copy, If(cancel, "Cancel_Button", "OK_Button"))
                              End Sub)
                ' The button pass confirms and the menu pass cancels.
                Click(main, "マップコピーボタン")
                cancel = True
                Click(main, "マップコピーToolStripMenuItem")
            End Using
            Assert.Equal(Values(dgv, 4), Values(dgv, 10))
            Assert.Equal(row11, Values(dgv, 11))
        Finally
            Finish(main)
        End Try
    End Sub

    <Fact>
    Public Sub ViewsSwitchBetween2DAnd3DAndTheThrottleAxisFlips()
        Dim main As Form = Started()
        Try
            Fill(Grid(main, 2))
            Dim chart3D As PictureBox = Part(main, "PictureBox5")
            Dim mode As CheckBox = Part(main, "表示モード切替")
            ' Index 3 on the edit list keeps the 2D view, with no 3D picture and the mode box
            ' checked.
            Part(main, "ComboBoxEditTh").SelectedIndex = 3
            Assert.False(chart3D.Visible)
            Assert.True(mode.Checked)
            Assert.Equal("3Dモードへ切替", Part(main, "モード切替ToolStripMenuItem").Text)
            Part(main, "ComboBoxReferTh").SelectedIndex = 10
            ' With the refer list at 10, index 21 on the edit list switches to 3D and unchecks the
            ' mode box.
            Part(main, "ComboBoxEditTh").SelectedIndex = 21
            Assert.True(chart3D.Visible)
            Assert.False(mode.Checked)
            ' The checkbox and the menu item toggle the same view, and each click flips it.
            Click(main, "表示モード切替")
            Assert.False(chart3D.Visible)
            Click(main, "表示モード切替")
            Assert.True(chart3D.Visible)
            Click(main, "モード切替ToolStripMenuItem")
            Assert.False(chart3D.Visible)
            ' Back to 3D. Flipping the throttle axis must tick the checkbox, the menu item and
            ' Treverse_3D together, and a second flip clears Treverse_3D.
            Click(main, "モード切替ToolStripMenuItem")
            Click(main, "スロポジ軸反転ToolStripMenuItem")
            Assert.True(Part(main, "スロポジ軸反転").Checked)
            Assert.True(Part(main, "スロポジ軸反転ToolStripMenuItem").Checked)
            Assert.True(Part(main, "Treverse_3D"))
            Click(main, "スロポジ軸反転ToolStripMenuItem")
            Assert.False(Part(main, "Treverse_3D"))
        Finally
            Finish(main)
        End Try
    End Sub
End Class

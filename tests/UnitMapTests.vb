''' <summary>読込, 書込 and 照合: the maps move between the program and the unit stand-in.</summary>
Public Class UnitMapTests

    <Fact>
    Public Sub WrittenMapsReadBackEqual()
        ' Cells follow Pattern's formula: for seed 1, cell (0,0) is -2000 + (13 mod 4001) = -1987.
        Dim subMap As Single(,) = Pattern(-2000, 2000, 1)
        Dim fullMap As Single(,) = Pattern(0, 12000, 2)
        ' MapFile writes a temp file with the program's own version header, then the SUB and FULL
        ' sections, each 21 rows (0% to 100%) of 32 columns.
        Dim path As String = MapFile(subMap, fullMap, "メモSUB1", "FULLmemo")
        Dim main As Form = Connected()
        Try
            Using answers As New Answers()
                ' The write's file dialog takes this queued path, and every message box is
                ' answered OK by default, so both the save-first prompt and the completion notice
                ' are recorded.
                answers.Files.Enqueue(path)
                Click(main, "書込")
                Assert.True(answers.Has("現在編集中のマップを書き込むには、一旦保存してください"))
                Assert.True(answers.Has("データ書込完了"))
                ' The read empties this box, as the last assertion checks.
                Part(main, "filename").Text = path
                Click(main, "読込ToolStripMenuItem")
                Assert.True(answers.Has("読込すると、現在編集中のデータが失われます"))
                Assert.True(answers.Has("データ読込完了"))
            End Using
            ' Grid 2 must show the sub map and grid 1 the full map; only columns 0 to 28 of each
            ' row are compared.
            For row As Integer = 0 To 20
                For column As Integer = 0 To 28
                    Assert.Equal(subMap(column, row), CSng(Grid(main, 2).Item(column, row).Value))
                    Assert.Equal(fullMap(column, row), CSng(Grid(main, 1).Item(column, row).Value))
                Next
            Next
            Assert.Equal("メモSUB1", Part(main, "CommentBox_Sub").Text)
            Assert.Equal("FULLmemo", Part(main, "CommentBox_Full").Text)
            Assert.Equal("", Part(main, "filename").Text)
        Finally
            ' Finish disconnects if still connected, closes the window and fails the test if any
            ' event handler threw.
            Finish(main)
        End Try
    End Sub

    <Fact>
    Public Sub VerifyPassesOnAnEqualFileAndNamesTheCellThatDiffers()
        Dim subMap As Single(,) = Pattern(-2000, 2000, 3)
        Dim fullMap As Single(,) = Pattern(0, 12000, 4)
        Dim path As String = MapFile(subMap, fullMap, "a", "b")
        Dim main As Form = Connected()
        Try
            Using answers As New Answers()
                ' Calling writedata directly skips the dialog, so the unit holds exactly this
                ' file's maps before the verify.
                Run(main, "writedata", path)
                answers.Files.Enqueue(path)
                Click(main, "照合ToolStripMenuItem")
                Assert.True(answers.Has("データ照合完了"))
                Dim unitValue As Single = subMap(5, 7)
                ' For seed 3, cell (5,7) is -2000 + 931 = -1069; the file now says -1068, so the
                ' error reads Data=-1068 Read=-1069 and names the row before the column.
                subMap(5, 7) = unitValue + 1
                answers.Files.Enqueue(MapFile(subMap, fullMap, "a", "b"))
                Click(main, "照合")
                Assert.True(answers.Has("データ照合エラー" & vbLf & "MapData(1)(7,5) Data=" & (unitValue + 1) & " Read=" & unitValue))
            End Using
        Finally
            Finish(main)
        End Try
    End Sub

    <Fact>
    Public Sub WriteRefusesAForeignFileAndABadRowBeforeSending()
        Dim subMap As Single(,) = Pattern(-2000, 2000, 5)
        Dim good As String = MapFile(subMap, Pattern(0, 12000, 6), "a", "b")
        Dim foreign As String = IO.Path.GetTempFileName()
        ' The header names another program, so the file is refused at its Version line.
        File.WriteAllLines(foreign, {"""Version"",""other"",""1.0""", """SUB"",0,""x""", """0%"",1,2"})
        Dim badRow As String = IO.Path.GetTempFileName()
        Dim lines As List(Of String) = File.ReadAllLines(good).ToList()
        ' Index 3 is the SUB map's 0% row; three values in place of 32 make it malformed, and it
        ' is reported as map number 1.
        lines(3) = """0%"",1,2,3"
        File.WriteAllLines(badRow, lines)
        Dim main As Form = Connected()
        Try
            Using answers As New Answers()
                ' The good file is written first, so the closing verify passes only if neither
                ' refused file changed the unit.
                Run(main, "writedata", good)
                Run(main, "writedata", foreign)
                Assert.True(answers.Has("読み込みデータファイル異常" & vbLf & "このプログラムのファイルではありません"))
                Run(main, "writedata", badRow)
                Assert.True(answers.Has("読み込みデータファイル異常" & vbLf & "MAP番号1 0% データ異常"))
                ' Nothing of either reached the unit.
                answers.Shown.Clear()
                Run(main, "verifydata", good)
                Assert.True(answers.Has("データ照合完了"))
            End Using
        Finally
            Finish(main)
        End Try
    End Sub

    <Fact>
    Public Sub CancelStopsATransferBetweenRowsAndTheNextReadRuns()
        Dim path As String = MapFile(Pattern(-2000, 2000, 7), Pattern(0, 12000, 8), "a", "b")
        Dim main As Form = Connected()
        Try
            ' WhileTalking lets OnTick run while a command to the unit is under way, which is when
            ' the progress dialog is up.
            Using answers As New Answers() With {.WhileTalking = True}
                ' The unit holds the file's maps, so the verify below can only end by its cancel.
                Run(main, "writedata", path)
                answers.Shown.Clear()
                ' Cancels once the progress bar reaches 5, so each transfer is stopped after it
                ' has started but before its completion notice.
                answers.OnTick = Sub()
                                     Dim progress As Form = OpenForm(Of eBREAKER_PCX_DAT.ProgDialog)()
                                     If progress IsNot Nothing AndAlso Part(progress, "ProgressBar1").Value >= 5 Then Click(progress, "Cancel_Button")
                                 End Sub
                Click(main, "読込")
                Assert.True(answers.Has("データ読込中断"))
                Assert.False(answers.Has("データ読込完了"))
                ' The cancel also closes the progress dialog.
                Assert.Null(OpenForm(Of eBREAKER_PCX_DAT.ProgDialog)())
                answers.Files.Enqueue(path)
                Click(main, "書込")
                Assert.True(answers.Has("データ書込中断"))
                Assert.False(answers.Has("データ書込完了"))
                answers.Files.Enqueue(path)
                Click(main, "照合")
                Assert.True(answers.Has("データ照合中断"))
                Assert.False(answers.Has("データ照合完了"))
                ' With no canceller the read runs to its end, showing that a cancelled transfer
                ' does not block the next one.
                answers.OnTick = Nothing
                Click(main, "読込")
                Assert.True(answers.Has("データ読込完了"))
            End Using
        Finally
            Finish(main)
        End Try
    End Sub
End Class

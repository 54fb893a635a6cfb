''' <summary>The ツール menu's maintenance jobs: program write and verify, initial values, test window, map switch.</summary>
Public Class MaintenanceTests

    ''' <summary>An Intel HEX file of 16-byte data records from 0x4000, ending with its end record.</summary>
    Private Function HexFile(ByVal program() As Byte, ByVal ParamArray extra() As String) As String
        Dim path As String = IO.Path.GetTempFileName()
        Dim lines As New List(Of String)
        ' Each pass writes one record of 16 bytes, so the program's length must be a multiple of
        ' 16; a shorter last chunk would index past the array's end. Program's 256 bytes give 16
        ' records, at 0x4000 through 0x40F0.
        For start As Integer = 0 To program.Length - 1 Step 16
            Dim address As Integer = &H4000 + start
            ' Data record layout: a colon, the byte count 10 (hex for 16), the four-digit address,
            ' then record type 00.
            Dim line As String = ":10" & address.ToString("X4") & "00"
            ' The checksum covers the count byte, both address bytes and then each data byte. For
            ' the first record: 0x10 + 0x40 + 0x00 = 0x50 before any data is added.
            Dim sum As Integer = &H10 + (address >> 8) + (address And &HFF)
            For i As Integer = start To start + 15
                line &= program(i).ToString("X2")
                sum += program(i)
            Next
            ' Two's complement of the sum's low byte. A sum of 0x150 (336) gives 336 Mod 256 = 80,
            ' then 256 - 80 = 176, written B0. The outer Mod turns a low byte of zero into 00
            ' rather than 100.
            lines.Add(line & ((256 - sum Mod 256) Mod 256).ToString("X2"))
        Next
        ' Extra lines go after every data record but before the end record, so a foreign line sits
        ' inside the file's body.
        lines.AddRange(extra)
        ' End-of-file record with type 01; FF is its checksum, because 0x01 + 0xFF wraps to zero.
        lines.Add(":00000001FF")
        File.WriteAllLines(path, lines)
        Return path
    End Function

    ''' <summary>
    ''' Builds a 256-byte image in which byte i is (i * 7 + seed) Mod 256. Seeds 2 and 3 therefore
    ''' give images that differ at every position.
    ''' </summary>
    Private Function Program(ByVal seed As Integer) As Byte()
        Dim bytes(255) As Byte
        For i As Integer = 0 To 255
            ' With i and seed not negative, the Mod keeps each value in 0 to 255, so CByte cannot
            ' overflow.
            bytes(i) = CByte((i * 7 + seed) Mod 256)
        Next
        Return bytes
    End Function

    <Fact>
    Public Sub ProgramIsWrittenAndVerifiedAndAChangedByteIsFound()
        Dim bytes() As Byte = Program(1)
        Dim path As String = HexFile(bytes)
        Dim main As Form = Connected()
        Try
            Using answers As New Answers()
                ' The test queues one path before each file-taking menu click: the write, the
                ' first check and the second check.
                answers.Files.Enqueue(path)
                Click(main, "プログラム書込ToolStripMenuItem")
                Assert.True(answers.Has("プログラム書込完了"))
                answers.Files.Enqueue(path)
                Click(main, "プログラム照合ToolStripMenuItem")
                Assert.True(answers.Has("書込済みのプログラムに問題はありませんでした"))
                ' Xor with FF always changes the byte. Index 0x12 (18) falls in the second record,
                ' which starts at 0x4000 + 16 = 0x4010. The expected message therefore names 4010,
                ' the record's start, and not 0x4012.
                bytes(&H12) = CByte(bytes(&H12) Xor &HFF)
                answers.Files.Enqueue(HexFile(bytes))
                Click(main, "プログラム照合ToolStripMenuItem")
                Assert.True(answers.Has(": チェックアドレス4010"))
                Assert.True(answers.Has("プログラム照合エラー"))
            End Using
        Finally
            Finish(main)
        End Try
    End Sub

    <Fact>
    Public Sub AHexFileWithAForeignLineIsRefusedBeforeAnythingIsSent()
        ' The seed-2 image is written first, so the unit holds it before the rejected file is
        ' tried.
        Dim good As String = HexFile(Program(2))
        Dim main As Form = Connected()
        Try
            Using answers As New Answers()
                Run(main, "loadhexfile", good)
                ' The seed-3 file carries a line starting with S after all of its data records.
                ' The expected message ends with that first character.
                Run(main, "loadhexfile", HexFile(Program(3), "S1130000"))
                Assert.True(answers.Has(": 指定されたファイルの最初の文字が正しくないですS"))
                ' Earlier messages are dropped, so the next Has sees only what the check shows.
                answers.Shown.Clear()
                ' Checking against the seed-2 file still passes. Because seeds 2 and 3 differ at
                ' every byte, none of the seed-3 data records reached the unit, even though they
                ' come before the foreign line.
                Run(main, "checkhexfile", good)
                Assert.True(answers.Has("書込済みのプログラムに問題はありませんでした"))
            End Using
        Finally
            Finish(main)
        End Try
    End Sub

    <Fact>
    Public Sub InitialValuesAreSavedWrittenAndVerified()
        ' A fresh GUID name with the .ebi extension keeps runs from sharing a file.
        Dim saved As String = IO.Path.GetTempPath() & Guid.NewGuid().ToString() & ".ebi"
        Dim main As Form = Connected()
        Try
            Using answers As New Answers()
                answers.Files.Enqueue(saved)
                Click(main, "初期値保存ToolStripMenuItem")
                Assert.True(answers.Has("初期値の保存が完了しました"))
                Dim lines() As String = File.ReadAllLines(saved)
                ' The file is two header lines and then one row per bank, 0 through F, so bank n
                ' sits at index 2 + n; bank E is index 14.
                Assert.Equal(18, lines.Length)
                ' Banks 3 and E changed, written back, then saved again and verified.
                lines(2 + 3) = """3""" & String.Concat(Enumerable.Range(1, 16).Select(Function(i) "," & i * 3))
                ' Each bank row is the quoted bank letter followed by 16 comma-separated values.
                ' Bank 3 gets 3, 6, … 48, and bank E gets 201 through 216.
                lines(2 + 14) = """E""" & String.Concat(Enumerable.Range(1, 16).Select(Function(i) "," & 200 + i))
                ' The edited rows go to a second path, so the second save can overwrite the first
                ' file without losing them.
                Dim changed As String = saved & ".ebi"
                File.WriteAllLines(changed, lines)
                answers.Files.Enqueue(changed)
                Click(main, "初期値書込ToolStripMenuItem")
                Assert.True(answers.Has("初期値書込完了"))
                answers.Files.Enqueue(saved)
                Click(main, "初期値保存ToolStripMenuItem")
                ' Header lines are skipped; the saved bank rows must match the written ones
                ' exactly, values and formatting alike.
                Assert.Equal(lines.Skip(2), File.ReadAllLines(saved).Skip(2))
                answers.Files.Enqueue(changed)
                Click(main, "初期値照合ToolStripMenuItem")
                Assert.True(answers.Has("初期値照合完了"))
                ' Bank E holds 201 to 216, so ",205," matches only its fifth value. The expected
                ' error names bank 14 and position 5, with 99 from the file and 205 read back.
                lines(2 + 14) = lines(2 + 14).Replace(",205,", ",99,")
                File.WriteAllLines(changed, lines)
                answers.Files.Enqueue(changed)
                Click(main, "初期値照合ToolStripMenuItem")
                Assert.True(answers.Has("初期値照合エラー" & vbLf & "初期化Data(14,5) Data=99 Read=205"))
            End Using
        Finally
            Finish(main)
        End Try
    End Sub

    <Fact>
    Public Sub TestWindowShowsTheUnitsReadingsAndRepliesAndCloses()
        Dim main As Form = Connected()
        Dim readings As String = Nothing
        ' Each entry is a button name and the letter expected in that command's reply, "返答:
        ' <letter> OK".
        Dim commands() As String = {"Button2 g", "Button3 l", "Button4 i", "Button6 j", "Button5 e"}
        ' Stage -1 waits for readings; stages 0 to 4 press the command buttons in order; stage 5
        ' presses Button1; the last pass leaves stage at 6.
        Dim stage As Integer = -1
        Try
            ' The test window's loop lets events through only while it talks to the unit.
            Using answers As New Answers() With {.WhileTalking = True}
                answers.OnTick = Sub()
                                     Dim test As Form = OpenForm(Of eBREAKER_PCX_DAT.Form3)()
                                     ' Once stage passes the command count, later ticks do
                                     ' nothing.
                                     If test Is Nothing Or stage > commands.Length Then Return
                                     If stage = -1 Then
                                         Part(test, "CheckBox1").Checked = True
                                         ' CheckBox1 is set on every tick until Label7 shows
                                         ' something other than "0", and only then are the
                                         ' readings captured, once.
                                         If Part(test, "Label7").Text = "0" Then Return
                                         ' Label texts are trimmed and joined with single spaces;
                                         ' PinfoLabel14 holds a line feed, which the pattern
                                         ' checked after the loop expects.
                                         readings = String.Join(" ", {"PinfoLabel14", "Label5", "Label6", "Label10", "Label11", "Label7", "Label9", "Label18", "Label17"}.Select(Function(name) Part(test, name).Text.Trim()))
                                         stage = 0
                                     ElseIf stage > 0 AndAlso Not answers.Has("返答: " & commands(stage - 1).Split(" "c)(1) & " OK") Then
                                         Return
                                     End If
                                     If stage < commands.Length Then
                                         Dim button As Button = Part(test, commands(stage).Split(" "c)(0))
                                         button.Focus()
                                         Click(test, button.Name)
                                     Else
                                         Click(test, "Button1")
                                     End If
                                     stage += 1
                                 End Sub
                Click(main, "テストToolStripMenuItem")
            End Using
            ' Five command clicks plus the Button1 click leave stage at commands.Length + 1.
            Assert.Equal(commands.Length + 1, stage)
            ' PinfoLabel14 must read UNIT HP1001 padded with spaces, then a line feed and PROGRAM
            ' SUM with four hex digits; the remaining labels must match the fixed and numeric
            ' fields in order.
            Assert.Matches("^UNIT HP1001 +" & vbLf & "PROGRAM SUM [0-9A-F]{4} \d+ 90 OFF ON \d+ \d+ \d+ \d+$", readings)
            Assert.Null(OpenForm(Of eBREAKER_PCX_DAT.Form3)())
        Finally
            Finish(main)
        End Try
    End Sub

    <Fact>
    Public Sub MapSwitchShowsTheLimitMapOrTheSubMap()
        ' Map switching is tested without connecting to a unit.
        Dim main As Form = Started()
        Try
            Click(main, "リミット燃料編集ToolStripMenuItem")
            Assert.True(Grid(main, 1).Visible And Part(main, "CommentBox_Full").Visible)
            Assert.False(Grid(main, 2).Visible Or Part(main, "CommentBox_Sub").Visible)
            Assert.False(Part(main, "サブコン時燃料編集ToolStripMenuItem").Checked)
            ' The limit map allows values from 0 to 12000; after the switch the minimum drops to
            ' -2000, while the maximum is not asserted.
            Assert.Equal(12000D, Part(main, "値変更値").Maximum)
            Assert.Equal(0D, Part(main, "値変更値").Minimum)
            Click(main, "サブコン時燃料編集ToolStripMenuItem")
            Assert.True(Grid(main, 2).Visible And Part(main, "CommentBox_Sub").Visible)
            Assert.False(Grid(main, 1).Visible Or Part(main, "CommentBox_Full").Visible)
            Assert.False(Part(main, "リミット燃料編集ToolStripMenuItem").Checked)
            Assert.Equal(-2000D, Part(main, "値変更値").Minimum)
        Finally
            Finish(main)
        End Try
    End Sub
End Class

' Opens the correction and setting editor forms, fills them from the connected device, writes
' edited tables back, switches the fuel-map grid being edited, and wraps the init-file transfer
' routines in file dialogs. Every device exchange uses fields shared with the rest of Form1: a
' command string and its length are placed in wDATA and dLen, write_read_comm is called, and then
' bRet, rLen and rDATA are checked and read. Reads expect 16 bytes back and writes expect 6. The
' editor handlers show a modeless form and then poll its DialogResult in a DoEvents loop, where
' Yes triggers a save and Abort ends the loop.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the three engine-temperature, air-temperature and battery tables into Form4, then
    ''' keeps running until the form reports Abort, saving all three tables each time the form
    ''' reports Yes.
    ''' </summary>
    Private Sub 補正値_Click(sender As Object, e As EventArgs) Handles 補正値ToolStripMenuItem.Click
        Dim iLoop As Integer
        Dim bEEsave As Boolean = False
        Dim vLoad As Single

        'USB接続されているか
        If (LabelSTATUS.Text <> "接続中") Then
            ' The connection check relies only on the status label text, so every device command
            ' in this handler assumes that label stays in step with the port state.
            MessageBox.Show("USBが接続されていません。接続ボタンを最初に押してください。",
            "操作エラー",
            MessageBoxButtons.OK,
            MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Show is modeless, so execution continues here and the controls are filled while the form
        ' is already visible.
        AddOwnedForm(Form4)
        Form4.Show()

        '補正値① ECTのデータ取得（00-15）
        wDATA = "11"  'Global Comment 11:EngineTemp
        ' A read is the two-character command alone, which is why dLen is 2, and the device must
        ' answer with 16 bytes.
        dLen = 2
        write_read_comm()

        ' Or is used instead of OrElse, so both sides are always evaluated. A reply of any length
        ' other than 16 closes the form before any control is touched.
        If bRet = False Or rLen <> 16 Then
            ' The raw reply bytes are decoded as Shift-JIS so that any text sent back by the
            ' device appears in the message.
            MessageBox.Show("補正値1の読込に失敗しました (" & rLen & ")" & vbLf & System.Text.Encoding.GetEncoding(932).GetString(rDATA), "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Form4.Close()
            Exit Sub
        End If

        ' Only the first 11 of the 16 returned bytes are used here. The stored byte is a
        ' hundredth-scale factor, so 105 becomes 1.05, 90 becomes 0.9 and is raised to 1, and 130
        ' becomes 1.3 and is lowered to 1.2.
        For iLoop = 0 To 10
            vLoad = rDATA(iLoop) / 100 : If vLoad < 1 Then vLoad = 1
            If vLoad > 1.2 Then vLoad = 1.2
            Form4.EngineTemp(iLoop).Value = vLoad
        Next

        '補正値② ATのデータ取得（00-15）
        wDATA = "12"  'Global Comment 12:AirTemp
        dLen = 2
        write_read_comm()

        If bRet = False Or rLen <> 16 Then
            MessageBox.Show("補正値2の読込に失敗しました (" & rLen & ")" & vbLf & System.Text.Encoding.GetEncoding(932).GetString(rDATA), "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Form4.Close()
            Exit Sub
        End If

        ' All 16 bytes are used and clamped to 0.9..1.1, so 95 becomes 0.95 and 120 becomes 1.1.
        For iLoop = 0 To 15
            vLoad = rDATA(iLoop) / 100 : If vLoad < 0.9 Then vLoad = 0.9
            If vLoad > 1.1 Then vLoad = 1.1
            Form4.AirTemp(iLoop).Value = vLoad
        Next

        '補正値③ BATTのデータ取得（00-6）
        wDATA = "13"  'Global Comment 13:Battery
        dLen = 2
        write_read_comm()

        If bRet = False Or rLen <> 16 Then
            MessageBox.Show("補正値3の読込に失敗しました (" & rLen & ")" & vbLf & System.Text.Encoding.GetEncoding(932).GetString(rDATA), "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Form4.Close()
            Exit Sub
        End If

        ' Seven bytes are read as hundredths and clamped to 0..2. The remaining nine bytes of the
        ' reply are ignored.
        For iLoop = 0 To 6
            vLoad = rDATA(iLoop) / 100 : If vLoad < 0 Then vLoad = 0
            If vLoad > 2 Then vLoad = 2
            Form4.BatteryVolt(iLoop).Value = vLoad
        Next

        ' DoEvents lets the modeless form process clicks while this handler keeps control. The
        ' loop ends only when Form4.DialogResult is Abort.
        Do
            Application.DoEvents()
            'EEPROMへの書き込み
            If (Form4.DialogResult = Windows.Forms.DialogResult.Yes) Then
                ' Resetting to None before writing makes a single Yes produce exactly one save
                ' pass. Without it, the same save would repeat on every loop turn.
                Form4.DialogResult = Windows.Forms.DialogResult.None

                '補正値① ECTのみ
                wDATA = "21"
                For iLoop = 0 To 10
                    ' Each value is scaled back by 100 and rendered as two hex digits, zero-padded
                    ' by the Right("0" & ...) step. For example, 1.05 becomes 105, which is "69",
                    ' and 0.05 becomes 5, which becomes "05".
                    wDATA = wDATA & Microsoft.VisualBasic.Right("0" & Hex(Form4.EngineTemp(iLoop).Value * 100), 2)
                Next
                ' Five FF filler bytes bring the payload to 16 byte pairs after the command,
                ' matching the 16-byte read. This gives 2 + 11×2 + 5×2 = 34 characters.
                wDATA = wDATA & "FF"
                wDATA = wDATA & "FF"
                wDATA = wDATA & "FF"
                wDATA = wDATA & "FF"
                wDATA = wDATA & "FF"

                ' dLen is the character count of the whole command string, which is 34 for this
                ' table.
                dLen = Len(wDATA)
                write_read_comm()

                ' A write is treated as accepted only on a 6-byte reply. Each table is written
                ' only if the one before it succeeded, so a failure stops the chain and bEEsave
                ' stays False.
                If bRet = False Or rLen <> 6 Then
                    MessageBox.Show("補正値1の書き込みに失敗しました " & System.Text.Encoding.GetEncoding(932).GetString(rDATA), "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    '補正値② ATのみ
                    wDATA = "22"
                    ' Sixteen values at two hex digits each already fill the payload, so this
                    ' table needs no filler.
                    For iLoop = 0 To 15
                        wDATA = wDATA & Microsoft.VisualBasic.Right("0" & Hex(Form4.AirTemp(iLoop).Value * 100), 2)
                    Next
                    dLen = Len(wDATA)
                    write_read_comm()

                    If bRet = False Or rLen <> 6 Then
                        MessageBox.Show("補正値2の書き込みに失敗しました " & System.Text.Encoding.GetEncoding(932).GetString(rDATA), "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        '補正値③ BATTのみ
                        wDATA = "23"
                        For iLoop = 0 To 6
                            wDATA = wDATA & Microsoft.VisualBasic.Right("0" & Hex(Form4.BatteryVolt(iLoop).Value * 100), 2)
                        Next
                        ' Seven values plus nine FF bytes again make 16 byte pairs.
                        wDATA = wDATA & "FF"
                        wDATA = wDATA & "FF"
                        wDATA = wDATA & "FF"
                        wDATA = wDATA & "FF"
                        wDATA = wDATA & "FF"
                        wDATA = wDATA & "FF"
                        wDATA = wDATA & "FF"
                        wDATA = wDATA & "FF"
                        wDATA = wDATA & "FF"

                        dLen = Len(wDATA)
                        write_read_comm()

                        If bRet = False Or rLen <> 6 Then
                            MessageBox.Show("補正値3の書き込みに失敗しました " & System.Text.Encoding.GetEncoding(932).GetString(rDATA), "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Else
                            MessageBox.Show("補正値を本体に保存しました", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            ' This flag is set only after all three writes succeed. It suppresses
                            ' the unsaved-data warning when the form is later aborted.
                            bEEsave = True
                        End If
                    End If
                End If

            End If

            ' When the form is aborted without a successful save, the user is warned. Choosing
            ' Cancel sets the result back to None, so the loop condition keeps the form open.
            ' Choosing OK leaves Abort in place and the loop exits.
            If (Form4.DialogResult = Windows.Forms.DialogResult.Abort) And bEEsave = False Then
                Dim vResult As Boolean
                vResult = MessageBox.Show("補正値を保存しないと本体に記憶されません", "警告", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Cancel
                If vResult = True Then Form4.DialogResult = Windows.Forms.DialogResult.None
            End If

        Loop While (Form4.DialogResult <> Windows.Forms.DialogResult.Abort)
        ' Reaching this point means the loop saw Abort, so the form is closed here and not by the
        ' form itself.
        Form4.Close()

    End Sub


    ''' <summary>
    ''' Handles both a button and a menu item. It edits the acceleration increase table and the
    ''' acceleration RPM adjustment table on Form5 and uses the same poll-and-save loop as the
    ''' correction handler.
    ''' </summary>
    Private Sub 加速補正_Click(sender As Object, e As EventArgs) Handles 加速設定.Click, 加速設定ToolStripMenuItem.Click
        Dim iLoop As Integer
        Dim bEEsave As Boolean = False
        Dim vLoad As Single

        'USB接続されているか
        If (LabelSTATUS.Text <> "接続中") Then
            MessageBox.Show("USBが接続されていません。接続ボタンを最初に押してください。",
            "操作エラー",
            MessageBoxButtons.OK,
            MessageBoxIcon.Error)
            Exit Sub
        End If

        AddOwnedForm(Form5)
        Form5.Show()

        ' Command 14 returns raw values that are used without scaling.
        wDATA = "14"
        dLen = 2
        write_read_comm()

        If bRet = False Or rLen <> 16 Then
            MessageBox.Show("設定値4の読込に失敗しました (" & rLen & ")" & vbLf & System.Text.Encoding.GetEncoding(932).GetString(rDATA), "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Form5.Close()
            Exit Sub
        End If

        ' The first 11 bytes are taken as they are, clamped to 0..200. Byte 15 of the same reply
        ' is a flag and is read below.
        For iLoop = 0 To 10
            vLoad = rDATA(iLoop)
            If vLoad < 0 Then vLoad = 0
            If vLoad > 200 Then vLoad = 200

            Form5.AccelInc(iLoop).Value = vLoad
        Next

        '------ データのステータスをチェックする ------
        If rDATA(15) = &H0 Then
            Form5.AccPumpUse.Checked = False '未チェック
            Form5.AceIncud1.Enabled = False
            Form5.AceIncud2.Enabled = False
            Form5.AceIncud3.Enabled = False
            Form5.AceIncud4.Enabled = False
            Form5.AceIncud5.Enabled = False
            Form5.AceIncud6.Enabled = False
            Form5.AceIncud7.Enabled = False
            Form5.AceIncud8.Enabled = False
            Form5.AceIncud9.Enabled = False
            Form5.AceIncud10.Enabled = False
            Form5.AceIncud11.Enabled = False
            Form5.AceRPMud1.Enabled = False
            Form5.AceRPMud2.Enabled = False
            Form5.AceRPMud3.Enabled = False
            Form5.AceRPMud4.Enabled = False
            Form5.AceRPMud5.Enabled = False
            Form5.AceRPMud6.Enabled = False
            Form5.AceRPMud7.Enabled = False
            Form5.AceRPMud8.Enabled = False
        Else
            Form5.AccPumpUse.Checked = True
            Form5.AceIncud1.Enabled = True
            Form5.AceIncud2.Enabled = True
            Form5.AceIncud3.Enabled = True
            Form5.AceIncud4.Enabled = True
            Form5.AceIncud5.Enabled = True
            Form5.AceIncud6.Enabled = True
            Form5.AceIncud7.Enabled = True
            Form5.AceIncud8.Enabled = True
            Form5.AceIncud9.Enabled = True
            Form5.AceIncud10.Enabled = True
            Form5.AceIncud11.Enabled = True
            Form5.AceRPMud1.Enabled = True
            Form5.AceRPMud2.Enabled = True
            Form5.AceRPMud3.Enabled = True
            Form5.AceRPMud4.Enabled = True
            Form5.AceRPMud5.Enabled = True
            Form5.AceRPMud6.Enabled = True
            Form5.AceRPMud7.Enabled = True
            Form5.AceRPMud8.Enabled = True
        End If

        ' For command 16, only the second half of the reply is used.
        wDATA = "16"
        dLen = 2
        write_read_comm()

        If bRet = False Or rLen <> 16 Then
            MessageBox.Show("設定値6の読込に失敗しました (" & rLen & ")" & vbLf & System.Text.Encoding.GetEncoding(932).GetString(rDATA), "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Form5.Close()
            Exit Sub
        End If

        ' Bytes 8 to 15 map to the eight RPM adjustments as hundredths clamped to 0..1, so byte 25
        ' becomes 0.25.
        For iLoop = 0 To 7
            vLoad = rDATA(iLoop + 8) / 100
            If vLoad < 0 Then vLoad = 0
            If vLoad > 1 Then vLoad = 1
            Form5.AccelRPMadj(iLoop).Value = vLoad
        Next

        Do
            Application.DoEvents()
            'EEPROMへの書き込み
            If (Form5.DialogResult = Windows.Forms.DialogResult.Yes) Then
                Form5.DialogResult = Windows.Forms.DialogResult.None

                ' The increase values are written unscaled, because the read did not divide them.
                ' For example, 150 becomes "96".
                wDATA = "24"
                For iLoop = 0 To 10
                    wDATA = wDATA & Microsoft.VisualBasic.Right("0" & Hex(Form5.AccelInc(iLoop).Value), 2)
                Next
                wDATA = wDATA & "FF"
                wDATA = wDATA & "FF"
                wDATA = wDATA & "FF"
                wDATA = wDATA & "FF"
                ' The sixteenth byte carries the checkbox state, mirroring the flag read from
                ' rDATA(15). It is followed by four FF filler bytes and 11 table values.
                If Form5.AccPumpUse.Checked = True Then
                    wDATA = wDATA & "FF"
                Else
                    wDATA = wDATA & "00"
                End If
                dLen = Len(wDATA)
                write_read_comm()

                If bRet = False Or rLen <> 6 Then
                    MessageBox.Show("設定値5の書き込みに失敗しました " & System.Text.Encoding.GetEncoding(932).GetString(rDATA), "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else

                    ' The first eight byte pairs of command 26 are always 00, and the edited
                    ' values fill bytes 8 to 15, the same half that command 16 is read from.
                    wDATA = "26"
                    For iLoop = 0 To 7
                        wDATA = wDATA & Microsoft.VisualBasic.Right("0" & Hex(0), 2)
                    Next
                    ' Each adjustment is multiplied by 100 back into a byte. For example, 0.25
                    ' becomes 25, which is "19".
                    For iLoop = 0 To 7
                        wDATA = wDATA & Microsoft.VisualBasic.Right("0" & Hex(Form5.AccelRPMadj(iLoop).Value * 100), 2)
                    Next
                    dLen = Len(wDATA)
                    write_read_comm()

                    If bRet = False Or rLen <> 6 Then
                        MessageBox.Show("設定値6の書き込みに失敗しました " & System.Text.Encoding.GetEncoding(932).GetString(rDATA), "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        MessageBox.Show("設定値を本体に保存しました", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        bEEsave = True
                    End If
                End If
            End If

            ' This uses the same Abort, warn and Cancel-keeps-open rule as the correction editor,
            ' applied to Form5.
            If (Form5.DialogResult = Windows.Forms.DialogResult.Abort) And bEEsave = False Then
                Dim vResult As Boolean
                vResult = MessageBox.Show("設定値を保存しないと本体に記憶されません", "警告", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Cancel
                If vResult = True Then Form5.DialogResult = Windows.Forms.DialogResult.None
            End If

        Loop While (Form5.DialogResult <> Windows.Forms.DialogResult.Abort)
        Form5.Close()

    End Sub


    ''' <summary>
    ''' Loads the 11 engine-start values into Form6 and writes them back with command 27 using the
    ''' same polling loop.
    ''' </summary>
    Private Sub 始動補正_Click(sender As Object, e As EventArgs) Handles 始動補正ToolStripMenuItem.Click
        Dim iLoop As Integer
        Dim bEEsave As Boolean = False
        Dim vLoad As Single

        'USB接続されているか
        If (LabelSTATUS.Text <> "接続中") Then
            MessageBox.Show("USBが接続されていません。接続ボタンを最初に押してください。",
            "操作エラー",
            MessageBoxButtons.OK,
            MessageBoxIcon.Error)
            Exit Sub
        End If

        AddOwnedForm(Form6)
        Form6.Show()

        wDATA = "17           'コマンド1　EEPROM(bank7)読込"
        dLen = 2
        write_read_comm()

        If bRet = False Or rLen <> 16 Then
            MessageBox.Show("設定値7の読込に失敗しました (" & rLen & ")" & vbLf & System.Text.Encoding.GetEncoding(932).GetString(rDATA), "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Form6.Close()
            Exit Sub
        End If

        ' Start values are stored in tenths and clamped to 0..10, so byte 35 becomes 3.5 and byte
        ' 120 becomes 10.
        For iLoop = 0 To 10
            vLoad = rDATA(iLoop) / 10
            If vLoad < 0 Then vLoad = 0
            If vLoad > 10 Then vLoad = 10

            Form6.EngineStart(iLoop).Value = vLoad
        Next

        Do
            Application.DoEvents()
            'EEPROMへの書き込み
            If (Form6.DialogResult = Windows.Forms.DialogResult.Yes) Then
                Form6.DialogResult = Windows.Forms.DialogResult.None
                wDATA = "27"
                ' Values are scaled by 10 to reverse the read. For example, 3.5 becomes 35, which
                ' is "23". The five FF bytes that follow bring the payload to 16 byte pairs.
                For iLoop = 0 To 10
                    wDATA = wDATA & Microsoft.VisualBasic.Right("0" & Hex(Form6.EngineStart(iLoop).Value * 10), 2)
                Next
                '  サブコン設定を残すか否か
                wDATA = wDATA & "FF"
                wDATA = wDATA & "FF"
                wDATA = wDATA & "FF"
                wDATA = wDATA & "FF"
                wDATA = wDATA & "FF"

                dLen = Len(wDATA)
                write_read_comm()

                ' This single write is the only save step here, so its 6-byte reply alone decides
                ' whether bEEsave is set.
                If bRet = False Or rLen <> 6 Then
                    MessageBox.Show("設定値7の書き込みに失敗しました " & System.Text.Encoding.GetEncoding(932).GetString(rDATA), "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    MessageBox.Show("設定値を本体に保存しました", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    bEEsave = True
                End If
            End If


            If (Form6.DialogResult = Windows.Forms.DialogResult.Abort) And bEEsave = False Then
                Dim vResult As Boolean
                vResult = MessageBox.Show("設定値を保存しないと本体に記憶されません", "警告", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Cancel
                If vResult = True Then Form6.DialogResult = Windows.Forms.DialogResult.None
            End If

        Loop While (Form6.DialogResult <> Windows.Forms.DialogResult.Abort)
        Form6.Close()

    End Sub

    ''' <summary>
    ''' Shows the second grid and its comment box, hides the first, and keeps the two menu checks
    ''' exclusive. It also narrows the value-change control to the sub limits so that typed values
    ''' stay in that map's range.
    ''' </summary>
    Private Sub サブコン時燃料編集_Click(sender As Object, e As EventArgs) Handles サブコン時燃料編集ToolStripMenuItem.Click
        サブコン時燃料編集ToolStripMenuItem.Checked = True
        リミット燃料編集ToolStripMenuItem.Checked = False
        DataGridViewUserControl1.Visible = False
        DataGridViewUserControl2.Visible = True
        CommentBox_Full.Visible = False
        CommentBox_Sub.Visible = True
        値変更値.Maximum = FI_max_Sub
        値変更値.Minimum = FI_min_Sub
        PictureBox2.Refresh()
        PictureBox5.Refresh()
    End Sub

    ''' <summary>
    ''' The mirror of the handler above: it shows the first grid and applies the full limits. The
    ''' two picture boxes are redrawn so they reflect the grid now in view.
    ''' </summary>
    Private Sub リミット燃料編集_Click(sender As Object, e As EventArgs) Handles リミット燃料編集ToolStripMenuItem.Click
        サブコン時燃料編集ToolStripMenuItem.Checked = False
        リミット燃料編集ToolStripMenuItem.Checked = True
        DataGridViewUserControl1.Visible = True
        DataGridViewUserControl2.Visible = False
        CommentBox_Full.Visible = True
        CommentBox_Sub.Visible = False
        値変更値.Maximum = FI_max_Full
        値変更値.Minimum = FI_min_Full
        PictureBox2.Refresh()
        PictureBox5.Refresh()
    End Sub

    ''' <summary>
    ''' Picks an init file and passes it to writeinifile. The port settings in stDCB are reapplied
    ''' with SetCommState before the transfer, and the returned bRet is not checked.
    ''' </summary>
    Private Sub 初期値書込ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 初期値書込ToolStripMenuItem.Click
        Dim writeiniDialog As New OpenFileDialog()

        'USB接続されているか
        If (LabelSTATUS.Text <> "接続中") Then
            MessageBox.Show("USBが接続されていません。接続ボタンを最初に押してください。",
            "操作エラー",
            MessageBoxButtons.OK,
            MessageBoxIcon.Error)
            Exit Sub
        End If

        bRet = SetCommState(hComm, stDCB)

        writeiniDialog.Title = "初期値書込"
        writeiniDialog.Filter = "eBreaker Init file(*.ebi)|*ebi"
        writeiniDialog.FilterIndex = 1
        writeiniDialog.RestoreDirectory = True

        '[ファイルを開く]ダイアログを表示する
        If writeiniDialog.ShowDialog() = DialogResult.OK Then
            ' buttonOnOFF(False)/(True) and the wait cursor bracket the transfer. Because none of
            ' these steps run in a Try block, an exception inside writeinifile would skip the
            ' restore lines.
            buttonOnOFF(False)
            Application.UseWaitCursor = True
            writeinifile(writeiniDialog.FileName)
            Application.UseWaitCursor = False
            buttonOnOFF(True)
        End If

    End Sub

    ''' <summary>
    ''' Uses the same dialog and setup as the write handler, but the chosen file goes to
    ''' verifyinifile.
    ''' </summary>
    Private Sub 初期値照合ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 初期値照合ToolStripMenuItem.Click
        Dim verifyiniDialog As New OpenFileDialog()

        'USB接続されているか
        If (LabelSTATUS.Text <> "接続中") Then
            MessageBox.Show("USBが接続されていません。接続ボタンを最初に押してください。",
            "操作エラー",
            MessageBoxButtons.OK,
            MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The comm state is reapplied here as well, before the dialog opens, so it happens even if
        ' the user cancels.
        bRet = SetCommState(hComm, stDCB)

        verifyiniDialog.Title = "初期値照合書込"
        verifyiniDialog.Filter = "eBreaker Init file(*.ebi)|*ebi"
        verifyiniDialog.FilterIndex = 1
        verifyiniDialog.RestoreDirectory = True

        '[ファイルを開く]ダイアログを表示する
        If verifyiniDialog.ShowDialog() = DialogResult.OK Then
            buttonOnOFF(False)
            Application.UseWaitCursor = True
            verifyinifile(verifyiniDialog.FileName)
            Application.UseWaitCursor = False
            buttonOnOFF(True)
        End If
    End Sub

    ''' <summary>
    ''' Asks for a destination file and passes it to readinifile. Unlike the two open handlers, this
    ''' one sets no wait cursor and does not call buttonOnOFF.
    ''' </summary>
    Private Sub 初期値保存ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 初期値保存ToolStripMenuItem.Click
        Dim result As DialogResult

        'Read Dialog用オブジェクトを作成する
        Dim readiniDialog As New SaveFileDialog()

        'USB接続されているか
        If (LabelSTATUS.Text <> "接続中") Then
            MessageBox.Show("USBが接続されていません。接続ボタンを最初に押してください。",
            "操作エラー",
            MessageBoxButtons.OK,
            MessageBoxIcon.Error)
            Exit Sub
        End If

        bRet = SetCommState(hComm, stDCB)

        '[ファイルの種類]に表示される選択肢を指定する

        readiniDialog.Title = "名前をつけて初期値を保存"
        readiniDialog.Filter = "eBreaker Init file(*.ebi)|*ebi"
        readiniDialog.FilterIndex = 1
        readiniDialog.RestoreDirectory = True

        '[ファイルを保存]ダイアログを表示する
        result = readiniDialog.ShowDialog()

        ' Any result other than Cancel is treated as a confirmed save.
        If result = DialogResult.Cancel Then
            Exit Sub
        Else
            ' The extension is added when the last four characters are not ".ebi". For example,
            ' "map" becomes "map.ebi", while "map.ebi" is left as it is.
            If Microsoft.VisualBasic.Right(readiniDialog.FileName, 4) <> ".ebi" Then
                readiniDialog.FileName = readiniDialog.FileName & ".ebi"
            End If
            readinifile(readiniDialog.FileName)
        End If

    End Sub

End Class

' Handles a live monitor window and bulk edits to the fuel-map grids. The monitor handler checks
' the connection label, opens Form3 and reads a 64-byte program-info reply. It then polls the
' device in a loop with one-character commands through write_read_comm, which works on shared
' fields: wDATA and dLen are set before each call, and bRet, rLen and rDATA are read after it.
' Each edit handler picks a grid and its limits from the サブコン時燃料編集 menu check and changes only the
' selected cells. It clears InitFlag during the writes, sets it again, then repaints PictureBox5
' or PictureBox2 depending on ComboBoxEditTh.
Imports System.Globalization

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loops until Form3's DialogResult becomes Abort. Each pass sends "a", then "n", then "p" if
    ''' enabled, then any pending button command. The first failed read leaves the loop early, and
    ''' Form3 is closed on either exit.
    ''' </summary>
    Private Sub テスト_Click(sender As System.Object, e As System.EventArgs) Handles テストToolStripMenuItem.Click
        Dim temp As Integer = 0
        Dim o2 As Integer = 0
        Dim lamda As Integer = 0
        Dim analog4 As Integer = 0
        Dim analog5 As Integer = 0
        Dim comp As Integer = 0
        Dim pulse As Integer = 0
        Dim sum1 As Integer
        Dim sum2 As Integer
        Dim Interrupt1 As Integer
        Dim Interrupt2 As Integer
        Dim EngineSpeed As Integer

        ' The connection state is judged only by LabelSTATUS showing exactly "接続中"; anything else
        ' stops before Form3 is opened.
        If LabelSTATUS.Text <> "接続中" Then
            MessageBox.Show("USBが接続されていません。接続ボタンを最初に押してください。", "操作エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Owning Form3 keeps it above Form1; the loop below reads Form3's check box, buttons and
        ' DialogResult on every pass.
        AddOwnedForm(Form3)
        Form3.Show()

        'プログラム名取得-------------------------------------------------
        wDATA = "?"
        dLen = 1
        ' After the call, the reply is judged only by bRet and rLen, and its bytes are read from
        ' rDATA.
        write_read_comm()

        ' Or evaluates both sides; either a false bRet or a length other than 64 fails. The error
        ' text decodes the raw reply with code page 932 (Shift_JIS).
        If bRet = False Or rLen <> 64 Then
            MessageBox.Show("プログラム情報の読込に失敗しました" & " (" & rLen & ")" & ControlChars.Lf _
                            & System.Text.Encoding.GetEncoding(932).GetString(rDATA), _
                            "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Form3.Close()
            Exit Sub
        End If

        ' The 64 reply bytes are shown as two 32-byte lines, decoded with code page 932.
        Form3.PinfoLabel14.Text = System.Text.Encoding.GetEncoding(932).GetString(rDATA, 0, 32) & ControlChars.Lf _
                                & System.Text.Encoding.GetEncoding(932).GetString(rDATA, 32, 32)

        Do
            '-------------------------------------------------------------------
            wDATA = "a"
            dLen = 1
            write_read_comm()

            If bRet = False Or rLen <> 20 Then
                MessageBox.Show("アナログデータの読込に失敗しました" & " (" & rLen & ")" & ControlChars.Lf _
                                & System.Text.Encoding.GetEncoding(932).GetString(rDATA), _
                                "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Do
            End If

            ' Each channel is four ASCII hex digits scaled by 1/256. For example, "1A80" is 6784,
            ' and 6784 / 256 is 26.5. Storing that in an Integer rounds half to even, giving 26.
            temp = Int32.Parse(Chr(rDATA(0)) & Chr(rDATA(1)) & Chr(rDATA(2)) & Chr(rDATA(3)), NumberStyles.HexNumber) / 256.0#
            ' From "FF80" upward the rounded result is 256 (65408 / 256 = 255.5 rounds to 256), so
            ' the cap holds the value at 255. The same cap follows each channel below.
            If temp >= 255 Then temp = 255
            o2 = Int32.Parse(Chr(rDATA(4)) & Chr(rDATA(5)) & Chr(rDATA(6)) & Chr(rDATA(7)), NumberStyles.HexNumber) / 256.0#
            If o2 >= 255 Then o2 = 255
            lamda = Int32.Parse(Chr(rDATA(8)) & Chr(rDATA(9)) & Chr(rDATA(10)) & Chr(rDATA(11)), NumberStyles.HexNumber) / 256.0#
            If lamda >= 255 Then lamda = 255
            analog4 = Int32.Parse(Chr(rDATA(12)) & Chr(rDATA(13)) & Chr(rDATA(14)) & Chr(rDATA(15)), NumberStyles.HexNumber) / 256.0#
            If analog4 >= 255 Then analog4 = 255
            analog5 = Int32.Parse(Chr(rDATA(16)) & Chr(rDATA(17)) & Chr(rDATA(18)) & Chr(rDATA(19)), NumberStyles.HexNumber) / 256.0#
            If analog5 >= 255 Then analog5 = 255

            ' Only temp and o2 are written to Form3; the Integer values convert implicitly to
            ' label text.
            Form3.Label5.Text = temp
            Form3.Label6.Text = o2

            '-------------------------------------------------------------------
            wDATA = "n"
            dLen = 1
            write_read_comm()

            If bRet = False Or rLen <> 2 Then
                MessageBox.Show("コンパレータ入力の読込に失敗しました" & " (" & rLen & ")" & ControlChars.Lf _
                                & System.Text.Encoding.GetEncoding(932).GetString(rDATA), _
                                "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Do
            End If

            ' Two hex digits give one byte. Bits 7 and 6 read as active-low: a cleared bit shows
            ' "ON". For example, "3F" shows both ON, and "80" shows Label10 OFF and Label11 ON.
            comp = Int32.Parse(Chr(rDATA(0)) & Chr(rDATA(1)), NumberStyles.HexNumber)

            If (comp And &H80) = 0 Then
                Form3.Label10.Text = "ON"
            Else
                Form3.Label10.Text = "OFF"
            End If

            If (comp And &H40) = 0 Then
                Form3.Label11.Text = "ON"
            Else
                Form3.Label11.Text = "OFF"
            End If

            ' Refresh repaints both picture boxes at once, so their drawing reflects this pass's
            ' readings before the next command is sent.
            Form3.PictureBox1.Refresh()
            Form3.PictureBox2.Refresh()

            '-------------------------------------------------------------------
            If Form3.CheckBox1.Checked Then
                wDATA = "p"
                dLen = 1
                write_read_comm()

                If bRet = False Or rLen <> 16 Then
                    MessageBox.Show("パルスデータの読込に失敗しました" & " (" & rLen & ")" & ControlChars.Lf _
                                    & System.Text.Encoding.GetEncoding(932).GetString(rDATA), _
                                    "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Do
                End If

                pulse = Int32.Parse(Chr(rDATA(0)) & Chr(rDATA(1)) & Chr(rDATA(2)) & Chr(rDATA(3)), NumberStyles.HexNumber)
                EngineSpeed = Int32.Parse(Chr(rDATA(4)) & Chr(rDATA(5)) & Chr(rDATA(6)) & Chr(rDATA(7)), NumberStyles.HexNumber)
                Interrupt1 = Int32.Parse(Chr(rDATA(8)) & Chr(rDATA(9)) & Chr(rDATA(10)) & Chr(rDATA(11)), NumberStyles.HexNumber)
                Interrupt2 = Int32.Parse(Chr(rDATA(12)) & Chr(rDATA(13)) & Chr(rDATA(14)) & Chr(rDATA(15)), NumberStyles.HexNumber)

                Form3.Label7.Text = pulse
                Form3.Label9.Text = EngineSpeed
                Form3.Label18.Text = Interrupt1
                Form3.Label17.Text = Interrupt2
                sum1 = pulse + EngineSpeed
                sum2 = Interrupt1 + Interrupt2

                ' Green needs every condition: the totals within 9 of each other, both totals
                ' above 100, pulse below EngineSpeed, and Interrupt1 below Interrupt2. For
                ' example, 60 and 70 give 130, and 62 and 72 give 134. The difference of -4
                ' passes, so all four labels turn green.
                If sum1 - sum2 > -10 And sum1 - sum2 < 10 And sum1 > 100 And sum2 > 100 _
                    And pulse < EngineSpeed And Interrupt1 < Interrupt2 Then

                    Form3.Label7.BackColor = Color.LightGreen
                    Form3.Label9.BackColor = Color.LightGreen
                    Form3.Label18.BackColor = Color.LightGreen
                    Form3.Label17.BackColor = Color.LightGreen

                Else
                    Form3.Label7.BackColor = Color.White
                    Form3.Label9.BackColor = Color.White
                    Form3.Label18.BackColor = Color.White
                    Form3.Label17.BackColor = Color.White
                End If
            End If

            '-------------------------------------------------------------------
            If Form3.DialogResult = DialogResult.Yes Then
                ' Form3 reports a button press through DialogResult Yes. Resetting it to None here
                ' sends the command once per press. The focused button picks the command; only one
                ' control holds focus, so at most one command is sent. The reply is shown without
                ' any length check.
                Form3.DialogResult = DialogResult.None
                If Form3.Button2.Focused Then
                    wDATA = "g"
                    dLen = 1
                    write_read_comm()
                    MessageBox.Show(System.Text.Encoding.GetEncoding(932).GetString(rDATA), "返答", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                If Form3.Button3.Focused Then
                    wDATA = "l"
                    dLen = 1
                    write_read_comm()
                    MessageBox.Show(System.Text.Encoding.GetEncoding(932).GetString(rDATA), "返答", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                If Form3.Button4.Focused Then
                    wDATA = "i"
                    dLen = 1
                    write_read_comm()
                    MessageBox.Show(System.Text.Encoding.GetEncoding(932).GetString(rDATA), "返答", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                If Form3.Button6.Focused Then
                    wDATA = "j"
                    dLen = 1
                    write_read_comm()
                    MessageBox.Show(System.Text.Encoding.GetEncoding(932).GetString(rDATA), "返答", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                If Form3.Button5.Focused Then
                    wDATA = "e"
                    dLen = 1
                    write_read_comm()
                    MessageBox.Show(System.Text.Encoding.GetEncoding(932).GetString(rDATA), "返答", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If

        Loop While Form3.DialogResult <> DialogResult.Abort 'リセットが押されるまではループ

        ' Reached when Form3's DialogResult is Abort or after a failed read.
        Form3.Close()
    End Sub

    ''' <summary>
    ''' Multiplies each selected cell by the selected 倍率値 item and rounds with CInt, which rounds
    ''' half to even. For example, 123 × 1.1 = 135.3 becomes 135. The result is then clamped to the
    ''' chosen grid's limits.
    ''' </summary>
    Private Sub 倍率変更_Click(sender As System.Object, e As System.EventArgs) Handles 倍率変更.Click
        Dim maxv As Single
        Dim minv As Single
        Dim i As Object
        Dim dgv As DataGridView

        ' The menu check chooses both the grid and its own min and max limits together. Every edit
        ' handler in this file repeats this pairing, so the two must be changed together.
        If サブコン時燃料編集ToolStripMenuItem.Checked Then
            minv = FI_min_Sub
            maxv = FI_max_Sub
            dgv = DataGridViewUserControl2
        Else
            minv = FI_min_Full
            maxv = FI_max_Full
            dgv = DataGridViewUserControl1
        End If

        ' InitFlag stays False only while cells are being written and is set True before the
        ' repaint; every edit handler here brackets its writes the same way.
        InitFlag = False
        ' With no cells selected the loop runs zero times, but the repaint still happens.
        For i = 0 To dgv.SelectedCells.Count - 1
            dgv.SelectedCells(i).Value = CInt(dgv.SelectedCells(i).Value * 倍率値.SelectedItem)
            If dgv.SelectedCells(i).Value > maxv Then dgv.SelectedCells(i).Value = maxv
            If dgv.SelectedCells(i).Value < minv Then dgv.SelectedCells(i).Value = minv

            ' Writes the clamped value back through the grid's column and row indexer, addressing
            ' the same cell again.
            dgv.Item(dgv.SelectedCells(i).ColumnIndex, dgv.SelectedCells(i).RowIndex).Value = dgv.SelectedCells(i).Value
        Next

        InitFlag = True
        ' An index above 20 repaints PictureBox5; otherwise PictureBox2 is repainted. The
        ' cell-click handler below splits on the same boundary (below 21).
        If ComboBoxEditTh.SelectedIndex > 20 Then
            PictureBox5.Refresh()
        Else
            PictureBox2.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Adds the selected 増減値 step, converted to Single, with no rounding, so fractional steps are
    ''' kept. Clamping follows. For example, with a max of 200, 198 + 5 gives 203, which is stored
    ''' as 200.
    ''' </summary>
    Private Sub 増_Click(sender As System.Object, e As System.EventArgs) Handles 増.Click
        Dim maxv As Single
        Dim minv As Single
        Dim i As Object
        Dim dgv As DataGridView

        If サブコン時燃料編集ToolStripMenuItem.Checked Then
            minv = FI_min_Sub
            maxv = FI_max_Sub
            dgv = DataGridViewUserControl2
        Else
            minv = FI_min_Full
            maxv = FI_max_Full
            dgv = DataGridViewUserControl1
        End If

        InitFlag = False
        For i = 0 To dgv.SelectedCells.Count - 1
            dgv.SelectedCells(i).Value += CSng(増減値.SelectedItem)
            If dgv.SelectedCells(i).Value > maxv Then dgv.SelectedCells(i).Value = maxv
            If dgv.SelectedCells(i).Value < minv Then dgv.SelectedCells(i).Value = minv
        Next

        InitFlag = True
        If ComboBoxEditTh.SelectedIndex > 20 Then
            PictureBox5.Refresh()
        Else
            PictureBox2.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the add handler but subtracts the selected step as returned, without CSng; it is
    ''' clamped the same way.
    ''' </summary>
    Private Sub 減_Click(sender As System.Object, e As System.EventArgs) Handles 減.Click
        Dim maxv As Single
        Dim minv As Single
        Dim i As Object
        Dim dgv As DataGridView

        If サブコン時燃料編集ToolStripMenuItem.Checked Then
            minv = FI_min_Sub
            maxv = FI_max_Sub
            dgv = DataGridViewUserControl2
        Else
            minv = FI_min_Full
            maxv = FI_max_Full
            dgv = DataGridViewUserControl1
        End If

        InitFlag = False
        For i = 0 To dgv.SelectedCells.Count - 1
            dgv.SelectedCells(i).Value -= 増減値.SelectedItem
            If dgv.SelectedCells(i).Value > maxv Then dgv.SelectedCells(i).Value = maxv
            If dgv.SelectedCells(i).Value < minv Then dgv.SelectedCells(i).Value = minv
        Next

        InitFlag = True
        If ComboBoxEditTh.SelectedIndex > 20 Then
            PictureBox5.Refresh()
        Else
            PictureBox2.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Checks 値変更値 against the limits before touching any cell. An out-of-range value is set to the
    ''' limit, an error is shown and nothing is written, so a second click applies the clamped
    ''' value.
    ''' </summary>
    Private Sub 値変更_Click(sender As System.Object, e As System.EventArgs) Handles 値変更.Click, 値変更ToolStripMenuItem.Click
        Dim maxv As Single
        Dim minv As Single
        Dim i As Object
        Dim dgv As DataGridView

        If サブコン時燃料編集ToolStripMenuItem.Checked Then
            minv = FI_min_Sub
            maxv = FI_max_Sub
            dgv = DataGridViewUserControl2
        Else
            minv = FI_min_Full
            maxv = FI_max_Full
            dgv = DataGridViewUserControl1
        End If

        If Convert.ToSingle(値変更値.Value) > maxv Then
            値変更値.Value = maxv
            MessageBox.Show("設定値が最大値を超えてます", "設定値エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If Convert.ToSingle(値変更値.Value) < minv Then
            値変更値.Value = minv
            MessageBox.Show("設定値が最小値を超えてます", "設定値エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        InitFlag = False
        For i = 0 To dgv.SelectedCells.Count - 1
            ' Every selected cell receives the same value.
            dgv.SelectedCells(i).Value = 値変更値.Value
        Next

        InitFlag = True
        If ComboBoxEditTh.SelectedIndex > 20 Then
            PictureBox5.Refresh()
        Else
            PictureBox2.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Only while ComboBoxEditTh is in its first 21 entries. A click on a data row selects the
    ''' entry with that row index and repaints PictureBox2. Header clicks (RowIndex -1) are ignored.
    ''' </summary>
    Private Sub DataGridViewUserControl1_CellMouseUp(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridViewUserControl1.CellMouseUp
        If ComboBoxEditTh.SelectedIndex < 21 Then
            If e.RowIndex >= 0 Then
                ComboBoxEditTh.SelectedIndex = e.RowIndex
                PictureBox2.Refresh()
            End If
        End If
    End Sub

    Private Sub CommentBox_TextChanged(sender As System.Object, e As System.EventArgs) Handles CommentBox_Full.TextChanged
        ' Every keystroke copies the full text into the comment array slot at
        ' SelectedEditMapIndex, so the array always holds the box's current text.
        comment(SelectedEditMapIndex) = CommentBox_Full.Text
    End Sub

    Private Sub 編集EToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 編集EToolStripMenuItem.Click
        ' Paste is enabled only when the clipboard holds text, checked each time the edit menu is
        ' clicked.
        If Clipboard.ContainsText() Then
            貼り付けVToolStripMenuItem.Enabled = True
        Else
            貼り付けVToolStripMenuItem.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Besides the paste check, the menu caption shows the current 値変更値 through "####0". This
    ''' rounds to a whole number; for example, 1234.6 is shown as "1235".
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        If Clipboard.ContainsText() Then
            貼り付けToolStripMenuItem.Enabled = True
        Else
            貼り付けToolStripMenuItem.Enabled = False
        End If

        値変更ToolStripMenuItem.Text = "値変更(" + 値変更値.Value.ToString("####0") + ")"
    End Sub

    ''' <summary>
    ''' Enables paste only when the clipboard holds text.
    ''' </summary>
    Private Sub ContextMenuStrip2_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip2.Opening
        If Clipboard.ContainsText() Then
            貼り付けToolStripMenuItem2.Enabled = True
        Else
            貼り付けToolStripMenuItem2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Enables paste only when the clipboard holds text.
    ''' </summary>
    Private Sub ContextMenuStrip3_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip3.Opening
        If Clipboard.ContainsText() Then
            貼り付けToolStripMenuItem3.Enabled = True
        Else
            貼り付けToolStripMenuItem3.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The factor comes from the clicked item's text with its first character removed; for example,
    ''' a text such as "x1.25" gives 1.25. Convert.ToSingle parses it with the current culture.
    ''' Unlike 倍率変更, the product is not rounded before clamping.
    ''' </summary>
    Private Sub sub倍率変更_Click(sender As System.Object, e As System.EventArgs) Handles X05ToolStripMenuItem.Click, X075ToolStripMenuItem.Click, X08ToolStripMenuItem.Click, X09ToolStripMenuItem.Click, X11ToolStripMenuItem.Click, X12ToolStripMenuItem.Click, X125ToolStripMenuItem.Click, X2ToolStripMenuItem.Click
        Dim maxv As Single
        Dim minv As Single
        Dim i As Object
        Dim dgv As DataGridView
        Dim t As ToolStripMenuItem

        If サブコン時燃料編集ToolStripMenuItem.Checked Then
            minv = FI_min_Sub
            maxv = FI_max_Sub
            dgv = DataGridViewUserControl2
        Else
            minv = FI_min_Full
            maxv = FI_max_Full
            dgv = DataGridViewUserControl1
        End If

        InitFlag = False
        t = DirectCast(sender, ToolStripMenuItem)
        For i = 0 To dgv.SelectedCells.Count - 1
            dgv.SelectedCells(i).Value *= Convert.ToSingle(t.Text.Remove(0, 1))
            If dgv.SelectedCells(i).Value > maxv Then dgv.SelectedCells(i).Value = maxv
            If dgv.SelectedCells(i).Value < minv Then dgv.SelectedCells(i).Value = minv
        Next

        InitFlag = True
        If ComboBoxEditTh.SelectedIndex > 20 Then
            PictureBox5.Refresh()
        Else
            PictureBox2.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' The amount comes from the clicked item's text with its first character dropped and is
    ''' converted to Single. It is added to each selected cell, and the result is clamped to the
    ''' chosen limits.
    ''' </summary>
    Private Sub sub増_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem7.Click, ToolStripMenuItem10.Click, ToolStripMenuItem11.Click, ToolStripMenuItem8.Click, ToolStripMenuItem12.Click, ToolStripMenuItem13.Click, ToolStripMenuItem14.Click, ToolStripMenuItem21.Click, ToolStripMenuItem22.Click, ToolStripMenuItem23.Click, ToolStripMenuItem24.Click, ToolStripMenuItem25.Click
        Dim maxv As Single
        Dim minv As Single
        Dim i As Object
        Dim dgv As DataGridView
        Dim t As ToolStripMenuItem

        If サブコン時燃料編集ToolStripMenuItem.Checked Then
            minv = FI_min_Sub
            maxv = FI_max_Sub
            dgv = DataGridViewUserControl2
        Else
            minv = FI_min_Full
            maxv = FI_max_Full
            dgv = DataGridViewUserControl1
        End If

        InitFlag = False
        t = DirectCast(sender, ToolStripMenuItem)

        For i = 0 To dgv.SelectedCells.Count - 1
            dgv.SelectedCells(i).Value += Convert.ToSingle(t.Text.Remove(0, 1))
            If dgv.SelectedCells(i).Value > maxv Then dgv.SelectedCells(i).Value = maxv
            If dgv.SelectedCells(i).Value < minv Then dgv.SelectedCells(i).Value = minv
        Next

        InitFlag = True
        If ComboBoxEditTh.SelectedIndex > 20 Then
            PictureBox5.Refresh()
        Else
            PictureBox2.Refresh()
        End If
    End Sub

End Class

' Provides the form logic for editing two fuel-map grids, switching between the 2D and 3D map
' views, and reading and writing the unit's settings over the serial link. Grid cell events
' validate and restrict input, and mark the selected column in Marker_Select and selectColumnIndex
' before repainting PictureBox2. ComboBoxEditTh drives the view: an index above 20 means 3D,
' otherwise 2D. The settings dialog shares wDATA, dLen, bRet, rLen and rDATA with write_read_comm,
' so each exchange sets wDATA and dLen, calls it, then checks bRet and rLen before reading rDATA.
Imports System.IO
Imports System.IO.Ports


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    'DataGridView2 に関連する処理
    'CellValidatingイベントハンドラ
    Private Sub DataGridViewUserControl2_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles DataGridViewUserControl2.CellValidating
        ' Checks run in order and the first match wins, so a lone "-" that Val reads as 0 reaches
        ' its own check only when 0 lies inside FI_min_Sub..FI_max_Sub. CancelEdit restores the
        ' old value, and e.Cancel keeps focus in the cell.
        Dim dgv As DataGridView = DirectCast(sender, DataGridView)

        '入力された文字列が空かどうかをチェック
        If e.FormattedValue.ToString() = "" Then
            '空ならキャンセル
            dgv.CancelEdit()
            e.Cancel = True
        ElseIf (e.FormattedValue.ToString().Length > 6) Then
            ' Any entry longer than six characters is rejected, whatever its numeric value.
            dgv.CancelEdit()
            e.Cancel = True
        ElseIf Val(e.FormattedValue.ToString) < FI_min_Sub Or _
          FI_max_Sub < Val(e.FormattedValue.ToString) Then
            ' Val reads only the leading numeric part, so "12a" is tested as 12 against
            ' FI_min_Sub..FI_max_Sub.
            dgv.CancelEdit()
            e.Cancel = True
        ElseIf e.FormattedValue.ToString() = "-" Then
            ' Catches a bare minus sign that passed the range check as zero.
            dgv.CancelEdit()
            e.Cancel = True
        ElseIf (Text.IndexOf("メンテナンス") >= 0) And _
          (Val(e.FormattedValue.ToString()) > ((240000 / (e.ColumnIndex + 2)) - DataGridViewUserControl1.Item(e.ColumnIndex, e.RowIndex).Value) * 0.95) Then
            ' In maintenance mode (window title contains メンテナンス) the value is capped at
            ' ((240000/(column+2)) minus the same cell in grid 1) times 0.95. For example, column
            ' 0 with 20000 in grid 1 gives (120000-20000)*0.95 = 95000. The cap is written into
            ' the cell instead of the typed value.
            dgv.CancelEdit()
            dgv.Item(e.ColumnIndex, e.RowIndex).Value = _
             ((240000 / (e.ColumnIndex + 2)) - DataGridViewUserControl1.Item(e.ColumnIndex, e.RowIndex).Value) * 0.95
            e.Cancel = True
        End If

    End Sub

    'CellValidatedイベントハンドラ
    Private Sub DataGridViewUserControl2_CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridViewUserControl2.CellValidated
        Dim dgv As DataGridView = DirectCast(sender, DataGridView)

        ' Clears any row error once the cell passes validation.
        dgv.Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    Private Sub DataGridViewUserControl2_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles DataGridViewUserControl2.CellFormatting
        '値がnullなら何もしない
        If e.Value Is Nothing Then
            Return
        End If

        ' Converts the stored value to Single so the grid shows it as a number.
        e.Value = CType(e.Value, Single)

    End Sub

    Private Sub DataGridViewUserControl2_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles DataGridViewUserControl2.EditingControlShowing

        ' Only text-box editors get the key filter; other editor types are left alone.
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            Dim dgv As DataGridView = DirectCast(sender, DataGridView)

            ' KeyPress イベントの登録
            Dim tb As DataGridViewTextBoxEditingControl = CType(e.Control, DataGridViewTextBoxEditingControl)
            ' DataGridView reuses its editing control, so the handler is removed before it is
            ' added to avoid stacking duplicate KeyPress handlers.
            RemoveHandler tb.KeyPress, AddressOf dataGridView2TextBox_KeyPress
            AddHandler tb.KeyPress, AddressOf dataGridView2TextBox_KeyPress

        End If
    End Sub

    ''' <summary>
    ''' Lets through digits, Backspace, '.' and '-' only. Any other key is swallowed by setting
    ''' Handled. This filters keystrokes only; range and length are checked in CellValidating.
    ''' </summary>
    Private Sub dataGridView2TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        ' 入力を許可する文字
        If (("0"c <= e.KeyChar And _
         e.KeyChar <= "9"c) Or _
         e.KeyChar = ChrW(Keys.Back) Or _
         e.KeyChar = "."c Or _
         e.KeyChar = "-"c _
         ) Then
            Return
        End If

        e.Handled = True

    End Sub


    Private Sub 表示モード切替ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles モード切替ToolStripMenuItem.Click, 表示モード切替.Click
        Dim I As Object = Nothing

        ' A visible PictureBox5 means the 3D view is showing, so this branch switches to 2D and
        ' first picks which row to edit.
        If PictureBox5.Visible Then
            ' The menu check decides whether grid 1 or grid 2 supplies the current row.
            If Not サブコン時燃料編集ToolStripMenuItem.Checked Then

                If DataGridViewUserControl1.CurrentCell Is Nothing Then
                    For I = 0 To 20
                        If Select_Row(I) = True Then
                            Exit For
                        End If
                    Next
                    ' With no Select_Row flag among 0..20 the loop ends with I = 21, so the first
                    ' row is used.
                    If I > 20 Then I = 0
                    ComboBoxEditTh.SelectedIndex = I
                Else
                    ComboBoxEditTh.SelectedIndex = DataGridViewUserControl1.CurrentRow.Index
                End If
            Else
                If DataGridViewUserControl2.CurrentCell Is Nothing Then
                    For I = 0 To 20
                        If Select_Row(I) = True Then
                            Exit For
                        End If
                    Next
                    If I > 20 Then I = 0
                    ComboBoxEditTh.SelectedIndex = I
                Else
                    ComboBoxEditTh.SelectedIndex = DataGridViewUserControl2.CurrentRow.Index
                End If

            End If

            ' Setting ComboBoxEditTh.SelectedIndex to 0..20 already reaches DisplayMap_2D through
            ' its change handler. This call makes sure the view switches even when the index did
            ' not change.
            DisplayMap_2D()

        Else
            ' From 2D the button goes straight to 3D.
            DisplayMap_3D()
        End If

    End Sub

    ''' <summary>
    ''' Shows the 3D picture and enables axis reversal, which is only offered in 3D.
    ''' </summary>
    Private Sub DisplayMap_3D()
        PictureBox5.Visible = True
        表示モード切替.Checked = False

        モード切替ToolStripMenuItem.Text = "2Dモードへ切替"

        スロポジ軸反転.Enabled = True
        スロポジ軸反転ToolStripMenuItem.Enabled = True

        ' Selecting the last item keeps the combo box consistent with 3D. When that index is above
        ' 20, the change handler also routes here.
        ComboBoxEditTh.SelectedIndex = ComboBoxEditTh.Items.Count - 1
    End Sub

    ''' <summary>
    ''' Hides the 3D picture and disables axis reversal for the 2D view.
    ''' </summary>
    Private Sub DisplayMap_2D()
        PictureBox5.Visible = False
        表示モード切替.Checked = True

        モード切替ToolStripMenuItem.Text = "3Dモードへ切替"

        スロポジ軸反転.Enabled = False
        スロポジ軸反転ToolStripMenuItem.Enabled = False

        ' Repaints the 2D map for the newly chosen row.
        PictureBox2.Refresh()

    End Sub

    ''' <summary>
    ''' Default values that are replaced by the clamped values read from the unit.
    ''' </summary>
    Private Sub 設定_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 本体設定.Click, 本体設定ToolStripMenuItem.Click
        Dim TPSvalue As Integer = 0
        Dim RPMvalue As Integer = 0
        Dim limitRPMraw As Integer = 0
        Dim normal_raw As Integer = 0
        Dim limit_raw As Integer = 0
        Dim LimitRPM As Integer = 0
        Dim wait_counter As Integer = 0
        Dim TPSMIN As Integer = 0
        Dim TPSMAX As Integer = 0
        Dim clunkKeyNum As Integer = 10
        Dim clunkIndex As Integer = 3
        Dim clunkmode As Integer = 0
        Dim limitmode As Integer = 0
        Dim flashmode As Integer = 0
        Dim End_CommandFlash As Boolean = False
        Dim NormalRPM As Integer = 9500
        Dim LimitRPM_RPM As Integer = 9000
        Dim Ign_ADJ As Single = 34
        Dim rect As System.Drawing.Rectangle

        'USBが接続されていない場合に表示
        If LabelSTATUS.Text <> "接続中" Then
            MessageBox.Show("USBが接続されていません。接続ボタンを最初に押してください。", _
                       "操作エラー",
                       MessageBoxButtons.OK,
                       MessageBoxIcon.Error)
            Exit Sub

        End If

        ' Owning Form2 keeps it above this form. It is shown modeless so the polling loop below
        ' can run.
        Me.AddOwnedForm(Form2)
        Form2.Show()


        'AVPグラフ等の項目をメンテナンスモードのみ表示
        If Text.IndexOf("メンテナンス") >= 0 Then
            Form2.Label2.Visible = True
            Form2.AVPvalue.Visible = True
            Form2.AVPgraph.Visible = True
            Form2.PictureBox6.Visible = True
            Form2.Label18.Visible = True
            Form2.IGnitionADJ.Visible = True
            Form2.Label30.Visible = True
            Form2.NormalToLimitRPM.Visible = True
            Form2.Label31.Visible = True
            Form2.LimitToNormalRPM.Visible = True
            Form2.Label14.Visible = True
            Form2.ClunkKeyNum.Visible = True
            Form2.Label15.Visible = True
            Form2.ClunkIndex.Visible = True
            Form2.Label16.Visible = True
            Form2.ComboBox1.Visible = True
            Form2.Label17.Visible = True
            Form2.ComboBox2.Visible = True
        End If

        'パラメータの読込
        wDATA = "?"
        dLen = 1
        write_read_comm()
        If bRet = False Or rLen <> 64 Then
            ' Whatever came back in rDATA is shown as text to help diagnose the failure.
            MessageBox.Show("プログラム情報の読込に失敗しました" & " (" & rLen & ")" & vbLf & _
                            System.Text.Encoding.GetEncoding(932).GetString(rDATA), _
                            "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Form2.Close()
            Exit Sub
        End If
        Form2.PinfoLabel14.Text = System.Text.Encoding.GetEncoding(932).GetString(rDATA, 0, 32) & vbLf & System.Text.Encoding.GetEncoding(932).GetString(rDATA, 32, 32)


        '初期値の読込
        wDATA = "10"
        dLen = 2
        write_read_comm()
        If bRet = False Or rLen <> 16 Then
            MessageBox.Show("初期値の読込に失敗しました" & " (" & rLen & ")" & vbLf & _
                            System.Text.Encoding.GetEncoding(932).GetString(rDATA), _
                            "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Form2.Close()
            Exit Sub
        End If

        clunkmode = rDATA(0)
        ' Any mode byte above 9 is clamped to 10.
        If clunkmode > 9 Then clunkmode = 10

        ' The byte is clamped to 89..150 and shown as index LimitRPM-89. For example, 100 gives
        ' index 11, and anything below 90 gives index 0.
        LimitRPM = rDATA(1)
        If LimitRPM > 150 Then LimitRPM = 150
        If LimitRPM < 90 Then LimitRPM = 89

        Form2.LimitRPM.SelectedIndex = LimitRPM - 89

        ' Dead-zone bytes above 100 are treated as unset and reset to 0.
        normal_raw = rDATA(2)
        limit_raw = rDATA(3)
        If normal_raw > 100 Then normal_raw = 0
        If limit_raw > 100 Then limit_raw = 0
        Form2.TrackBar1.Value = normal_raw
        Form2.NumericUpDown1.Value = normal_raw
        Form2.TrackBar2.Value = limit_raw
        Form2.NumericUpDown2.Value = limit_raw

        ' Clamped to 10..23 and 3..11 before being put into the numeric controls.
        clunkKeyNum = rDATA(4)
        clunkIndex = rDATA(5)
        If clunkKeyNum < 10 Then
            clunkKeyNum = 10
        ElseIf clunkKeyNum > 23 Then
            clunkKeyNum = 23
        End If
        If clunkIndex < 3 Then
            clunkIndex = 3
        ElseIf clunkIndex > 11 Then
            clunkIndex = 11
        End If
        Form2.ClunkKeyNum.Value = clunkKeyNum
        Form2.ClunkIndex.Value = clunkIndex

        ' Any nonzero byte counts as 1, so the combo box index is 0 or 1.
        limitmode = rDATA(6)
        If limitmode = 0 Then
            limitmode = 0
        Else
            limitmode = 1
        End If
        Form2.ComboBox1.SelectedIndex = limitmode

        ' Same 0/1 normalization as the limit mode.
        flashmode = rDATA(7)
        If flashmode = 0 Then
            flashmode = 0
        Else
            flashmode = 1
        End If
        Form2.ComboBox2.SelectedIndex = flashmode

        ' Little-endian 16-bit value in tenths. For example, byte 8 = 84 and byte 9 = 1 give 340,
        ' shown as 34.0, then clamped to 0..60.
        Ign_ADJ = (rDATA(9) * 256 + rDATA(8)) / 10
        If Ign_ADJ > 60 Then Ign_ADJ = 60
        If Ign_ADJ < 0 Then Ign_ADJ = 0
        Form2.IGnitionADJ.Value = Ign_ADJ

        ' These bytes count hundreds, so 95 becomes 9500.
        NormalRPM = rDATA(10) * 100
        LimitRPM_RPM = rDATA(11) * 100

        If NormalRPM > 16000 Then NormalRPM = 16000
        If NormalRPM < 0 Then LimitRPM_RPM = 0
        If LimitRPM_RPM > 16000 Then LimitRPM_RPM = 16000
        ' The limit value is kept below the normal one. For example, normal 9000 and limit 9500
        ' give limit 8500, which is then floored at 0.
        If NormalRPM < LimitRPM_RPM Then LimitRPM_RPM = NormalRPM - 500
        If LimitRPM_RPM < 0 Then LimitRPM_RPM = 0

        Form2.NormalToLimitRPM.Value = NormalRPM
        Form2.LimitToNormalRPM.Value = LimitRPM_RPM

        ' Each pass polls the analog input, redraws the throttle display, lets Form2 handle
        ' clicks, and acts on Form2.DialogResult: Yes writes the settings, and Abort ends the
        ' loop.
        Do
            wDATA = "a"
            dLen = 1
            write_read_comm()
            If bRet = False Or rLen <> 20 Then
                MessageBox.Show("アナログデータの読込に失敗しました" & " (" & rLen & ")" & vbLf & _
                                System.Text.Encoding.GetEncoding(932).GetString(rDATA), _
                                "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Do
            End If

            ' The first four reply bytes are ASCII hex digits. Dividing by 256 keeps the high
            ' byte, so "8000" gives 32768/256 = 128, capped at 255.
            TPSvalue = CInt(Int32.Parse(Chr(rDATA(0)) & Chr(rDATA(1)) & Chr(rDATA(2)) & Chr(rDATA(3)), System.Globalization.NumberStyles.HexNumber) / 256)
            If TPSvalue >= 255 Then TPSvalue = 255
            ' Scales the 8-bit value to volts, so 128 shows as 2.50.
            Form2.TPSvalue.Text = String.Format("{0:0.00}", (5 * TPSvalue) / 256)
            ' Percent within the band between the two dead zones. For example, TPS 128 with zones
            ' 10 and 20 gives 118*100/225 ≈ 52, shown right-aligned in three places.
            Form2.Label9.Text = String.Format("{0,3:##0}", (((TPSvalue - Form2.TrackBar1.Value) * 100) / (255 - Form2.TrackBar2.Value - Form2.TrackBar1.Value)))

            ' Refresh first clears the old overlay. Reversible fills then shade the low dead zone
            ' from the left edge and the high one ending at x = 254.
            Form2.TPSgraph.Refresh()
            rect = New Rectangle(0, 0, Form2.TrackBar1.Value, 30)
            ControlPaint.FillReversibleRectangle(Form2.TPSgraph.RectangleToScreen(rect), Color.Black)
            rect = New Rectangle(254 - Form2.TrackBar2.Value, 0, Form2.TrackBar2.Value, 30)
            ControlPaint.FillReversibleRectangle(Form2.TPSgraph.RectangleToScreen(rect), Color.Black)

            ' Pumps messages so Form2's buttons can change DialogResult while this loop runs.
            Application.DoEvents()
            If Form2.DialogResult = Windows.Forms.DialogResult.Yes Then
                ' Reset to None so one click writes once instead of on every pass.
                Form2.DialogResult = Windows.Forms.DialogResult.None

                wait_counter = 0
                If wait_counter <= 8 Then wait_counter = 8 - wait_counter

                ' Outside maintenance mode, where these four fields are hidden, they are sent with
                ' these fixed values, whatever was read from the controller.
                If Text.IndexOf("メンテナンス") < 0 Then
                    Form2.ClunkKeyNum.Value = 10
                    Form2.ClunkIndex.Value = 10
                    Form2.ComboBox1.SelectedIndex = 0
                    Form2.ComboBox2.SelectedIndex = 1
                End If

                ' Converts the list index back to the byte value. Values below 90 are sent as 0.
                LimitRPM = Form2.LimitRPM.SelectedIndex + 89
                If LimitRPM > 150 Then LimitRPM = 150
                If LimitRPM < 90 Then LimitRPM = 0


                ' Command "20" followed by 16 bytes, each as two hex digits padded with a leading
                ' zero. For example, 10 becomes "0A". Byte order matches the block read by "10".
                wDATA = "20"
                wDATA = wDATA & Strings.Right("0" & Hex(0), 2)
                wDATA = wDATA & Strings.Right("0" & Hex(LimitRPM), 2)
                wDATA = wDATA & Strings.Right("0" & Hex(Form2.TrackBar1.Value), 2)
                wDATA = wDATA & Strings.Right("0" & Hex(Form2.TrackBar2.Value), 2)
                wDATA = wDATA & Strings.Right("0" & Hex(Form2.ClunkKeyNum.Value), 2)
                wDATA = wDATA & Strings.Right("0" & Hex(Form2.ClunkIndex.Value), 2)
                wDATA = wDATA & Strings.Right("0" & Hex(Form2.ComboBox1.SelectedIndex), 2)
                wDATA = wDATA & Strings.Right("0" & Hex(Form2.ComboBox2.SelectedIndex), 2)
                ' Ignition in tenths, split low byte then high byte. For example, 34.0 gives 340,
                ' sent as "54" then "01".
                wDATA = wDATA & Strings.Right("0" & Hex(Form2.IGnitionADJ.Value * 10 Mod 256), 2)
                wDATA = wDATA & Strings.Right("0" & Hex(CLng(Form2.IGnitionADJ.Value * 10) \ 256), 2)

                ' RPM is sent in hundreds, so 9500 goes as 95, "5F".
                wDATA = wDATA & Strings.Right("0" & Hex(Form2.NormalToLimitRPM.Value / 100), 2)
                wDATA = wDATA & Strings.Right("0" & Hex(Form2.LimitToNormalRPM.Value / 100), 2)

                ' Bytes 12–15 are always sent as zero.
                wDATA = wDATA & Strings.Right("0" & Hex(0), 2)
                wDATA = wDATA & Strings.Right("0" & Hex(0), 2)
                wDATA = wDATA & Strings.Right("0" & Hex(0), 2)
                wDATA = wDATA & Strings.Right("0" & Hex(0), 2)

                ' The length is the whole string: 2 command characters plus 32 hex digits.
                dLen = Len(wDATA)
                write_read_comm()
                ' The unit confirms a write with a 6-byte reply. Any other length is reported as a
                ' failure.
                If bRet = False Or rLen <> 6 Then
                    MessageBox.Show("書き込みに失敗しました " &
                                        System.Text.Encoding.GetEncoding(932).GetString(rDATA),
                                        "エラー",
                                        MessageBoxButtons.OK,
                                        MessageBoxIcon.Error)
                Else
                    MessageBox.Show("設定値を本体に保存しました",
                                        "情報",
                                        MessageBoxButtons.OK,
                                        MessageBoxIcon.Information)
                    ' Marks that settings were saved, so closing no longer asks for confirmation.
                    End_CommandFlash = True
                End If
            End If

            ' Closing without a successful save asks for confirmation. Cancel resets DialogResult
            ' so the loop keeps running.
            If Form2.DialogResult = Windows.Forms.DialogResult.Abort And End_CommandFlash = False Then
                If MessageBox.Show("設定値を保存しないと本体に記憶されません", _
                                "警告", _
                                MessageBoxButtons.OKCancel, _
                                MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Cancel Then
                    Form2.DialogResult = Windows.Forms.DialogResult.None
                End If
            End If

        Loop Until Form2.DialogResult = Windows.Forms.DialogResult.Abort

        ' Reached on Abort, or after a failed analog read breaks out of the loop.
        Form2.Close()

    End Sub

    'DataGridView
    Private Sub DataGridViewUserControl1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewUserControl1.CellEnter
        ' Negative indices mean header cells, which are ignored.
        If e.ColumnIndex >= 0 And e.RowIndex >= 0 Then
            Dim dgv As DataGridView = DirectCast(sender, DataGridView)
            ' Highlights the entered cell in red, selects its row, and flags its column for the
            ' PictureBox2 redraw.
            dgv.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.Red
            dgv.Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = Color.Red

            DataGridViewUserControl1.Rows(e.RowIndex).Selected = True
            Marker_Select(e.ColumnIndex) = True
            selectColumnIndex = e.ColumnIndex
            PictureBox2.Refresh()
        End If

    End Sub


    Private Sub DataGridViewUserControl1_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewUserControl1.CellLeave
        If e.ColumnIndex >= 0 And e.RowIndex >= 0 Then
            Dim dgv As DataGridView = DirectCast(sender, DataGridView)
            Dim ColCounter As Integer

            ' Leaving a cell sets selectColumnIndex to 29 and clears every marker and highlight in
            ' the row.
            selectColumnIndex = 29

            ' The loop runs over columns 0 through SPDCOLUM inclusive.
            For ColCounter = 0 To SPDCOLUM
                Marker_Select(ColCounter) = False
                dgv.Item(ColCounter, e.RowIndex).Style.BackColor = Color.Empty
                dgv.Item(ColCounter, e.RowIndex).Style.SelectionBackColor = Color.Empty
            Next
            PictureBox2.Refresh()
        End If

    End Sub
    'DataGridView2
    Private Sub DataGridViewUserControl2_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewUserControl2.CellEnter
        ' Same highlighting and column marking as grid 1, applied to grid 2.
        If e.ColumnIndex >= 0 And e.RowIndex >= 0 Then
            Dim dgv As DataGridView = DirectCast(sender, DataGridView)
            dgv.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.Red
            dgv.Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = Color.Red

            DataGridViewUserControl2.Rows(e.RowIndex).Selected = True
            Marker_Select(e.ColumnIndex) = True
            selectColumnIndex = e.ColumnIndex
            PictureBox2.Refresh()
        End If
    End Sub


    Private Sub DataGridViewUserControl2_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewUserControl2.CellLeave
        If e.ColumnIndex >= 0 And e.RowIndex >= 0 Then
            Dim dgv As DataGridView = DirectCast(sender, DataGridView)
            Dim ColCounter As Integer

            ' Same reset as grid 1: selectColumnIndex becomes 29 and the whole row's markers and
            ' colors are cleared.
            selectColumnIndex = 29

            For ColCounter = 0 To SPDCOLUM
                Marker_Select(ColCounter) = False
                dgv.Item(ColCounter, e.RowIndex).Style.BackColor = Color.Empty
                dgv.Item(ColCounter, e.RowIndex).Style.SelectionBackColor = Color.Empty
            Next

            PictureBox2.Refresh()
        End If

    End Sub
    ''' <summary>
    ''' Draws a dashed reversible frame from ptFrom to ptTo, converted from PictureBox2 coordinates
    ''' to the screen. Drawing the same frame again erases it.
    ''' </summary>
    Private Sub ReverseRectangle()

        Dim r As Rectangle = Rectangle.FromLTRB( _
            Me.ptFrom.X, Me.ptFrom.Y, Me.ptTo.X, Me.ptTo.Y)

        r = Me.PictureBox2.RectangleToScreen(r)
        ControlPaint.DrawReversibleFrame(r, _
            Color.Black, FrameStyle.Dashed)
    End Sub

    Private Sub ComboBoxEditTh_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxEditTh.SelectedIndexChanged
        ' Indices 0..20 pick a single row for 2D editing. Anything higher selects the 3D view.
        If ComboBoxEditTh.SelectedIndex > 20 Then
            DisplayMap_3D()
        Else
            DisplayMap_2D()
        End If

    End Sub

    Private Sub 倍率値増減値_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 倍率値.SelectedIndexChanged, 増減値.SelectedIndexChanged
        ' Changing either step setting redraws the 2D map.
        PictureBox2.Refresh()

    End Sub

    Private Sub ComboBoxReferTh_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxReferTh.SelectedIndexChanged
        ' Changing the reference row redraws the 2D map.
        PictureBox2.Refresh()

    End Sub

    Private Sub 開く_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 開くToolStripMenuItem.Click, 開く.Click
        ' The first filter (*.ebd) is selected by default, and RestoreDirectory returns the
        ' working folder to where it was after the dialog.
        Dim fd As New OpenFileDialog()

        fd.Title = "データを開く"
        fd.Filter = _
            "e-breaker data file(*.ebd)|*.ebd|csv file(*.csv)|*.csv|all file(*.*)|*.*"

        fd.FilterIndex = 1

        fd.RestoreDirectory = True

        If fd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' InitFlag stays False while the file loads and the combo boxes are reset, and is set
            ' back to True afterward.
            InitFlag = False
            loadfile(fd.FileName)
            ' Index 21 is above 20, so the view switches to 3D. PictureBox5 is then redrawn with
            ' the loaded data.
            ComboBoxEditTh.SelectedIndex = 21
            ComboBoxReferTh.SelectedIndex = 0
            InitFlag = True
            PictureBox5.Refresh()

        End If
    End Sub

End Class

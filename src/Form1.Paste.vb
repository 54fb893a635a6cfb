' Pastes clipboard text into one of two numeric grids, and also handles the axis-reversal toggle,
' the version dialog and exit. The paste handler splits the clipboard into lines and tab-separated
' fields, then picks the grid from a menu check. With a multi-cell selection it checks the whole
' block first and only then writes it. With a single current cell it writes whole rows downward
' from that cell. Grid writes run with InitFlag set to False, and PictureBox2 and PictureBox5 are
' redrawn afterwards. The axis toggle keeps its check box, its menu item and Treverse_3D in step.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs for any of the four paste menu items. A selection of more than one cell, or no current
    ''' cell, takes the multi-cell path; otherwise lines are written as whole rows. In the
    ''' multi-cell path every check runs before the first write.
    ''' </summary>
    Private Sub 貼り付けVToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 貼り付けVToolStripMenuItem.Click, 貼り付けToolStripMenuItem.Click, 貼り付けToolStripMenuItem2.Click, 貼り付けToolStripMenuItem3.Click
        Dim CellValue As Single
        Dim TmpDGV As DataGridView

        '貼り付けたいデータのある配列宣言
        Dim ClipArray_Row() As String '行を分割したもの
        Dim ClipArray_Col() As String '列を分割したもの
        ' Holds one flag for each of grid rows 0 to 20, the fixed row range scanned below.
        Dim Update_Row(20) As Boolean '更新する行を識別する配列
        Dim Update_Row_Num As Integer = 0 '更新する行

        ' Holds one flag for each column index from 0 to SPDCOLUM.
        Dim Update_Col(SPDCOLUM) As Boolean '更新する列を識別する配列
        Dim Update_Col_Num As Integer = 0 '更新する列

        Dim CLIPbuf_Cols As String = Clipboard.GetText


        'クリップボードに何かデータがあるか
        If String.IsNullOrEmpty(CLIPbuf_Cols) Then
            Return
        End If

        '貼り付けたいデータのあるy行を配列データに読み込む
        CLIPbuf_Cols = CLIPbuf_Cols.Replace(ControlChars.CrLf, ControlChars.Lf)
        CLIPbuf_Cols = CLIPbuf_Cols.Replace(ControlChars.Cr, ControlChars.Lf)
        CLIPbuf_Cols = CLIPbuf_Cols.TrimEnd(ControlChars.Lf)
        ClipArray_Row = CLIPbuf_Cols.Split(ControlChars.Lf)

        CellValue = 0

        '選択されているグリッドがどちらかを判断
        '選択されているグリッドを変数に設定
        If サブコン時燃料編集ToolStripMenuItem.Checked = True Then
            TmpDGV = DataGridViewUserControl2
        Else
            TmpDGV = DataGridViewUserControl1
        End If

        '選択されているセルが複数または無し
        If TmpDGV.SelectedCells.Count > 1 Or TmpDGV.CurrentCell Is Nothing Then

            '選択されているセルが無し（複数選択できない設定）
            If TmpDGV.SelectedCells.Count = 0 Then
                MessageBox.Show("貼り付けるセルが選ばれていません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If

            Dim clip_x As Integer = -1
            Dim clip_y As Integer = 0

            '貼り付けるグリッドの左上のセルの位置を見つける
            For j As Integer = 0 To 20
                For i As Integer = 0 To SPDCOLUM
                    If TmpDGV.Item(i, j).selected = True Then 'DVG内の各セル
                        clip_x = i
                        clip_y = j
                        Exit For 'スピ数
                    End If
                Next
                If clip_x >= 0 Then
                    Exit For
                End If
            Next j


            Dim buf_x As Integer = 0
            Dim buf_y As Integer = 0
            ' len_x counts fields across all lines, empty ones included, so two lines of two
            ' fields give 4. After the loop, buf_y holds the line count and buf_x holds the field
            ' count of the last line.
            Dim len_x As Integer = 0
            '貼り付けデータと貼り付けるグリッドの行列数が一致しない場合はエラーを出す
            For Each Cell_Rows As String In ClipArray_Row
                ' Each check runs before its line or field is read. With clip_y 19 and RowCount
                ' 21, a third line would fall on row 21 and is rejected.
                If clip_y + buf_y >= TmpDGV.RowCount Then
                    MessageBox.Show("このデータは貼り付けられません(行オーバー)", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return

                End If

                buf_x = 0
                For Each Cell_Cols As String In Cell_Rows.Split(ControlChars.Tab)
                    If clip_x + buf_x >= TmpDGV.ColumnCount Then
                        MessageBox.Show("このデータは貼り付けられません(列オーバー)", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End If
                    len_x += 1
                    If Cell_Cols <> "" Then
                        If Not Single.TryParse(Cell_Cols, CellValue) Then
                            MessageBox.Show("このデータは貼り付けられません(" & Cell_Cols & ")", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return
                        End If
                        ' Every non-empty field must fall on a selected cell. Empty fields are not
                        ' checked, and the write pass skips them.
                        If Not TmpDGV.Item(clip_x + buf_x, clip_y + buf_y).selected = True Then
                            MessageBox.Show("貼り付ける範囲が一致しません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return
                        End If
                    End If
                    buf_x = buf_x + 1
                Next

                buf_y = buf_y + 1
            Next

            ' A single line of exactly 29 fields is treated as a row template. Each row from 0 to
            ' 20 that has exactly 29 selected cells is marked to receive it, wherever that row
            ' lies relative to clip_y.
            Dim Cnt_Cols As Integer
            '貼り付けデータが行の条件を満たしている場合
            If len_x = 29 And buf_y = 1 Then
                '貼り付けデータが更新する行を配列に、折り返し行数をを数える
                For j As Integer = 0 To 20
                    Cnt_Cols = 0
                    For i As Integer = 0 To SPDCOLUM
                        If TmpDGV.Item(i, j).selected = True Then
                            Cnt_Cols = Cnt_Cols + 1
                        End If
                    Next

                    If Cnt_Cols = 29 Then
                        Update_Row(j) = True
                        Update_Row_Num += 1
                    Else
                        Update_Row(j) = False
                    End If
                Next

                If Update_Row_Num = 0 Then
                    MessageBox.Show("貼り付ける横列が一致しません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End If

            ElseIf len_x = 21 And buf_x = 1 Then

                '貼り付けたいデータが縦列にあるとき
                For i As Integer = 0 To SPDCOLUM
                    ' This path is taken when there are 21 fields in total and the last line has
                    ' one field. Each column whose rows 0 to 20 are all selected is marked.
                    Cnt_Cols = 0
                    For j As Integer = 0 To 20
                        If TmpDGV.Item(i, j).selected = True Then
                            Cnt_Cols = Cnt_Cols + 1
                        End If
                    Next

                    If Cnt_Cols = 21 Then
                        Update_Col(i) = True
                        Update_Col_Num += 1
                    Else
                        Update_Col(i) = False
                    End If
                Next

                If Update_Col_Num = 0 Then
                    MessageBox.Show("貼り付ける縦行が一致しません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End If

            Else
                ' Any other shape needs the selection to hold exactly as many cells as the
                ' clipboard has fields, empty fields included.
                If TmpDGV.SelectedCells.Count <> len_x Then
                    MessageBox.Show("貼り付けるセル数が一致しません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End If
            End If

            ' InitFlag stays False for the whole write pass and is set back to True once it ends.
            InitFlag = False
            buf_y = 0
            For Each Cell_Rows As String In ClipArray_Row

                buf_x = 0
                For Each Cell_Cols As String In Cell_Rows.Split(ControlChars.Tab)
                    If Cell_Cols <> "" Then '空白セルの場合は何もしない
                        ' The text was already checked in the first pass. The cell receives the
                        ' string, not CellValue.
                        Single.TryParse(Cell_Cols, CellValue)
                        If Update_Row_Num > 0 Then '行でデータがある場合
                            For j As Integer = 0 To 20
                                If Update_Row(j) Then
                                    ' Row-template writes use buf_x as the column, so the fields
                                    ' fill from column 0, not from clip_x.
                                    TmpDGV.Item(buf_x, j).value = Cell_Cols
                                End If
                            Next
                        ElseIf Update_Col_Num > 0 Then '列でデータがある場合
                            For i As Integer = 0 To SPDCOLUM
                                If Update_Col(i) Then
                                    ' Column-template writes use buf_y as the row, so the fields
                                    ' fill from row 0 of each marked column.
                                    TmpDGV.Item(i, buf_y).value = Cell_Cols
                                End If
                            Next
                        Else
                            ' Otherwise each field goes to the cell at its offset from the anchor
                            ' cell.
                            TmpDGV.Item(clip_x + buf_x, clip_y + buf_y).value = Cell_Cols
                        End If
                    End If
                    buf_x = buf_x + 1
                Next
                buf_y = buf_y + 1
            Next
            InitFlag = True
            'データを省略して張り付ける場合
        Else
            ' With a single current cell, each clipboard line overwrites a whole row. Writing
            ' starts at the current cell's row, whichever column that cell is in.
            Dim buf_y As Integer = TmpDGV.CurrentCell.RowIndex

            For Each Cell_Rows As String In ClipArray_Row
                '列数が同じでない場合エラー
                ClipArray_Col = Cell_Rows.Split(ControlChars.Tab)
                ' Each line must have exactly one field for every grid column.
                If ClipArray_Col.Length <> TmpDGV.ColumnCount Then
                    MessageBox.Show("貼り付ける列数が違います。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End If
                'クリックしている1行に範囲をインデックスする
                Dim TmpRow As DataGridViewRow = TmpDGV.Rows(buf_y)
                ' Only the first field has to parse. Later fields that fail to parse are written
                ' as 0, and the cells receive the Single value, not the text. Rows written before
                ' a later line fails a check keep their new values.
                If Not Single.TryParse(ClipArray_Col(0), CellValue) Then
                    MessageBox.Show("このデータは貼り付けられません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End If

                InitFlag = False
                For i As Integer = 0 To TmpRow.Cells.Count - 1
                    If Not Single.TryParse(ClipArray_Col(i), CellValue) Then
                        CellValue = 0
                    End If
                    TmpRow.Cells(i).Value = CellValue
                Next
                InitFlag = True

                buf_y = buf_y + 1
                ' Lines that reach past the last grid row are dropped without a message.
                If buf_y >= TmpDGV.RowCount Then
                    Exit For
                End If
            Next
        End If
        ' Both pictures are redrawn after every paste that reaches this point.
        PictureBox2.Refresh()
        PictureBox5.Refresh()

    End Sub

    Private Sub スロポジ軸反転_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles スロポジ軸反転.CheckedChanged, スロポジ軸反転ToolStripMenuItem.Click
        ' A menu click flips the check box. Because the value changes, CheckedChanged runs this
        ' handler again with the check box as sender. As a result, the code below runs twice and
        ' PictureBox5 is redrawn twice.
        If sender Is スロポジ軸反転ToolStripMenuItem Then
            If スロポジ軸反転.Checked = True Then
                スロポジ軸反転.Checked = False
            Else
                スロポジ軸反転.Checked = True
            End If
        End If

        ' The check box state sets both Treverse_3D and the menu item's check mark.
        If スロポジ軸反転.Checked = True Then
            Treverse_3D = True
            スロポジ軸反転ToolStripMenuItem.Checked = True
        Else
            Treverse_3D = False
            スロポジ軸反転ToolStripMenuItem.Checked = False
        End If

        PictureBox5.Refresh()
    End Sub

    Private Sub バージョン情報AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles バージョン情報AToolStripMenuItem.Click
        Dim _VerInfoDialog As VerInfoDialog
        _VerInfoDialog = New VerInfoDialog()
        _VerInfoDialog.ShowDialog(Me)
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here once
        ' the modal dialog returns.
        _VerInfoDialog.Dispose()
    End Sub

    Private Sub exitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitToolStripMenuItem.Click
        ' Close raises the form's FormClosing and FormClosed events, just as closing from the
        ' title bar does.
        Me.Close()
    End Sub

End Class

' Handles the mouse, edit and formatting events of a 21-row grid on Form1, with rows 0 to 20 and
' columns 0 to SPDCOLUM. Row, column and whole-grid selection are kept in the shared Select_Row
' and Select_Col flag arrays and then copied into the grid's cell selection. Each header click
' rebuilds those flags, clears Marker_Select and any per-cell colours, then reapplies Selected
' cell by cell. A right click opens one of three context menus, depending on whether a row header,
' a column header or a cell was hit. A clicked row is also pushed into ComboBoxEditTh, PictureBox2
' (and PictureBox5 after edits) is redrawn, and typed values are limited to numbers between
' FI_min_Full and FI_max_Full.
Option Explicit On


Imports System.Drawing.Drawing2D

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub DataGridViewUserControl1_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridViewUserControl1.CellMouseClick
        Dim i, j
        'Æ©ÉÕÇÃ∑ÕË∞´ÊâÈs
        If e.ColumnIndex < 0 Then
            ' Both indices negative means the top-left corner header, which toggles the whole
            ' grid: if every row or every column is already flagged, all selection is cleared,
            ' otherwise everything is selected.
            If e.RowIndex < 0 Then
                ' col ends True only when all 21 row flags are set, and row only when every column
                ' flag is set.
                Dim col As Boolean = True
                For j = 0 To 20
                    If Not Select_Row(j) Then col = False
                Next
                Dim row As Boolean = True
                For i = 0 To SPDCOLUM
                    If Not Select_Col(i) Then row = False
                    Marker_Select(i) = False
                Next
                ' Per-cell colours are reset to Color.Empty so the grid's standard colours show
                ' again.
                For j = 0 To 20
                    For i = 0 To SPDCOLUM
                        Me.DataGridViewUserControl1.Item(i, j).Style.BackColor = Color.Empty
                        Me.DataGridViewUserControl1.Item(i, j).Style.SelectionBackColor = Color.Empty
                    Next
                Next

                If col Or row Then
                    Me.DataGridViewUserControl1.CurrentCell = Nothing
                    Me.DataGridViewUserControl1.ClearSelection()
                    For j = 0 To 20
                        Select_Row(j) = False
                    Next
                    For i = 0 To SPDCOLUM
                        Select_Col(i) = False
                    Next
                Else
                    Me.DataGridViewUserControl1.CurrentCell = Nothing
                    Me.DataGridViewUserControl1.SelectAll()
                    For j = 0 To 20
                        Select_Row(j) = True
                    Next
                    For i = 0 To SPDCOLUM
                        Select_Col(i) = True
                    Next
                End If

            Else
                ' A row-header click drops any column selection first, so row and column flags are
                ' not both set after it.
                For i = 0 To SPDCOLUM
                    Select_Col(i) = False
                Next

                If Control.ModifierKeys = Keys.Shift And e.Button <> Windows.Forms.MouseButtons.Right Then
                    '·SHIFT6‰∫ü„É™ÈÅ∏Êäû
                    Dim min As Object = -1
                    Dim max As Object = 21
                    'ÈÅ∏ÊäûÁØÑÂõ≤ÊúÄÂ∞è„ÉªÊúÄÂ§ßÂÄ§
                    For j = 0 To 20
                        If Select_Row(j) Then
                            If min < 0 Then min = j
                            If min >= 0 Then max = j
                        End If
                    Next
                    'ÊúÄÂ∞èÂÄ§‰ª•‰∏ã
                    If e.RowIndex < min Then
                        For j = e.RowIndex To min
                            Select_Row(j) = True
                        Next
                    End If
                    'ÊúÄÂ∞èÂÄ§„ÅãÊúÄÂ§ßÂÄ§‰ª•‰∏ã
                    If e.RowIndex > min And min >= 0 And e.RowIndex < max Then
                        For j = min To e.RowIndex
                            Select_Row(j) = True
                        Next
                    End If
                    'ÊúÄÂ§ßÂÄ§‰ª•‰∏ä
                    If e.RowIndex > max Then
                        For j = max To e.RowIndex
                            Select_Row(j) = True
                        Next
                    End If
                Else
                    ' Ctrl flips just the clicked row and leaves the other flags as they are.
                    If Control.ModifierKeys = Keys.Control And e.Button <> Windows.Forms.MouseButtons.Right Then
                        'Ctl0
                        Select_Row(e.RowIndex) = Not Select_Row(e.RowIndex)
                    Else
                        '·Á¶„ÇØ«Éö„ÉÉ«Ç∞„ÅåÊúâåÇ®∞«Å…óÁ¢Å¶„Çå∞ÊäûëIÅ™•·Çä
                        If e.Button = Windows.Forms.MouseButtons.Right And Select_Row(e.RowIndex) Then
                            '2pÁâà∞˙ÈÅ∏Êäû‰∏çÂèØ
                        Else
                            'ÈÄöãÅÊ∑ØÈÅ∏Êäû
                            For j = 0 To 20
                                Select_Row(j) = False
                            Next
                            Select_Row(e.RowIndex) = True
                        End If
                    End If
                End If
                ' The grid's own selection is wiped and rebuilt from Select_Row in the loop below,
                ' so what appears selected always matches the flags.
                Me.DataGridViewUserControl1.CurrentCell = Nothing
                Me.DataGridViewUserControl1.ClearSelection()
                '§êÀ§’µªÿ«ÆÀH—”≥¨–°—≥§Ω§’§ÍÀH(‡ûÃ°“˝)
                If (Me.ComboBoxEditTh.SelectedIndex < 21) Then
                    ' ComboBoxEditTh is moved to the clicked row only while it sits on one of its
                    ' first 21 entries; otherwise its choice is left alone.
                    Me.ComboBoxEditTh.SelectedIndex = e.RowIndex
                End If

                For i = 0 To SPDCOLUM
                    Marker_Select(i) = False
                Next
                For j = 0 To 20
                    For i = 0 To SPDCOLUM
                        Me.DataGridViewUserControl1.Item(i, j).Style.BackColor = Color.Empty
                        Me.DataGridViewUserControl1.Item(i, j).Style.SelectionBackColor = Color.Empty
                        Me.DataGridViewUserControl1.Item(i, j).Selected = Select_Row(j)
                    Next
                Next
                If e.Button = Windows.Forms.MouseButtons.Right Then
                    ' e.X and e.Y are relative to the clicked cell, so the cell's display
                    ' rectangle origin is added to place the menu in grid coordinates.
                    Me.ContextMenuStrip3.Show(Me.DataGridViewUserControl1, e.X + Me.DataGridViewUserControl1.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).X, e.Y + Me.DataGridViewUserControl1.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).Y)

                End If
            End If
        Else
            ' Column-header clicks follow the row-header logic over columns 0 to SPDCOLUM,
            ' clearing every row flag first.
            If e.RowIndex < 0 Then
                'ΩÈÇ…»»ØÊ´${Û∏°§
                For j = 0 To 20
                    Select_Row(j) = False
                Next
                If Control.ModifierKeys = Keys.Shift And e.Button <> Windows.Forms.MouseButtons.Right Then
                    Dim min As Object = -1
                    ' Unlike the row case, there is no branch for a click between the first and
                    ' last flagged column, so such a Shift click changes nothing. With columns 2
                    ' to 4 flagged, Shift-clicking column 6 flags 4 to 6, and column 0 flags 0 to
                    ' 2.
                    Dim max As Object = SPDCOLUM + 1
                    'ÈÅ∏ÊäûÁØÑÂõ≤ÊúÄÂ∞è„ÉªÊúÄÂ§ßÂÄ§
                    For i = 0 To SPDCOLUM
                        If Select_Col(i) Then
                            If min < 0 Then min = i
                            If min >= 0 Then max = i
                        End If
                    Next
                    'ÊúÄÂ∞èÂÄ§‰ª•‰∏ã
                    If e.ColumnIndex < min Then
                        For i = e.ColumnIndex To min
                            Select_Col(i) = True
                        Next
                    End If
                    'ÊúÄÂ§ßÂÄ§‰ª•‰∏ä
                    If e.ColumnIndex > max Then
                        For i = max To e.ColumnIndex
                            Select_Col(i) = True
                        Next
                    End If

                Else
                    If Control.ModifierKeys = Keys.Control And e.Button <> Windows.Forms.MouseButtons.Right Then
                        'Ctl0
                        Select_Col(e.ColumnIndex) = Not Select_Col(e.ColumnIndex)
                    Else
                        '·Á¶„ÇØ«Éö„ÉÉ«Ç∞„ÅåÊúâåÇ®∞«Å…óÁ¢Å¶„Çå∞ÊäûëIÅ™•·Çä
                        If e.Button = Windows.Forms.MouseButtons.Right And Select_Col(e.ColumnIndex) Then
                        Else
                            'ÈÄöãÅÊ∑ØÈÅ∏Êäû
                            For i = 0 To SPDCOLUM
                                Select_Col(i) = False
                            Next
                            Select_Col(e.ColumnIndex) = True
                        End If
                    End If
                End If
                Me.DataGridViewUserControl1.CurrentCell = Nothing
                Me.DataGridViewUserControl1.ClearSelection()
                For i = 0 To SPDCOLUM
                    Marker_Select(i) = False
                Next
                For i = 0 To SPDCOLUM
                    For j = 0 To 20
                        Me.DataGridViewUserControl1.Item(i, j).Style.BackColor = Color.Empty
                        Me.DataGridViewUserControl1.Item(i, j).Style.SelectionBackColor = Color.Empty
                        Me.DataGridViewUserControl1.Item(i, j).Selected = Select_Col(i)
                    Next
                Next
                If e.Button = Windows.Forms.MouseButtons.Right Then
                    ' Same cell-to-grid offset as the row-header menu, but this opens
                    ' ContextMenuStrip2.
                    Me.ContextMenuStrip2.Show(Me.DataGridViewUserControl1, e.X + Me.DataGridViewUserControl1.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).X, e.Y + Me.DataGridViewUserControl1.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).Y)
                End If
            Else


                ' A plain cell click clears both flag arrays and leaves cell selection to the
                ' grid's default handling.
                For j = 0 To 20
                    Select_Row(j) = False
                Next
                For i = 0 To SPDCOLUM
                    Select_Col(i) = False
                Next

                '&§Ù§·§∆§§§Î§»§ØÃýµ˜Õﬂ"
                If e.Button = Windows.Forms.MouseButtons.Right Then
                    ' Right-clicking an unselected cell makes it current so the menu targets it;
                    ' right-clicking inside an existing selection keeps that selection.
                    If Not Me.DataGridViewUserControl1.Item(e.ColumnIndex, e.RowIndex).Selected Then
                        Me.DataGridViewUserControl1.CurrentCell = Me.DataGridViewUserControl1.Item(e.ColumnIndex, e.RowIndex)
                    End If
                    Me.ContextMenuStrip1.Show(Me.DataGridViewUserControl1, e.X + Me.DataGridViewUserControl1.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).X, e.Y + Me.DataGridViewUserControl1.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).Y)
                End If

            End If

        End If

        ' This runs after every branch, including plain cell clicks, to keep ComboBoxEditTh on the
        ' clicked row. Corner and column-header clicks have a negative row index and skip it.
        If e.RowIndex >= 0 And Me.ComboBoxEditTh.SelectedIndex < 21 And Me.ComboBoxEditTh.SelectedIndex <> e.RowIndex Then
            Me.ComboBoxEditTh.SelectedIndex = e.RowIndex
        End If

        ' PictureBox2 is redrawn only while ComboBoxEditTh is on one of its first 21 entries.
        If Me.ComboBoxEditTh.SelectedIndex < 21 Then
            Me.PictureBox2.Refresh()
        End If
    End Sub

    Private Sub DataGridViewUserControl1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewUserControl1.CellValueChanged
        ' Redraws happen only when InitFlag is True, so value changes made while it is False cause
        ' no repaint.
        If (InitFlag) Then
            Me.PictureBox5.Refresh()
            Me.PictureBox2.Refresh()
        End If
    End Sub

    Private Sub DataGridViewUserControl1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridViewUserControl1.DataError
        ' Because this handler exists, the grid does not show its default error dialog when a
        ' value cannot be parsed or committed.
        e.Cancel = False
        Exit Sub
    End Sub

    Private Sub DataGridViewUserControl1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridViewUserControl1.CellValidating
        Dim grid As DataGridView = CType(sender, DataGridView)

        ' Each rejection calls CancelEdit to put back the cell's previous value and sets e.Cancel
        ' so the cell stays current. The checks run in this order so that CDbl is reached only for
        ' non-empty numeric text of at most six characters.
        If e.FormattedValue.ToString() = "" Then
            grid.CancelEdit()
            e.Cancel = True
        ElseIf e.FormattedValue.ToString().Length > 6 Then
            grid.CancelEdit()
            e.Cancel = True
        ElseIf Not IsNumeric(e.FormattedValue.ToString()) Then
            grid.CancelEdit()
            e.Cancel = True
        ElseIf CDbl(e.FormattedValue.ToString()) < FI_min_Full Or CDbl(e.FormattedValue.ToString()) > FI_max_Full Then
            grid.CancelEdit()
            e.Cancel = True

        End If
    End Sub

    Private Sub DataGridViewUserControl1_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewUserControl1.CellValidated
        Dim grid As DataGridView = CType(sender, DataGridView)
        ' Clears any error text left on the row once a value has passed validation.
        grid.Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    Private Sub DataGridViewUserControl1_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridViewUserControl1.CellFormatting
        ' Nothing is passed through unchanged, so an empty cell skips the conversion below.
        If e.Value Is Nothing Then Return
        '-----------------------------------------------------------------------------
        ' Í®§Î˝¸§’≥⁄—”§Œ•«°º•ø§»Ω·ÃÞÊ߯˝™§Ú˝Í∆˛§À
        e.Value = CSng(e.Value)
        '-----------------------------------------------------------------------------
    End Sub
End Class

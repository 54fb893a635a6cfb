' Applies input filtering and selection handling to the form's two grids:
' DataGridViewUserControl1's text editing controls accept only digits, the period and backspace,
' while clicks on DataGridViewUserControl2 keep the shared Select_Row and Select_Col flags in step
' with the grid's highlighted cells. Row flags cover rows 0 to 20 and column flags cover 0 to
' SPDCOLUM. Row, column and corner header clicks rebuild those flags first, then clear the grid's
' own selection and repaint it from them. Right-clicks open one of three context menus at the
' pointer, and the click handler, like value changes, ends by redrawing PictureBox2.
Option Explicit On

Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.VBMath
Imports System.Drawing.Printing
Imports System.Data.OleDb

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub DataGridViewUserControl1_EditingControlShowing( _
      ByVal sender As Object, _
      ByVal e As DataGridViewEditingControlShowingEventArgs) _
     Handles DataGridViewUserControl1.EditingControlShowing

        ' The grid raises this event each time a cell enters edit mode, and it may reuse one
        ' editing control, so the handler is detached before being attached to leave exactly one
        ' subscription per control.
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            Dim dataGridView As DataGridView = _
                CType(sender, DataGridView)

            ' Remove an existing event-handler, if present, to avoid 
            ' adding multiple handlers when the editing control is reused.
            Dim control As DataGridViewTextBoxEditingControl = _
                CType(e.Control, DataGridViewTextBoxEditingControl)

            RemoveHandler control.KeyPress, _
                AddressOf dataGridViewTextBox_KeyPress

            ' Add the event handler. 
            AddHandler control.KeyPress, _
                AddressOf dataGridViewTextBox_KeyPress
        End If
    End Sub

    ''' <summary>
    ''' Passes digits 0 to 9, backspace (Chr(8)) and the period; setting Handled for any other
    ''' character drops it before it reaches the text. Besides the editing controls hooked above,
    ''' the Handles clause also subscribes this method to KeyPress on DataGridViewUserControl1
    ''' itself.
    ''' </summary>
    Private Sub dataGridViewTextBox_KeyPress( _
        ByVal sender As Object, _
        ByVal e As KeyPressEventArgs) _
        Handles DataGridViewUserControl1.KeyPress

        If (e.KeyChar >= "0"c And e.KeyChar <= "9"c) Or e.KeyChar = Chr(8) Or e.KeyChar = "."c Then
        Else
            e.Handled = True
        End If

        Exit Sub

    End Sub

    ''' <summary>
    ''' Three cases are separated by sign: ColumnIndex below zero with RowIndex below zero is the
    ''' corner header, ColumnIndex below zero alone is a row header, RowIndex below zero alone is a
    ''' column header, and both non-negative is a data cell.
    ''' </summary>
    Private Sub DataGridViewUserControl2_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridViewUserControl2.CellMouseClick

        If e.ColumnIndex < 0 Then   '行ヘッダーの場合
            If e.RowIndex < 0 Then  '行列ヘッダーの場合
                Dim i2 As Integer
                Dim j2 As Integer

                Dim Flag_Select As Boolean
                Dim Flag_Col As Boolean

                ' The corner acts as a toggle: if every row flag or every column flag is already
                ' set, the next click clears everything; otherwise it selects every cell and sets
                ' all flags.
                Flag_Select = True
                For i2 = 0 To 20
                    If Select_Row(i2) = False Then Flag_Select = False
                Next

                Flag_Col = True
                For i2 = 0 To SPDCOLUM
                    If Select_Col(i2) = False Then Flag_Col = False
                    Marker_Select(i2) = False
                Next

                ' Back colours are reset before the selection changes so the grid's default
                ' selection colour shows on every cell.
                For i2 = 0 To 20
                    For j2 = 0 To SPDCOLUM
                        DataGridViewUserControl2.Item(j2, i2).Style.BackColor = Color.Empty
                        DataGridViewUserControl2.Item(j2, i2).Style.SelectionBackColor = Color.Empty
                    Next
                Next

                If Flag_Select = True Or Flag_Col = True Then
                    DataGridViewUserControl2.CurrentCell = Nothing
                    DataGridViewUserControl2.ClearSelection()
                    For i2 = 0 To 20
                        Select_Row(i2) = False
                    Next
                    For i2 = 0 To SPDCOLUM
                        Select_Col(i2) = False
                    Next
                Else
                    DataGridViewUserControl2.CurrentCell = Nothing
                    DataGridViewUserControl2.SelectAll()
                    For i2 = 0 To 20
                        Select_Row(i2) = True
                    Next
                    For i2 = 0 To SPDCOLUM
                        Select_Col(i2) = True
                    Next
                End If

            Else ' 行ヘッダーの場合
                Dim i2 As Integer
                Dim j2 As Integer

                ' A row header click replaces any column selection, so every column flag is
                ' cleared first.
                For i2 = 0 To SPDCOLUM
                    Select_Col(i2) = False
                Next

                ' Shift extends from the current block of selected rows. For example, with rows 3
                ' to 5 selected, Start_index is 3 and Finish_index is 5: clicking row 1 sets rows
                ' 1 to 3, clicking row 8 sets rows 5 to 8, and clicking row 4 sets rows 3 to 4.
                If Control.ModifierKeys = Keys.Shift And e.Button <> MouseButtons.Right Then
                    Dim Start_index As Integer = -1
                    Dim Finish_index As Integer = 21
                    '選択されているブロックの最小値と最大値を求める
                    For i2 = 0 To 20
                        If Select_Row(i2) = True Then
                            If Start_index < 0 Then Start_index = i2
                            If Start_index >= 0 Then Finish_index = i2
                        End If
                    Next

                    If e.RowIndex < Start_index Then '最小値より小さければ
                        For i2 = e.RowIndex To Start_index Step 1
                            Select_Row(i2) = True
                        Next
                    End If
                    If e.RowIndex > Start_index And Start_index >= 0 And e.RowIndex < Finish_index Then
                        For i2 = Start_index To e.RowIndex
                            Select_Row(i2) = True
                        Next
                    End If
                    If e.RowIndex > Finish_index Then '最大値より大きい場合
                        For i2 = Finish_index To e.RowIndex Step 1
                            Select_Row(i2) = True
                        Next
                    End If

                ElseIf Control.ModifierKeys = Keys.Control And e.Button <> MouseButtons.Right Then
                    ' Ctrl toggles only the clicked row and leaves the other flags as they are.
                    Select_Row(e.RowIndex) = Not (Select_Row(e.RowIndex))
                ElseIf e.Button = MouseButtons.Right And Select_Row(e.RowIndex) Then
                Else
                    ' A plain click, or a right-click on an unselected row, makes the clicked row
                    ' the only selected one.
                    For i2 = 0 To 20
                        Select_Row(i2) = False
                    Next
                    Select_Row(e.RowIndex) = True
                End If

                ' Clearing CurrentCell and the selection first means the loop below is the only
                ' source of which cells end up highlighted.
                DataGridViewUserControl2.CurrentCell = Nothing
                DataGridViewUserControl2.ClearSelection()
                If ComboBoxEditTh.SelectedIndex < 21 Then ComboBoxEditTh.SelectedIndex = e.RowIndex

                For i2 = 0 To SPDCOLUM
                    Marker_Select(i2) = False
                Next

                For i2 = 0 To 20
                    For j2 = 0 To SPDCOLUM
                        DataGridViewUserControl2.Item(j2, i2).Style.BackColor = Color.Empty
                        DataGridViewUserControl2.Item(j2, i2).Style.SelectionBackColor = Color.Empty
                        DataGridViewUserControl2.Item(j2, i2).Selected = Select_Row(i2)
                    Next
                Next

                If e.Button = MouseButtons.Right Then
                    ' e.X and e.Y are relative to the clicked cell, so adding the cell's display
                    ' rectangle origin gives a position in grid coordinates for the menu.
                    ContextMenuStrip3.Show(DataGridViewUserControl2, DataGridViewUserControl2.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).X + e.X, DataGridViewUserControl2.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).Y + e.Y)
                End If
            End If
        Else '列と行がある場合
            If e.RowIndex < 0 Then '列ヘッダーの場合
                Dim i2 As Integer
                Dim j2 As Integer

                For i2 = 0 To 20
                    Select_Row(i2) = False
                Next

                ' Same Shift extension as for rows, applied to columns: with columns 2 to 4
                ' selected, clicking column 0 sets 0 to 2 and clicking column 7 sets 4 to 7. A
                ' click between Start_index and Finish_index changes no flags here.
                If Control.ModifierKeys = Keys.Shift And e.Button <> MouseButtons.Right Then
                    Dim Start_index As Integer = -1
                    Dim Finish_index As Integer = 29
                    '選択されているブロックの最小値と最大値を求める
                    For i2 = 0 To SPDCOLUM
                        If Select_Col(i2) = True Then
                            If Start_index < 0 Then Start_index = i2
                            If Start_index >= 0 Then Finish_index = i2
                        End If
                    Next

                    If e.ColumnIndex < Start_index Then '最小値より小さければ
                        For i2 = e.ColumnIndex To Start_index Step 1
                            Select_Col(i2) = True
                        Next
                    End If
                    If e.ColumnIndex > Finish_index Then '最大値より大きい場合
                        For i2 = Finish_index To e.ColumnIndex Step 1
                            Select_Col(i2) = True
                        Next
                    End If

                ElseIf Control.ModifierKeys = Keys.Control And e.Button <> MouseButtons.Right Then
                    Select_Col(e.ColumnIndex) = Not (Select_Col(e.ColumnIndex))
                ElseIf e.Button = MouseButtons.Right And Select_Col(e.ColumnIndex) Then
                Else
                    For i2 = 0 To SPDCOLUM
                        Select_Col(i2) = False
                    Next
                    Select_Col(e.ColumnIndex) = True
                End If

                DataGridViewUserControl2.CurrentCell = Nothing
                DataGridViewUserControl2.ClearSelection()

                For i2 = 0 To SPDCOLUM
                    Marker_Select(i2) = False
                Next

                ' Cells are walked column by column and each one is selected according to its
                ' column's flag.
                For i2 = 0 To SPDCOLUM
                    For j2 = 0 To 20
                        DataGridViewUserControl2.Item(i2, j2).Style.BackColor = Color.Empty
                        DataGridViewUserControl2.Item(i2, j2).Style.SelectionBackColor = Color.Empty
                        DataGridViewUserControl2.Item(i2, j2).Selected = Select_Col(i2)
                    Next
                Next

                If e.Button = MouseButtons.Right Then
                    ContextMenuStrip2.Show(DataGridViewUserControl2, DataGridViewUserControl2.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).X + e.X, DataGridViewUserControl2.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).Y + e.Y)
                End If
            Else 'セルの場合
                Dim i2 As Integer

                ' A data-cell click drops all header-based row and column flags, leaving the grid
                ' to handle the cell selection itself.
                For i2 = 0 To 20
                    Select_Row(i2) = False
                Next

                For i2 = 0 To SPDCOLUM
                    Select_Col(i2) = False
                Next

                If e.Button = MouseButtons.Right Then
                    ' If the right-clicked cell is not yet selected it becomes the current cell,
                    ' which moves the selection to it; an existing multi-cell selection containing
                    ' it is kept for the menu.
                    If DataGridViewUserControl2.Item(e.ColumnIndex, e.RowIndex).Selected = False Then DataGridViewUserControl2.CurrentCell = DataGridViewUserControl2.Item(e.ColumnIndex, e.RowIndex)
                    ContextMenuStrip1.Show(DataGridViewUserControl2, DataGridViewUserControl2.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).X + e.X, DataGridViewUserControl2.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).Y + e.Y)
                End If
            End If
        End If
        ' Any click on a row, header or cell, moves ComboBoxEditTh to that row while its index is
        ' below 21, then PictureBox2 is redrawn.
        If e.RowIndex >= 0 And ComboBoxEditTh.SelectedIndex < 21 And ComboBoxEditTh.SelectedIndex <> e.RowIndex Then
            ComboBoxEditTh.SelectedIndex = e.RowIndex
        End If
        If ComboBoxEditTh.SelectedIndex < 21 Then
            PictureBox2.Refresh()
        End If
    End Sub

    Private Sub DataGridViewUserControl2_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewUserControl2.CellValueChanged

        ' Redraws happen only while InitFlag is True; value changes made while it is False trigger
        ' no repaint.
        If InitFlag = True Then
            PictureBox5.Refresh()
            PictureBox2.Refresh()
        End If
        Exit Sub

    End Sub

    Private Sub DataGridViewUserControl2_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridViewUserControl2.DataError
        ' Handling this event replaces the grid's default error dialog, and Cancel is set to False
        ' before returning.
        e.Cancel = False
        Exit Sub
    End Sub

End Class

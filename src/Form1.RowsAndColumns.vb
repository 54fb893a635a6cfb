' Edits one of two 21-row fuel grids from menu commands. It either subtracts a step from the
' selected cells, clamped to limits, or deletes or inserts whole rows or columns marked in the
' Select_Row and Select_Col flags. Each handler picks its grid, and for subtraction its limits, by
' whether サブコン時燃料編集ToolStripMenuItem is checked. InitFlag is held False while cells are written
' and set True afterwards. The row and column handlers then clear the grid's selection and both
' flag arrays, and every handler ends by refreshing PictureBox5 when ComboBoxEditTh's index is
' above 20, otherwise PictureBox2.
Option Strict Off
Option Explicit On
Partial Public Class Form1
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Shared by twelve menu items, each supplying its step through its own text.
	''' </summary>
	Private Sub sub減_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click, ToolStripMenuItem15.Click, ToolStripMenuItem16.Click, ToolStripMenuItem17.Click, ToolStripMenuItem18.Click, ToolStripMenuItem19.Click, ToolStripMenuItem20.Click, ToolStripMenuItem27.Click, ToolStripMenuItem28.Click, ToolStripMenuItem29.Click, ToolStripMenuItem30.Click, ToolStripMenuItem31.Click
		Dim ii As Object
		Dim DGview As DataGridView
		Dim Maxx, Minx As Single
		
		If サブコン時燃料編集ToolStripMenuItem.Checked = True Then
			Minx = FI_min_Sub
			Maxx = FI_max_Sub
			DGview = DataGridViewUserControl2
		Else
			Minx = FI_min_Full
			Maxx = FI_max_Full
			DGview = DataGridViewUserControl1
		End If
		
		InitFlag = False
		
		Dim Tool As ToolStripMenuItem
		Tool = sender
		
		For ii = 0 To DGview.SelectedCells.Count - 1
			' The item's first character is dropped and the rest is parsed as a Single; e.g. a
			' remainder of "2.5" turns a cell of 10 into 7.5, which is then clamped to Minx..Maxx.
			DGview.SelectedCells(ii).Value = DGview.SelectedCells(ii).Value - Convert.ToSingle(Tool.Text.Remove(0, 1))
			If DGview.SelectedCells(ii).Value > Maxx Then DGview.SelectedCells(ii).Value = Maxx
			If DGview.SelectedCells(ii).Value < Minx Then DGview.SelectedCells(ii).Value = Minx
		Next ii
		
		InitFlag = True
		
		If ComboBoxEditTh.SelectedIndex > 20 Then
			PictureBox5.Refresh()
		Else
			PictureBox2.Refresh()
		End If
	End Sub
	
	Private Sub 行削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行削除ToolStripMenuItem.Click
		Dim ii, Y, X As Object
		Dim DGview As DataGridView
		
		If サブコン時燃料編集ToolStripMenuItem.Checked = True Then
			DGview = DataGridViewUserControl2
		Else
			DGview = DataGridViewUserControl1
		End If
		
		InitFlag = False
		
		' Bottom up, so that the rows moved up are all ones already handled.
		For Y = 20 To 0 Step -1
			If Select_Row(Y) = True Then
				' Rows Y+1..20 move up one and their flags move with them. After the loop ii is
				' 20, one past its end, so the lines below fill the last row; for Y = 20 the body
				' never runs and row 20 itself is refilled.
				For ii = Y To 19
					For X = 0 To SPDCOLUM
						DGview.Item(X, ii).value = DGview.Item(X, ii + 1).value
					Next X
					Select_Row(ii) = Select_Row(ii + 1)
				Next ii
				' The vacated last row takes the fill value from 値変更値 and is unmarked.
				For X = 0 To SPDCOLUM
					DGview.Item(X, ii).value = 値変更値.Value
				Next X
				Select_Row(ii) = False
			End If
		Next Y
		
		' Clearing the current cell, the selection and then every flag leaves nothing marked for
		' the next command.
		DGview.CurrentCell = Nothing
		DGview.ClearSelection()
		
		For Y = 0 To 20
			Select_Row(Y) = False
		Next Y
		
		For X = 0 To SPDCOLUM
			Select_Col(X) = False
		Next X
		
		InitFlag = True
		
		If ComboBoxEditTh.SelectedIndex > 20 Then
			PictureBox5.Refresh()
		Else
			PictureBox2.Refresh()
		End If
	End Sub
	
	Private Sub 列削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 列削除ToolStripMenuItem.Click
		Dim ii, Y, X As Object
		Dim DGview As DataGridView
		
		If サブコン時燃料編集ToolStripMenuItem.Checked = True Then
			DGview = DataGridViewUserControl2
		Else
			DGview = DataGridViewUserControl1
		End If
		
		InitFlag = False
		
		For X = SPDCOLUM To 0 Step -1
			If Select_Col(X) = True Then
				' Columns X+1..28 move left one with their flags; the bound is fixed at 27, so
				' after the loop ii is 28 and that column receives 値変更値.Value.
				For ii = X To 27
					For Y = 0 To 20
						DGview.Item(ii, Y).value = DGview.Item(ii + 1, Y).value
					Next Y
					Select_Col(ii) = Select_Col(ii + 1)
				Next ii
				For Y = 0 To 20
					DGview.Item(ii, Y).value = 値変更値.Value
				Next Y
				Select_Col(ii) = False
			End If
		Next X
		
		DGview.CurrentCell = Nothing
		DGview.ClearSelection()
		
		For Y = 0 To 20
			Select_Row(Y) = False
		Next Y
		
		For X = 0 To SPDCOLUM
			Select_Col(X) = False
		Next X
		
		InitFlag = True
		
		If ComboBoxEditTh.SelectedIndex > 20 Then
			PictureBox5.Refresh()
		Else
			PictureBox2.Refresh()
		End If
	End Sub
	
	Private Sub 行挿入_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行挿入ToolStripMenuItem.Click
		Dim ii, Y, X As Object
		Dim DGview As DataGridView
		
		If サブコン時燃料編集ToolStripMenuItem.Checked = True Then
			DGview = DataGridViewUserControl2
		Else
			DGview = DataGridViewUserControl1
		End If
		
		InitFlag = False
		
		' Top down without shifting flags: with rows 2 and 3 marked, a row is inserted at 2 and
		' old row 2 moves to 3, then another goes in at 3, leaving new rows at 2 and 3 and the old
		' ones at 4 and 5.
		For Y = 0 To 20
			If Select_Row(Y) = True Then
				Select_Row(Y) = False
				' Row 20's old contents are overwritten and lost.
				For ii = 20 To Y + 1 Step -1
					For X = 0 To SPDCOLUM
						DGview.Item(X, ii).value = DGview.Item(X, ii - 1).value
					Next X
				Next ii
				For X = 0 To SPDCOLUM
					DGview.Item(X, Y).value = 値変更値.Value
				Next X
			End If
		Next Y
		
		DGview.CurrentCell = Nothing
		DGview.ClearSelection()
		
		For Y = 0 To 20
			Select_Row(Y) = False
		Next Y
		
		For X = 0 To SPDCOLUM
			Select_Col(X) = False
		Next X
		
		InitFlag = True
		
		If ComboBoxEditTh.SelectedIndex > 20 Then
			PictureBox5.Refresh()
		Else
			PictureBox2.Refresh()
		End If
	End Sub
	
	Private Sub 列挿入_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 列挿入ToolStripMenuItem.Click
		Dim ii, Y, X As Object
		Dim DGview As DataGridView
		
		If サブコン時燃料編集ToolStripMenuItem.Checked = True Then
			DGview = DataGridViewUserControl2
		Else
			DGview = DataGridViewUserControl1
		End If
		
		InitFlag = False
		
		For X = 0 To SPDCOLUM
			If Select_Col(X) = True Then
				Select_Col(X) = False
				' Same scheme as row insertion: column SPDCOLUM's contents are dropped and column
				' X gets the fill value.
				For ii = SPDCOLUM To X + 1 Step -1
					For Y = 0 To 20
						DGview.Item(ii, Y).value = DGview.Item(ii - 1, Y).value
					Next Y
				Next ii
				For Y = 0 To 20
					DGview.Item(X, Y).value = 値変更値.Value
				Next Y
			End If
		Next X
		
		DGview.CurrentCell = Nothing
		DGview.ClearSelection()
		
		For Y = 0 To 20
			Select_Row(Y) = False
		Next Y
		
		For X = 0 To SPDCOLUM
			Select_Col(X) = False
		Next X
		
		InitFlag = True
		
		If ComboBoxEditTh.SelectedIndex > 20 Then
			PictureBox5.Refresh()
		Else
			PictureBox2.Refresh()
		End If
	End Sub
End Class

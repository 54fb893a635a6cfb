''' <summary>
''' Map copy: copies one throttle row (コピー元) onto another (コピー先) of the map being edited in the
''' main window, for all its columns.
''' </summary>
Public Class Dialog3

    Private Sub Dialog3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ComboBox1.SelectedIndex = 0
        ComboBox2.SelectedIndex = 0
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim grid As DataGridView
        Dim i As Integer

        If Form1.サブコン時燃料編集ToolStripMenuItem.Checked Then
            grid = Form1.DataGridViewUserControl2
        Else
            grid = Form1.DataGridViewUserControl1
        End If
        For i = 0 To Form1.SPDCOLUM
            grid.Item(i, ComboBox2.SelectedIndex).Value = grid.Item(i, ComboBox1.SelectedIndex).Value
        Next
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class

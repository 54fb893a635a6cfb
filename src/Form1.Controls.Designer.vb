Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents 接続 As System.Windows.Forms.Button
    Friend WithEvents 書込 As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents LabelSTATUS As System.Windows.Forms.Label
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents ポート検索 As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ファイルToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込 As System.Windows.Forms.Button
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents 開くToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 保存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ポート選択PToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents exitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 接続ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読込ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 書込ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents バージョン情報AToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents マップコピーボタン As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents ralviviaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 開く As System.Windows.Forms.Button
    Friend WithEvents 保存 As System.Windows.Forms.Button
    Friend WithEvents MODEL As System.Windows.Forms.Label
    Friend WithEvents 照合 As System.Windows.Forms.Button
    Friend WithEvents 本体設定 As System.Windows.Forms.Button
    Friend WithEvents DataGridViewUserControl1 As eBREAKER_PCX_DAT.DataGridViewUserControl
    Friend WithEvents ComboBoxReferTh As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents 本体設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 照合ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents プログラム書込ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents プログラム照合ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 編集EToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents コピーToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 貼り付けVToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComboBoxEditTh As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator

End Class

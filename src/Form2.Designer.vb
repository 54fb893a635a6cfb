<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.TrackBar1 = New System.Windows.Forms.TrackBar
        Me.TrackBar2 = New System.Windows.Forms.TrackBar
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown
        Me.TPSvalue = New System.Windows.Forms.Label
        Me.AVPvalue = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.LimitRPM = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.PinfoLabel14 = New System.Windows.Forms.Label
        Me.TPSgraph = New System.Windows.Forms.PictureBox
        Me.AVPgraph = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.ClunkKeyNum = New System.Windows.Forms.NumericUpDown
        Me.Label15 = New System.Windows.Forms.Label
        Me.ClunkIndex = New System.Windows.Forms.NumericUpDown
        Me.Label16 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.NormalToLimitRPM = New System.Windows.Forms.NumericUpDown
        Me.LimitToNormalRPM = New System.Windows.Forms.NumericUpDown
        Me.Label18 = New System.Windows.Forms.Label
        Me.IGnitionADJ = New System.Windows.Forms.NumericUpDown
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TPSgraph, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AVPgraph, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClunkKeyNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClunkIndex, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NormalToLimitRPM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LimitToNormalRPM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IGnitionADJ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(49, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "スロットルポジション"
        '
        'TrackBar1
        '
        Me.TrackBar1.AutoSize = False
        Me.TrackBar1.Location = New System.Drawing.Point(37, 48)
        Me.TrackBar1.Margin = New System.Windows.Forms.Padding(0)
        Me.TrackBar1.Maximum = 100
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(128, 45)
        Me.TrackBar1.TabIndex = 2
        Me.TrackBar1.TickFrequency = 10
        Me.TrackBar1.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'TrackBar2
        '
        Me.TrackBar2.Location = New System.Drawing.Point(192, 48)
        Me.TrackBar2.Margin = New System.Windows.Forms.Padding(0)
        Me.TrackBar2.Maximum = 100
        Me.TrackBar2.Name = "TrackBar2"
        Me.TrackBar2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TrackBar2.RightToLeftLayout = True
        Me.TrackBar2.Size = New System.Drawing.Size(128, 45)
        Me.TrackBar2.TabIndex = 3
        Me.TrackBar2.TickFrequency = 10
        Me.TrackBar2.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(49, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "吸気圧"
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Abort
        Me.Button1.Location = New System.Drawing.Point(212, 377)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "閉じる"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(98, 79)
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(41, 19)
        Me.NumericUpDown1.TabIndex = 12
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Location = New System.Drawing.Point(223, 79)
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(41, 19)
        Me.NumericUpDown2.TabIndex = 13
        '
        'TPSvalue
        '
        Me.TPSvalue.AutoSize = True
        Me.TPSvalue.BackColor = System.Drawing.Color.White
        Me.TPSvalue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TPSvalue.Location = New System.Drawing.Point(171, 3)
        Me.TPSvalue.Name = "TPSvalue"
        Me.TPSvalue.Size = New System.Drawing.Size(13, 14)
        Me.TPSvalue.TabIndex = 14
        Me.TPSvalue.Text = "0"
        Me.TPSvalue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AVPvalue
        '
        Me.AVPvalue.AutoSize = True
        Me.AVPvalue.BackColor = System.Drawing.Color.White
        Me.AVPvalue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.AVPvalue.Location = New System.Drawing.Point(171, 102)
        Me.AVPvalue.Name = "AVPvalue"
        Me.AVPvalue.Size = New System.Drawing.Size(13, 14)
        Me.AVPvalue.TabIndex = 15
        Me.AVPvalue.Text = "0"
        Me.AVPvalue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(52, 83)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 12)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "0%位置"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(270, 84)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "100%位置"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Location = New System.Drawing.Point(258, 3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 14)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "0"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.Button2.Location = New System.Drawing.Point(78, 377)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(97, 23)
        Me.Button2.TabIndex = 23
        Me.Button2.Text = "設定値を保存"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(171, 166)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(68, 12)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "回転リミッター"
        '
        'LimitRPM
        '
        Me.LimitRPM.FormattingEnabled = True
        Me.LimitRPM.Items.AddRange(New Object() {"設定無し", "9000rpm", "9100rpm", "9200rpm", "9300rpm", "9400rpm", "9500rpm", "9600rpm", "9700rpm", "9800rpm", "9900rpm", "10000rpm", "10100rpm", "10200rpm", "10300rpm", "10400rpm", "10500rpm", "10600rpm", "10700rpm", "10800rpm", "10900rpm", "11000rpm", "11100rpm", "11200rpm", "11300rpm", "11400rpm", "11500rpm", "11600rpm", "11700rpm", "11800rpm", "11900rpm", "12000rpm", "12100rpm", "12200rpm", "12300rpm", "12400rpm", "12500rpm", "12600rpm", "12700rpm", "12800rpm", "12900rpm", "13000rpm", "13100rpm", "13200rpm", "13300rpm", "13400rpm", "13500rpm", "13600rpm", "13700rpm", "13800rpm", "13900rpm", "14000rpm", "14100rpm", "14200rpm", "14300rpm", "14400rpm", "14500rpm", "14600rpm", "14700rpm", "14800rpm", "14900rpm", "15000rpm"})
        Me.LimitRPM.Location = New System.Drawing.Point(240, 163)
        Me.LimitRPM.Name = "LimitRPM"
        Me.LimitRPM.Size = New System.Drawing.Size(90, 20)
        Me.LimitRPM.TabIndex = 25
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(28, 339)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(74, 24)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "本体プログラム" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "情報"
        '
        'PinfoLabel14
        '
        Me.PinfoLabel14.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.PinfoLabel14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PinfoLabel14.Location = New System.Drawing.Point(106, 336)
        Me.PinfoLabel14.Name = "PinfoLabel14"
        Me.PinfoLabel14.Size = New System.Drawing.Size(204, 28)
        Me.PinfoLabel14.TabIndex = 28
        '
        'TPSgraph
        '
        Me.TPSgraph.BackColor = System.Drawing.Color.White
        Me.TPSgraph.Location = New System.Drawing.Point(51, 22)
        Me.TPSgraph.Name = "TPSgraph"
        Me.TPSgraph.Size = New System.Drawing.Size(256, 30)
        Me.TPSgraph.TabIndex = 0
        Me.TPSgraph.TabStop = False
        '
        'AVPgraph
        '
        Me.AVPgraph.BackColor = System.Drawing.Color.White
        Me.AVPgraph.Location = New System.Drawing.Point(51, 119)
        Me.AVPgraph.Name = "AVPgraph"
        Me.AVPgraph.Size = New System.Drawing.Size(256, 30)
        Me.AVPgraph.TabIndex = 4
        Me.AVPgraph.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.White
        Me.PictureBox5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox5.Location = New System.Drawing.Point(49, 20)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(258, 33)
        Me.PictureBox5.TabIndex = 18
        Me.PictureBox5.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.White
        Me.PictureBox6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox6.Location = New System.Drawing.Point(49, 117)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(258, 33)
        Me.PictureBox6.TabIndex = 20
        Me.PictureBox6.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(19, 257)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(37, 12)
        Me.Label14.TabIndex = 30
        Me.Label14.Text = "キー数"
        Me.Label14.Visible = False
        '
        'ClunkKeyNum
        '
        Me.ClunkKeyNum.Location = New System.Drawing.Point(65, 253)
        Me.ClunkKeyNum.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.ClunkKeyNum.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.ClunkKeyNum.Name = "ClunkKeyNum"
        Me.ClunkKeyNum.Size = New System.Drawing.Size(41, 19)
        Me.ClunkKeyNum.TabIndex = 29
        Me.ClunkKeyNum.Value = New Decimal(New Integer() {11, 0, 0, 0})
        Me.ClunkKeyNum.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(145, 257)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(61, 12)
        Me.Label15.TabIndex = 32
        Me.Label15.Text = "上死点キー"
        Me.Label15.Visible = False
        '
        'ClunkIndex
        '
        Me.ClunkIndex.Location = New System.Drawing.Point(212, 253)
        Me.ClunkIndex.Maximum = New Decimal(New Integer() {11, 0, 0, 0})
        Me.ClunkIndex.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.ClunkIndex.Name = "ClunkIndex"
        Me.ClunkIndex.Size = New System.Drawing.Size(41, 19)
        Me.ClunkIndex.TabIndex = 31
        Me.ClunkIndex.Value = New Decimal(New Integer() {7, 0, 0, 0})
        Me.ClunkIndex.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(21, 281)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(114, 12)
        Me.Label16.TabIndex = 30
        Me.Label16.Text = "吸気圧センサーの利用"
        Me.Label16.Visible = False
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"使用しない(毎回点火・点火信号読込)", "使用する(2回に1回点火)"})
        Me.ComboBox1.Location = New System.Drawing.Point(138, 278)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(149, 20)
        Me.ComboBox1.TabIndex = 33
        Me.ComboBox1.Visible = False
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"負信号", "正信号"})
        Me.ComboBox2.Location = New System.Drawing.Point(138, 308)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(149, 20)
        Me.ComboBox2.TabIndex = 35
        Me.ComboBox2.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(21, 311)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(62, 12)
        Me.Label17.TabIndex = 34
        Me.Label17.Text = "クランク信号"
        Me.Label17.Visible = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(292, 5)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(11, 12)
        Me.Label21.TabIndex = 17
        Me.Label21.Text = "%"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(10, 207)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(155, 12)
        Me.Label30.TabIndex = 24
        Me.Label30.Text = "ノーマル制御→リミット解除制御"
        Me.Label30.Visible = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(180, 207)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(155, 12)
        Me.Label31.TabIndex = 24
        Me.Label31.Text = "リミット解除制御→ノーマル制御"
        Me.Label31.Visible = False
        '
        'NormalToLimitRPM
        '
        Me.NormalToLimitRPM.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NormalToLimitRPM.Location = New System.Drawing.Point(97, 224)
        Me.NormalToLimitRPM.Maximum = New Decimal(New Integer() {16000, 0, 0, 0})
        Me.NormalToLimitRPM.Name = "NormalToLimitRPM"
        Me.NormalToLimitRPM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NormalToLimitRPM.Size = New System.Drawing.Size(57, 19)
        Me.NormalToLimitRPM.TabIndex = 38
        Me.NormalToLimitRPM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NormalToLimitRPM.Value = New Decimal(New Integer() {9500, 0, 0, 0})
        Me.NormalToLimitRPM.Visible = False
        '
        'LimitToNormalRPM
        '
        Me.LimitToNormalRPM.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.LimitToNormalRPM.Location = New System.Drawing.Point(273, 221)
        Me.LimitToNormalRPM.Maximum = New Decimal(New Integer() {16000, 0, 0, 0})
        Me.LimitToNormalRPM.Name = "LimitToNormalRPM"
        Me.LimitToNormalRPM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LimitToNormalRPM.Size = New System.Drawing.Size(57, 19)
        Me.LimitToNormalRPM.TabIndex = 38
        Me.LimitToNormalRPM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.LimitToNormalRPM.Value = New Decimal(New Integer() {9000, 0, 0, 0})
        Me.LimitToNormalRPM.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(11, 165)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, 24)
        Me.Label18.TabIndex = 24
        Me.Label18.Text = "リミッター解除時" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "点火時期"
        Me.Label18.Visible = False
        '
        'IGnitionADJ
        '
        Me.IGnitionADJ.DecimalPlaces = 1
        Me.IGnitionADJ.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.IGnitionADJ.Location = New System.Drawing.Point(97, 166)
        Me.IGnitionADJ.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.IGnitionADJ.Name = "IGnitionADJ"
        Me.IGnitionADJ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.IGnitionADJ.Size = New System.Drawing.Size(57, 19)
        Me.IGnitionADJ.TabIndex = 38
        Me.IGnitionADJ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.IGnitionADJ.Value = New Decimal(New Integer() {332, 0, 0, 65536})
        Me.IGnitionADJ.Visible = False
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(358, 415)
        Me.ControlBox = False
        Me.Controls.Add(Me.LimitToNormalRPM)
        Me.Controls.Add(Me.IGnitionADJ)
        Me.Controls.Add(Me.NormalToLimitRPM)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.ClunkIndex)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.ClunkKeyNum)
        Me.Controls.Add(Me.PinfoLabel14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.LimitRPM)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.AVPvalue)
        Me.Controls.Add(Me.TPSvalue)
        Me.Controls.Add(Me.NumericUpDown2)
        Me.Controls.Add(Me.TPSgraph)
        Me.Controls.Add(Me.NumericUpDown1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.AVPgraph)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.TrackBar1)
        Me.Controls.Add(Me.TrackBar2)
        Me.Controls.Add(Me.PictureBox6)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "本体詳細設定"
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TPSgraph, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AVPgraph, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClunkKeyNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClunkIndex, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NormalToLimitRPM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LimitToNormalRPM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IGnitionADJ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TPSgraph As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBar2 As System.Windows.Forms.TrackBar
    Friend WithEvents AVPgraph As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TPSvalue As System.Windows.Forms.Label
    Friend WithEvents AVPvalue As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LimitRPM As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents PinfoLabel14 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ClunkKeyNum As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ClunkIndex As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents NormalToLimitRPM As System.Windows.Forms.NumericUpDown
    Friend WithEvents LimitToNormalRPM As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents IGnitionADJ As System.Windows.Forms.NumericUpDown
End Class

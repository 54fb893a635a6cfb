<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form4
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.ETlabel1 = New System.Windows.Forms.Label
        Me.ETlabel11 = New System.Windows.Forms.Label
        Me.ETlabel2 = New System.Windows.Forms.Label
        Me.ETlabel3 = New System.Windows.Forms.Label
        Me.ETlabel4 = New System.Windows.Forms.Label
        Me.ETlabel5 = New System.Windows.Forms.Label
        Me.VTlabel1 = New System.Windows.Forms.Label
        Me.VTlabel2 = New System.Windows.Forms.Label
        Me.VTlabel3 = New System.Windows.Forms.Label
        Me.VTlabel4 = New System.Windows.Forms.Label
        Me.VTlabel5 = New System.Windows.Forms.Label
        Me.VTlabel11 = New System.Windows.Forms.Label
        Me.ETud1 = New System.Windows.Forms.NumericUpDown
        Me.ETud2 = New System.Windows.Forms.NumericUpDown
        Me.ETud3 = New System.Windows.Forms.NumericUpDown
        Me.ETud4 = New System.Windows.Forms.NumericUpDown
        Me.ETud5 = New System.Windows.Forms.NumericUpDown
        Me.ETud6 = New System.Windows.Forms.NumericUpDown
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.VTud6 = New System.Windows.Forms.NumericUpDown
        Me.VTud5 = New System.Windows.Forms.NumericUpDown
        Me.VTud4 = New System.Windows.Forms.NumericUpDown
        Me.VTud3 = New System.Windows.Forms.NumericUpDown
        Me.VTud2 = New System.Windows.Forms.NumericUpDown
        Me.VTud1 = New System.Windows.Forms.NumericUpDown
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.BVlabel1 = New System.Windows.Forms.Label
        Me.BVlabel2 = New System.Windows.Forms.Label
        Me.BVlabel3 = New System.Windows.Forms.Label
        Me.BVlabel4 = New System.Windows.Forms.Label
        Me.BVud1 = New System.Windows.Forms.NumericUpDown
        Me.BVud2 = New System.Windows.Forms.NumericUpDown
        Me.BVud3 = New System.Windows.Forms.NumericUpDown
        Me.BVud4 = New System.Windows.Forms.NumericUpDown
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.VTlabel6 = New System.Windows.Forms.Label
        Me.VTlabel7 = New System.Windows.Forms.Label
        Me.VTud7 = New System.Windows.Forms.NumericUpDown
        Me.VTlabel8 = New System.Windows.Forms.Label
        Me.VTud8 = New System.Windows.Forms.NumericUpDown
        Me.VTlabel9 = New System.Windows.Forms.Label
        Me.VTud9 = New System.Windows.Forms.NumericUpDown
        Me.VTlabel10 = New System.Windows.Forms.Label
        Me.VTud10 = New System.Windows.Forms.NumericUpDown
        Me.VTud11 = New System.Windows.Forms.NumericUpDown
        Me.ETlabel6 = New System.Windows.Forms.Label
        Me.ETud7 = New System.Windows.Forms.NumericUpDown
        Me.ETlabel7 = New System.Windows.Forms.Label
        Me.ETud8 = New System.Windows.Forms.NumericUpDown
        Me.ETlabel8 = New System.Windows.Forms.Label
        Me.ETud9 = New System.Windows.Forms.NumericUpDown
        Me.ETlabel9 = New System.Windows.Forms.Label
        Me.ETud10 = New System.Windows.Forms.NumericUpDown
        Me.ETlabel10 = New System.Windows.Forms.Label
        Me.ETud11 = New System.Windows.Forms.NumericUpDown
        Me.BVlabel5 = New System.Windows.Forms.Label
        Me.BVlabel6 = New System.Windows.Forms.Label
        Me.BVlabel7 = New System.Windows.Forms.Label
        Me.BVud5 = New System.Windows.Forms.NumericUpDown
        Me.BVud6 = New System.Windows.Forms.NumericUpDown
        Me.BVud7 = New System.Windows.Forms.NumericUpDown
        Me.VTlabel12 = New System.Windows.Forms.Label
        Me.VTud12 = New System.Windows.Forms.NumericUpDown
        Me.VTlabel13 = New System.Windows.Forms.Label
        Me.VTud13 = New System.Windows.Forms.NumericUpDown
        Me.VTlabel14 = New System.Windows.Forms.Label
        Me.VTud14 = New System.Windows.Forms.NumericUpDown
        Me.VTlabel15 = New System.Windows.Forms.Label
        Me.VTud15 = New System.Windows.Forms.NumericUpDown
        Me.VTlabel16 = New System.Windows.Forms.Label
        Me.VTud16 = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        CType(Me.ETud1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ETud2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ETud3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ETud4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ETud5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ETud6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VTud6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VTud5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VTud4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VTud3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VTud2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VTud1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BVud1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BVud2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BVud3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BVud4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VTud7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VTud8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VTud9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VTud10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VTud11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ETud7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ETud8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ETud9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ETud10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ETud11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BVud5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BVud6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BVud7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VTud12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VTud13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VTud14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VTud15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VTud16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(188, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "エンジン温度補正"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(613, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 12)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "電源電圧補正"
        '
        'ETlabel1
        '
        Me.ETlabel1.AutoSize = True
        Me.ETlabel1.Location = New System.Drawing.Point(33, 209)
        Me.ETlabel1.Name = "ETlabel1"
        Me.ETlabel1.Size = New System.Drawing.Size(11, 12)
        Me.ETlabel1.TabIndex = 0
        Me.ETlabel1.Text = "0"
        '
        'ETlabel11
        '
        Me.ETlabel11.AutoSize = True
        Me.ETlabel11.Location = New System.Drawing.Point(432, 209)
        Me.ETlabel11.Name = "ETlabel11"
        Me.ETlabel11.Size = New System.Drawing.Size(37, 12)
        Me.ETlabel11.TabIndex = 0
        Me.ETlabel11.Text = "100゜C"
        '
        'ETlabel2
        '
        Me.ETlabel2.AutoSize = True
        Me.ETlabel2.Location = New System.Drawing.Point(70, 209)
        Me.ETlabel2.Name = "ETlabel2"
        Me.ETlabel2.Size = New System.Drawing.Size(17, 12)
        Me.ETlabel2.TabIndex = 0
        Me.ETlabel2.Text = "10"
        '
        'ETlabel3
        '
        Me.ETlabel3.AutoSize = True
        Me.ETlabel3.Location = New System.Drawing.Point(109, 209)
        Me.ETlabel3.Name = "ETlabel3"
        Me.ETlabel3.Size = New System.Drawing.Size(17, 12)
        Me.ETlabel3.TabIndex = 0
        Me.ETlabel3.Text = "20"
        '
        'ETlabel4
        '
        Me.ETlabel4.AutoSize = True
        Me.ETlabel4.Location = New System.Drawing.Point(150, 209)
        Me.ETlabel4.Name = "ETlabel4"
        Me.ETlabel4.Size = New System.Drawing.Size(17, 12)
        Me.ETlabel4.TabIndex = 0
        Me.ETlabel4.Text = "30"
        '
        'ETlabel5
        '
        Me.ETlabel5.AutoSize = True
        Me.ETlabel5.Location = New System.Drawing.Point(191, 209)
        Me.ETlabel5.Name = "ETlabel5"
        Me.ETlabel5.Size = New System.Drawing.Size(17, 12)
        Me.ETlabel5.TabIndex = 0
        Me.ETlabel5.Text = "40"
        '
        'VTlabel1
        '
        Me.VTlabel1.AutoSize = True
        Me.VTlabel1.Location = New System.Drawing.Point(33, 482)
        Me.VTlabel1.Name = "VTlabel1"
        Me.VTlabel1.Size = New System.Drawing.Size(11, 12)
        Me.VTlabel1.TabIndex = 0
        Me.VTlabel1.Text = "0"
        '
        'VTlabel2
        '
        Me.VTlabel2.AutoSize = True
        Me.VTlabel2.Location = New System.Drawing.Point(73, 482)
        Me.VTlabel2.Name = "VTlabel2"
        Me.VTlabel2.Size = New System.Drawing.Size(11, 12)
        Me.VTlabel2.TabIndex = 0
        Me.VTlabel2.Text = "2"
        '
        'VTlabel3
        '
        Me.VTlabel3.AutoSize = True
        Me.VTlabel3.Location = New System.Drawing.Point(114, 482)
        Me.VTlabel3.Name = "VTlabel3"
        Me.VTlabel3.Size = New System.Drawing.Size(11, 12)
        Me.VTlabel3.TabIndex = 0
        Me.VTlabel3.Text = "4"
        '
        'VTlabel4
        '
        Me.VTlabel4.AutoSize = True
        Me.VTlabel4.Location = New System.Drawing.Point(155, 482)
        Me.VTlabel4.Name = "VTlabel4"
        Me.VTlabel4.Size = New System.Drawing.Size(11, 12)
        Me.VTlabel4.TabIndex = 0
        Me.VTlabel4.Text = "6"
        '
        'VTlabel5
        '
        Me.VTlabel5.AutoSize = True
        Me.VTlabel5.Location = New System.Drawing.Point(197, 482)
        Me.VTlabel5.Name = "VTlabel5"
        Me.VTlabel5.Size = New System.Drawing.Size(11, 12)
        Me.VTlabel5.TabIndex = 0
        Me.VTlabel5.Text = "8"
        '
        'VTlabel11
        '
        Me.VTlabel11.AutoSize = True
        Me.VTlabel11.Location = New System.Drawing.Point(440, 482)
        Me.VTlabel11.Name = "VTlabel11"
        Me.VTlabel11.Size = New System.Drawing.Size(17, 12)
        Me.VTlabel11.TabIndex = 0
        Me.VTlabel11.Text = "20"
        '
        'ETud1
        '
        Me.ETud1.DecimalPlaces = 2
        Me.ETud1.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.ETud1.Location = New System.Drawing.Point(19, 224)
        Me.ETud1.Maximum = New Decimal(New Integer() {12, 0, 0, 65536})
        Me.ETud1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ETud1.Name = "ETud1"
        Me.ETud1.Size = New System.Drawing.Size(40, 19)
        Me.ETud1.TabIndex = 1
        Me.ETud1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ETud1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ETud2
        '
        Me.ETud2.DecimalPlaces = 2
        Me.ETud2.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.ETud2.Location = New System.Drawing.Point(60, 224)
        Me.ETud2.Maximum = New Decimal(New Integer() {12, 0, 0, 65536})
        Me.ETud2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ETud2.Name = "ETud2"
        Me.ETud2.Size = New System.Drawing.Size(40, 19)
        Me.ETud2.TabIndex = 2
        Me.ETud2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ETud2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ETud3
        '
        Me.ETud3.DecimalPlaces = 2
        Me.ETud3.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.ETud3.Location = New System.Drawing.Point(101, 224)
        Me.ETud3.Maximum = New Decimal(New Integer() {12, 0, 0, 65536})
        Me.ETud3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ETud3.Name = "ETud3"
        Me.ETud3.Size = New System.Drawing.Size(40, 19)
        Me.ETud3.TabIndex = 3
        Me.ETud3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ETud3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ETud4
        '
        Me.ETud4.DecimalPlaces = 2
        Me.ETud4.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.ETud4.Location = New System.Drawing.Point(142, 224)
        Me.ETud4.Maximum = New Decimal(New Integer() {12, 0, 0, 65536})
        Me.ETud4.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ETud4.Name = "ETud4"
        Me.ETud4.Size = New System.Drawing.Size(40, 19)
        Me.ETud4.TabIndex = 4
        Me.ETud4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ETud4.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ETud5
        '
        Me.ETud5.DecimalPlaces = 2
        Me.ETud5.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.ETud5.Location = New System.Drawing.Point(183, 224)
        Me.ETud5.Maximum = New Decimal(New Integer() {12, 0, 0, 65536})
        Me.ETud5.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ETud5.Name = "ETud5"
        Me.ETud5.Size = New System.Drawing.Size(40, 19)
        Me.ETud5.TabIndex = 5
        Me.ETud5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ETud5.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ETud6
        '
        Me.ETud6.DecimalPlaces = 2
        Me.ETud6.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.ETud6.Location = New System.Drawing.Point(224, 224)
        Me.ETud6.Maximum = New Decimal(New Integer() {12, 0, 0, 65536})
        Me.ETud6.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ETud6.Name = "ETud6"
        Me.ETud6.Size = New System.Drawing.Size(40, 19)
        Me.ETud6.TabIndex = 6
        Me.ETud6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ETud6.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(14, 198)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(25, 10)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "1.0"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(14, 156)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(25, 10)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "1.05"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(14, 111)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(25, 10)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "1.1"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(14, 64)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(25, 10)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "1.15"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(14, 22)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(25, 10)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "x1.2"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'VTud6
        '
        Me.VTud6.DecimalPlaces = 2
        Me.VTud6.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.VTud6.Location = New System.Drawing.Point(229, 497)
        Me.VTud6.Maximum = New Decimal(New Integer() {11, 0, 0, 65536})
        Me.VTud6.Minimum = New Decimal(New Integer() {9, 0, 0, 65536})
        Me.VTud6.Name = "VTud6"
        Me.VTud6.Size = New System.Drawing.Size(40, 19)
        Me.VTud6.TabIndex = 205
        Me.VTud6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.VTud6.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'VTud5
        '
        Me.VTud5.DecimalPlaces = 2
        Me.VTud5.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.VTud5.Location = New System.Drawing.Point(188, 497)
        Me.VTud5.Maximum = New Decimal(New Integer() {11, 0, 0, 65536})
        Me.VTud5.Minimum = New Decimal(New Integer() {9, 0, 0, 65536})
        Me.VTud5.Name = "VTud5"
        Me.VTud5.Size = New System.Drawing.Size(40, 19)
        Me.VTud5.TabIndex = 204
        Me.VTud5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.VTud5.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'VTud4
        '
        Me.VTud4.DecimalPlaces = 2
        Me.VTud4.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.VTud4.Location = New System.Drawing.Point(147, 497)
        Me.VTud4.Maximum = New Decimal(New Integer() {11, 0, 0, 65536})
        Me.VTud4.Minimum = New Decimal(New Integer() {9, 0, 0, 65536})
        Me.VTud4.Name = "VTud4"
        Me.VTud4.Size = New System.Drawing.Size(40, 19)
        Me.VTud4.TabIndex = 203
        Me.VTud4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.VTud4.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'VTud3
        '
        Me.VTud3.DecimalPlaces = 2
        Me.VTud3.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.VTud3.Location = New System.Drawing.Point(106, 497)
        Me.VTud3.Maximum = New Decimal(New Integer() {11, 0, 0, 65536})
        Me.VTud3.Minimum = New Decimal(New Integer() {9, 0, 0, 65536})
        Me.VTud3.Name = "VTud3"
        Me.VTud3.Size = New System.Drawing.Size(40, 19)
        Me.VTud3.TabIndex = 202
        Me.VTud3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.VTud3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'VTud2
        '
        Me.VTud2.DecimalPlaces = 2
        Me.VTud2.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.VTud2.Location = New System.Drawing.Point(65, 497)
        Me.VTud2.Maximum = New Decimal(New Integer() {11, 0, 0, 65536})
        Me.VTud2.Minimum = New Decimal(New Integer() {9, 0, 0, 65536})
        Me.VTud2.Name = "VTud2"
        Me.VTud2.Size = New System.Drawing.Size(40, 19)
        Me.VTud2.TabIndex = 201
        Me.VTud2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.VTud2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'VTud1
        '
        Me.VTud1.DecimalPlaces = 2
        Me.VTud1.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.VTud1.Location = New System.Drawing.Point(24, 497)
        Me.VTud1.Maximum = New Decimal(New Integer() {11, 0, 0, 65536})
        Me.VTud1.Minimum = New Decimal(New Integer() {9, 0, 0, 65536})
        Me.VTud1.Name = "VTud1"
        Me.VTud1.Size = New System.Drawing.Size(40, 19)
        Me.VTud1.TabIndex = 200
        Me.VTud1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.VTud1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(18, 472)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(19, 12)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "0.9"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(10, 295)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(25, 12)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "x1.1"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(13, 428)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(25, 12)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "0.95"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(17, 384)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(19, 12)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "1.0"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(12, 341)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(25, 12)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "1.05"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(516, 199)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(11, 12)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "0"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(503, 22)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(26, 12)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "2ms"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(508, 155)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(19, 12)
        Me.Label29.TabIndex = 0
        Me.Label29.Text = "0.5"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(515, 111)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(11, 12)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "1"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(508, 68)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(19, 12)
        Me.Label31.TabIndex = 0
        Me.Label31.Text = "1.5"
        '
        'BVlabel1
        '
        Me.BVlabel1.AutoSize = True
        Me.BVlabel1.BackColor = System.Drawing.SystemColors.Control
        Me.BVlabel1.Location = New System.Drawing.Point(519, 209)
        Me.BVlabel1.Name = "BVlabel1"
        Me.BVlabel1.Size = New System.Drawing.Size(17, 12)
        Me.BVlabel1.TabIndex = 0
        Me.BVlabel1.Text = "10"
        '
        'BVlabel2
        '
        Me.BVlabel2.AutoSize = True
        Me.BVlabel2.Location = New System.Drawing.Point(558, 209)
        Me.BVlabel2.Name = "BVlabel2"
        Me.BVlabel2.Size = New System.Drawing.Size(17, 12)
        Me.BVlabel2.TabIndex = 0
        Me.BVlabel2.Text = "11"
        '
        'BVlabel3
        '
        Me.BVlabel3.AutoSize = True
        Me.BVlabel3.Location = New System.Drawing.Point(598, 209)
        Me.BVlabel3.Name = "BVlabel3"
        Me.BVlabel3.Size = New System.Drawing.Size(17, 17)
        Me.BVlabel3.TabIndex = 0
        Me.BVlabel3.Text = "12"
        Me.BVlabel3.UseCompatibleTextRendering = True
        '
        'BVlabel4
        '
        Me.BVlabel4.AutoSize = True
        Me.BVlabel4.Location = New System.Drawing.Point(640, 209)
        Me.BVlabel4.Name = "BVlabel4"
        Me.BVlabel4.Size = New System.Drawing.Size(17, 12)
        Me.BVlabel4.TabIndex = 0
        Me.BVlabel4.Text = "13"
        '
        'BVud1
        '
        Me.BVud1.DecimalPlaces = 2
        Me.BVud1.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.BVud1.Location = New System.Drawing.Point(508, 224)
        Me.BVud1.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.BVud1.Name = "BVud1"
        Me.BVud1.Size = New System.Drawing.Size(40, 19)
        Me.BVud1.TabIndex = 100
        Me.BVud1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BVud2
        '
        Me.BVud2.DecimalPlaces = 2
        Me.BVud2.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.BVud2.Location = New System.Drawing.Point(549, 224)
        Me.BVud2.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.BVud2.Name = "BVud2"
        Me.BVud2.Size = New System.Drawing.Size(40, 19)
        Me.BVud2.TabIndex = 101
        Me.BVud2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BVud3
        '
        Me.BVud3.DecimalPlaces = 2
        Me.BVud3.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.BVud3.Location = New System.Drawing.Point(590, 224)
        Me.BVud3.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.BVud3.Name = "BVud3"
        Me.BVud3.Size = New System.Drawing.Size(40, 19)
        Me.BVud3.TabIndex = 102
        Me.BVud3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BVud4
        '
        Me.BVud4.DecimalPlaces = 2
        Me.BVud4.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.BVud4.Location = New System.Drawing.Point(631, 224)
        Me.BVud4.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.BVud4.Name = "BVud4"
        Me.BVud4.Size = New System.Drawing.Size(40, 19)
        Me.BVud4.TabIndex = 103
        Me.BVud4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.Button2.Location = New System.Drawing.Point(842, 68)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(97, 23)
        Me.Button2.TabIndex = 500
        Me.Button2.Text = "設定値を保存"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Abort
        Me.Button1.Location = New System.Drawing.Point(864, 124)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 501
        Me.Button1.Text = "閉じる"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'VTlabel6
        '
        Me.VTlabel6.AutoSize = True
        Me.VTlabel6.Location = New System.Drawing.Point(235, 482)
        Me.VTlabel6.Name = "VTlabel6"
        Me.VTlabel6.Size = New System.Drawing.Size(17, 12)
        Me.VTlabel6.TabIndex = 0
        Me.VTlabel6.Text = "10"
        '
        'VTlabel7
        '
        Me.VTlabel7.AutoSize = True
        Me.VTlabel7.Location = New System.Drawing.Point(275, 482)
        Me.VTlabel7.Name = "VTlabel7"
        Me.VTlabel7.Size = New System.Drawing.Size(17, 12)
        Me.VTlabel7.TabIndex = 0
        Me.VTlabel7.Text = "12"
        '
        'VTud7
        '
        Me.VTud7.DecimalPlaces = 2
        Me.VTud7.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.VTud7.Location = New System.Drawing.Point(270, 497)
        Me.VTud7.Maximum = New Decimal(New Integer() {11, 0, 0, 65536})
        Me.VTud7.Minimum = New Decimal(New Integer() {9, 0, 0, 65536})
        Me.VTud7.Name = "VTud7"
        Me.VTud7.Size = New System.Drawing.Size(40, 19)
        Me.VTud7.TabIndex = 206
        Me.VTud7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.VTud7.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'VTlabel8
        '
        Me.VTlabel8.AutoSize = True
        Me.VTlabel8.Location = New System.Drawing.Point(316, 482)
        Me.VTlabel8.Name = "VTlabel8"
        Me.VTlabel8.Size = New System.Drawing.Size(17, 12)
        Me.VTlabel8.TabIndex = 0
        Me.VTlabel8.Text = "14"
        '
        'VTud8
        '
        Me.VTud8.DecimalPlaces = 2
        Me.VTud8.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.VTud8.Location = New System.Drawing.Point(311, 497)
        Me.VTud8.Maximum = New Decimal(New Integer() {11, 0, 0, 65536})
        Me.VTud8.Minimum = New Decimal(New Integer() {9, 0, 0, 65536})
        Me.VTud8.Name = "VTud8"
        Me.VTud8.Size = New System.Drawing.Size(40, 19)
        Me.VTud8.TabIndex = 207
        Me.VTud8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.VTud8.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'VTlabel9
        '
        Me.VTlabel9.AutoSize = True
        Me.VTlabel9.Location = New System.Drawing.Point(358, 482)
        Me.VTlabel9.Name = "VTlabel9"
        Me.VTlabel9.Size = New System.Drawing.Size(17, 12)
        Me.VTlabel9.TabIndex = 0
        Me.VTlabel9.Text = "16"
        '
        'VTud9
        '
        Me.VTud9.DecimalPlaces = 2
        Me.VTud9.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.VTud9.Location = New System.Drawing.Point(352, 497)
        Me.VTud9.Maximum = New Decimal(New Integer() {11, 0, 0, 65536})
        Me.VTud9.Minimum = New Decimal(New Integer() {9, 0, 0, 65536})
        Me.VTud9.Name = "VTud9"
        Me.VTud9.Size = New System.Drawing.Size(40, 19)
        Me.VTud9.TabIndex = 208
        Me.VTud9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.VTud9.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'VTlabel10
        '
        Me.VTlabel10.AutoSize = True
        Me.VTlabel10.Location = New System.Drawing.Point(398, 482)
        Me.VTlabel10.Name = "VTlabel10"
        Me.VTlabel10.Size = New System.Drawing.Size(17, 12)
        Me.VTlabel10.TabIndex = 0
        Me.VTlabel10.Text = "18"
        '
        'VTud10
        '
        Me.VTud10.DecimalPlaces = 2
        Me.VTud10.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.VTud10.Location = New System.Drawing.Point(393, 497)
        Me.VTud10.Maximum = New Decimal(New Integer() {11, 0, 0, 65536})
        Me.VTud10.Minimum = New Decimal(New Integer() {9, 0, 0, 65536})
        Me.VTud10.Name = "VTud10"
        Me.VTud10.Size = New System.Drawing.Size(40, 19)
        Me.VTud10.TabIndex = 209
        Me.VTud10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.VTud10.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'VTud11
        '
        Me.VTud11.DecimalPlaces = 2
        Me.VTud11.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.VTud11.Location = New System.Drawing.Point(434, 497)
        Me.VTud11.Maximum = New Decimal(New Integer() {11, 0, 0, 65536})
        Me.VTud11.Minimum = New Decimal(New Integer() {9, 0, 0, 65536})
        Me.VTud11.Name = "VTud11"
        Me.VTud11.Size = New System.Drawing.Size(40, 19)
        Me.VTud11.TabIndex = 210
        Me.VTud11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.VTud11.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ETlabel6
        '
        Me.ETlabel6.AutoSize = True
        Me.ETlabel6.Location = New System.Drawing.Point(232, 209)
        Me.ETlabel6.Name = "ETlabel6"
        Me.ETlabel6.Size = New System.Drawing.Size(17, 12)
        Me.ETlabel6.TabIndex = 0
        Me.ETlabel6.Text = "50"
        '
        'ETud7
        '
        Me.ETud7.DecimalPlaces = 2
        Me.ETud7.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.ETud7.Location = New System.Drawing.Point(265, 224)
        Me.ETud7.Maximum = New Decimal(New Integer() {12, 0, 0, 65536})
        Me.ETud7.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ETud7.Name = "ETud7"
        Me.ETud7.Size = New System.Drawing.Size(40, 19)
        Me.ETud7.TabIndex = 7
        Me.ETud7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ETud7.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ETlabel7
        '
        Me.ETlabel7.AutoSize = True
        Me.ETlabel7.Location = New System.Drawing.Point(272, 209)
        Me.ETlabel7.Name = "ETlabel7"
        Me.ETlabel7.Size = New System.Drawing.Size(17, 12)
        Me.ETlabel7.TabIndex = 0
        Me.ETlabel7.Text = "60"
        '
        'ETud8
        '
        Me.ETud8.DecimalPlaces = 2
        Me.ETud8.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.ETud8.Location = New System.Drawing.Point(306, 224)
        Me.ETud8.Maximum = New Decimal(New Integer() {12, 0, 0, 65536})
        Me.ETud8.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ETud8.Name = "ETud8"
        Me.ETud8.Size = New System.Drawing.Size(40, 19)
        Me.ETud8.TabIndex = 8
        Me.ETud8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ETud8.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ETlabel8
        '
        Me.ETlabel8.AutoSize = True
        Me.ETlabel8.Location = New System.Drawing.Point(314, 209)
        Me.ETlabel8.Name = "ETlabel8"
        Me.ETlabel8.Size = New System.Drawing.Size(17, 12)
        Me.ETlabel8.TabIndex = 0
        Me.ETlabel8.Text = "70"
        '
        'ETud9
        '
        Me.ETud9.DecimalPlaces = 2
        Me.ETud9.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.ETud9.Location = New System.Drawing.Point(347, 224)
        Me.ETud9.Maximum = New Decimal(New Integer() {12, 0, 0, 65536})
        Me.ETud9.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ETud9.Name = "ETud9"
        Me.ETud9.Size = New System.Drawing.Size(40, 19)
        Me.ETud9.TabIndex = 9
        Me.ETud9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ETud9.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ETlabel9
        '
        Me.ETlabel9.AutoSize = True
        Me.ETlabel9.Location = New System.Drawing.Point(355, 209)
        Me.ETlabel9.Name = "ETlabel9"
        Me.ETlabel9.Size = New System.Drawing.Size(17, 12)
        Me.ETlabel9.TabIndex = 0
        Me.ETlabel9.Text = "80"
        '
        'ETud10
        '
        Me.ETud10.DecimalPlaces = 2
        Me.ETud10.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.ETud10.Location = New System.Drawing.Point(388, 224)
        Me.ETud10.Maximum = New Decimal(New Integer() {12, 0, 0, 65536})
        Me.ETud10.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ETud10.Name = "ETud10"
        Me.ETud10.Size = New System.Drawing.Size(40, 19)
        Me.ETud10.TabIndex = 10
        Me.ETud10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ETud10.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ETlabel10
        '
        Me.ETlabel10.AutoSize = True
        Me.ETlabel10.Location = New System.Drawing.Point(395, 209)
        Me.ETlabel10.Name = "ETlabel10"
        Me.ETlabel10.Size = New System.Drawing.Size(17, 12)
        Me.ETlabel10.TabIndex = 0
        Me.ETlabel10.Text = "90"
        '
        'ETud11
        '
        Me.ETud11.DecimalPlaces = 2
        Me.ETud11.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.ETud11.Location = New System.Drawing.Point(429, 224)
        Me.ETud11.Maximum = New Decimal(New Integer() {12, 0, 0, 65536})
        Me.ETud11.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ETud11.Name = "ETud11"
        Me.ETud11.Size = New System.Drawing.Size(40, 19)
        Me.ETud11.TabIndex = 11
        Me.ETud11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ETud11.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'BVlabel5
        '
        Me.BVlabel5.AutoSize = True
        Me.BVlabel5.BackColor = System.Drawing.SystemColors.Control
        Me.BVlabel5.Location = New System.Drawing.Point(683, 209)
        Me.BVlabel5.Name = "BVlabel5"
        Me.BVlabel5.Size = New System.Drawing.Size(17, 12)
        Me.BVlabel5.TabIndex = 0
        Me.BVlabel5.Text = "14"
        '
        'BVlabel6
        '
        Me.BVlabel6.AutoSize = True
        Me.BVlabel6.Location = New System.Drawing.Point(722, 209)
        Me.BVlabel6.Name = "BVlabel6"
        Me.BVlabel6.Size = New System.Drawing.Size(17, 12)
        Me.BVlabel6.TabIndex = 0
        Me.BVlabel6.Tag = "1"
        Me.BVlabel6.Text = "15"
        '
        'BVlabel7
        '
        Me.BVlabel7.AutoSize = True
        Me.BVlabel7.Location = New System.Drawing.Point(762, 209)
        Me.BVlabel7.Name = "BVlabel7"
        Me.BVlabel7.Size = New System.Drawing.Size(25, 17)
        Me.BVlabel7.TabIndex = 0
        Me.BVlabel7.Text = "16V"
        Me.BVlabel7.UseCompatibleTextRendering = True
        '
        'BVud5
        '
        Me.BVud5.DecimalPlaces = 2
        Me.BVud5.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.BVud5.Location = New System.Drawing.Point(672, 224)
        Me.BVud5.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.BVud5.Name = "BVud5"
        Me.BVud5.Size = New System.Drawing.Size(40, 19)
        Me.BVud5.TabIndex = 104
        Me.BVud5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BVud6
        '
        Me.BVud6.DecimalPlaces = 2
        Me.BVud6.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.BVud6.Location = New System.Drawing.Point(713, 224)
        Me.BVud6.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.BVud6.Name = "BVud6"
        Me.BVud6.Size = New System.Drawing.Size(40, 19)
        Me.BVud6.TabIndex = 105
        Me.BVud6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BVud7
        '
        Me.BVud7.DecimalPlaces = 2
        Me.BVud7.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.BVud7.Location = New System.Drawing.Point(754, 224)
        Me.BVud7.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.BVud7.Name = "BVud7"
        Me.BVud7.Size = New System.Drawing.Size(40, 19)
        Me.BVud7.TabIndex = 106
        Me.BVud7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'VTlabel12
        '
        Me.VTlabel12.AutoSize = True
        Me.VTlabel12.Location = New System.Drawing.Point(480, 482)
        Me.VTlabel12.Name = "VTlabel12"
        Me.VTlabel12.Size = New System.Drawing.Size(17, 12)
        Me.VTlabel12.TabIndex = 0
        Me.VTlabel12.Text = "22"
        '
        'VTud12
        '
        Me.VTud12.DecimalPlaces = 2
        Me.VTud12.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.VTud12.Location = New System.Drawing.Point(475, 497)
        Me.VTud12.Maximum = New Decimal(New Integer() {11, 0, 0, 65536})
        Me.VTud12.Minimum = New Decimal(New Integer() {9, 0, 0, 65536})
        Me.VTud12.Name = "VTud12"
        Me.VTud12.Size = New System.Drawing.Size(40, 19)
        Me.VTud12.TabIndex = 211
        Me.VTud12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.VTud12.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'VTlabel13
        '
        Me.VTlabel13.AutoSize = True
        Me.VTlabel13.Location = New System.Drawing.Point(521, 482)
        Me.VTlabel13.Name = "VTlabel13"
        Me.VTlabel13.Size = New System.Drawing.Size(17, 12)
        Me.VTlabel13.TabIndex = 0
        Me.VTlabel13.Text = "24"
        '
        'VTud13
        '
        Me.VTud13.DecimalPlaces = 2
        Me.VTud13.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.VTud13.Location = New System.Drawing.Point(516, 497)
        Me.VTud13.Maximum = New Decimal(New Integer() {11, 0, 0, 65536})
        Me.VTud13.Minimum = New Decimal(New Integer() {9, 0, 0, 65536})
        Me.VTud13.Name = "VTud13"
        Me.VTud13.Size = New System.Drawing.Size(40, 19)
        Me.VTud13.TabIndex = 212
        Me.VTud13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.VTud13.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'VTlabel14
        '
        Me.VTlabel14.AutoSize = True
        Me.VTlabel14.Location = New System.Drawing.Point(562, 482)
        Me.VTlabel14.Name = "VTlabel14"
        Me.VTlabel14.Size = New System.Drawing.Size(17, 12)
        Me.VTlabel14.TabIndex = 0
        Me.VTlabel14.Text = "26"
        '
        'VTud14
        '
        Me.VTud14.DecimalPlaces = 2
        Me.VTud14.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.VTud14.Location = New System.Drawing.Point(557, 497)
        Me.VTud14.Maximum = New Decimal(New Integer() {11, 0, 0, 65536})
        Me.VTud14.Minimum = New Decimal(New Integer() {9, 0, 0, 65536})
        Me.VTud14.Name = "VTud14"
        Me.VTud14.Size = New System.Drawing.Size(40, 19)
        Me.VTud14.TabIndex = 213
        Me.VTud14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.VTud14.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'VTlabel15
        '
        Me.VTlabel15.AutoSize = True
        Me.VTlabel15.Location = New System.Drawing.Point(603, 482)
        Me.VTlabel15.Name = "VTlabel15"
        Me.VTlabel15.Size = New System.Drawing.Size(17, 12)
        Me.VTlabel15.TabIndex = 0
        Me.VTlabel15.Text = "28"
        '
        'VTud15
        '
        Me.VTud15.DecimalPlaces = 2
        Me.VTud15.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.VTud15.Location = New System.Drawing.Point(598, 497)
        Me.VTud15.Maximum = New Decimal(New Integer() {11, 0, 0, 65536})
        Me.VTud15.Minimum = New Decimal(New Integer() {9, 0, 0, 65536})
        Me.VTud15.Name = "VTud15"
        Me.VTud15.Size = New System.Drawing.Size(40, 19)
        Me.VTud15.TabIndex = 214
        Me.VTud15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.VTud15.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'VTlabel16
        '
        Me.VTlabel16.AutoSize = True
        Me.VTlabel16.Location = New System.Drawing.Point(644, 482)
        Me.VTlabel16.Name = "VTlabel16"
        Me.VTlabel16.Size = New System.Drawing.Size(29, 12)
        Me.VTlabel16.TabIndex = 0
        Me.VTlabel16.Text = "30℃"
        '
        'VTud16
        '
        Me.VTud16.DecimalPlaces = 2
        Me.VTud16.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.VTud16.Location = New System.Drawing.Point(639, 497)
        Me.VTud16.Maximum = New Decimal(New Integer() {11, 0, 0, 65536})
        Me.VTud16.Minimum = New Decimal(New Integer() {9, 0, 0, 65536})
        Me.VTud16.Name = "VTud16"
        Me.VTud16.Size = New System.Drawing.Size(40, 19)
        Me.VTud16.TabIndex = 215
        Me.VTud16.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.VTud16.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(316, 281)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 12)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "吸気温度補正"
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.White
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox3.Location = New System.Drawing.Point(528, 26)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(243, 180)
        Me.PictureBox3.TabIndex = 1
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Location = New System.Drawing.Point(37, 299)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(616, 180)
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(37, 26)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(408, 180)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(450, 182)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 24)
        Me.Label5.TabIndex = 502
        Me.Label5.Text = "エンジン" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "温度"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(774, 182)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 24)
        Me.Label2.TabIndex = 503
        Me.Label2.Text = "バッテリー" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "電圧"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(479, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 12)
        Me.Label6.TabIndex = 504
        Me.Label6.Text = "無効噴射時間(ms)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 12)
        Me.Label7.TabIndex = 505
        Me.Label7.Text = "噴射補正"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Form4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(952, 540)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.VTud16)
        Me.Controls.Add(Me.VTud15)
        Me.Controls.Add(Me.VTud14)
        Me.Controls.Add(Me.VTud13)
        Me.Controls.Add(Me.VTud12)
        Me.Controls.Add(Me.VTud11)
        Me.Controls.Add(Me.VTud10)
        Me.Controls.Add(Me.VTud9)
        Me.Controls.Add(Me.VTud8)
        Me.Controls.Add(Me.VTud7)
        Me.Controls.Add(Me.VTud6)
        Me.Controls.Add(Me.VTud5)
        Me.Controls.Add(Me.BVud4)
        Me.Controls.Add(Me.BVud7)
        Me.Controls.Add(Me.VTud4)
        Me.Controls.Add(Me.BVud3)
        Me.Controls.Add(Me.BVud6)
        Me.Controls.Add(Me.VTud3)
        Me.Controls.Add(Me.BVud2)
        Me.Controls.Add(Me.BVud5)
        Me.Controls.Add(Me.VTud2)
        Me.Controls.Add(Me.BVud1)
        Me.Controls.Add(Me.VTud1)
        Me.Controls.Add(Me.ETud11)
        Me.Controls.Add(Me.ETud10)
        Me.Controls.Add(Me.ETud9)
        Me.Controls.Add(Me.ETud8)
        Me.Controls.Add(Me.ETud7)
        Me.Controls.Add(Me.ETud6)
        Me.Controls.Add(Me.ETud5)
        Me.Controls.Add(Me.ETud4)
        Me.Controls.Add(Me.ETud3)
        Me.Controls.Add(Me.ETud2)
        Me.Controls.Add(Me.ETud1)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.VTlabel10)
        Me.Controls.Add(Me.VTlabel16)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.VTlabel15)
        Me.Controls.Add(Me.VTlabel9)
        Me.Controls.Add(Me.VTlabel14)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.VTlabel13)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.VTlabel12)
        Me.Controls.Add(Me.VTlabel8)
        Me.Controls.Add(Me.VTlabel11)
        Me.Controls.Add(Me.VTlabel7)
        Me.Controls.Add(Me.ETlabel10)
        Me.Controls.Add(Me.VTlabel6)
        Me.Controls.Add(Me.ETlabel9)
        Me.Controls.Add(Me.VTlabel5)
        Me.Controls.Add(Me.ETlabel8)
        Me.Controls.Add(Me.ETlabel11)
        Me.Controls.Add(Me.ETlabel7)
        Me.Controls.Add(Me.BVlabel4)
        Me.Controls.Add(Me.ETlabel6)
        Me.Controls.Add(Me.VTlabel4)
        Me.Controls.Add(Me.BVlabel7)
        Me.Controls.Add(Me.ETlabel5)
        Me.Controls.Add(Me.BVlabel3)
        Me.Controls.Add(Me.VTlabel3)
        Me.Controls.Add(Me.BVlabel6)
        Me.Controls.Add(Me.ETlabel4)
        Me.Controls.Add(Me.BVlabel2)
        Me.Controls.Add(Me.VTlabel2)
        Me.Controls.Add(Me.BVlabel5)
        Me.Controls.Add(Me.ETlabel3)
        Me.Controls.Add(Me.BVlabel1)
        Me.Controls.Add(Me.VTlabel1)
        Me.Controls.Add(Me.ETlabel2)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.ETlabel1)
        Me.Controls.Add(Me.Label1)
        Me.Name = "Form4"
        Me.Text = "補正値"
        CType(Me.ETud1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ETud2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ETud3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ETud4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ETud5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ETud6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VTud6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VTud5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VTud4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VTud3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VTud2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VTud1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BVud1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BVud2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BVud3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BVud4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VTud7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VTud8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VTud9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VTud10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VTud11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ETud7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ETud8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ETud9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ETud10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ETud11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BVud5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BVud6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BVud7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VTud12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VTud13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VTud14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VTud15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VTud16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents ETlabel1 As System.Windows.Forms.Label
    Friend WithEvents ETlabel11 As System.Windows.Forms.Label
    Friend WithEvents ETlabel2 As System.Windows.Forms.Label
    Friend WithEvents ETlabel3 As System.Windows.Forms.Label
    Friend WithEvents ETlabel4 As System.Windows.Forms.Label
    Friend WithEvents ETlabel5 As System.Windows.Forms.Label
    Friend WithEvents VTlabel1 As System.Windows.Forms.Label
    Friend WithEvents VTlabel2 As System.Windows.Forms.Label
    Friend WithEvents VTlabel3 As System.Windows.Forms.Label
    Friend WithEvents VTlabel4 As System.Windows.Forms.Label
    Friend WithEvents VTlabel5 As System.Windows.Forms.Label
    Friend WithEvents VTlabel11 As System.Windows.Forms.Label
    Friend WithEvents ETud1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ETud2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ETud3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ETud4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ETud5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ETud6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents VTud6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents VTud5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents VTud4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents VTud3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents VTud2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents VTud1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents BVlabel1 As System.Windows.Forms.Label
    Friend WithEvents BVlabel2 As System.Windows.Forms.Label
    Friend WithEvents BVlabel3 As System.Windows.Forms.Label
    Friend WithEvents BVlabel4 As System.Windows.Forms.Label
    Friend WithEvents BVud1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents BVud2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents BVud3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents BVud4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents VTlabel6 As System.Windows.Forms.Label
    Friend WithEvents VTlabel7 As System.Windows.Forms.Label
    Friend WithEvents VTud7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents VTlabel8 As System.Windows.Forms.Label
    Friend WithEvents VTud8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents VTlabel9 As System.Windows.Forms.Label
    Friend WithEvents VTud9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents VTlabel10 As System.Windows.Forms.Label
    Friend WithEvents VTud10 As System.Windows.Forms.NumericUpDown
    Friend WithEvents VTud11 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ETlabel6 As System.Windows.Forms.Label
    Friend WithEvents ETud7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ETlabel7 As System.Windows.Forms.Label
    Friend WithEvents ETud8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ETlabel8 As System.Windows.Forms.Label
    Friend WithEvents ETud9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ETlabel9 As System.Windows.Forms.Label
    Friend WithEvents ETud10 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ETlabel10 As System.Windows.Forms.Label
    Friend WithEvents ETud11 As System.Windows.Forms.NumericUpDown
    Friend WithEvents BVlabel5 As System.Windows.Forms.Label
    Friend WithEvents BVlabel6 As System.Windows.Forms.Label
    Friend WithEvents BVlabel7 As System.Windows.Forms.Label
    Friend WithEvents BVud5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents BVud6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents BVud7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents VTlabel12 As System.Windows.Forms.Label
    Friend WithEvents VTud12 As System.Windows.Forms.NumericUpDown
    Friend WithEvents VTlabel13 As System.Windows.Forms.Label
    Friend WithEvents VTud13 As System.Windows.Forms.NumericUpDown
    Friend WithEvents VTlabel14 As System.Windows.Forms.Label
    Friend WithEvents VTud14 As System.Windows.Forms.NumericUpDown
    Friend WithEvents VTlabel15 As System.Windows.Forms.Label
    Friend WithEvents VTud15 As System.Windows.Forms.NumericUpDown
    Friend WithEvents VTlabel16 As System.Windows.Forms.Label
    Friend WithEvents VTud16 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class

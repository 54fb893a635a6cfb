<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form5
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
        Me.AccPumpUse = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.AceIncud1 = New System.Windows.Forms.NumericUpDown
        Me.AceIncud2 = New System.Windows.Forms.NumericUpDown
        Me.AceIncud3 = New System.Windows.Forms.NumericUpDown
        Me.AceIncud4 = New System.Windows.Forms.NumericUpDown
        Me.AceIncud5 = New System.Windows.Forms.NumericUpDown
        Me.AceIncud6 = New System.Windows.Forms.NumericUpDown
        Me.AceIncud7 = New System.Windows.Forms.NumericUpDown
        Me.AceIncud8 = New System.Windows.Forms.NumericUpDown
        Me.AceIncud9 = New System.Windows.Forms.NumericUpDown
        Me.AceIncud10 = New System.Windows.Forms.NumericUpDown
        Me.AceIncud11 = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.AceRPMud1 = New System.Windows.Forms.NumericUpDown
        Me.AceRPMud2 = New System.Windows.Forms.NumericUpDown
        Me.AceRPMud3 = New System.Windows.Forms.NumericUpDown
        Me.AceRPMud4 = New System.Windows.Forms.NumericUpDown
        Me.AceRPMud5 = New System.Windows.Forms.NumericUpDown
        Me.AceRPMud6 = New System.Windows.Forms.NumericUpDown
        Me.AceRPMud7 = New System.Windows.Forms.NumericUpDown
        Me.AceRPMud8 = New System.Windows.Forms.NumericUpDown
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        CType(Me.AceIncud1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AceIncud2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AceIncud3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AceIncud4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AceIncud5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AceIncud6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AceIncud7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AceIncud8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AceIncud9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AceIncud10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AceIncud11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AceRPMud1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AceRPMud2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AceRPMud3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AceRPMud4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AceRPMud5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AceRPMud6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AceRPMud7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AceRPMud8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AccPumpUse
        '
        Me.AccPumpUse.AutoSize = True
        Me.AccPumpUse.Location = New System.Drawing.Point(12, 12)
        Me.AccPumpUse.Name = "AccPumpUse"
        Me.AccPumpUse.TabIndex = 0
        Me.AccPumpUse.Text = "加速ポンプを使用する"
        Me.AccPumpUse.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "加速増量"
        '
        'AceIncud1
        '
        Me.AceIncud1.Location = New System.Drawing.Point(12, 62)
        Me.AceIncud1.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.AceIncud1.Name = "AceIncud1"
        Me.AceIncud1.Size = New System.Drawing.Size(48, 19)
        Me.AceIncud1.TabIndex = 2
        '
        'AceIncud2
        '
        Me.AceIncud2.Location = New System.Drawing.Point(66, 62)
        Me.AceIncud2.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.AceIncud2.Name = "AceIncud2"
        Me.AceIncud2.Size = New System.Drawing.Size(48, 19)
        Me.AceIncud2.TabIndex = 3
        '
        'AceIncud3
        '
        Me.AceIncud3.Location = New System.Drawing.Point(120, 62)
        Me.AceIncud3.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.AceIncud3.Name = "AceIncud3"
        Me.AceIncud3.Size = New System.Drawing.Size(48, 19)
        Me.AceIncud3.TabIndex = 4
        '
        'AceIncud4
        '
        Me.AceIncud4.Location = New System.Drawing.Point(174, 62)
        Me.AceIncud4.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.AceIncud4.Name = "AceIncud4"
        Me.AceIncud4.Size = New System.Drawing.Size(48, 19)
        Me.AceIncud4.TabIndex = 5
        '
        'AceIncud5
        '
        Me.AceIncud5.Location = New System.Drawing.Point(228, 62)
        Me.AceIncud5.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.AceIncud5.Name = "AceIncud5"
        Me.AceIncud5.Size = New System.Drawing.Size(48, 19)
        Me.AceIncud5.TabIndex = 6
        '
        'AceIncud6
        '
        Me.AceIncud6.Location = New System.Drawing.Point(282, 62)
        Me.AceIncud6.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.AceIncud6.Name = "AceIncud6"
        Me.AceIncud6.Size = New System.Drawing.Size(48, 19)
        Me.AceIncud6.TabIndex = 7
        '
        'AceIncud7
        '
        Me.AceIncud7.Location = New System.Drawing.Point(336, 62)
        Me.AceIncud7.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.AceIncud7.Name = "AceIncud7"
        Me.AceIncud7.Size = New System.Drawing.Size(48, 19)
        Me.AceIncud7.TabIndex = 8
        '
        'AceIncud8
        '
        Me.AceIncud8.Location = New System.Drawing.Point(390, 62)
        Me.AceIncud8.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.AceIncud8.Name = "AceIncud8"
        Me.AceIncud8.Size = New System.Drawing.Size(48, 19)
        Me.AceIncud8.TabIndex = 9
        '
        'AceIncud9
        '
        Me.AceIncud9.Location = New System.Drawing.Point(444, 62)
        Me.AceIncud9.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.AceIncud9.Name = "AceIncud9"
        Me.AceIncud9.Size = New System.Drawing.Size(48, 19)
        Me.AceIncud9.TabIndex = 10
        '
        'AceIncud10
        '
        Me.AceIncud10.Location = New System.Drawing.Point(498, 62)
        Me.AceIncud10.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.AceIncud10.Name = "AceIncud10"
        Me.AceIncud10.Size = New System.Drawing.Size(48, 19)
        Me.AceIncud10.TabIndex = 11
        '
        'AceIncud11
        '
        Me.AceIncud11.Location = New System.Drawing.Point(552, 62)
        Me.AceIncud11.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.AceIncud11.Name = "AceIncud11"
        Me.AceIncud11.Size = New System.Drawing.Size(48, 19)
        Me.AceIncud11.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 95)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "回転数補正"
        '
        'AceRPMud1
        '
        Me.AceRPMud1.DecimalPlaces = 2
        Me.AceRPMud1.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.AceRPMud1.Location = New System.Drawing.Point(12, 112)
        Me.AceRPMud1.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.AceRPMud1.Name = "AceRPMud1"
        Me.AceRPMud1.Size = New System.Drawing.Size(48, 19)
        Me.AceRPMud1.TabIndex = 14
        '
        'AceRPMud2
        '
        Me.AceRPMud2.DecimalPlaces = 2
        Me.AceRPMud2.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.AceRPMud2.Location = New System.Drawing.Point(66, 112)
        Me.AceRPMud2.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.AceRPMud2.Name = "AceRPMud2"
        Me.AceRPMud2.Size = New System.Drawing.Size(48, 19)
        Me.AceRPMud2.TabIndex = 15
        '
        'AceRPMud3
        '
        Me.AceRPMud3.DecimalPlaces = 2
        Me.AceRPMud3.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.AceRPMud3.Location = New System.Drawing.Point(120, 112)
        Me.AceRPMud3.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.AceRPMud3.Name = "AceRPMud3"
        Me.AceRPMud3.Size = New System.Drawing.Size(48, 19)
        Me.AceRPMud3.TabIndex = 16
        '
        'AceRPMud4
        '
        Me.AceRPMud4.DecimalPlaces = 2
        Me.AceRPMud4.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.AceRPMud4.Location = New System.Drawing.Point(174, 112)
        Me.AceRPMud4.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.AceRPMud4.Name = "AceRPMud4"
        Me.AceRPMud4.Size = New System.Drawing.Size(48, 19)
        Me.AceRPMud4.TabIndex = 17
        '
        'AceRPMud5
        '
        Me.AceRPMud5.DecimalPlaces = 2
        Me.AceRPMud5.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.AceRPMud5.Location = New System.Drawing.Point(228, 112)
        Me.AceRPMud5.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.AceRPMud5.Name = "AceRPMud5"
        Me.AceRPMud5.Size = New System.Drawing.Size(48, 19)
        Me.AceRPMud5.TabIndex = 18
        '
        'AceRPMud6
        '
        Me.AceRPMud6.DecimalPlaces = 2
        Me.AceRPMud6.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.AceRPMud6.Location = New System.Drawing.Point(282, 112)
        Me.AceRPMud6.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.AceRPMud6.Name = "AceRPMud6"
        Me.AceRPMud6.Size = New System.Drawing.Size(48, 19)
        Me.AceRPMud6.TabIndex = 19
        '
        'AceRPMud7
        '
        Me.AceRPMud7.DecimalPlaces = 2
        Me.AceRPMud7.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.AceRPMud7.Location = New System.Drawing.Point(336, 112)
        Me.AceRPMud7.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.AceRPMud7.Name = "AceRPMud7"
        Me.AceRPMud7.Size = New System.Drawing.Size(48, 19)
        Me.AceRPMud7.TabIndex = 20
        '
        'AceRPMud8
        '
        Me.AceRPMud8.DecimalPlaces = 2
        Me.AceRPMud8.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.AceRPMud8.Location = New System.Drawing.Point(390, 112)
        Me.AceRPMud8.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.AceRPMud8.Name = "AceRPMud8"
        Me.AceRPMud8.Size = New System.Drawing.Size(48, 19)
        Me.AceRPMud8.TabIndex = 21
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.Button2.Location = New System.Drawing.Point(490, 145)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(97, 23)
        Me.Button2.TabIndex = 22
        Me.Button2.Text = "設定値を保存"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Abort
        Me.Button1.Location = New System.Drawing.Point(512, 175)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 23
        Me.Button1.Text = "閉じる"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Form5
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(610, 230)
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.AceRPMud8)
        Me.Controls.Add(Me.AceRPMud7)
        Me.Controls.Add(Me.AceRPMud6)
        Me.Controls.Add(Me.AceRPMud5)
        Me.Controls.Add(Me.AceRPMud4)
        Me.Controls.Add(Me.AceRPMud3)
        Me.Controls.Add(Me.AceRPMud2)
        Me.Controls.Add(Me.AceRPMud1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.AceIncud11)
        Me.Controls.Add(Me.AceIncud10)
        Me.Controls.Add(Me.AceIncud9)
        Me.Controls.Add(Me.AceIncud8)
        Me.Controls.Add(Me.AceIncud7)
        Me.Controls.Add(Me.AceIncud6)
        Me.Controls.Add(Me.AceIncud5)
        Me.Controls.Add(Me.AceIncud4)
        Me.Controls.Add(Me.AceIncud3)
        Me.Controls.Add(Me.AceIncud2)
        Me.Controls.Add(Me.AceIncud1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.AccPumpUse)
        Me.Name = "Form5"
        Me.Text = "加速ポンプ"
        CType(Me.AceIncud1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AceIncud2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AceIncud3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AceIncud4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AceIncud5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AceIncud6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AceIncud7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AceIncud8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AceIncud9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AceIncud10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AceIncud11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AceRPMud1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AceRPMud2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AceRPMud3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AceRPMud4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AceRPMud5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AceRPMud6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AceRPMud7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AceRPMud8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AccPumpUse As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents AceIncud1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents AceIncud2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents AceIncud3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents AceIncud4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents AceIncud5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents AceIncud6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents AceIncud7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents AceIncud8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents AceIncud9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents AceIncud10 As System.Windows.Forms.NumericUpDown
    Friend WithEvents AceIncud11 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents AceRPMud1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents AceRPMud2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents AceRPMud3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents AceRPMud4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents AceRPMud5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents AceRPMud6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents AceRPMud7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents AceRPMud8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class

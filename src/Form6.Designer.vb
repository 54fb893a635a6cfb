<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form6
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
        Me.ESud1 = New System.Windows.Forms.NumericUpDown
        Me.ESud2 = New System.Windows.Forms.NumericUpDown
        Me.ESud3 = New System.Windows.Forms.NumericUpDown
        Me.ESud4 = New System.Windows.Forms.NumericUpDown
        Me.ESud5 = New System.Windows.Forms.NumericUpDown
        Me.ESud6 = New System.Windows.Forms.NumericUpDown
        Me.ESud7 = New System.Windows.Forms.NumericUpDown
        Me.ESud8 = New System.Windows.Forms.NumericUpDown
        Me.ESud9 = New System.Windows.Forms.NumericUpDown
        Me.ESud10 = New System.Windows.Forms.NumericUpDown
        Me.ESud11 = New System.Windows.Forms.NumericUpDown
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        CType(Me.ESud1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ESud2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ESud3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ESud4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ESud5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ESud6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ESud7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ESud8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ESud9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ESud10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ESud11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "始動補正"
        '
        'ESud1
        '
        Me.ESud1.DecimalPlaces = 1
        Me.ESud1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.ESud1.Location = New System.Drawing.Point(12, 30)
        Me.ESud1.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.ESud1.Name = "ESud1"
        Me.ESud1.Size = New System.Drawing.Size(48, 19)
        Me.ESud1.TabIndex = 1
        '
        'ESud2
        '
        Me.ESud2.DecimalPlaces = 1
        Me.ESud2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.ESud2.Location = New System.Drawing.Point(66, 30)
        Me.ESud2.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.ESud2.Name = "ESud2"
        Me.ESud2.Size = New System.Drawing.Size(48, 19)
        Me.ESud2.TabIndex = 2
        '
        'ESud3
        '
        Me.ESud3.DecimalPlaces = 1
        Me.ESud3.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.ESud3.Location = New System.Drawing.Point(120, 30)
        Me.ESud3.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.ESud3.Name = "ESud3"
        Me.ESud3.Size = New System.Drawing.Size(48, 19)
        Me.ESud3.TabIndex = 3
        '
        'ESud4
        '
        Me.ESud4.DecimalPlaces = 1
        Me.ESud4.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.ESud4.Location = New System.Drawing.Point(174, 30)
        Me.ESud4.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.ESud4.Name = "ESud4"
        Me.ESud4.Size = New System.Drawing.Size(48, 19)
        Me.ESud4.TabIndex = 4
        '
        'ESud5
        '
        Me.ESud5.DecimalPlaces = 1
        Me.ESud5.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.ESud5.Location = New System.Drawing.Point(228, 30)
        Me.ESud5.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.ESud5.Name = "ESud5"
        Me.ESud5.Size = New System.Drawing.Size(48, 19)
        Me.ESud5.TabIndex = 5
        '
        'ESud6
        '
        Me.ESud6.DecimalPlaces = 1
        Me.ESud6.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.ESud6.Location = New System.Drawing.Point(282, 30)
        Me.ESud6.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.ESud6.Name = "ESud6"
        Me.ESud6.Size = New System.Drawing.Size(48, 19)
        Me.ESud6.TabIndex = 6
        '
        'ESud7
        '
        Me.ESud7.DecimalPlaces = 1
        Me.ESud7.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.ESud7.Location = New System.Drawing.Point(336, 30)
        Me.ESud7.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.ESud7.Name = "ESud7"
        Me.ESud7.Size = New System.Drawing.Size(48, 19)
        Me.ESud7.TabIndex = 7
        '
        'ESud8
        '
        Me.ESud8.DecimalPlaces = 1
        Me.ESud8.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.ESud8.Location = New System.Drawing.Point(390, 30)
        Me.ESud8.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.ESud8.Name = "ESud8"
        Me.ESud8.Size = New System.Drawing.Size(48, 19)
        Me.ESud8.TabIndex = 8
        '
        'ESud9
        '
        Me.ESud9.DecimalPlaces = 1
        Me.ESud9.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.ESud9.Location = New System.Drawing.Point(444, 30)
        Me.ESud9.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.ESud9.Name = "ESud9"
        Me.ESud9.Size = New System.Drawing.Size(48, 19)
        Me.ESud9.TabIndex = 9
        '
        'ESud10
        '
        Me.ESud10.DecimalPlaces = 1
        Me.ESud10.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.ESud10.Location = New System.Drawing.Point(498, 30)
        Me.ESud10.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.ESud10.Name = "ESud10"
        Me.ESud10.Size = New System.Drawing.Size(48, 19)
        Me.ESud10.TabIndex = 10
        '
        'ESud11
        '
        Me.ESud11.DecimalPlaces = 1
        Me.ESud11.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.ESud11.Location = New System.Drawing.Point(552, 30)
        Me.ESud11.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.ESud11.Name = "ESud11"
        Me.ESud11.Size = New System.Drawing.Size(48, 19)
        Me.ESud11.TabIndex = 11
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.Button2.Location = New System.Drawing.Point(490, 65)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(97, 23)
        Me.Button2.TabIndex = 12
        Me.Button2.Text = "設定値を保存"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Abort
        Me.Button1.Location = New System.Drawing.Point(512, 95)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = "閉じる"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Form6
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(610, 150)
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.ESud11)
        Me.Controls.Add(Me.ESud10)
        Me.Controls.Add(Me.ESud9)
        Me.Controls.Add(Me.ESud8)
        Me.Controls.Add(Me.ESud7)
        Me.Controls.Add(Me.ESud6)
        Me.Controls.Add(Me.ESud5)
        Me.Controls.Add(Me.ESud4)
        Me.Controls.Add(Me.ESud3)
        Me.Controls.Add(Me.ESud2)
        Me.Controls.Add(Me.ESud1)
        Me.Controls.Add(Me.Label1)
        Me.Name = "Form6"
        Me.Text = "始動補正"
        CType(Me.ESud1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ESud2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ESud3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ESud4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ESud5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ESud6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ESud7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ESud8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ESud9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ESud10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ESud11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ESud1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ESud2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ESud3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ESud4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ESud5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ESud6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ESud7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ESud8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ESud9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ESud10 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ESud11 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class

''' <summary>The unit settings dialogs: 本体設定 (Form2), 加速ポンプ (Form5), 補正値 (Form4), 始動補正 (Form6).</summary>
Public Class SettingsTests

    ''' <summary>
    ''' Opens a settings dialog from its control, lets change alter it and saves, closes it, then
    ''' opens it again from the other control and hands it to check before closing it unsaved.
    ''' </summary>
    Private Sub SaveThenReopen(Of T As Form)(ByVal main As Form, ByVal openWith As String, ByVal reopenWith As String, ByVal saved As String, ByVal change As Action(Of T), ByVal check As Action(Of T))
        ' Stage 0 applies the change and presses Button2 to save. Stage 1 waits for the saved
        ' message, then presses Button1. Stage 2 is the second opening, where check runs; stage 3
        ' marks it done.
        Dim stage As Integer = 0
        Using answers As New Answers()
            answers.OnTick = Sub()
                                 Dim dialog As T = OpenForm(Of T)()
                                 If dialog Is Nothing Then Return
                                 If stage = 0 Then
                                     change(dialog)
                                     Click(dialog, "Button2")
                                     stage = 1
                                 ElseIf stage = 1 AndAlso answers.Has(saved) Then
                                     Click(dialog, "Button1")
                                     stage = 2
                                 End If
                             End Sub
            Click(main, openWith)
            ' Stage 2 here relies on the dialog running its whole sequence within the click.
            Assert.Equal(2, stage)
            Assert.Null(OpenForm(Of T)())
            ' A dialog closed after saving must not show a 警告 message.
            Assert.False(answers.Has("警告"))
            answers.OnTick = Sub()
                                 Dim dialog As T = OpenForm(Of T)()
                                 If dialog IsNot Nothing AndAlso stage = 2 Then
                                     check(dialog)
                                     Click(dialog, "Button1")
                                     stage = 3
                                 End If
                             End Sub
            Click(main, reopenWith)
            Assert.Equal(3, stage)
            Assert.Null(OpenForm(Of T)())
        End Using
    End Sub

    <Fact>
    Public Sub UnitSettingsAreSavedAndShownAgain()
        Dim main As Form = Connected()
        Dim shown As String = Nothing
        Try
            ' The dialog is opened from the toolbar button and reopened from the menu item, so
            ' both paths are covered.
            SaveThenReopen(Of eBREAKER_PCX_DAT.Form2)(main, "本体設定", "本体設定ToolStripMenuItem", "設定値を本体に保存しました",
                Sub(f)
                    Part(f, "TrackBar1").Value = 20
                    Part(f, "TrackBar2").Value = 15
                    ' Index 12 shows as "10100rpm" on reopening, as the assertion below expects.
                    Part(f, "LimitRPM").SelectedIndex = 12
                End Sub,
                Sub(f) shown = Part(f, "TrackBar1").Value & " " & Part(f, "NumericUpDown2").Value & " " & Part(f, "LimitRPM").Text & " " & Part(f, "PinfoLabel14").Text.Substring(0, 11))
            ' TrackBar2 was set but NumericUpDown2 is read, so the two must hold the same value.
            ' Substring(0, 11) keeps "UNIT HP1001".
            Assert.Equal("20 15 10100rpm UNIT HP1001", shown)
            ' In maintenance mode the dialog shows, and saves, four more fields.
            main.Text &= " メンテナンス"
            ' This second pass opens and reopens from the same 本体設定 button.
            SaveThenReopen(Of eBREAKER_PCX_DAT.Form2)(main, "本体設定", "本体設定", "設定値を本体に保存しました",
                Sub(f)
                    Part(f, "ClunkKeyNum").Value = 15
                    Part(f, "ClunkIndex").Value = 5
                    Part(f, "ComboBox1").SelectedIndex = 1
                    Part(f, "ComboBox2").SelectedIndex = 0
                End Sub,
                Sub(f) shown = Part(f, "ClunkKeyNum").Value & " " & Part(f, "ClunkIndex").Value & " " & Part(f, "ComboBox1").SelectedIndex & " " & Part(f, "ComboBox2").SelectedIndex)
            Assert.Equal("15 5 1 0", shown)
        Finally
            Finish(main)
        End Try
    End Sub

    <Fact>
    Public Sub AcceleratorPumpSettingsAreSavedAndShownAgain()
        Dim main As Form = Connected()
        Dim shown As String = Nothing
        Try
            SaveThenReopen(Of eBREAKER_PCX_DAT.Form5)(main, "加速設定ToolStripMenuItem", "加速設定", "設定値を本体に保存しました",
                Sub(f)
                    Part(f, "AccPumpUse").Checked = False
                    ' Turning AccPumpUse off disables the pump fields, and turning it back on
                    ' enables them again.
                    Assert.False(Part(f, "AceIncud1").Enabled Or Part(f, "AceRPMud8").Enabled)
                    Part(f, "AccPumpUse").Checked = True
                    Assert.True(Part(f, "AceIncud1").Enabled And Part(f, "AceRPMud8").Enabled)
                    ' Control suffixes count from 1 and the arrays from 0: AceIncud3 is
                    ' AccelInc(2), and AceRPMud2 is AccelRPMadj(1).
                    Part(f, "AceIncud3").Value = 150
                    Part(f, "AceRPMud2").Value = 0.5D
                End Sub,
                Sub(f) shown = Part(f, "AccPumpUse").Checked & " " & f.AccelInc(2).Value & " " & f.AccelRPMadj(1).Value & " " & Part(f, "AceIncud11").Enabled)
            ' AceIncud11 reads True because AccPumpUse was saved checked.
            Assert.Equal("True 150 0.5 True", shown)
        Finally
            Finish(main)
        End Try
    End Sub

    <Fact>
    Public Sub CorrectionValuesAreSavedAndShownAgain()
        Dim main As Form = Connected()
        Dim shown As String = Nothing
        Try
            SaveThenReopen(Of eBREAKER_PCX_DAT.Form4)(main, "補正値ToolStripMenuItem", "補正値ToolStripMenuItem", "補正値を本体に保存しました",
                Sub(f)
                    Part(f, "ETud2").Value = 1.15D
                    Part(f, "VTud16").Value = 1.05D
                    Part(f, "BVud7").Value = 1.5D
                End Sub,
                Sub(f) shown = Part(f, "ETud2").Value & " " & Part(f, "VTud16").Value & " " & Part(f, "BVud7").Value)
            ' Each decimal must come back exactly as set.
            Assert.Equal("1.15 1.05 1.5", shown)
        Finally
            Finish(main)
        End Try
    End Sub

    <Fact>
    Public Sub StartCorrectionIsSavedAndShownAgain()
        Dim main As Form = Connected()
        Dim shown As String = Nothing
        Try
            SaveThenReopen(Of eBREAKER_PCX_DAT.Form6)(main, "始動補正ToolStripMenuItem", "始動補正ToolStripMenuItem", "設定値を本体に保存しました",
                Sub(f) Part(f, "ESud4").Value = 3.5D,
                Sub(f) shown = f.EngineStart(3).Value.ToString())
            ' ESud4 is EngineStart(3), following the same one-based suffix rule.
            Assert.Equal("3.5", shown)
        Finally
            Finish(main)
        End Try
    End Sub

    <Fact>
    Public Sub ClosingUnsavedWarnsAndCancelKeepsTheDialogOpen()
        Dim main As Form = Connected()
        Dim warnings As Integer = 0
        Dim openAfterCancel As Boolean = False
        Try
            Using answers As New Answers()
                ' Only the unsaved-settings warning is counted. The first warning is answered
                ' Cancel and the second OK; every other message gets OK.
                answers.Reply = Function(text)
                                    If Not text.Contains("設定値を保存しないと本体に記憶されません") Then Return DialogResult.OK
                                    warnings += 1
                                    Return If(warnings = 1, DialogResult.Cancel, DialogResult.OK)
                                End Function
                answers.OnTick = Sub()
                                     Dim dialog As eBREAKER_PCX_DAT.Form6 = OpenForm(Of eBREAKER_PCX_DAT.Form6)()
                                     If dialog Is Nothing Then Return
                                     ' Changing ESud1 leaves the dialog unsaved, so pressing
                                     ' Button1 raises the warning.
                                     If warnings = 0 Then
                                         Part(dialog, "ESud1").Value = 2
                                         Click(dialog, "Button1")
                                     ElseIf warnings = 1 And Not openAfterCancel Then
                                         openAfterCancel = dialog.Visible
                                         Click(dialog, "Button1")
                                     End If
                                 End Sub
                Click(main, "始動補正ToolStripMenuItem")
            End Using
            Assert.True(openAfterCancel)
            ' Exactly two warnings: one cancelled, one accepted.
            Assert.Equal(2, warnings)
            Assert.Null(OpenForm(Of eBREAKER_PCX_DAT.Form6)())
        Finally
            Finish(main)
        End Try
    End Sub
End Class

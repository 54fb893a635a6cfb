''' <summary>
''' Accelerator pump dialog. Button2 closes it with DialogResult.Yes and Button1 with Abort.
''' </summary>
Public Class Form5
    Public AccelInc As NumericUpDown()
    Public AccelRPMadj As NumericUpDown()

    Private Sub Form5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Built on load, so both arrays are Nothing until the form loads; they hold 11 increment
        ' boxes and 8 RPM boxes in control-number order.
        AccelInc = New NumericUpDown() {AceIncud1, AceIncud2, AceIncud3, AceIncud4, AceIncud5, AceIncud6, AceIncud7, AceIncud8, AceIncud9, AceIncud10, AceIncud11}
        AccelRPMadj = New NumericUpDown() {AceRPMud1, AceRPMud2, AceRPMud3, AceRPMud4, AceRPMud5, AceRPMud6, AceRPMud7, AceRPMud8}
    End Sub

    ''' <summary>
    ''' Enables or disables all 19 boxes together with the checkbox; disabling leaves their values
    ''' as they are.
    ''' </summary>
    Private Sub AccPumpUse_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AccPumpUse.CheckedChanged
        For Each ud As NumericUpDown In AccelInc
            ud.Enabled = AccPumpUse.Checked
        Next
        For Each ud As NumericUpDown In AccelRPMadj
            ud.Enabled = AccPumpUse.Checked
        Next
    End Sub

End Class

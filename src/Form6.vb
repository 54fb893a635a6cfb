''' <summary>
''' Start correction dialog. Button2 closes it with DialogResult.Yes and Button1 with Abort.
''' </summary>
Public Class Form6
    Public EngineStart As NumericUpDown()

    Private Sub Form6_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        EngineStart = New NumericUpDown() {ESud1, ESud2, ESud3, ESud4, ESud5, ESud6, ESud7, ESud8, ESud9, ESud10, ESud11}
    End Sub

End Class

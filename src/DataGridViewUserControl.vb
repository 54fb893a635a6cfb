''' <summary>
''' The map grid the designer places on Form1; Form1 uses it as a plain DataGridView.
''' </summary>
Public Class DataGridViewUserControl
    Inherits DataGridView
End Class

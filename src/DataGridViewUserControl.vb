''' <summary>
''' The map grid the designer places on Form1; Form1 uses it as a plain DataGridView.
''' </summary>
Public Class DataGridViewUserControl
    Inherits DataGridView

    ''' <summary>
    ''' The grid's CellMouseClick, also for header and corner clicks (-1 for the header side's
    ''' index) as Windows' grid raises it; Mono's raises it for cells only.
    ''' </summary>
    Public Shadows Event CellMouseClick As DataGridViewCellMouseEventHandler

    ''' <summary>Set when the grid raises CellMouseClick while it handles a mouse click.</summary>
    Private cellClickRaised As Boolean

    Protected Overrides Sub OnCellMouseClick(ByVal e As DataGridViewCellMouseEventArgs)
        cellClickRaised = True
        MyBase.OnCellMouseClick(e)
        RaiseEvent CellMouseClick(Me, e)
    End Sub

    ''' <summary>
    ''' A header or corner click the grid raised no CellMouseClick for raises it here, with the
    ''' location relative to the header cell.
    ''' </summary>
    Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
        cellClickRaised = False
        MyBase.OnMouseClick(e)
        Dim hit As HitTestInfo = HitTest(e.X, e.Y)
        If Not cellClickRaised And (hit.Type = DataGridViewHitTestType.RowHeader Or hit.Type = DataGridViewHitTestType.ColumnHeader Or hit.Type = DataGridViewHitTestType.TopLeftHeader) Then
            Dim cell As Rectangle = GetCellDisplayRectangle(hit.ColumnIndex, hit.RowIndex, False)
            RaiseEvent CellMouseClick(Me, New DataGridViewCellMouseEventArgs(hit.ColumnIndex, hit.RowIndex, e.X - cell.X, e.Y - cell.Y, e))
        End If
    End Sub
End Class

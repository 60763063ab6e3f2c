' Stand-in for TenTec iGrid (TenTec.Windows.iGridLib), a grid control that can't be had here.
' Only the members the program calls: Rows.Count and Rows(i).Cells(j).Value, over a DataGridView.
Namespace Global.TenTec.Windows.iGridLib

    Public Class iGrid
        Inherits System.Windows.Forms.DataGridView
    End Class

End Namespace

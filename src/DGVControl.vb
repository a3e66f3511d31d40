''' <summary>
''' The program's entry grid: the voucher and report forms declare their grids as DGVControl.
''' </summary>
Public Class DGVControl
    Inherits DataGridView
End Class

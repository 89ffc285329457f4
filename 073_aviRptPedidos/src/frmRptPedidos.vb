''' <summary>
''' The order printout's window, which 056's till imports (Imports aviRptPedidos.frmRptPedidos);
''' nothing opens it yet.
''' </summary>
Public Class frmRptPedidos
    Inherits System.Windows.Forms.Form
End Class

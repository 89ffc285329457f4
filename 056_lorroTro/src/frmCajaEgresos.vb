''' <summary>
''' Only hosts a ucCajaEgresos control, docked to fill the whole window.
''' </summary>
Public Class frmCajaEgresos

End Class

''' <summary>
''' Only hosts a ucCajaAbonos control, docked to fill the whole window.
''' </summary>
Public Class frmCajaAbonos

End Class

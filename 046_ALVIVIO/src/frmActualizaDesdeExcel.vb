''' <summary>
''' No code here; the designer part fills the window with the Excel update control.
''' </summary>
Public Class frmActualizaDesdeExcel

End Class

''' <summary>
''' Window hosting the invoice cancellation control (044 valtaRo.ucCancelarFacturas); the menu
''' handler FacCancelarFactura_Click sets the control up, then shows the window maximized in the MDI.
''' </summary>
Public Class frmCancelarFacturas

End Class

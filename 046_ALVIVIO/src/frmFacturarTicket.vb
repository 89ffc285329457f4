''' <summary>
''' Window hosting the ticket invoicing control (ucFacturarVenta); the menu handler
''' FacFacturarTicket_Click sets the control up, then shows the window maximized in the MDI.
''' </summary>
Public Class frmFacturarTicket

End Class

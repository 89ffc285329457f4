Imports clsBuscar
Imports clsGARLERA7N
Imports valvoTra
Imports clsProcGenerales
Imports clsImprimirComprobantePago
Imports clsImprimirNota
Imports clsCapturaDePago
Imports clsLevantaPDFXML

Partial Public Class ucCXCobrar
   Inherits System.Windows.Forms.UserControl

End Class

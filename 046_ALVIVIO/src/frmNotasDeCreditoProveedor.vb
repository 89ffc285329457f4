''' <summary>
''' Hosts 032's supplier credit notes list (Compras > Notas de crédito and Terceros > Proveedores >
''' Notas de crédito).
''' </summary>
Public Class frmNotasDeCreditoProveedor
End Class

Partial Class ucCotizador
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents btnCancelar As Button
    Friend WithEvents btnRegistrar As Button
    Friend WithEvents pnlTotales As Panel
    Friend WithEvents lblTotal As Label
    Friend WithEvents tbTotal As TextBox
    Friend WithEvents lblImpuestos As Label
    Friend WithEvents tbImpuestos As TextBox
    Friend WithEvents lblSubTotal As Label
    Friend WithEvents tbSubTotal As TextBox
    Friend WithEvents tbDescuento As TextBox
    Friend WithEvents tbObservaciones As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents tbCotizador As TextBox
    Friend WithEvents tbAlmacen As TextBox
    Friend WithEvents pnlCaptura As Panel
    Friend WithEvents lblRegistros As Label
    Friend WithEvents tbRegistros As TextBox
    Friend WithEvents lblArticulos As Label
    Friend WithEvents tbProcesoDeCaptura As TextBox
    Friend WithEvents tbArticulos As TextBox
    Friend WithEvents tbCaptura As TextBox
    Friend WithEvents cboPrecio As ComboBox
    Friend WithEvents dgvCaja As DataGridView
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents lblAlarmaR As Label
    Friend WithEvents pbFotografiaProducto As PictureBox
    Friend WithEvents lblODC As Label
    Friend WithEvents tbODC As TextBox
    Friend WithEvents pnlCliente As Panel
    Friend WithEvents btnReprocesar As Button
    Friend WithEvents tbListaDePrecios As TextBox
    Friend WithEvents lblListaDePrecios As Label
    Friend WithEvents tbCliente As TextBox
    Friend WithEvents tbClienteNombre As TextBox
    Friend WithEvents btnCliente As Button
    Friend WithEvents pnlVendedor As Panel
    Friend WithEvents tbPorcentajeComision As TextBox
    Friend WithEvents tbVendedor As TextBox
    Friend WithEvents tbVendedorNombre As TextBox
    Friend WithEvents btnVendedor As Button
    Friend WithEvents pnlCotizacion As Panel
    Friend WithEvents tbCotizacionRegistrada As TextBox
    Friend WithEvents tbCotizacionFecha As TextBox
    Friend WithEvents btnCotizacion As Button
    Friend WithEvents pnlFunciones As Panel
    Friend WithEvents tbIdCotizacion As TextBox
    Friend WithEvents tbCotizacion As TextBox
    Friend WithEvents tbFechaOperacion As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents lblFechaOperacion As Label

End Class

Partial Class ucProducto
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents gbMoneda As System.Windows.Forms.GroupBox
    Friend WithEvents tbMoneda As System.Windows.Forms.TextBox
    Friend WithEvents tbMonedaDescripcion As System.Windows.Forms.TextBox

    Friend WithEvents gbCostoTotalMN As System.Windows.Forms.GroupBox
    Friend WithEvents tbCostoTotalMN As System.Windows.Forms.TextBox
    Friend WithEvents gbCosto As System.Windows.Forms.GroupBox
    Friend WithEvents tbCosto As System.Windows.Forms.TextBox
    Friend WithEvents gbCostoMN As System.Windows.Forms.GroupBox
    Friend WithEvents tbCostoMN As System.Windows.Forms.TextBox
    Friend WithEvents gbTDC As System.Windows.Forms.GroupBox
    Friend WithEvents tbTipoCambio As System.Windows.Forms.TextBox
    Friend WithEvents gbCostoTotal As System.Windows.Forms.GroupBox
    Friend WithEvents tbCostoTotal As System.Windows.Forms.TextBox
    Friend WithEvents pbFotografia As System.Windows.Forms.PictureBox
    Friend WithEvents btnTipsDeFotografias As System.Windows.Forms.Button
    Friend WithEvents btnEditarImagen As System.Windows.Forms.Button
    Friend WithEvents btnQuitarImagen As System.Windows.Forms.Button
    Friend WithEvents btnImagenDeArchivo As System.Windows.Forms.Button
    Friend WithEvents chbMostrarFotografia As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents btnGraficas As System.Windows.Forms.Button
    Friend WithEvents tbSalir As System.Windows.Forms.TextBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnListasYPorcentajes As System.Windows.Forms.Button
    Friend WithEvents lblMensaje As System.Windows.Forms.Label
    Friend WithEvents tbModelo As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents tbCodigoAlterno As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents tbVolumen As System.Windows.Forms.TextBox
    Friend WithEvents lblVolumen As System.Windows.Forms.Label
    Friend WithEvents tbLargo As System.Windows.Forms.TextBox
    Friend WithEvents lblLargo As System.Windows.Forms.Label
    Friend WithEvents tbAncho As System.Windows.Forms.TextBox
    Friend WithEvents lblAncho As System.Windows.Forms.Label
    Friend WithEvents tbAlto As System.Windows.Forms.TextBox
    Friend WithEvents lblAlto As System.Windows.Forms.Label
    Friend WithEvents cmbTalla As System.Windows.Forms.ComboBox
    Friend WithEvents btnTalla As System.Windows.Forms.Button
    Friend WithEvents cmbColor As System.Windows.Forms.ComboBox
    Friend WithEvents btnColor As System.Windows.Forms.Button
    Friend WithEvents tbMetros3 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents tbProductoS1 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label

End Class

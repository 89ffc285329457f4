<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCapturarProducto
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlCaptura As System.Windows.Forms.Panel
    Friend WithEvents tbPUMN As System.Windows.Forms.TextBox
    Friend WithEvents lblCaptura As System.Windows.Forms.Label
    Friend WithEvents tbPUME As System.Windows.Forms.TextBox
    Friend WithEvents lblRegistros As System.Windows.Forms.Label
    Friend WithEvents tbRegistros As System.Windows.Forms.TextBox
    Friend WithEvents lblArticulos As System.Windows.Forms.Label
    Friend WithEvents tbArticulos As System.Windows.Forms.TextBox
    Friend WithEvents tbCaptura As System.Windows.Forms.TextBox
    Friend WithEvents cboPrecio As System.Windows.Forms.ComboBox
    Friend WithEvents dgvCaja As System.Windows.Forms.DataGridView
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents tbIdCompraD As System.Windows.Forms.TextBox
    Friend WithEvents tbIdCompraE As System.Windows.Forms.TextBox
    Friend WithEvents tbProcesoDeCaptura As System.Windows.Forms.TextBox
    Friend WithEvents tbCaja As System.Windows.Forms.TextBox
    Friend WithEvents tbAlmacen As System.Windows.Forms.TextBox
    Friend WithEvents tbPrecioP As System.Windows.Forms.TextBox
    Friend WithEvents lblPrecioO As System.Windows.Forms.Label
    Friend WithEvents tbPrecioO As System.Windows.Forms.TextBox
    Friend WithEvents lblOrigen As System.Windows.Forms.Label
    Friend WithEvents tbTotalP As System.Windows.Forms.TextBox
    Friend WithEvents lblTotalO As System.Windows.Forms.Label
    Friend WithEvents tbTotalO As System.Windows.Forms.TextBox
    Friend WithEvents lblEnProceso As System.Windows.Forms.Label
    Friend WithEvents lblDiferencia As System.Windows.Forms.Label
    Friend WithEvents tbPrecioD As System.Windows.Forms.TextBox
    Friend WithEvents tbTotalD As System.Windows.Forms.TextBox
    Friend WithEvents lblNDC As System.Windows.Forms.Label
    Friend WithEvents pbVideoTutorial As System.Windows.Forms.PictureBox

    Public Event CerrarElControl As CerrarElControlEventHandler

    Private ArrGridCaja As Object(,)
    Private cIdCompraE As Object
    Private cIdCompraD As Object
    Private ArrPrecios As Object(,)
    Private ArrImpRet As String(,)
    Private ArrImpTra As String(,)
    Private ArrSubPro As Object(,)
    Private UltimoProducto As Object
    Private pFechaDeOperacion As Date
    Private pAlmacenNombre As String
    Private pPrefijo As Object
    Private pVersionFactura As String
    Private pPuerto As Object
    Private pDatos As Object
    Private pParidad As Object
    Private pHandshake As Object
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ucIngresarCompra
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents dgvPorcUtiMN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvExistencia As System.Windows.Forms.DataGridViewTextBoxColumn

    'variables a utilizar para saber el indice de columnas/renglones y pestaña en la que se encuentran los controles con los que se esta trabajando

    'columnas del grid de productos
    Const gp_Unidad As Integer = 8
    Const gp_Marca As Integer = 9
    Const gp_Departamento As Integer = 10
    Const gp_Familia As Integer = 11
    ''' <summary>
    ''' Each amount in the invoice currency is followed right away by its national currency twin, so
    ''' the MN index is the plain index plus one (Precio 12 and PrecioMN 13, Total 19 and TotalMN
    ''' 20, PorcUti 25 and PorcUtiMN 26). gp_Descuento at 14 is the one amount without a twin, which
    ''' is why ImpuestoR starts at 15.
    ''' </summary>
    Const gp_Precio As Integer = 12
    Const gp_PrecioMN As Integer = 13
    Const gp_Descuento As Integer = 14
    Const gp_ImpuestoR As Integer = 15
    Const gp_ImpuestoRMN As Integer = 16
    Const gp_ImpuestoT As Integer = 17
    Const gp_ImpuestoTMN As Integer = 18
    Const gp_Total As Integer = 19
    Const gp_TotalMN As Integer = 20
    Const gp_PrecioVenta As Integer = 21
    Const gp_PrecioVentaMN As Integer = 22
    Const gp_TotalVentaEstimado As Integer = 23
    Const gp_TotalVentaEstimadoMN As Integer = 24
    Const gp_PorcUti As Integer = 25
    Const gp_PorcUtiMN As Integer = 26
    Const gp_ClaveSAT As Integer = 27
    Const gp_Procesado As Integer = 29 'Esta columna solo se utiliza cuando se busca factura y se obtiene en la consulta de pedido a compra
    ''' <summary>
    ''' This is a count, not an index: 30 is the last index, 29, plus one. Valid column indexes run
    ''' from 0 to gp_Columnas - 1.
    ''' </summary>
    Const gp_Columnas As Integer = 30 'Esta columna solo se utiliza para saber el numero de columnas que tiene el grid orden de compra (detalle)

End Class

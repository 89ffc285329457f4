Imports System.Data.OleDb

Public Class ucVenta
    ''' <summary>
    ''' Data-access object whose DatosVenta call returns the reader that MuestraInformacion walks
    ''' through.
    ''' </summary>
    Dim oOpCaja As New clsAVI7N.clsMantOpCaja
    ''' <summary>
    ''' Column positions in dgvCaja, used by MoverProductosAPantalla to address cells. Values 0 to
    ''' 17 follow the order in which the designer adds the grid columns, so reordering those columns
    ''' means renumbering these constants.
    ''' </summary>
    Public Const gc_Secuencia As Integer = 0
    Public Const gc_Producto As Integer = 1
    Public Const gc_Descripcion As Integer = 2
    Public Const gc_Cantidad As Integer = 3
    Public Const gc_unidad As Integer = 4
    Public Const gc_PrecioPorUnidad As Integer = 5
    Public Const gc_PrecioPorUnidadCImp As Integer = 6
    Public Const gc_TotalAPagar As Integer = 7
    Public Const gc_TotalAPagarCImp As Integer = 8
    Public Const gc_Descuento As Integer = 9
    Public Const gc_NumeroDeSerie As Integer = 10
    Public Const gc_ImpuestosRetenidos As Integer = 11
    Public Const gc_ImpuestosTrasladados As Integer = 12
    Public Const gc_AportacionExcenta As Integer = 13
    Public Const gc_ValorSignificativo As Integer = 14
    Public Const gc_ListaSeleccionada As Integer = 15
    Public Const gc_ValorEnPuntos As Integer = 16
    Public Const gc_PermitirFracciones As Integer = 17
    ''' <summary>
    ''' Values from 18 up have no matching column in dgvCaja.
    ''' </summary>
    Public Const gc_Modificar As Integer = 18
    Public Const gc_Borrar As Integer = 19
    Public Const gc_Columnas As Integer = 20


    Private pServidor As String = ""
    ''' <summary>
    ''' Write-only. It must be set, together with BaseDeDatos and IdVentaE, before ShowInformation
    ''' is set to True, because the load reads whatever values are stored at that moment.
    ''' </summary>
    Public WriteOnly Property Servidor As String
        Set(value As String)
            pServidor = value
        End Set
    End Property

    Private pBaseDeDatos As String = ""
    Public WriteOnly Property BaseDeDatos As String
        Set(value As String)
            pBaseDeDatos = value
        End Set
    End Property

    Private pIdVentaE As Integer = 0
    Public WriteOnly Property IdVentaE As Integer
        Set(value As Integer)
            pIdVentaE = value
        End Set
    End Property

    Private pShow As Boolean = False
    ''' <summary>
    ''' Setting this to True loads the sale at once, and setting it to False does nothing. Each load
    ''' clears dgvCaja first, so setting True again shows every item once.
    ''' </summary>
    Public WriteOnly Property ShowInformation As Boolean
        Set(value As Boolean)
            pShow = value
            If pShow Then
                MuestraInformacion()
            End If
        End Set
    End Property

    ''' <summary>
    ''' The reader returns one row per sold item, and each row repeats the sale's header columns.
    ''' Only the first row fills the seller, customer and totals, while every row, the first
    ''' included, adds a grid line. If no rows come back, the controls keep their designer defaults.
    ''' </summary>
    Private Sub MuestraInformacion()
        Dim bPrimeraVez As Boolean = True
        Dim rsData As OleDbDataReader = Nothing
        dgvCaja.Rows.Clear()
        Try
            rsData = oOpCaja.DatosVenta(pBaseDeDatos, pServidor, pIdVentaE)
            If rsData.HasRows Then
                While rsData.Read
                    If bPrimeraVez Then
                        MoverVentaAPantalla(rsData)
                        MoverProductosAPantalla(rsData)
                        bPrimeraVez = False
                    Else
                        MoverProductosAPantalla(rsData)
                    End If
                End While
            End If
        Finally
            If rsData IsNot Nothing Then rsData.Close()
        End Try
    End Sub
    ''' <summary>
    ''' When Cliente is null, the price list and all totals are skipped and keep their "0.00" text,
    ''' even if the seller was filled. Taxes are withheld plus transferred taxes. Total adds
    ''' ImporteVenta to those taxes, while the subtotal shows ImporteVentaMN. For example,
    ''' ImporteVenta 100, withheld 0 and transferred 16 give "$116.00".
    ''' </summary>
    Private Sub MoverVentaAPantalla(ByVal rsData As OleDbDataReader)
        If Not IsDBNull(rsData.Item("Vendedor")) Then
            txtVendedor.Text = CStr(rsData.Item("Vendedor"))
            txtNombreDelVendedor.Text = CStr(rsData.Item("VendedorNombre"))
        End If
        If Not IsDBNull(rsData.Item("Cliente")) Then
            txtCliente.Text = CStr(rsData.Item("Cliente"))
            txtNombreDelCliente.Text = CStr(rsData.Item("ClienteNombre"))
            txtListaDePrecios.Text = rsData.Item("Lista de precios asignada").ToString
            txtSubTotal.Text = Format(rsData.Item("ImporteVentaMN"), "$###,###,###,##0.00")
            txtDescuentoPorCliente.Text = Format(rsData.Item("ImporteDescuentoMN"), "$###,###,###,##0.00")
            txtImpuestos.Text = Format(rsData.Item("TotalImpuestosRetenidos") + rsData.Item("TotalImpuestosTrasladados"), "$###,###,###,##0.00")
            txtAportacionExcenta.Text = CStr(0)
            txtTotalAPagar.Text = Format(rsData.Item("ImporteVenta") + (rsData.Item("TotalImpuestosRetenidos") + rsData.Item("TotalImpuestosTrasladados")), "$###,###,###,##0.00")
        End If
    End Sub
    ''' <summary>
    ''' Because AllowUserToAddRows is False, the grid has no blank new-row line, so RowCount - 1 is
    ''' always the row just added. Money is formatted as text, so 1234.5 shows as "$1,234.50", and
    ''' quantities keep three decimals, so 2 shows as "2.000".
    ''' </summary>
    Private Sub MoverProductosAPantalla(ByVal rsData As OleDbDataReader)
        dgvCaja.Rows.Add()
        dgvCaja.Item(gc_Secuencia, dgvCaja.RowCount - 1).Value = rsData.Item("Secuencia")
        dgvCaja.Item(gc_Producto, dgvCaja.RowCount - 1).Value = rsData.Item("Producto").ToString.Trim
        dgvCaja.Item(gc_Descripcion, dgvCaja.RowCount - 1).Value = rsData.Item("Descripcion").ToString.Trim
        dgvCaja.Item(gc_Cantidad, dgvCaja.RowCount - 1).Value = Format(rsData.Item("Cantidad"), "###,###,###,##0.000")
        dgvCaja.Item(gc_unidad, dgvCaja.RowCount - 1).Value = (rsData.Item("Unidad"))
        dgvCaja.Item(gc_PrecioPorUnidad, dgvCaja.RowCount - 1).Value = (Format(rsData.Item("Precio unitario"), "$###,###,###,##0.00"))
        dgvCaja.Item(gc_PrecioPorUnidadCImp, dgvCaja.RowCount - 1).Value = Format(rsData.Item("Precio unitario con impuestos"), "$###,###,###,##0.00")
        dgvCaja.Item(gc_TotalAPagar, dgvCaja.RowCount - 1).Value = (Format(rsData.Item("Importe de venta"), "$###,###,###,##0.00"))
        dgvCaja.Item(gc_TotalAPagarCImp, dgvCaja.RowCount - 1).Value = (Format(rsData.Item("Importe de venta con impuestos"), "$###,###,###,##0.00"))
        dgvCaja.Item(gc_Descuento, dgvCaja.RowCount - 1).Value = (Format(rsData.Item("Importe de descuento"), "$###,###,###,##0.00"))
        dgvCaja.Item(gc_NumeroDeSerie, dgvCaja.RowCount - 1).Value = rsData.Item("Numero de serie").ToString.Trim
        dgvCaja.Item(gc_ImpuestosRetenidos, dgvCaja.RowCount - 1).Value = Format(rsData.Item("Impuestos retenidos"), "$###,###,###,##0.00")
        dgvCaja.Item(gc_ImpuestosTrasladados, dgvCaja.RowCount - 1).Value = Format(rsData.Item("Impuestos trasladados"), "$###,###,###,##0.00")
        dgvCaja.Item(gc_AportacionExcenta, dgvCaja.RowCount - 1).Value = Format(rsData.Item("Importe de aportacion excenta"), "$###,###,###,##0.00")
        dgvCaja.Item(gc_ValorSignificativo, dgvCaja.RowCount - 1).Value = rsData.Item("Valor significativo")
        dgvCaja.Item(gc_ListaSeleccionada, dgvCaja.RowCount - 1).Value = rsData.Item("Lista de precios")
        dgvCaja.Item(gc_ValorEnPuntos, dgvCaja.RowCount - 1).Value = rsData.Item("Puntos por venta")
        dgvCaja.Item(gc_PermitirFracciones, dgvCaja.RowCount - 1).Value = False
    End Sub

    ''' <summary>
    ''' The products group stretches with the panel, and the totals and observations are pinned a
    ''' fixed distance from the bottom. At the default 745 x 434 size, gbProductos becomes 741 x 179
    ''' and gbTotales lands at top 311, left 560, matching the designer layout.
    ''' </summary>
    Private Sub ucVenta_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        gbProductos.Width = Me.Width - 4
        gbProductos.Height = Me.Height - 255
        dgvCaja.Width = gbProductos.Width - 10
        dgvCaja.Height = gbProductos.Height - 20

        gbTotales.Top = (Me.Height - 123)
        gbTotales.Left = (Me.Width - 185)

        lblObservaciones.Top = (Me.Height - 120)
        lblObservaciones.Left = 10

        txtObservaciones.Top = (Me.Height - 100)
        txtObservaciones.Left = 10


    End Sub
End Class

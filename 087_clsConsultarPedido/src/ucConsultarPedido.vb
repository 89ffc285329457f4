Imports System.Data
Imports System.Math
Imports System.Data.OleDb


''' <summary>
''' Shows one saved purchase order read-only. The caller sets Servidor, BaseDeDatos, IdPedidoE and
''' ProcesoDeOperacion, then calls InicializarControl. btnAceptarClick fetches the order through
''' oMantPedidos.ConsultaPedidoCompleto into a DataSet table named "Pedido", and
''' MoverDatosRsAFormulario fills the header boxes, the grid and the totals from it. With process 7,
''' the first Aceptar does the lookup and any later Aceptar raises CerrarElControl. Printing and the
''' lookup both use pIdPedidoE, not the text in tbIdPedidoE, and printing also passes the
''' module-wide pDGyCP.
''' </summary>
Public Class ucConsultarPedido
    Public Event CerrarElControl()
    Private pEstatus As Object = Nothing
    ''' <summary>
    ''' Replaced by MonedaD from the first loaded row, so "MXN" only lasts until an order is loaded.
    ''' </summary>
    Private pMonedaPedido As String = "MXN"
    Private pTipoCambio As Decimal = 1
    ''' <summary>
    ''' Becomes True when any loaded line has ProductoSobrePedido set; nothing in this class sets it
    ''' back to False.
    ''' </summary>
    Private pProductoSP As Boolean = False
    Private pServidor As String = ""
    Private pBaseDeDatos As String = ""
    Private pAlmacen As Integer = 0
    Private pFechaDeOperacion As Date = Nothing
    ''' <summary>
    ''' 0 runs the lookup on Aceptar; 7 makes Aceptar raise CerrarElControl after InicializarControl
    ''' has loaded the order.
    ''' </summary>
    Private pProcesoDeOperacion As Integer = 0 'Indica el proceso que se invoca.
    ''' <summary>
    ''' The key used for both the database lookup and the printed order; the id box only displays
    ''' it.
    ''' </summary>
    Private pIdPedidoE As Integer = 0
    Private pUsuario As String = ""
    Private pPrefijo As String = ""

    Private cNumeroDeRenglon As Integer = 0 'Contiene el número de rengón a editar o borrar.
    Private cNumeroDeRegistro As Integer = 0
    Private cIdDetalle As Integer = 0
    Private cProducto As String = ""
    Private cClaveProdServ As String = ""
    Private cDescripcion As String = ""
    Private cCantidad As Decimal = Nothing
    Private cUnidad As String = ""
    Private cClaveUnidad As String = ""
    Private cPrecioPorUnidad As Decimal = Nothing
    Private cPrecioPorUnidadMN As Decimal = Nothing
    Private cImportePedido As Decimal = Nothing
    Private cImportePedidoMN As Decimal = Nothing
    Private cEstatus As Object = Nothing
    Private cIdCompraE As Object = Nothing
    Private cIdCompraD As Object = Nothing

    Private cProductoSobrePedido As Boolean = False

    Public WriteOnly Property Servidor() As String
        Set(ByVal Value As String)
            pServidor = Value
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal Value As String)
            pBaseDeDatos = Value
        End Set
    End Property
    Public WriteOnly Property Almacen() As Integer
        Set(ByVal Value As Integer)
            pAlmacen = Value
        End Set
    End Property
    ''' <summary>
    ''' Writes to the shared module field, so the value is seen by every user of
    ''' mdlDefinicionesGlobales, not just this control.
    ''' </summary>
    Public WriteOnly Property DGyCP() As DataSet
        Set(ByVal Value As DataSet)
            mdlDefinicionesGlobales.pDGyCP = Value
        End Set
    End Property
    Public Property FechaDeOperacion() As Date
        Get
            Return pFechaDeOperacion
        End Get
        Set(ByVal Value As Date)
            pFechaDeOperacion = Value
        End Set
    End Property
    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal Value As Integer)
            pProcesoDeOperacion = Value
        End Set
    End Property
    Public WriteOnly Property IdPedidoE() As Integer
        Set(ByVal Value As Integer)
            pIdPedidoE = Value
        End Set
    End Property
    Public WriteOnly Property Usuario() As String
        Set(ByVal Value As String)
            pUsuario = Value
        End Set
    End Property
    Public WriteOnly Property Prefijo() As String
        Set(ByVal Value As String)
            pPrefijo = Value
        End Set
    End Property
    ''' <summary>
    ''' Column index -1 (the row header) is ignored. Clicks only count while tbProcesoDeCaptura
    ''' holds "0", its designer value, which nothing here changes. The clicked row is remembered,
    ''' and a click in the Estatus column shows the S/R legend.
    ''' </summary>
    Private Sub dgvPedidos_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPedidos.CellClick
        Dim tbEstatus As New TextBox
        tbEstatus.Text = 0
        If e.ColumnIndex >= 0 Then
            If tbProcesoDeCaptura.Text = 0 Then 'Para que solo permita el cambio de columna si no se esta capturando un articulo.
                cNumeroDeRenglon = e.RowIndex
                If dgvPedidos.Columns(e.ColumnIndex).Name = "dgvEstatus" Then 'dgvEstatus
                    MsgBox("El registro puede tener uno de los dos valores siguientes:" & Chr(13) & Chr(10) &
                           "    (S)=Solicitado." & Chr(13) & Chr(10) &
                           "    (R)=Recibido.", MsgBoxStyle.Information, "ESTATUS")
                    Exit Sub
                End If
            End If
        End If
    End Sub
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        btnAceptarClick()
    End Sub
    ''' <summary>
    ''' A blank or non-numeric supplier box leaves lProveedor at 0, so the order is printed only for
    ''' a supplier number of 1 or more.
    ''' </summary>
    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        Dim mOC As New clsMostrarOC.clsMostrarOC
        Dim lProveedor As Integer = 0

        If IsNumeric(tbProveedor.Text) Then
            lProveedor = CInt(tbProveedor.Text)
        End If
        If lProveedor > 0 Then
            Call mOC.MostrarOrdenDeCompra(pServidor, pBaseDeDatos, mdlDefinicionesGlobales.pDGyCP, pIdPedidoE, lProveedor, pPrefijo)
        Else
            MsgBox("Numero de proveedor no asignado. Verifique.", MsgBoxStyle.Exclamation, "PROVEEDOR")
        End If
    End Sub
    Private Sub pbVideoTutorial_Click(sender As System.Object, e As System.EventArgs) Handles pbVideoTutorial.Click
        Dim VD As New clsVideoTutorial.clsVideoTutorial

        VD.Video = "https://www.youtube.com/watch?v=AAAAAAAAAAA"
        Call VD.VideoTutorial()
    End Sub
    ''' <summary>
    ''' Rows.Add raises this once per line, so the record count grows as MoverDatosRsAFormulario
    ''' adds rows. Each call also hides the foreign-currency total and grid column 12 again.
    ''' </summary>
    Private Sub dgvPedidos_RowsAdded(sender As System.Object, e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvPedidos.RowsAdded
        tbRegistros.Text = Format(dgvPedidos.Rows.Count, "###,###,###,##0")
        MostrarTotalesME(False)
    End Sub
    ''' <summary>
    ''' Keeps fixed margins as the control resizes. For example, at 1050 by 600 the panels and grid
    ''' are 1042 wide, the grid is 322 high, the capture panel's Top is 478, the totals sit at Top
    ''' 536 and Left 525, and Imprimir and Aceptar sit at Top 540 with Left 920 and 985.
    ''' </summary>
    Private Sub ucMantPedido_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize
        pnlProveedor.Width = Me.Width - 8
        pnlCliente.Width = Me.Width - 8
        pnlVendedor.Width = Me.Width - 8
        dgvPedidos.Width = Me.Width - 8
        dgvPedidos.Height = Me.Height - 278
        pnlCaptura.Width = Me.Width - 8
        pnlCaptura.Top = Me.Height - 122
        pnlTotales.Top = Me.Height - 64
        pnlTotales.Left = Me.Width - 525
        btnImprimir.Top = Me.Height - 60
        btnImprimir.Left = Me.Width - 130
        btnAceptar.Top = Me.Height - 60
        btnAceptar.Left = Me.Width - 65
    End Sub
    ''' <summary>
    ''' The local Decimal named tbPUMN hides the designer textbox of the same name. The running item
    ''' count is read back from tbArticulos, so "2.500" plus 1 shows "3.500"; text that is not
    ''' numeric restarts the count from 0.
    ''' </summary>
    Private Sub AcumulaCantidad(ByVal Cantidad As Decimal)
        Dim tbPUMN As Decimal

        tbPUMN = 0
        If IsNumeric(tbArticulos.Text) Then
            tbPUMN = CDec(tbArticulos.Text)
        End If
        tbPUMN = tbPUMN + Cantidad
        tbArticulos.Text = Format(tbPUMN, "###,###,###,##0.000")
    End Sub
    ''' <summary>
    ''' In process 0, the id box must be greater than zero, but the query is keyed on pIdPedidoE. An
    ''' empty result shows "not found" and leaves the form unchanged.
    ''' </summary>
    Private Sub btnAceptarClick()
        Dim targetCotizacion As OleDbDataReader = Nothing
        Dim dsDocumentos As New DataSet

        If pProcesoDeOperacion = 0 Then
            If IsNumeric(tbIdPedidoE.Text) AndAlso CDec(tbIdPedidoE.Text) > 0 Then
                targetCotizacion = mdlDefinicionesGlobales.oMantPedidos.ConsultaPedidoCompleto(pBaseDeDatos, pServidor, pIdPedidoE)
                If targetCotizacion.HasRows Then
                    ' The reader is loaded into a table named "Pedido" because
                    ' MoverDatosRsAFormulario looks the table up by that name.
                    dsDocumentos.Tables.Add("Pedido")
                    dsDocumentos.Tables("Pedido").Load(targetCotizacion)
                    If dsDocumentos.Tables.Contains("Pedido") Then
                        If dsDocumentos.Tables("Pedido").Rows.Count > 0 Then
                            Call MoverDatosRsAFormulario(dsDocumentos)
                        End If
                    End If
                Else
                    targetCotizacion.Close()
                    MsgBox("El registro no existe.", MsgBoxStyle.Exclamation, "REGISTRO NO ENCONTRADO")
                    Exit Sub
                End If
            Else
                MsgBox("Debe digitar un código de documento", MsgBoxStyle.Exclamation, "CÓDIGO DE DOCUMENTO")
            End If
        ElseIf pProcesoDeOperacion = 7 Then
            RaiseEvent CerrarElControl()
        End If
    End Sub
    Private Sub ControlesConsultarBorrar()
        btnProveedor.Enabled = False
        btnCliente.Enabled = False
        btnVendedor.Enabled = False
        tbProveedor.Enabled = False
        tbCliente.Enabled = False
        tbVendedor.Enabled = False
        tbCaptura.Enabled = False
        btnImprimir.Enabled = True
        btnAceptar.Enabled = True
    End Sub
    Private Sub ControlesInicioOperacion()
        tbIdPedidoE.Text = ""
        tbFechaPedido.Text = ""
        tbHoraPedido.Text = ""
        tbProveedor.Text = ""
        tbProveedorNombre.Text = ""
        tbCliente.Text = ""
        tbClienteNombre.Text = ""
        tbVendedor.Text = ""
        tbVendedorNombre.Text = ""
        tbCaptura.Text = ""
        tbArticulos.Text = ""
        tbRegistros.Text = ""
        tbTotal.Text = "0.00"
        tbTotalMN.Text = "0.00"
        btnImprimir.Enabled = False
        btnAceptar.Enabled = True
    End Sub
    Private Sub ControlesEnOperacion()
        btnAceptar.Enabled = False
    End Sub
    Private Sub HabilitaBotonesYGrid(ByVal Habilitar As Boolean)
        dgvPedidos.Enabled = Habilitar
        btnAceptar.Enabled = Habilitar
        btnImprimir.Enabled = Habilitar
    End Sub
    ''' <summary>
    ''' Clears every field first, so a reload never keeps the previous order's totals or names.
    ''' </summary>
    Public Sub InicializarControl()
        ControlesInicioOperacion()
        If pProcesoDeOperacion <> 0 Then
            If pProcesoDeOperacion = 7 Then
                Me.tbIdPedidoE.Text = pIdPedidoE
                ' The process is dropped to 0 so that btnAceptarClick takes its lookup branch
                ' instead of closing the control. It is restored to 7 afterwards, so the next
                ' Aceptar closes the control.
                pProcesoDeOperacion = 0
                Call btnAceptarClick()
                Call ControlesConsultarBorrar()
                pProcesoDeOperacion = 7
            End If
        End If
    End Sub
    ''' <summary>
    ''' Column 12 is ImportePedido, the foreign-currency amount, so it toggles together with the
    ''' M.E. total.
    ''' </summary>
    Private Sub MostrarTotalesME(ByVal Mostrar As Boolean)
        lblME.Visible = Mostrar
        tbTotal.Visible = Mostrar
        dgvPedidos.Columns(12).Visible = Mostrar
    End Sub
    ''' <summary>
    ''' Sets the last grid row as the first visible row, so the newest line is in view.
    ''' </summary>
    Private Sub MostrarElUltimoRegistroCapturado()
        dgvPedidos.FirstDisplayedScrollingRowIndex = dgvPedidos.Rows.Count - 1
    End Sub
    ''' <summary>
    ''' Header fields come only from the first row, because every joined row repeats them. Each line
    ''' first adds an empty row of 21 values, then fills cells by position. Positions 0 to 17 match
    ''' the designer's column order, so reordering the columns there breaks this mapping. Modificar
    ''' and Borrar stay empty.
    ''' </summary>
    Private Sub MoverDatosRsAFormulario(ByVal dsDocumentos As DataSet)
        Dim lPrimerRegistro As Boolean = True
        Dim lTotal As Decimal = 0
        Dim lTotalMN As Decimal = 0
        Dim lDatos(20) As Object

        dgvPedidos.Rows.Clear()
        For Each renglon As DataRow In dsDocumentos.Tables("Pedido").Rows
            If lPrimerRegistro = True Then
                Me.tbIdPedidoE.Text = pIdPedidoE
                Me.tbFechaPedido.Text = renglon("FechaPedido")
                Me.tbProveedor.Text = renglon("Proveedor")
                Me.tbProveedorNombre.Text = renglon("ProveedorNombre")
                Me.tbCliente.Text = renglon("Cliente")
                Me.tbClienteNombre.Text = renglon("ClienteNombre").ToString
                pMonedaPedido = renglon("MonedaD").ToString
                pTipoCambio = renglon("TipoCambioD")
                pEstatus = renglon("Estatus").ToString
                lPrimerRegistro = False
            End If

            dgvPedidos.Rows.Add(lDatos)
            dgvPedidos.Item(0, dgvPedidos.Rows.Count - 1).Value = renglon("IdPedidoD")
            dgvPedidos.Item(1, dgvPedidos.Rows.Count - 1).Value = renglon("AlmacenCompra")
            dgvPedidos.Item(2, dgvPedidos.Rows.Count - 1).Value = renglon("AlmacenNombreCompra").ToString.Trim
            dgvPedidos.Item(3, dgvPedidos.Rows.Count - 1).Value = renglon("ClaveProdServ").ToString.Trim
            dgvPedidos.Item(4, dgvPedidos.Rows.Count - 1).Value = renglon("Producto").ToString.Trim
            dgvPedidos.Item(5, dgvPedidos.Rows.Count - 1).Value = renglon("Descripcion").ToString.Trim
            dgvPedidos.Item(6, dgvPedidos.Rows.Count - 1).Value = renglon("ClaveUnidad").ToString.Trim
            dgvPedidos.Item(7, dgvPedidos.Rows.Count - 1).Value = renglon("MonedaD")

            dgvPedidos.Item(8, dgvPedidos.Rows.Count - 1).Value = renglon("TipoCambioD")

            ' The cell value is turned into text and parsed back as Decimal under the current
            ' culture, then shown with thousands separators and three decimals.
            dgvPedidos.Item(9, dgvPedidos.Rows.Count - 1).Value = Format(Decimal.Parse(renglon("Cantidad")), "###,###,###,##0.000")
            ' The "0.00####" pattern keeps between two and six decimals, so 12.5 shows "12.50" and
            ' 1.234567 stays "1.234567".
            dgvPedidos.Item(10, dgvPedidos.Rows.Count - 1).Value = Format(Decimal.Parse(renglon("PrecioUnitarioD")), "###,###,###,##0.00####")
            dgvPedidos.Item(11, dgvPedidos.Rows.Count - 1).Value = Format(Decimal.Parse(renglon("PrecioUnitarioMND")), "###,###,###,##0.00####")
            dgvPedidos.Item(12, dgvPedidos.Rows.Count - 1).Value = Format(Decimal.Parse(renglon("ImportePedido")), "###,###,###,##0.00####")
            dgvPedidos.Item(13, dgvPedidos.Rows.Count - 1).Value = Format(Decimal.Parse(renglon("ImportePedidoMN")), "###,###,###,##0.00####")

            dgvPedidos.Item(14, dgvPedidos.Rows.Count - 1).Value = renglon("Estatus")
            dgvPedidos.Item(15, dgvPedidos.Rows.Count - 1).Value = renglon("ProductoSobrePedido")
            If renglon("ProductoSobrePedido") Then
                pProductoSP = True
            End If

            dgvPedidos.Item(16, dgvPedidos.Rows.Count - 1).Value = renglon("IdVentaE")
            dgvPedidos.Item(17, dgvPedidos.Rows.Count - 1).Value = renglon("IdVentaD")

            ' Totals use the raw column values, not the formatted cell text. For lines of 100.5
            ' and 200, the foreign total reads "300.50" after the second pass.
            lTotal = lTotal + renglon("ImportePedido")
            lTotalMN = lTotalMN + renglon("ImportePedidoMN")

            tbTotal.Text = Format(lTotal, "###,###,###,##0.00####")
            tbTotalMN.Text = Format(lTotalMN, "###,###,###,##0.00####")
        Next

        ' Column 10 (PrecioUnitario) and column 12 (ImportePedido) hold foreign-currency values
        ' and are hidden after loading, leaving the MN columns visible.
        dgvPedidos.Columns(10).Visible = False
        dgvPedidos.Columns(12).Visible = False
    End Sub
End Class

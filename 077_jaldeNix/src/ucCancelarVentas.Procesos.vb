Imports System.Data.OleDb

''' <summary>
''' The members of ucCancelarVentas that its handlers call and no piece of the first commit holds,
''' written from those calls and from the sibling screens (103's reprint, 051's viewer): the pages
''' of sales (042 clsMantOpCaja.PaginarVentasParaReimpresion), a sale's lines and instalments, the
''' breakdown of a payment (061), the cancellation itself (sp_CancelarVenta), and the handlers of
''' the warehouse and till choices.
''' </summary>
Partial Public Class ucCancelarVentas

    Private oMantOpCajaV As New clsALVIVIO.clsMantOpCaja

    Private Sub chbSeleccionarCaja_CheckedChanged(sender As Object, e As EventArgs) Handles chbSeleccionarCaja.CheckedChanged
        cmbCajas.Enabled = chbSeleccionarCaja.Checked
        If Not chbSeleccionarCaja.Checked Then
            cmbCajas.SelectedIndex = -1
        ElseIf cmbCajas.SelectedIndex < 0 AndAlso cmbCajas.Items.Count > 0 Then
            cmbCajas.SelectedIndex = 0
        End If
        Try
            SaveSetting("AVI7", "ReImpVta", "SelCaj", chbSeleccionarCaja.Checked)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Local: this warehouse, fixed. Otro: any warehouse from the list. Todos: no warehouse filter.
    ''' </summary>
    Private Sub rbtnAlmacen_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnLocal.CheckedChanged, rbtnOtro.CheckedChanged, rbtnTodos.CheckedChanged
        If rbtnLocal.Checked Then
            cmbAlmacenes.Enabled = False
            Try
                cmbAlmacenes.SelectedValue = pAlmacen
            Catch ex As Exception
            End Try
        ElseIf rbtnOtro.Checked Then
            cmbAlmacenes.Enabled = True
        ElseIf rbtnTodos.Checked Then
            cmbAlmacenes.Enabled = False
            cmbAlmacenes.SelectedIndex = -1
        End If
    End Sub

    Private Sub AccionTeclaInicio()
        MostrarVentas(1)
    End Sub

    Private Sub AccionFlechaIzquierda()
        MostrarVentas(Math.Max(CInt(Val(tbPagina.Text)) - 1, 1))
    End Sub

    Private Sub AccionFlechaDerecha()
        MostrarVentas(Math.Min(CInt(Val(tbPagina.Text)) + 1, Math.Max(CInt(Val(tbPaginas.Text)), 1)))
    End Sub

    Private Sub AccionTeclaFin()
        MostrarVentas(Math.Max(CInt(Val(tbPaginas.Text)), 1))
    End Sub

    ''' <summary>
    ''' Lists page Pagina of the sales that meet the screen's filters: warehouse (none with Todos),
    ''' till when one is chosen, dates when included, customer, invoiced or not, and currency.
    ''' </summary>
    Private Sub MostrarVentas(ByVal Pagina As Integer)
        Dim Paginas As Integer = 1
        Dim Almacen As Integer = 0
        Dim Caja As Integer = 0
        Dim FechaDesde As Object = Nothing
        Dim FechaHasta As Object = Nothing
        Dim Cliente As Integer = 0
        Dim Facturadas As Integer = 2
        Dim Moneda As Object = If(chbMonedaNacional.Checked, pMON, cmbMoneda.SelectedValue)

        If Not rbtnTodos.Checked AndAlso cmbAlmacenes.SelectedIndex >= 0 Then Almacen = cmbAlmacenes.SelectedValue
        If Not rbtnTodos.Checked AndAlso Almacen = 0 Then Almacen = pAlmacen
        If chbSeleccionarCaja.Checked AndAlso cmbCajas.SelectedIndex >= 0 Then Caja = cmbCajas.SelectedValue
        If chbIncluirFechas.Checked Then
            FechaDesde = dtpFechaDesde.Value.Date
            FechaHasta = dtpFechaHasta.Value.Date
        End If
        If IsNumeric(tbCliente.Text) Then Cliente = CInt(tbCliente.Text)
        If cmbFacturadas.Text = "Si" Then Facturadas = 1
        If cmbFacturadas.Text = "No" Then Facturadas = 0

        Dim DS As DataSet = oMantOpCajaV.PaginarVentasParaReimpresion(pBaseDeDatos, pServidor, Pagina, lTamañoDePagina, Paginas, Almacen, Caja,
                                                                     FechaDesde, FechaHasta, Cliente, Facturadas, Moneda)
        dgvVentas.Rows.Clear()
        dgvArticulos.Rows.Clear()
        dgvPagos.Rows.Clear()
        LlenarGridVentas(DS)
        lPagina = Pagina
        tbPagina.Text = Pagina
        tbPaginas.Text = Paginas
        If DS.Tables("Registros").Rows.Count = 0 Then
            MsgBox("No se encontraron ventas con los datos indicados.", MsgBoxStyle.Information, "VENTAS NO ENCONTRADAS")
        End If
    End Sub

    Private Sub ObtenerInformacionDeArticulos(ByVal IdVentaE As Integer, ByRef Articulos_Dr As OleDbDataReader)
        Articulos_Dr = oMantOpCajaV.DatosVentaDetalle(pBaseDeDatos, pServidor, IdVentaE)
    End Sub

    ''' <summary>
    ''' One row per line in the order of the grid's columns, as 051's viewer shows them.
    ''' </summary>
    Private Sub MoverInformacionDeArticulosAPantalla(ByVal Articulos_Dr As OleDbDataReader)
        While Articulos_Dr.Read()
            dgvArticulos.Rows.Add(New Object() {Articulos_Dr("IdVentaE"), Articulos_Dr("IdVentaD"), Articulos_Dr("ClaveProdServ").ToString.Trim,
                                  Articulos_Dr("Producto").ToString.Trim, Articulos_Dr("Descripcion").ToString.Trim,
                                  Format(Articulos_Dr("Cantidad"), "###,###,###,##0.000"), Format(Articulos_Dr("PiezasDCliente"), "###,###,###,##0.00"),
                                  Articulos_Dr("Moneda").ToString.Trim, Format(Articulos_Dr("PrecioFinal"), "###,###,###,##0.00"),
                                  Format(Articulos_Dr("PrecioFinalMN"), "###,###,###,##0.00"), Format(Articulos_Dr("ImporteVenta"), "###,###,###,##0.00"),
                                  Format(Articulos_Dr("ImporteVentaMN"), "###,###,###,##0.00"), Articulos_Dr("Lista de precios"),
                                  Articulos_Dr("IdCompraE"), Articulos_Dr("IdCompraD")})
        End While
    End Sub

    ''' <summary>
    ''' The instalments of the sale in the current row (sp_ConsultaAbonosXCredito), each with what
    ''' was paid on it.
    ''' </summary>
    Private Sub VerAbonos()
        Dim IdVentaE As Integer = 0
        If IsNumeric(dgvVentas(0, RenglonV).Value) Then IdVentaE = dgvVentas(0, RenglonV).Value
        dgvPagos.Rows.Clear()
        Using dr As OleDbDataReader = New clsALVIVIO.clsMantCXC().ConsultaAbonosXCredito(pBaseDeDatos, pServidor, IdVentaE)
            While dr.Read()
                dgvPagos.Rows.Add(New Object() {dr("IdVentaE"), dr("IdAbonoE"), dr("FechaDeCobro"), dr("TotalACobrar"), dr("TotalACobrarMN"),
                                  dr("Monto"), dr("MontoMN"), dr("FechaPago"), dr("Pagado"), dr("PagadoMN"), dr("Cambio"), dr("CambioMN")})
            End While
        End Using
    End Sub

    ''' <summary>
    ''' Shows how the sale (IdAbonoE 0) or one of its instalments was paid, in 061's breakdown.
    ''' </summary>
    Private Sub MostrarFormasDePago(ByVal IdVentaE As Int32, ByVal IdAbonoE As Int32)
        Dim Frm As New frmFormasDePago
        With Frm
            .UcConsultaFDPAbonoVenta1.Servidor = pServidor
            .UcConsultaFDPAbonoVenta1.BaseDeDatos = pBaseDeDatos
            .UcConsultaFDPAbonoVenta1.IdVentaE = IdVentaE
            .UcConsultaFDPAbonoVenta1.IdAbonoE = IdAbonoE
            .UcConsultaFDPAbonoVenta1.MonedaNacional = pMON
            .UcConsultaFDPAbonoVenta1.MonedaVenta = If(tbMonedaVenta.Text.Trim = "", pMON, tbMonedaVenta.Text)
            .UcConsultaFDPAbonoVenta1.InicializarControl()
            .StartPosition = FormStartPosition.CenterScreen
            .ShowDialog(Me)
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Cancels the sale once the user confirms it (sp_CancelarVenta) and lists the page again.
    ''' </summary>
    Private Sub CancelarVenta(ByVal IdVentaE As Integer)
        If MsgBox("La venta [" & IdVentaE & "] será cancelada." & ControlChars.CrLf & ControlChars.CrLf & "¿Desea cancelar la VENTA?",
                  MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "CANCELAR VENTA") <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        Dim Cancelada As Boolean = False
        Using dr As OleDbDataReader = oMantOpCajaV.CancelarDescancelarVenta(pBaseDeDatos, pServidor, IdVentaE, pUsuario)
            If dr.Read() Then Cancelada = (dr("Resultado") = "OK")
        End Using
        If Cancelada Then
            MsgBox("La venta [" & IdVentaE & "] ha sido cancelada.", MsgBoxStyle.Information, "VENTA CANCELADA")
        Else
            MsgBox("Ha ocurrido un error al cancelar la venta. Notifique a su Administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL CANCELAR VENTA")
        End If
        MostrarVentas(lPagina)
    End Sub
End Class

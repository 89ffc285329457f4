Imports System.Data.OleDb
Imports clsAVI7N

''' <summary>
''' The piece of ucCancelarFacturas that its handlers call and the first commit does not hold,
''' written from those calls and from 103's reprint screen of the same shape: the pages of invoiced
''' sales (042 clsMantOpCaja.PaginarVentasParaCancelacion), a credit sale's instalments, 061's
''' payment breakdown, the till and currency lists, and the cancellation acknowledgement reprinted
''' through 048.
''' </summary>
Partial Public Class ucCancelarFacturas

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
    ''' Lists page Pagina of the invoiced sales that meet the screen's filters: warehouse (none with
    ''' Todos), till when one is chosen, dates when included, customer and currency.
    ''' </summary>
    Private Sub MostrarVentas(ByVal Pagina As Integer)
        Dim Paginas As Integer = 1
        Dim Almacen As Integer = 0
        Dim Caja As Integer = 0
        Dim FechaDesde As Object = Nothing
        Dim FechaHasta As Object = Nothing
        Dim Cliente As Integer = 0
        Dim Moneda As Object = If(chbMonedaNacional.Checked, pMON, cmbMoneda.SelectedValue)

        If Not rbtnTodos.Checked AndAlso cmbAlmacenes.SelectedIndex >= 0 Then Almacen = cmbAlmacenes.SelectedValue
        If Not rbtnTodos.Checked AndAlso Almacen = 0 Then Almacen = pAlmacen
        If chbSeleccionarCaja.Checked AndAlso cmbCajas.SelectedIndex >= 0 Then Caja = cmbCajas.SelectedValue
        If chbIncluirFechas.Checked Then
            FechaDesde = dtpFechaDesde.Value.Date
            FechaHasta = dtpFechaHasta.Value.Date
        End If
        If IsNumeric(tbCliente.Text) Then Cliente = CInt(tbCliente.Text)

        Dim DS As DataSet = oMantOpCaja.PaginarVentasParaCancelacion(pBaseDeDatos, pServidor, Pagina, lTamañoDePagina, Paginas, Almacen, Caja,
                                                                     FechaDesde, FechaHasta, Cliente, 1, Moneda)
        dgvVentas.Rows.Clear()
        dgvPagos.Rows.Clear()
        For Each Renglon As DataRow In DS.Tables("Registros").Rows
            dgvVentas.Rows.Add(New Object() {Renglon("IdVentaE"), Renglon("Almacen"), Renglon("Caja"), Renglon("Operacion"), Renglon("Credito"),
                               Renglon("CreditoCliente"), Renglon("Fecha de Venta"), Format(CDate(Renglon("Hora de Venta")), "HH:mm:ss"), Renglon("Moneda"),
                               Renglon("TipoCambio"), Renglon("MetodoDePago").ToString.Trim, "Ver", Renglon("Cliente"), Renglon("ClienteNombre").ToString.Trim,
                               Renglon("RFC").ToString.Trim, Renglon("ImporteVenta"), Renglon("ImporteVentaMN"), Renglon("IdFacturaE"),
                               Renglon("Letra de factura").ToString.Trim, Renglon("Numero de factura").ToString.Trim, Renglon("VersionDeFactura").ToString.Trim,
                               Renglon("UUID").ToString.Trim, CBool(Renglon("Cancelada")), "Cancelar", "Reimprimir",
                               If(Renglon("MetodoDePago").ToString.Trim = "PPD", "Abonos", "")})
        Next
        lPagina = Pagina
        tbPagina.Text = Pagina
        tbPaginas.Text = Paginas
        If DS.Tables("Registros").Rows.Count = 0 Then
            MsgBox("No se encontraron facturas con los datos indicados.", MsgBoxStyle.Information, "FACTURAS NO ENCONTRADAS")
        End If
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

    ''' <summary>The instalments of the credit sale (sp_ConsultaAbonosXCredito).</summary>
    Private Sub ObtenerInformacionDeCreditos(ByVal IdVentaE As Integer, ByRef dtrAbonos As OleDbDataReader)
        dtrAbonos = New clsALVIVIO.clsMantCXC().ConsultaAbonosXCredito(pBaseDeDatos, pServidor, IdVentaE)
    End Sub

    ''' <summary>
    ''' One row per instalment, in the order of the gp_ columns, then the invoice of each
    ''' (ActualizarInformacionDelAbono); an instalment not invoiced keeps its invoice cells empty.
    ''' </summary>
    Private Sub MoverInformacionDeAbonosAPantalla(ByVal dtrAbonos As OleDbDataReader)
        While dtrAbonos.Read()
            Dim Renglon As Integer = dgvPagos.Rows.Add(New Object() {dtrAbonos("IdVentaE"), dtrAbonos("IdAbonoE"), Nothing, dtrAbonos("FechaDeCobro"),
                                                       dtrAbonos("TotalACobrar"), dtrAbonos("TotalACobrarMN"), dtrAbonos("Monto"), dtrAbonos("MontoMN"),
                                                       dtrAbonos("FechaPago"), dtrAbonos("Pagado"), dtrAbonos("PagadoMN"), dtrAbonos("Cambio"),
                                                       dtrAbonos("CambioMN"), "", "", "", "", "", "Cancelar", "Reimprimir"})
            ActualizarInformacionDelAbono(Renglon, dtrAbonos("IdVentaE"), dtrAbonos("IdAbonoE"))
        End While
    End Sub

    ''' <summary>
    ''' The invoice's cancellation acknowledgement made again through 048 from what was stored.
    ''' </summary>
    Private Sub ReimprimirCancelacionFacturaOrigen(ByVal IdFacturaE As Integer)
        Dim NombrePDF As String = ""
        Dim ArchivoPDF As String = ""
        Call New aviRptCancelacion40.clsRptCancelacion40().GenerarReporteDeCancelacion40(pServidor, pBaseDeDatos, IdFacturaE, pPrefijo, NombrePDF, ArchivoPDF)
    End Sub

    Private Sub LlenarComboCajas(ByVal Almacen As Integer, Optional ByVal Caja As Integer = 0)
        Dim dr As OleDbDataReader = Nothing
        Dim MantCaja As New clsMantCajas

        If Almacen > 0 And Caja = 0 Then
            dr = MantCaja.ConsultaCajasPorAlmacen(pBaseDeDatos, pServidor, Almacen)
        ElseIf Almacen > 0 And Caja > 0 Then
            dr = MantCaja.ConsultaCajasPorAlmacenYCaja(pBaseDeDatos, pServidor, Almacen, Caja)
        ElseIf Almacen = 0 And Caja > 0 Then
            dr = MantCaja.ConsultaCajaTodosLosAlmacenes(pBaseDeDatos, pServidor, Caja)
        End If

        If dr IsNot Nothing AndAlso dr.HasRows Then
            dsCajas.Tables.Add("Cajas")
            dsCajas.Tables("Cajas").Load(dr)
            With cmbCajas
                .DataSource = dsCajas.Tables("Cajas")
                .DisplayMember = "caja"
                .ValueMember = "Caja"
            End With
        End If
    End Sub

    ''' <summary>
    ''' The default currency (Predeterminado) is the national one shown in tbMonedaNacional; the
    ''' others fill the currency list.
    ''' </summary>
    Private Sub LLenarComboDeMonedas()
        Dim RegistroSeleccionado As DataRow() = pDGyCP.Tables("TdeMSAT").Select("Predeterminado=1")
        If RegistroSeleccionado.Count > 0 Then
            pMON = RegistroSeleccionado(0)("Moneda")
            pDES = RegistroSeleccionado(0)("Descripcion")
            pDEC = RegistroSeleccionado(0)("Decimales")
            pPVAR = RegistroSeleccionado(0)("PorcentajeVariacion")
            pIVIG = RegistroSeleccionado(0)("InicioVigencia")
            pFVIG = RegistroSeleccionado(0)("FinVigencia")
            pVDC = RegistroSeleccionado(0)("ValorDeCompra")
            pVDV = RegistroSeleccionado(0)("ValorDeVenta")
            pVPM = RegistroSeleccionado(0)("ValorPromedio")
        End If

        Dim Tabla As DataTable = pDGyCP.Tables("TdeMSAT").Clone
        For Each Renglon As DataRow In pDGyCP.Tables("TdeMSAT").Select("Predeterminado = 'False'")
            Tabla.ImportRow(Renglon)
        Next
        If Tabla.Rows.Count > 0 Then
            With cmbMoneda
                .DataSource = Tabla
                .ValueMember = "Moneda"
                .DisplayMember = "Moneda"
                .SelectedValue = "USD"
            End With
        End If
    End Sub

End Class

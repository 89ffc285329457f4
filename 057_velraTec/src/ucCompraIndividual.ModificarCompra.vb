Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Partial Public Class ucCompraIndividual
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Reads the form controls into local values, sends them as one purchase update, then always
    ''' updates the account payable. The result is False only when the purchase step returns "NOK";
    ''' the outcome of the account-payable step never changes it.
    ''' </summary>
    Private Function ModificarCompra(ByVal MDP As String,
                                     ByVal FDP As String,
                                     ByVal ANT As Decimal,
                                     ByVal TPAG As Decimal,
                                       ByVal PZO As Int32,
                                       ByVal PDT As Object, ByVal APD As Object) As Boolean
        ' Starts True and turns False only on a "NOK" result from the purchase update.
        Dim RegCapt As Boolean = True
        'declarar las variables necesarias pora ver si se modifica en compra 

        Dim oDrAux As OleDbDataReader = Nothing
        ' Stays 0 when the id text is not numeric, so the update is still sent with id 0.
        Dim IdCompra As Int32 = 0
        Dim ProveedorId As Int32 = 0
        Dim TipoDeDocumento As String = ""
        Dim Fecha As Date = Nothing
        ' Optional text fields are Object so they can stay Nothing when the box is blank.
        Dim Facturad As Object = Nothing ' como campos adicionales
        Dim NFacturad As Object = Nothing
        Dim Remision As Object = Nothing
        Dim OrdenDeCompra As Object = Nothing
        Dim FechaPedido As Object = Nothing
        Dim FechaSurtido As Object = Nothing
        Dim TotalPedido As Decimal = 0
        Dim TotalSurtido As Decimal = 0
        Dim FechaFactura As Object = Nothing
        Dim ImpuestosIncluidosTF As Boolean = False
        Dim PorcentajeDescuento As Decimal = 0
        Dim Flete As Decimal = 0
        Dim Moneda As Object = Nothing
        ' Defaults to 1 so a blank or non-numeric exchange rate leaves amounts unconverted.
        Dim TipoDeCambio As Decimal = Decimal.One
        Dim SolicitudNoIngreso As Object = Nothing
        ' This method always sends 0 here and "C" for TipoDeCodigo.
        Dim OrigenTotalPedido As Decimal = 0
        Dim TipoDeCodigo As String = "C"

        If IsNumeric(tbIdCompraE.Text) Then
            IdCompra = CInt(tbIdCompraE.Text)
        End If
        If IsNumeric(tbProveedor.Text) Then
            ProveedorId = CInt(tbProveedor.Text)
        End If
        ' Whatever value the combo's data source holds for the selected item is sent as the
        ' document type.
        TipoDeDocumento = cmbTipoDeDocumento.SelectedValue

        Fecha = dtpFecha.Value
        'FACTURA A
        If tbSFactura.Text.Trim.Length > 0 Then
            Facturad = tbSFactura.Text.Trim
        End If
        'NUMERO DE FACTURA
        If tbNFactura.Text.Trim.Length > 0 Then
            NFacturad = tbNFactura.Text.Trim
        End If
        If tbRemision.Text.Trim.Length > 0 Then
            Remision = tbRemision.Text.Trim
        End If
        If tbOrdenDeCompra.Text.Trim.Length > 0 Then
            OrdenDeCompra = tbOrdenDeCompra.Text.Trim
        End If
        ' A DateTimePicker value is always a date, so this copy always happens; the next check
        ' then decides whether to null it.
        If IsDate(dtpFechaPedido.Value) Then
            FechaPedido = dtpFechaPedido.Value
        End If
        ' The picker's minimum date means "no order date" and is stored as a database null.
        If dtpFechaPedido.Value = dtpFechaPedido.MinDate Then
            FechaPedido = System.DBNull.Value
        End If
        If IsDate(dtpFechaSurtido.Value) Then
            FechaSurtido = dtpFechaSurtido.Value
        End If
        If IsDate(dtpFechaFactura.Value) Then
            FechaFactura = dtpFechaFactura.Value
        End If

        If IsNumeric(tbTotalPedido.Text) Then
            TotalPedido = CDec(tbTotalPedido.Text)
        End If

        ' A zero order total overrides the picker. If the text is blank or "abc", TotalPedido
        ' stays 0 and the order date is sent as null.
        If TotalPedido = 0 Then FechaPedido = DBNull.Value

        If IsNumeric(tbTotalSurtido.Text) Then
            TotalSurtido = CDec(tbTotalSurtido.Text)
        End If

        If IsNumeric(tbPorcDescuento.Text) Then
            PorcentajeDescuento = CDec(tbPorcDescuento.Text)
        End If
        If IsNumeric(tbFlete.Text) Then
            Flete = CDec(tbFlete.Text)
        End If
        ' SelectedIndex is -1 when nothing is chosen, which leaves Moneda as Nothing.
        If cmbMoneda.SelectedIndex >= 0 Then
            Moneda = cmbMoneda.SelectedValue
        End If
        If IsNumeric(tbTipoCambio.Text) Then
            TipoDeCambio = CDec(tbTipoCambio.Text)
        End If
        If mtbUUID.Text.Trim.Length > 0 Then
            SolicitudNoIngreso = mtbUUID.Text.Trim
        End If
        ' For "PUE" the paid total is forced to the supplied total. For example, TotalSurtido 1160
        ' gives TPAG 1160, whatever the caller passed.
        If MDP = "PUE" Then TPAG = TotalSurtido
        ' With no term count, PDT and APD are cleared. ModificarCuentaPorPagar types them as Int32
        ' and Date, so they arrive there as 0 and the default Date.
        If PZO = 0 Then
            PDT = Nothing
            APD = Nothing
        End If
        If rbtnImpuestosIncluidos.Checked = True Then ImpuestosIncluidosTF = True

        If ViaXML = False Then
            oDrAux = oMantCompras.ModificarCompra(pBaseDeDatos, pServidor,
                                              IdCompra, pAlmacenCompra, ProveedorId,
                                              TipoDeDocumento, ViaXML,
                                              Fecha,
                                              Facturad, NFacturad, Remision, OrdenDeCompra,
                                              FechaPedido,
                                              FechaSurtido,
                                              TotalPedido, TotalSurtido, FechaFactura,
                                              PorcentajeDescuento, Flete, Moneda, TipoDeCambio,
                                              SolicitudNoIngreso,
                                              MDP, FDP, ANT, TPAG, PZO, PDT, APD, OrigenTotalPedido, TipoDeCodigo,
                                              pNombreDeUsuario, Now)
            ' Only the first row's Resultado column is read. An empty reader counts as success.
            If oDrAux.HasRows Then
                oDrAux.Read()
                If oDrAux.Item("Resultado") = "NOK" Then
                    MsgBox("Ha ocurrido un error al registrar el producto en COMPRAS. Notifique a su administrador de sistemas.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "PRODUCTO DE COMPRA")
                    RegCapt = False
                End If
            End If
            oDrAux.Close()
        End If

        'AQUI SE ACTUALIZA LA CUENTA POR PAGAR pero el Atrasado es el anterior
        ModificarCuentaPorPagar(IdCompra, MDP, FDP, ANT, TotalSurtido - ANT, PZO, PDT, APD)


        ' The account-payable call above receives TotalSurtido minus ANT as its amount. For
        ' example, 1000 supplied with 200 advanced sends 800. Its own failure only shows its
        ' message and does not reach this result.
        Return RegCapt
    End Function

    ''' <summary>
    ''' Sends the account-payable update for one purchase and returns False only when the reader's
    ''' first row has Resultado "NOK".
    ''' </summary>
    Private Function ModificarCuentaPorPagar(ByVal IdCompra As Int32,
                                    ByVal MDP As String,
                                     ByVal FDP As String,
                                     ByVal ANT As Decimal,
                                      ByVal TAP As Decimal,
                                       ByVal PZO As Int32,
                                       ByVal PDT As Int32, ByVal APD As Date) As Boolean
        Dim oDr As OleDbDataReader = Nothing
        Dim RegCapt As Boolean = True
        ' Formatting Now and converting it back drops the time of day, so the change date is sent
        ' as midnight of today.
        oDr = oMantCXP.ModificarCuentaPorPagar(pBaseDeDatos, pServidor, IdCompra,
                                                      (MDP), ((FDP)), ANT, TAP, PZO, PDT, (APD),
                                                      pNombreDeUsuario, CDate(Format(Now, "yyyy-MM-dd")))
        ' No rows is treated as success, like the purchase step.
        If oDr.HasRows = True Then
            oDr.Read()
            If oDr.Item("Resultado") = "NOK" Then
                MsgBox("Ha ocurrido un error al registrar el producto en CXP. Notifique a su administrador de sistemas.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "PRODUCTO DE CUENTAS POR PAGAR")
                RegCapt = False
            End If
        End If
        oDr.Close()
        Return RegCapt
    End Function

End Class

' Saves the purchase held in this control to the database through oMantCompras and oMantCXP. Each
' call returns a reader, and the code checks the Resultado flag in its first row. ModificarCompra
' rewrites an existing header from the form and then its payable, and ModificarCompraDetalle
' rewrites one product row and then its taxes through ModificarImpuestosDetalle.
' ActualizarRegistroCompraEncabezado updates the header for pIdCompraE, walks the product rows for
' type F and registers a payable for PPD, while RegistrarCompra inserts a new header and returns
' its id. All of them read shared form controls and the connection values pBaseDeDatos and
' pServidor, and a failure shows a message box.
Partial Public Class ucCompra
    Inherits System.Windows.Forms.UserControl

    'Este metodo modifica los datos del encabezado de la factura.
    Private Function ModificarCompra(ByVal MDP As String, ByVal FDP As String,
                                     ByVal ANT As Decimal, ByVal TPAG As Decimal,
                                     ByVal PZO As Integer, ByVal PDT As Object, ByVal APD As Object) As Boolean
        ' vRetorno starts True, so an empty reader counts as success, and only an explicit NOK
        ' turns it False.
        Dim vRetorno As Boolean = True
        Dim dr As OleDb.OleDbDataReader = Nothing
        Dim viIdCompraE As Integer = 0
        Dim viProveedor As Integer = 0
        Dim viTipoDeDocumento As String = ""
        Dim vdFecha As Date = Nothing
        Dim voSerieFactura As Object = Nothing
        Dim voFactura As Object = Nothing
        Dim voRemision As Object = Nothing
        Dim voOrdenCompra As Object = Nothing
        Dim vdFechaPedido As Object = Nothing
        Dim vdFechaSurtido As Object = Nothing
        Dim viTotalPedido As Decimal = 0
        Dim viTotalSurtido As Decimal = 0
        Dim vdFechaFactura As Object = Nothing
        Dim viPorcDescuento As Decimal = 0
        Dim viFlete As Decimal = 0
        Dim voMoneda As Object = Nothing
        Dim viTC As Decimal = 1
        Dim voUUID As Object = Nothing
        ' vTotalPago and vIdMoneda are never changed below, so the header call always receives 0
        ' and "C" for them.
        Dim vTotalPago As Decimal = 0
        Dim vIdMoneda As String = "C"
        ' Text that is not numeric leaves the id and the provider at 0. Numeric text is converted
        ' implicitly, so "12.6" would become 13.
        If IsNumeric(tbIdCompraE.Text) Then viIdCompraE = tbIdCompraE.Text
        If IsNumeric(tbProveedor.Text) Then viProveedor = tbProveedor.Text
        viTipoDeDocumento = cmbTipoDeDocumento.SelectedValue
        vdFecha = dtpFecha.Value
        ' Blank or whitespace-only text leaves the value as Nothing; otherwise the trimmed text is
        ' sent.
        If tbSFactura.Text.Trim.Length > 0 Then voSerieFactura = tbSFactura.Text.Trim
        If tbNFactura.Text.Trim.Length > 0 Then voFactura = tbNFactura.Text.Trim
        If tbRemision.Text.Trim.Length > 0 Then voRemision = tbRemision.Text.Trim
        If tbOrdenDeCompra.Text.Trim.Length > 0 Then voOrdenCompra = tbOrdenDeCompra.Text.Trim
        ' A DateTimePicker value is always a date, so IsDate passes. Only the next line, or a zero
        ' order total further down, can clear the order date to DBNull.
        If IsDate(dtpFechaPedido.Value) Then vdFechaPedido = dtpFechaPedido.Value
        If dtpFechaPedido.Value = dtpFechaPedido.MinDate Then vdFechaPedido = System.DBNull.Value
        ' The delivery and invoice dates have no MinDate check here, so they are always sent as
        ' the picker's value.
        If IsDate(dtpFechaSurtido.Value) Then vdFechaSurtido = dtpFechaSurtido.Value
        If IsDate(dtpFechaFactura.Value) Then vdFechaFactura = dtpFechaFactura.Value
        If IsNumeric(tbTotalPedido.Text) Then viTotalPedido = tbTotalPedido.Text
        ' This comes after the total is parsed so that a blank or non-numeric total, which stays
        ' 0, also clears the order date. For example, a blank total gives 0 and the date becomes
        ' DBNull.
        If viTotalPedido = 0 Then vdFechaPedido = System.DBNull.Value
        If IsNumeric(tbTotalSurtido.Text) Then viTotalSurtido = tbTotalSurtido.Text
        If IsNumeric(tbPorcDescuento.Text) Then viPorcDescuento = tbPorcDescuento.Text
        If IsNumeric(tbFlete.Text) Then viFlete = CDec(tbFlete.Text)
        ' With no currency selected, voMoneda stays Nothing here, whereas
        ' ActualizarRegistroCompraEncabezado falls back to pMON.
        If cmbMoneda.SelectedIndex >= 0 Then voMoneda = cmbMoneda.SelectedValue
        If IsNumeric(tbTipoCambio.Text) Then viTC = tbTipoCambio.Text
        If UuidTextBox.Text.Trim.Length > 0 Then voUUID = UuidTextBox.Text.Trim
        ' For PUE the paid total is forced to the delivered total. A TPAG of 500 with a delivered
        ' total of 1,160 sends 1,160.
        If MDP = "PUE" Then TPAG = viTotalSurtido
        ' Without installments (PZO 0) the installment values are dropped. The parameters are
        ' ByVal, so the caller's variables don't change.
        If PZO = 0 Then
            PDT = Nothing
            APD = Nothing
        End If

        ' Inside this branch ViaXML is always False, so the header call below always passes False
        ' for it.
        If Not ViaXML Then
            ' The header is keyed by the id typed in tbIdCompraE, not by pIdCompraE, and is
            ' stamped with the user name and the current time.
            dr = oMantCompras.ModificarCompra(pBaseDeDatos, pServidor, viIdCompraE, pAlmacenCompra, viProveedor, viTipoDeDocumento,
                                              ViaXML, vdFecha, voSerieFactura, voFactura, voRemision, voOrdenCompra, vdFechaPedido, vdFechaSurtido,
                                              viTotalPedido, viTotalSurtido, vdFechaFactura, viPorcDescuento, viFlete, voMoneda, viTC, voUUID,
                                              MDP, FDP, ANT, TPAG, PZO, PDT, APD, vTotalPago, vIdMoneda,
                                              pNombreDeUsuario, Now)
            ' A reader with no rows leaves vRetorno True.
            If dr.HasRows Then
                dr.Read()
                If dr("Resultado") = "NOK" Then
                    MsgBox("Ha ocurrido un error al registrar el producto en COMPRAS. Notifique a su administrador de sistemas.",
                           MsgBoxStyle.Exclamation, "PRODUCTO DE COMPRA")
                    vRetorno = False
                End If
            End If
        End If
        ' This runs when the header update succeeds or is skipped through ViaXML, and its result
        ' becomes the function's result. The amount owed is the supplied total minus the advance: a
        ' total of 1,160 with an advance of 160 sends 1,000. When PZO is 0, PDT and APD arrive as
        ' Nothing and become 0 and Date.MinValue in the typed parameters.
        If vRetorno Then vRetorno = ModificarCuentaPorPagar(viIdCompraE, MDP, FDP, ANT, viTotalSurtido - ANT, PZO, PDT, APD)
        Return vRetorno
    End Function

    'Revisa los impuestos y les asigna un porcentaje. MAYO 2025
    Private Function ModificarCompraDetalle(ByVal IdCompra As Integer, ByVal Renglon As Integer) As Boolean
        Dim vRetorno As Boolean = True
        Dim dr As OleDb.OleDbDataReader = Nothing
        Dim vsCodigo As String = Nothing
        Dim viIdProveedor As Integer = 0
        Dim vsUnidadesDeMedida As String = Nothing
        Dim vsClaveSAT As Object = Nothing
        Dim vsDescripcion As String = Nothing
        Dim vsMoneda As Object = Nothing
        Dim vdTC As Decimal = 1
        Dim vsNumeroDeCuenta As String = Nothing
        Dim vdCantidadPedidos As Decimal = 0
        Dim vdCantidadSurtidos As Decimal = 0
        ' vsNumeroDeCuenta and vOrdenDeCompra are never assigned, and the three Clave values stay
        ' DBNull, so these five always go out empty.
        Dim vOrdenDeCompra As Object = Nothing
        Dim vIVA As Integer = 0
        Dim vPrecioIVA As Decimal = 0
        Dim vClaveINT As Object = System.DBNull.Value
        Dim vClaveConcepto As Object = System.DBNull.Value
        Dim vClaveFamilia As Object = System.DBNull.Value
        ' Grid columns are read by position: 3 code, 1 provider id, 4 unit, 7 description, 2
        ' ordered, 9 delivered, 5 IVA and 6 price with IVA. Reordering the dgvProductos columns
        ' changes what is sent.
        vsCodigo = dgvProductos.Rows(Renglon).Cells(3).Value
        viIdProveedor = dgvProductos.Rows(Renglon).Cells(1).Value
        vsUnidadesDeMedida = dgvProductos.Rows(Renglon).Cells(4).Value
        ' The key is turned into trimmed text so that a whitespace-only cell is caught as blank by
        ' the next line and sent as DBNull.
        vsClaveSAT = dgvProductos.Rows(Renglon).Cells(gp_ClaveSAT).Value.ToString.Trim
        If vsClaveSAT.Trim = "" Then vsClaveSAT = System.DBNull.Value
        vsDescripcion = dgvProductos.Rows(Renglon).Cells(7).Value
        If cmbMoneda.SelectedIndex >= 0 Then vsMoneda = cmbMoneda.SelectedValue
        If IsNumeric(tbTipoCambio.Text) Then vdTC = tbTipoCambio.Text
        vdCantidadPedidos = dgvProductos.Rows(Renglon).Cells(2).Value
        vdCantidadSurtidos = dgvProductos.Rows(Renglon).Cells(9).Value
        ' vIVA is an Integer, so a cell value such as 15.6 is rounded to 16.
        vIVA = dgvProductos.Rows(Renglon).Cells(5).Value
        vPrecioIVA = dgvProductos.Rows(Renglon).Cells(6).Value

        dr = oMantCompras.ModificarCompraDetalle(pBaseDeDatos, pServidor,
                                                 IdCompra, vsCodigo, viIdProveedor, vsUnidadesDeMedida, vsClaveSAT, vsDescripcion, vsMoneda, vdTC, vsNumeroDeCuenta,
                                                 vdCantidadPedidos, vdCantidadSurtidos, vOrdenDeCompra, vIVA, vPrecioIVA, vClaveINT,
                                                 vClaveConcepto, vClaveFamilia,
                                                 pNombreDeUsuario, Now)
        If dr.HasRows Then
            dr.Read()
            ' Only an OK result carries the new IdCompraD, and every tax row below is attached to
            ' it.
            If dr("Resultado") = "OK" Then
                'Se capturaron los datos en la TRANSACCION CONSECUTIVO. Entonces se capturan los datos en COMPRASD        
                Dim IdCompraD As Integer = dr("IdCompraD")
                ' lModiImpRet sends the first qualifying tax row with EliminarRegistros True and
                ' every later row with False. For example, column 5 values 0, 4 and 2 give two
                ' calls: True, then False.
                Dim lModiImpRet As Boolean = True
                lModiImpRet = True
                For X1 As Integer = 0 To WithholdingTaxGrid.Rows.Count - 1
                    ' Rows whose column 5 amount is non-numeric, zero or negative are skipped.
                    ' Column 0 goes as Secuencia, and column 7, converted to Integer, goes as
                    ' Porcentaje.
                    If IsNumeric(WithholdingTaxGrid.Item(5, X1).Value) Then
                        If WithholdingTaxGrid.Item(5, X1).Value > 0 Then
                            ' The Boolean result is not read, so a failed tax row does not change
                            ' vRetorno.
                            ModificarImpuestosDetalle(IdCompra, IdCompraD, WithholdingTaxGrid.Item(0, X1).Value, "R", WithholdingTaxGrid.Item(7, X1).Value, lModiImpRet)
                            lModiImpRet = False
                        End If
                    End If
                Next
                ' The flag is reset so that the transferred taxes get their own first call with
                ' EliminarRegistros True, separate from the withholding loop.
                lModiImpRet = True
                For X1 As Integer = 0 To TransferredTaxGrid.Rows.Count - 1
                    If IsNumeric(TransferredTaxGrid.Item(5, X1).Value) Then
                        ' Transferred rows are also limited to those whose column 0 equals the
                        ' product row's column 1 value. Column 0 is also what goes as Secuencia.
                        If TransferredTaxGrid.Item(0, X1).Value = viIdProveedor Then
                            If TransferredTaxGrid.Item(5, X1).Value > 0 Then
                                ModificarImpuestosDetalle(IdCompra, IdCompraD, TransferredTaxGrid.Item(0, X1).Value, "T", TransferredTaxGrid.Item(7, X1).Value, lModiImpRet)
                                lModiImpRet = False
                            End If
                        End If
                    End If
                Next
            Else
                ' Any result other than OK fails the row. An empty reader returns True without
                ' touching the taxes.
                MsgBox("Ocurrio un error al registrar producto: " & dgvProductos.Rows(Renglon).Cells(3).Value & ". Notifiquelo a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISRAR PRODUCTO")
                vRetorno = False
            End If
        End If
        Return vRetorno
    End Function

    'Modifica los valores del detalle de impuestos en Compras. A partir de octubre de 2021, los impuestos trasladados se formulan en renglones a la entrada
    Private Function ModificarImpuestosDetalle(ByVal IdCompra As Integer, ByVal IdCompraD As Integer, ByVal Secuencia As Integer,
                                               ByVal TipoDeImpuesto As String, ByVal Porcentaje As Integer, ByVal EliminarRegistros As Boolean) As Boolean
        Dim vRetorno As Boolean = True
        Dim dr As OleDb.OleDbDataReader = Nothing
        ' Both branches make the same call. A TipoDeImpuesto other than R or T makes no call and
        ' returns True.
        If TipoDeImpuesto = "R" Then
            dr = oMantCompras.ModificarImpuestoCompraDetalle(pBaseDeDatos, pServidor, IdCompra, IdCompraD, Secuencia, TipoDeImpuesto, Porcentaje, EliminarRegistros)
            ' Unlike the other methods here, an empty reader counts as a failure and shows a
            ' message.
            If dr.HasRows Then
                dr.Read()
                If dr("Resultado") = "NOK" Then
                    MsgBox("Ha ocurrido un error al capturar detalle de Nota/Factura. Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR DETALLE DE NOTA/FACTURA")
                    vRetorno = False
                End If
            Else
                MsgBox("Ha ocurrido un error al capturar la Nota/Factura. Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR DETALLE DE NOTA/FACTURA")
                vRetorno = False
            End If
        ElseIf TipoDeImpuesto = "T" Then
            dr = oMantCompras.ModificarImpuestoCompraDetalle(pBaseDeDatos, pServidor, IdCompra, IdCompraD, Secuencia, TipoDeImpuesto, Porcentaje, EliminarRegistros)
            If dr.HasRows Then
                dr.Read()
                If dr("Resultado") = "NOK" Then
                    MsgBox("Ha ocurrido un error al capturar detalle de Nota/Factura. Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR DETALLE DE NOTA/FACTURA")
                    vRetorno = False
                End If
            Else
                MsgBox("Ha ocurrido un error al capturar la Nota/Factura. Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR DETALLE DE NOTA/FACTURA")
                vRetorno = False
            End If
        End If
        Return vRetorno
    End Function

    ''' <summary>
    ''' Sends the payment method, form, advance ANT, amount owed TAP and installment data to
    ''' oMantCXP. It returns False only when the first row says NOK.
    ''' </summary>
    Private Function ModificarCuentaPorPagar(ByVal IdCompra As Integer, ByVal MDP As String, ByVal FDP As String, ByVal ANT As Decimal, ByVal TAP As Decimal, ByVal PZO As Integer, ByVal PDT As Integer, ByVal APD As Date) As Boolean
        Dim dr As OleDb.OleDbDataReader = Nothing
        Dim vRetorno As Boolean = True
        ' The change date goes as yyyy-MM-dd text, dropping the time of day, whereas the purchase
        ' calls pass Now.
        dr = oMantCXP.ModificarCuentaPorPagar(pBaseDeDatos, pServidor, IdCompra, MDP, FDP, ANT, TAP, PZO, PDT, APD, pNombreDeUsuario, Format(Now, "yyyy-MM-dd"))
        If dr.HasRows Then
            dr.Read()
            If dr("Resultado") = "NOK" Then
                MsgBox("Ha ocurrido un error al registrar el producto en CXP. Notifique a su administrador de sistemas.",
                           MsgBoxStyle.Exclamation, "PRODUCTO DE CUENTAS POR PAGAR")
                vRetorno = False
            End If
        End If
        Return vRetorno
    End Function

    'Graba los datos del Registro de Compra. 
    Private Function ActualizarRegistroCompraEncabezado(ByVal MDP As String, ByVal FDP As String,
                                                   ByVal ANT As Decimal, ByVal TPAG As Decimal, ByVal TPAGMN As Decimal,
                                                   ByVal PZO As Integer, ByVal PDT As Object, ByVal APD As Object) As Boolean
        Dim vRetorno As Boolean = True
        Dim dr As OleDb.OleDbDataReader = Nothing
        Dim viProveedor As Integer = 0
        Dim viTipoDeDocumento As String = ""
        Dim vdFecha As Date = Nothing
        Dim voSerieFactura As Object = Nothing
        Dim voFactura As Object = Nothing
        Dim voRemision As Object = Nothing
        Dim voOrdenCompra As Object = Nothing
        Dim vdFechaPedido As Object = Nothing
        Dim vdFechaSurtido As Object = Nothing
        Dim viTotalPedido As Decimal = 0
        Dim viTotalSurtido As Decimal = 0
        Dim vdFechaFactura As Object = Nothing
        Dim viPorcDescuento As Decimal = 0
        Dim viFlete As Decimal = 0
        Dim voMoneda As Object = Nothing
        Dim viTC As Decimal = 1
        Dim voUUID As Object = Nothing
        Dim vTotalPago As Decimal = 0
        ' Unlike ModificarCompra, the header id here is pIdCompraE rather than tbIdCompraE, and
        ' TPAG is not replaced for PUE.
        If IsNumeric(tbProveedor.Text) Then viProveedor = tbProveedor.Text
        viTipoDeDocumento = cmbTipoDeDocumento.SelectedValue
        vdFecha = dtpFecha.Value
        If tbSFactura.Text.Trim.Length > 0 Then voSerieFactura = tbSFactura.Text.Trim
        If tbNFactura.Text.Trim.Length > 0 Then voFactura = tbNFactura.Text.Trim
        If tbRemision.Text.Trim.Length > 0 Then voRemision = tbRemision.Text.Trim
        If tbOrdenDeCompra.Text.Trim.Length > 0 Then voOrdenCompra = tbOrdenDeCompra.Text.Trim
        If IsDate(dtpFechaPedido.Value) Then vdFechaPedido = dtpFechaPedido.Value
        If dtpFechaPedido.Value = dtpFechaPedido.MinDate Then vdFechaPedido = System.DBNull.Value
        If IsDate(dtpFechaSurtido.Value) Then vdFechaSurtido = dtpFechaSurtido.Value
        If IsDate(dtpFechaFactura.Value) Then vdFechaFactura = dtpFechaFactura.Value
        If IsNumeric(tbTotalPedido.Text) Then viTotalPedido = tbTotalPedido.Text
        If viTotalPedido = 0 Then vdFechaPedido = System.DBNull.Value
        If IsNumeric(tbTotalSurtido.Text) Then viTotalSurtido = tbTotalSurtido.Text
        If IsNumeric(tbPorcDescuento.Text) Then viPorcDescuento = tbPorcDescuento.Text
        If IsNumeric(tbFlete.Text) Then viFlete = CDec(tbFlete.Text)
        ' With no currency selected the default pMON is sent, and a non-numeric exchange rate
        ' falls back to 1. RegistrarCuentaPorPagar receives these resolved values too.
        If cmbMoneda.SelectedIndex >= 0 Then
            voMoneda = cmbMoneda.SelectedValue
        Else
            voMoneda = mdlDefinicionesGlobales.pMON
        End If
        If IsNumeric(tbTipoCambio.Text) Then
            viTC = tbTipoCambio.Text
        Else
            viTC = 1
        End If
        If UuidTextBox.Text.Trim.Length > 0 Then voUUID = UuidTextBox.Text.Trim
        If PZO = 0 Then
            PDT = Nothing
            APD = Nothing
        End If

        ' ViaXML is passed as an argument but does not skip this call, unlike in ModificarCompra.
        dr = oMantCompras.ActualizarRegistroCompraEncabezado(pBaseDeDatos, pServidor, pIdCompraE, pAlmacenCompra, viProveedor, viTipoDeDocumento,
                                                             ViaXML, vdFecha, voSerieFactura, voFactura, voRemision, voOrdenCompra, vdFechaPedido, vdFechaSurtido,
                                                             viTotalPedido, viTotalSurtido, vdFechaFactura, viPorcDescuento, viFlete, voMoneda, viTC, voUUID,
                                                             MDP, FDP, ANT, TPAG, PZO, PDT, APD, vTotalPago,
                                                             pNombreDeUsuario, Now)
        If dr.HasRows Then
            dr.Read()
            ' Any result other than NOK, including OK, goes on to the detail and payable steps. An
            ' empty reader skips them and still returns True.
            If dr("Resultado") = "NOK" Then
                MsgBox("Ha ocurrido un error al registrar el producto en COMPRAS. Notifique a su administrador de sistemas.",
                           MsgBoxStyle.Exclamation, "PRODUCTO DE COMPRA")
                vRetorno = False
            Else
                Dim frmPB As New frmProgressBar
                With frmPB
                    .ValorMinimo = 0
                    ' The bar spans the row indexes, so 12 rows give a range of 0 to 11, and X is
                    ' shown after each row is processed.
                    .ValorMaximo = dgvProductos.Rows.Count - 1
                    .Valor = 0
                    .TopMost = True
                    .StartPosition = FormStartPosition.CenterParent
                    .Show()
                    ' Detail rows are only rewritten for document type F. For other types the
                    ' progress window opens and closes without moving.
                    If cmbTipoDeDocumento.SelectedValue = "F" Then
                        For X As Integer = 0 To dgvProductos.Rows.Count - 1
                            ' No result from ActualizarRegistroCompraDetalle is read here, so
                            ' vRetorno reflects only the header call.
                            ActualizarRegistroCompraDetalle(X)
                            .Valor = X
                        Next
                    End If
                End With
                ' The window is disposed right after the loop, so it is shown only while the rows
                ' are processed.
                frmPB.Dispose()
                'Aqui se registra la CXP
                If MDP = "PPD" Then
                    ' Only PPD purchases register a payable here. The delivered total fills two
                    ' argument positions, next to the resolved currency and exchange rate; when
                    ' PZO is 0, PDT and APD arrive as Nothing.
                    RegistrarCuentaPorPagar(pIdCompraE, ANT, PZO, PDT, APD, viTotalSurtido, viTotalSurtido, voMoneda, viTC)
                End If
            End If
        End If
        Return vRetorno
    End Function

    'Graba los datos del Registro de Compra. 
    Private Function RegistrarCompra() As Integer
        Dim vRetorno As Integer = 0
        Dim dr As OleDb.OleDbDataReader = Nothing
        Dim viTipoDeDocumento As String = ""
        Dim voSerieFactura As Object = Nothing
        Dim voFactura As Object = Nothing
        Dim voRemision As Object = Nothing
        Dim vdFechaPedido As Object = Nothing
        Dim vdFechaSurtido As Object = Nothing
        Dim viTotalPedido As Decimal = 0
        Dim viTotalSurtido As Decimal = 0
        Dim vdFechaFactura As Object = Nothing
        Dim voUUID As Object = Nothing
        ' vRetorno doubles as the result. It starts as the id in tbIdCompraE (0 if that text is
        ' not numeric) and is replaced only when the insert answers OK, so a failed or empty
        ' insert returns that earlier value.
        If IsNumeric(tbIdCompraE.Text) Then vRetorno = tbIdCompraE.Text
        If cmbTipoDeDocumento.SelectedIndex >= 0 Then viTipoDeDocumento = cmbTipoDeDocumento.SelectedValue
        ' Each picker left at its MinDate is sent as DBNull; any other value is sent as picked.
        If dtpFechaPedido.Value = dtpFechaPedido.MinDate Then
            vdFechaPedido = System.DBNull.Value
        Else
            vdFechaPedido = dtpFechaPedido.Value
        End If
        If dtpFechaSurtido.Value = dtpFechaSurtido.MinDate Then
            vdFechaSurtido = System.DBNull.Value
        Else
            vdFechaSurtido = dtpFechaSurtido.Value
        End If
        ' The trimmed length only decides whether to send the field. The text itself is sent
        ' untrimmed, so " A1 " stays " A1 ".
        If tbSFactura.Text.Trim.Length > 0 Then voSerieFactura = tbSFactura.Text
        If tbNFactura.Text.Trim.Length > 0 Then voFactura = tbNFactura.Text
        If tbRemision.Text.Trim.Length > 0 Then voRemision = tbRemision.Text
        If tbTotalPedido.Text.Trim.Length > 0 Then viTotalPedido = tbTotalPedido.Text
        If tbTotalSurtido.Text.Trim.Length > 0 Then viTotalSurtido = tbTotalSurtido.Text
        If dtpFechaFactura.Value = dtpFechaFactura.MinDate Then
            vdFechaFactura = System.DBNull.Value
        Else
            vdFechaFactura = dtpFechaFactura.Value
        End If

        ' The header is stamped with Now rather than dtpFecha and uses the global pProveedor.
        ' voUUID is always Nothing here, and currency, discount and freight are not part of the
        ' insert.
        dr = oMantCompras.RegistrarCompraEncabezado(pBaseDeDatos, pServidor, pAlmacenCompra, pProveedor, viTipoDeDocumento, ViaXML, Now, voSerieFactura, voFactura, voRemision,
                                                    voUUID, vdFechaPedido, vdFechaSurtido, viTotalPedido, viTotalSurtido, vdFechaFactura)

        If dr.HasRows Then
            dr.Read()
            If dr("Resultado") = "OK" Then
                ' IdCompraE from the first row becomes the return value, which the caller can use
                ' as the new id.
                vRetorno = dr("IdCompraE")
            Else
                MsgBox("Ocurrio un error al registrar la compra. Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR COMPRA (E)")
            End If
        End If
        Return vRetorno
    End Function

End Class

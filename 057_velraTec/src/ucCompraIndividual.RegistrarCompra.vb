Partial Public Class ucCompraIndividual
    Inherits UserControl

    'Variables para definir los valores para escribir el pedido.

    Private Function RegistrarCompra() As Integer
        ' ID starts at 0, so a header call that returns no row or a non-OK result gives 0.
        Dim ID As Integer = 0
        '* Registrar la compra
        Dim drCompras As OleDb.OleDbDataReader = Nothing
        Dim sTipoDeDocumento As String = ""
        Dim sFacturaSerie As Object = Nothing
        Dim sFacturaFolio As Object = Nothing
        Dim sRemision As Object = Nothing
        Dim sOrdenDeCompra As Object = Nothing
        Dim dFechaPedido As Object = Nothing
        Dim dFechaSurtido As Object = Nothing
        Dim cTotalPedido As Decimal = 0
        Dim cTotalSurtido As Decimal = 0
        Dim dFechaFactura As Object = Nothing
        Dim bIVAIncluido As Boolean = False
        Dim sUUID As Object = Nothing
        Dim cTipoCambio As Decimal
        Dim sMoneda As String
        Dim sIdMoneda As String

        If IsNumeric(tbTipoCambio.Text) Then
            cTipoCambio = CDec(tbTipoCambio.Text)
        End If

        If cmbMoneda.SelectedIndex >= 0 Then
            sMoneda = cmbMoneda.Text.Trim()
        End If
        If cmbMoneda.SelectedIndex >= 0 Then
            sIdMoneda = CStr(cmbMoneda.SelectedValue)
        End If

        If cmbTipoDeDocumento.SelectedIndex >= 0 Then sTipoDeDocumento = CStr(cmbTipoDeDocumento.SelectedValue)

        ' The picker's MinDate is the marker for "no date", so that value is sent as DBNull and
        ' any other date is sent as entered. The same rule applies to the delivery and invoice
        ' dates.
        If dtpFechaPedido.Value = dtpFechaPedido.MinDate Then
            dFechaPedido = DBNull.Value
        Else
            dFechaPedido = dtpFechaPedido.Value
        End If

        If dtpFechaSurtido.Value = dtpFechaSurtido.MinDate Then
            dFechaSurtido = DBNull.Value
        Else
            dFechaSurtido = dtpFechaSurtido.Value
        End If

        If IsNumeric(tbTipoCambio.Text) Then cTipoCambio = CDec(tbTipoCambio.Text)

        ' Blank text boxes leave their values as Nothing instead of an empty string, so only
        ' filled fields carry text to the header call.
        If tbSFactura.Text.Trim.Length > 0 Then sFacturaSerie = tbSFactura.Text
        If tbNFactura.Text.Trim.Length > 0 Then sFacturaFolio = tbNFactura.Text
        If tbRemision.Text.Trim.Length > 0 Then sRemision = tbRemision.Text
        ' The purchase order is passed only when it is numeric here, while
        ' RegistrarCompraInventario passes any non-blank text.
        If IsNumeric(tbOrdenDeCompra.Text) Then sOrdenDeCompra = tbOrdenDeCompra.Text

        ' Only numeric text is converted with CDec, so text such as "1,2x" leaves the total at
        ' zero.
        If IsNumeric(tbTotalPedido.Text) Then cTotalPedido = CDec(tbTotalPedido.Text)
        If IsNumeric(tbTotalSurtido.Text) Then cTotalSurtido = CDec(tbTotalSurtido.Text)

        If dtpFechaFactura.Value = dtpFechaFactura.MinDate Then
            dFechaFactura = DBNull.Value
        Else
            dFechaFactura = dtpFechaFactura.Value
        End If
        If rbtnImpuestosIncluidos.Checked = True Then bIVAIncluido = True
        If mtbUUID.Text.Trim.Length > 0 Then
            ' The mask is removed only while the UUID is read and is put back right away, so the
            ' box keeps its 8-4-4-4-12 pattern with ">" forcing upper case.
            mtbUUID.Mask = ""
            sUUID = mtbUUID.Text.Trim
            mtbUUID.Mask = ">&&&&&&&&-&&&&-&&&&-&&&&-&&&&&&&&&&&&"
        End If

        ' Now() stamps the registration time, separately from the order, delivery and invoice
        ' dates taken from the pickers.
        drCompras = oMantCompras.RegistrarCompraEncabezado(pBaseDeDatos, pServidor, pAlmacenCompra, pProveedor, sTipoDeDocumento, ViaXML, Now(), sFacturaSerie, sFacturaFolio, sRemision, sOrdenDeCompra, dFechaPedido, dFechaSurtido, cTotalPedido, cTotalSurtido, dFechaFactura)

        If drCompras.HasRows Then
            drCompras.Read()
            ' The reader's first row carries a Resultado flag, and only "OK" makes its IdCompraE
            ' the returned ID.
            If drCompras("Resultado") = "OK" Then
                ID = drCompras("IdCompraE")
            Else
                MsgBox("Ocurrio un error al registrar la compra. Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR COMPRA (E)")
            End If
        End If
        drCompras.Close()

        Return ID
    End Function

    Private Function RegistrarCompraDetalle(Producto As Object) As Integer
        Dim ID As Integer = 0
        Dim drCompraD As OleDb.OleDbDataReader = Nothing

        ' The first row's IdCompraD is returned. If no row comes back the result is 0, and no
        ' error message is shown.
        drCompraD = oMantCompras.RegistrarCompraDetalle(pBaseDeDatos, pServidor, pIdCompraE, Producto)

        If drCompraD.HasRows Then
            drCompraD.Read()
            ID = drCompraD("IdCompraD")
        End If
        drCompraD.Close()

        Return ID
    End Function

    Private Function RegistrarCompraInventario() As Integer
        Dim drCompras As OleDb.OleDbDataReader = Nothing
        ' As in RegistrarCompra, ID starts at 0, so any failure returns 0.
        Dim ID As Integer = 0
        Dim sTipoDeDocumento As String = ""
        Dim sFacturaSerie As Object = Nothing
        Dim sFacturaFolio As Object = Nothing
        Dim sRemision As Object = Nothing
        Dim sOrdenDeCompra As Object = Nothing
        Dim dFechaPedido As Object = Nothing
        Dim dFechaSurtido As Object = Nothing
        Dim cTotalPedido As Decimal = 0
        Dim cTotalSurtido As Decimal = 0
        Dim dFechaFactura As Object = Nothing
        ' No control is read for this flag here, so the header is always sent with False.
        Dim bIVAIncluido As Boolean = False
        Dim sUUID As Object = Nothing

        If cmbTipoDeDocumento.SelectedIndex >= 0 Then sTipoDeDocumento = CStr(cmbTipoDeDocumento.SelectedValue)

        If tbSFactura.Text.Trim.Length > 0 Then sFacturaSerie = tbSFactura.Text
        If tbNFactura.Text.Trim.Length > 0 Then sFacturaFolio = tbNFactura.Text
        If tbRemision.Text.Trim.Length > 0 Then sRemision = tbRemision.Text
        If tbOrdenDeCompra.Text.Trim.Length > 0 Then sOrdenDeCompra = tbOrdenDeCompra.Text

        If dtpFechaPedido.Value = dtpFechaPedido.MinDate Then
            dFechaPedido = DBNull.Value
        Else
            dFechaPedido = dtpFechaPedido.Value
        End If
        If dtpFechaSurtido.Value = dtpFechaSurtido.MinDate Then
            dFechaSurtido = DBNull.Value
        Else
            dFechaSurtido = dtpFechaSurtido.Value
        End If
        If IsNumeric(tbTotalPedido.Text) Then cTotalPedido = CDec(tbTotalPedido.Text)
        If IsNumeric(tbTotalSurtido.Text) Then cTotalSurtido = CDec(tbTotalSurtido.Text)
        If dtpFechaFactura.Value = dtpFechaFactura.MinDate Then
            dFechaFactura = DBNull.Value
        Else
            dFechaFactura = dtpFechaFactura.Value
        End If
        If mtbUUID.Text.Trim.Length > 0 Then
            mtbUUID.Mask = ""
            sUUID = mtbUUID.Text.Trim
            mtbUUID.Mask = ">&&&&&&&&-&&&&-&&&&-&&&&-&&&&&&&&&&&&"
        End If

        ' The same header procedure as in RegistrarCompra is used, with the same argument order.
        drCompras = oMantCompras.RegistrarCompraEncabezado(pBaseDeDatos, pServidor, pAlmacenCompra, pProveedor, sTipoDeDocumento, ViaXML, Now(), sFacturaSerie, sFacturaFolio, sRemision, sOrdenDeCompra, dFechaPedido, dFechaSurtido, cTotalPedido, cTotalSurtido, dFechaFactura)

        If drCompras.HasRows Then
            drCompras.Read()
            If drCompras("Resultado") = "OK" Then
                ID = drCompras("IdCompraE")
            Else
                MsgBox("Ocurrio un error al registrar la compra. Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR COMPRA (E)")
            End If
        End If
        drCompras.Close()

        Return ID
    End Function

    ''' <summary>
    ''' Returns 1 when the payable is recorded and 0 otherwise, so callers can test the result as a
    ''' flag.
    ''' </summary>
    Private Function RegistrarCuentaPorPagar(IdCompraE As Integer, Anticipo As Decimal, CantidadDeAbonos As Integer, PeriodoDeTiempo As Object, APartirDe As Object, TotalAPagar As Decimal, TotalAPagarMN As Decimal, Moneda As Object, TipoCambio As Decimal) As Integer
        Dim dr As OleDb.OleDbDataReader = Nothing
        Dim bHecho As Integer = 0

        ' Anticipo and TotalAPagarMN are sent with their cents. APartirDe must convert to Decimal
        ' and Moneda to Integer, or these conversions throw.
        dr = oMantCXP.GrabarCuentaPorPagar(pBaseDeDatos, pServidor, IdCompraE, Anticipo, CantidadDeAbonos, PeriodoDeTiempo, CDec(APartirDe), TotalAPagar, TotalAPagarMN, CInt(Moneda), TipoCambio)

        If dr.HasRows = True Then
            dr.Read()
            ' Only "NOK" counts as failure, so any other Resultado value returns 1. A reader with
            ' no rows returns 0 without a message.
            If dr("Resultado") = "NOK" Then
                MsgBox("Ha ocurrido un error al registrar el producto en CXP. Notifique a su administrador de sistemas.", MsgBoxStyle.Exclamation, "PRODUCTO DE CUENTAS POR PAGAR")
                bHecho = 0
            Else
                bHecho = 1
            End If
        End If
        dr.Close()

        Return bHecho
    End Function

End Class

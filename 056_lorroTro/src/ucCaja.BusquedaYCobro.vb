Partial Public Class ucCaja
    Inherits UserControl

#Region "Declaraciones"

#End Region

    ''' <summary>
    ''' Clears every tax entry of one sale line, the one at Secuencia, in all four arrays. Text
    ''' slots 0 and 4 are set to "" and numeric slots 1, 2 and 5 are set to 0, while slot 3 is left
    ''' untouched. UBound of the third dimension sets the range; an upper bound of 2 clears entries
    ''' 0, 1 and 2.
    ''' </summary>
    Private Sub BorrarRegistroDeGridDeImpuestos(ByVal Producto As String, ByVal Secuencia As Integer)
        Dim Indice As Integer = 0
        ' If the arrays are Nothing, UBound throws and this block is skipped silently.
        ' btnRegistrarClick sets them to Nothing after each sale. A Secuencia beyond the first
        ' dimension also throws here.
        Try
            For Indice = 0 To UBound(cDetImpRet, 3)
                cDetImpRet(Secuencia, 0, Indice) = ""
                cDetImpRet(Secuencia, 1, Indice) = 0
                cDetImpRet(Secuencia, 2, Indice) = 0
                cDetImpRet(Secuencia, 4, Indice) = ""
                cDetImpRet(Secuencia, 5, Indice) = 0
                cDetImpRetMN(Secuencia, 0, Indice) = ""
                cDetImpRetMN(Secuencia, 1, Indice) = 0
                cDetImpRetMN(Secuencia, 2, Indice) = 0
                cDetImpRetMN(Secuencia, 4, Indice) = ""
                cDetImpRetMN(Secuencia, 5, Indice) = 0
            Next
        Catch ex As Exception
        End Try
        Indice = 0
        ' This is a separate Try, so a failure on the first pair of arrays does not stop these
        ' from being cleared.
        Try
            For Indice = 0 To UBound(cDetImpTra, 3)
                cDetImpTra(Secuencia, 0, Indice) = ""
                cDetImpTra(Secuencia, 1, Indice) = 0
                cDetImpTra(Secuencia, 2, Indice) = 0
                cDetImpTra(Secuencia, 4, Indice) = ""
                cDetImpTra(Secuencia, 5, Indice) = 0
                cDetImpTraMN(Secuencia, 0, Indice) = ""
                cDetImpTraMN(Secuencia, 1, Indice) = 0
                cDetImpTraMN(Secuencia, 2, Indice) = 0
                cDetImpTraMN(Secuencia, 4, Indice) = ""
                cDetImpTraMN(Secuencia, 5, Indice) = 0
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens the product search dialog modally. A product picked there is looked up with the sale
    ''' currency, exchange rate, warehouse and operation date, then handed to
    ''' ProcesaLaCapturaDelProducto through tbCaptura.
    ''' </summary>
    Private Sub BuscarProducto()
        Dim CodigoProducto As Object = Nothing
        Dim Resultado As Integer = 0
        Dim frmBuscar As New frmBuscarProducto
        With frmBuscar
            .UcBuscarP1.Servidor = pServidor
            .UcBuscarP1.BaseDeDatos = pBaseDeDatos
            .UcBuscarP1.Almacen = pAlmacen
            .UcBuscarP1.DGyCP = mdlDefinicionesGlobales.pDGyCP
            .UcBuscarP1.NombreDeUsuario = pNombreDeUsuario
            ' Connection, warehouse and user must be assigned before InicializarControl, which
            ' runs with those values.
            .UcBuscarP1.InicializarControl()
            .ShowDialog(Me)
            Try
                ' A search closed with Escape skips the lookup entirely and leaves tbCaptura as it
                ' was.
                If Not mdlDefinicionesGlobales.CerrarPorEscape Then
                    If .UcBuscarP1.Producto.ToString.Trim.Length > 0 Then
                        tbCaptura.Text = .UcBuscarP1.Producto.ToString.Trim
                        CodigoProducto = tbCaptura.Text.Trim
                        dsInformacion = mdlFuncionesGlobales.BuscarElProductoEspecificado(pBaseDeDatos, pServidor, CStr(CodigoProducto), CStr(pMonedaVenta), pTdCSel, pAlmacen, Resultado, pFechaDeOperacion)
                        ' The check uses the table named "Producto", but the row is read from the
                        ' first table of the DataSet.
                        If dsInformacion.Tables("Producto").Rows.Count > 0 Then
                            ' Resets the capture state to 0 before the product is processed.
                            tbProcesoDeCaptura.Text = CStr(0)
                            Dim Renglon As DataRow = dsInformacion.Tables(0).Rows(0)
                            Dim IdCompraE As Integer = CInt(Renglon("IdCompraE"))
                            Dim IdCompraD As Integer = CInt(Renglon("IdCompraD"))
                            ProcesaLaCapturaDelProducto(tbCaptura.Text)
                        Else
                            tbCaptura.Text = ""
                        End If
                    Else
                        tbCaptura.Text = ""
                    End If
                End If
                ' The global flag is cleared after every dialog, so the next search does not
                ' inherit an Escape.
                mdlDefinicionesGlobales.CerrarPorEscape = False
            Catch ex As Exception
                ' Any failure in the lookup or processing only empties the capture box.
                tbCaptura.Text = ""
            End Try
        End With
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        frmBuscar.Dispose()
    End Sub

    Private Sub btnRegistrarClick()
        Dim IdVentaE As Integer = 0
        Dim Cliente As Integer = 0
        Dim Vendedor As Integer = 0
        Dim PorcentajeComision As Decimal = 0
        ' Text that is not numeric leaves the value at 0. For example, an empty customer box gives
        ' Cliente 0, which bypasses the tax regime check.
        If IsNumeric(tbIdVentaE.Text) Then
            IdVentaE = CInt(tbIdVentaE.Text)
        End If
        If IsNumeric(tbCliente.Text) Then
            Cliente = CInt(tbCliente.Text)
        End If
        If IsNumeric(tbVendedor.Text) Then
            Vendedor = CInt(tbVendedor.Text)
        End If
        If IsNumeric(tbPorcentajeComision.Text) Then
            PorcentajeComision = CDec(tbPorcentajeComision.Text)
        End If
        ' Example: Cliente 15, a non-empty RFC, both regime fields blank and the flag at 1. The
        ' message is shown, the flag becomes 2 and the sale is not registered. Pressing again then
        ' goes on to payment.
        If Cliente > 0 AndAlso (ClaveRegimenFiscal.ToString.Trim.Length = 0 And RegimenFiscal.ToString.Trim.Length = 0) AndAlso RFCCliente.ToString.Trim.Length > 0 AndAlso EnviarMensajeRF = 1 Then
            MsgBox("El cliente no tiene especificado su REGIMEN FISCAL. NO se permitirá generar factura, o asigne el REGIMEN FISCAL en el registro del cliente y VUELVA A CARGARLO antes de proceder.", MsgBoxStyle.Critical, "REGIMEN FISCAL DEL CLIENTE")
            Me.Cursor = Cursors.Default
            EnviarMensajeRF += 1
            Exit Sub
        End If
        ' Because of AndAlso, CapturarElPago is never called when both totals are zero. The sale
        ' goes ahead only when it returns a non-zero value. The change display shows, for example,
        ' 1234.5 as 1,234.50.
        If (CDec(tbTotal.Text) > 0 Or CDec(tbTotalEnPuntos.Text) > 0) AndAlso CapturarElPago() <> 0 Then
            tbCambioAEntregar.Text = Format(pCambio, "###,###,###,##0.00")
            pnlCambioAEntregar.Visible = True
            ' Lets the change panel paint before the long registration runs on this thread.
            Application.DoEvents()
            Dim frmEspere As New clsEspere.frmEspereRegistrandoInformacion
            frmEspere.BringToFront()
            frmEspere.Show()
            frmEspere.Refresh()
            RegistrarVenta()
            For Each Renglon As DataGridViewRow In dgvCaja.Rows
                If CBool(Renglon.Cells(33).Value) Then
                    Exit For
                End If
            Next
            Try
                frmEspere.Hide()
            Catch ex As Exception
            End Try
            frmEspere.Dispose()
            Application.DoEvents()
            ' Resets the control for the next sale. The Ret and Tra tax arrays are set to Nothing,
            ' so they must be rebuilt before the next clearing succeeds.
            pnlCambioAEntregar.Visible = False
            tbProcesoDeCaptura.Text = CStr(0)
            ControlesEnInicioDeOperacion()
            cDetImpRet = Nothing
            cDetImpTra = Nothing
            tbCaptura.Select()
            tbCaptura.Focus()
        End If
        ' The cursor is restored whether or not a sale was registered.
        Me.Cursor = Cursors.Default
    End Sub

End Class

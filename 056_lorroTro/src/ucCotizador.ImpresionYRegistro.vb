Imports System.Data.SqlClient
Imports clsLevantaPDFXML.clsFactura
Imports clsProcGenerales
Imports MiveRa

Partial Public Class ucCotizador
    Inherits System.Windows.Forms.UserControl

    Private Sub BorrarRegistroDeGridDeImpuestos(ByVal Producto As String, ByVal Secuencia As Integer)
        ' Walks every tax index of the given line, up to the upper bound of the third dimension.
        ' For example, if that bound is 2, entries 0, 1 and 2 of line Secuencia are reset in both
        ' the base and the MN array.
        Dim i As Integer = 0
        'Borrar impuestos retenidos
        Try
            ' If the arrays have not been created, or Secuencia is out of range, UBound or the
            ' assignment throws and the Catch swallows it. The line is then left partly or wholly
            ' uncleared, with no error shown.
            For i = 0 To UBound(cDetImpRet, 3)
                cDetImpRet(Secuencia, 0, i) = ""
                cDetImpRet(Secuencia, 1, i) = 0
                cDetImpRet(Secuencia, 2, i) = 0
                cDetImpRet(Secuencia, 4, i) = ""
                cDetImpRet(Secuencia, 5, i) = 0
                'Impuestos Retenidos M.N con tipo de cambio
                cDetImpRetMN(Secuencia, 0, i) = ""
                cDetImpRetMN(Secuencia, 1, i) = 0
                cDetImpRetMN(Secuencia, 2, i) = 0
                cDetImpRetMN(Secuencia, 4, i) = ""
                cDetImpRetMN(Secuencia, 5, i) = 0
            Next
        Catch ex As Exception
        End Try

        'Borrar impuestos trasladados
        i = 0
        ' A separate Try keeps a failure on the retained arrays from stopping the transferred
        ' arrays from being cleared.
        Try
            For i = 0 To UBound(cDetImpTra, 3)
                cDetImpTra(Secuencia, 0, i) = ""
                cDetImpTra(Secuencia, 1, i) = 0
                cDetImpTra(Secuencia, 2, i) = 0
                cDetImpTra(Secuencia, 4, i) = ""
                cDetImpTra(Secuencia, 5, i) = 0
                'Impuestos Trasladados M.N con tipo de cambio
                cDetImpTraMN(Secuencia, 0, i) = ""
                cDetImpTraMN(Secuencia, 1, i) = 0
                cDetImpTraMN(Secuencia, 2, i) = 0
                cDetImpTraMN(Secuencia, 4, i) = ""
                cDetImpTraMN(Secuencia, 5, i) = 0
            Next
        Catch ex As Exception
        End Try

    End Sub

    Public Sub BotonesInicioDeOperacion()

        ' Initial state of the screen: only starting a new quotation is possible until a quotation
        ' is in progress.
        btnNuevaCotizacion.Enabled = True
        btnRegistrar.Enabled = False
        btnImprimir.Enabled = False
        btnCancelar.Enabled = False

    End Sub

    Private Sub BuscarProducto()
        Dim pCodigoDeProducto = Nothing
        Dim vIdCompraTMP As Integer = 0
        Dim vBuscarProducto As New frmBuscarProducto
        ' The search control must receive its connection, warehouse and user values before
        ' InicializarControl runs, because the dialog is shown right after it.
        With vBuscarProducto
            'Inicializar propiedades del control de búsqueda de productos
            .UcBuscarP1.Servidor = pServidor
            .UcBuscarP1.BaseDeDatos = pBaseDeDatos
            .UcBuscarP1.Almacen = pAlmacen
            .UcBuscarP1.DGyCP = pDGyCP    'Mantener esto para usar el parámetro: DGyCP en la búsqueda de números de series
            .UcBuscarP1.NombreDeUsuario = pNombreDeUsuario
            .UcBuscarP1.InicializarControl()

            'Traer la búsqueda de productos
            .ShowDialog(Me)
            Try
                ' A set CerrarPorEscape flag skips the capture entirely, and the flag is reset
                ' afterwards so the next search starts clear.
                If CerrarPorEscape = False Then
                    If .UcBuscarP1.Producto.ToString.Trim.Length > 0 Then
                        tbCaptura.Text = .UcBuscarP1.Producto.ToString.Trim

                        pCodigoDeProducto = tbCaptura.Text.Trim

                        ' The product is looked up again with the quotation's currency, pTdCSel,
                        ' warehouse and operation date. The row that comes back is what decides
                        ' whether the capture goes on.
                        dsInformacion = BuscarElProductoEspecificado(pBaseDeDatos, pServidor, pCodigoDeProducto, pMonedaCotizacion, pTdCSel, pAlmacen, vIdCompraTMP, pFechaDeOperacion)

                        If dsInformacion.Tables("Producto").Rows.Count > 0 Then
                            ' Resets the capture process marker before the product is captured.
                            tbProcesoDeCaptura.Text = 0
                            With dsInformacion.Tables(0).Rows(0)
                                ' CInt and the implicit Integer conversion throw on a missing or
                                ' DBNull column. The Catch below then blanks the capture instead
                                ' of capturing the product.
                                Dim vIdCompraE As Integer = CInt(.Item("IdCompraE"))
                                Dim vIdCOmpraD As Integer = .Item("IdCompraD")

                                ProcesaLaCapturaDelProducto(tbCaptura.Text)
                            End With
                        Else
                            tbCaptura.Text = ""
                        End If
                    Else
                        tbCaptura.Text = ""
                    End If

                End If
                CerrarPorEscape = False
            Catch ex As Exception
                tbCaptura.Text = ""
            End Try
        End With
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here
        ' after its result has been read.
        vBuscarProducto.Dispose()
    End Sub

    Private Function btnImprimirClick() As Integer
        Me.Cursor = Cursors.WaitCursor
        ' Stays 0 when the selection dialog returns anything other than 1, 2 or 3. Callers test
        ' for a value greater than 0 before resetting the screen, so a cancelled choice keeps the
        ' quotation on screen.
        btnImprimirClick = 0

        Dim vSeleccionDeCotizacion As New frmSeleccionDeCotizacion
        Dim vAlmacen As Integer
        Dim vCliente As Integer


        Dim vCotizacion As Long = 0
        ' Each text box is converted only when it is numeric; otherwise the variable keeps its
        ' default of 0.
        If IsNumeric(tbAlmacen.Text) Then
            vAlmacen = CInt(tbAlmacen.Text)
        End If
        If IsNumeric(tbCotizacionRegistrada.Text) Then
            vCotizacion = CLng(tbCotizacionRegistrada.Text)
        End If
        If IsNumeric(tbCliente.Text) Then
            vCliente = CInt(tbCliente.Text)
        End If

        With vSeleccionDeCotizacion
            .StartPosition = FormStartPosition.CenterScreen

            .ShowDialog()
            Dim vRespuesta As Integer = .UcSeleccionDeCotizacion1.Respuesta
            Select Case vRespuesta
                Case 1 '    Ticket
                    ' The ticket format takes the id as an Integer, so CInt throws if
                    ' tbIdCotizacion is not numeric. The letter format passes the text unchanged.
                    GenerarCotizacionT(Application.StartupPath, CInt(tbIdCotizacion.Text))
                    btnImprimirClick = 1
                Case 2 '   Hoja tamaño carta
                    GenerarCotizacionH(Application.StartupPath, tbIdCotizacion.Text)
                    btnImprimirClick = 2
                Case 3 '   Traslado
                    Dim oTraslado As New clsFactura.clsTraslado40

                    Dim CodigoError As String = ""
                    Dim MensajeError As String = ""
                    Dim CadenaOriginal As String = Nothing
                    Dim UUID As String = Nothing
                    Dim FechaDeCertificacion As String = Nothing
                    Dim SelloCFD As String = Nothing
                    Dim SelloSAT As String = Nothing
                    Dim CodigoQR As Integer = Nothing
                    Dim Mensaje As String = Nothing

                    ' Stamps a transfer document for the registered quotation number in
                    ' vCotizacion. The error code and message are read back after the call to
                    ' decide what happens next.
                    oTraslado.GenerarCFDI4_0(pServidor, pBaseDeDatos, vCotizacion, 0, "T", , CadenaOriginal, UUID, FechaDeCertificacion, SelloCFD, SelloSAT, CodigoQR, CodigoError, MensajeError, Mensaje)

                    ' Any non-blank code is either a warning, which is shown and processing
                    ' continues, or an error.
                    If CodigoError.Trim > "" Then
                        If CodigoError = "WARNING" Then
                            MsgBox("Mensaje de advertencia: [" & MensajeError & "]", vbOKOnly + vbExclamation, "ADVERTENCIA")
                        Else '28oct2022 no dejar que se genere el traslado en cotizacion en caso de error

                            MsgBox("Codigo de error: [" & CodigoError.Trim & "]. Mensaje de error: [" & MensajeError & "]", vbOKOnly + vbCritical, "ERROR AL GENERAR TIMBRE DE TRASLADO")
                            '28oct2022 no dejar que se genere el traslado en cotizacion en caso de error
                            GenerarCotizacionT(Application.StartupPath, CInt(tbIdCotizacion.Text))
                            vSeleccionDeCotizacion.Dispose()
                            Exit Function

                        End If
                    End If
                    ' Registration after stamping runs without the confirmation prompt.
                    RegistraDirecto = True
                    btnRegistrarClick()
                    btnImprimirClick = 3
            End Select
        End With
        vSeleccionDeCotizacion.Dispose()

        Me.Cursor = Cursors.Default
    End Function

    Private Sub btnRegistrarClick()
        Dim IdCliente As Integer = 0
        ' The flag is set to True on every entry, so the direct path at the end of this method is
        ' the one that runs.
        RegistraDirecto = True

        If IsNumeric(tbCliente.Text) Then
            IdCliente = CInt(tbCliente.Text)
        End If

        ' Warns only for a real customer (id greater than 0) that has an RFC but neither a regime
        ' key nor a regime name. For example, with EnviarMensajeRF = 1 the message shows, the
        ' counter becomes 2 and nothing is registered; on the next click the same customer passes
        ' through.
        If IdCliente > 0 AndAlso (ClaveRegimenFiscal.ToString.Trim.Length = 0 And RegimenFiscal.ToString.Trim.Length = 0) AndAlso RFCCliente.ToString.Trim.Length > 0 Then
            If EnviarMensajeRF = 1 Then
                MsgBox("El cliente no tiene especificado su REGIMEN FISCAL. NO se permitirá generar factura, o asigne el REGIMEN FISCAL en el registro del cliente y VUELVA A CARGARLO antes de proceder.", MsgBoxStyle.Critical, "REGIMEN FISCAL DEL CLIENTE")
                Me.Cursor = Cursors.Default
                EnviarMensajeRF += 1
                Exit Sub
            End If
        End If

        If RegistraDirecto = False Then
            If MsgBox("REGISTRAR e IMPRIMIR cotizacion?", vbYesNo + vbInformation, "REGISTRAR E IMPRIMIR COTIZACION") = vbYes Then
                ' CDec throws if either total box holds non-numeric text. A quotation is
                ' registered only when the money total or the points total is positive.
                If CDec(tbTotal.Text) > 0 Or CDec(tbTotalEnPuntos.Text) > 0 Then
                    ' The screen is reset only after a print format was actually produced.
                    If btnImprimirClick() > 0 Then  '   Capturar electrónica de factura

                        tbProcesoDeCaptura.Text = 0

                        ' Order matters: the controls are cleared first, then the buttons and grid
                        ' are disabled, and only the new quotation button is left enabled and
                        ' focused for the next operation.
                        ControlesEnInicioDeOperacion()

                        HabilitaBotonesYGrid(False)
                        btnNuevaCotizacion.Enabled = True
                        btnNuevaCotizacion.Select()
                        btnNuevaCotizacion.Focus()
                    End If
                End If
            Else
                If CDec(tbTotal.Text) > 0 Or CDec(tbTotalEnPuntos.Text) > 0 Then    '   Registrar venta normal, captura de contado y electrónica, no genera impresión


                    ' A numeric tbCotizacion means a new number was assigned; otherwise the
                    ' previously registered quotation is reported as updated.
                    If IsNumeric(tbCotizacion.Text) Then
                        MsgBox("RECUERDE ESTE NUMERO" & vbNewLine & "La cotizacion fue registrada con el número: [ " & tbCotizacion.Text.Trim & " ].", vbOKOnly + vbInformation, "COTIZACION REGISTRADA")
                    Else
                        MsgBox("COTIZACION ACTUALIZADA" & vbNewLine & "La cotizacion con el número: [ " & tbCotizacionRegistrada.Text.Trim & " ] ha sido actualizada.", vbOKOnly + vbInformation, "COTIZACION ACTUALIZADA")
                    End If

                    tbProcesoDeCaptura.Text = 0

                    ControlesEnInicioDeOperacion()

                    HabilitaBotonesYGrid(False)
                    btnNuevaCotizacion.Enabled = True
                    btnNuevaCotizacion.Select()
                    btnNuevaCotizacion.Focus()
                End If
            End If
        Else 'Registra directo, no despliega mensaje de cotización registrada
            ' On the direct path, printing decides the reset: the screen is reset only when
            ' btnImprimirClick returns more than 0.
            If btnImprimirClick() > 0 Then  '   Capturar electrónica de factura
                tbProcesoDeCaptura.Text = 0

                ControlesEnInicioDeOperacion()

                HabilitaBotonesYGrid(False)
                btnNuevaCotizacion.Enabled = True
                btnNuevaCotizacion.Select()
                btnNuevaCotizacion.Focus()

            End If
        End If

        ' Restores the cursor on every path that ends here. The early exit for the regime warning
        ' restores it itself.
        Me.Cursor = Cursors.Default

    End Sub

End Class

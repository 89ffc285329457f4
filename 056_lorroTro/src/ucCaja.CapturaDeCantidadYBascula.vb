Imports clsProcGenerales.clsProcGenerales
Imports MiveRa.clsLstPrecios
Imports clsBuscar.clsBuscar
Imports MiveRa.clsVentas
Imports clsBuscarP.clsBuscarP
Imports clsCapturarSubProducto.clsCapturarSubProducto
Imports aviClientes.frmClientes
Imports melbeTra.frmConsultaDeExistencias
Imports aviCorteDeCaja.frmCorteDeCaja
Imports clsNumDeSerie.frmNumDeSerie
Imports valvoTra.ucVentanasDeSeleccion
Imports MiveRa.clsCaja
Imports clsImprimirNotaDeCredito.clsImprimirNotaDeCredito
Imports clsFactura.clsFactura
Imports clsImprimirNota.clsImprimirNota
Imports clsImprimirTicket.clsImprimirTicket
Imports melbeTor.frmRptCotizaciones
Imports aviRptPedidos.frmRptPedidos
Imports clsImprimirComprobantePago.clsImprimirComprobantePago
Imports clsCapturaDePago.clsCapturaDePago
Imports MiveRa.clsLinVTA
Imports MiveRa.clsSeries
Imports clsEspere.clsEspere
Imports clsDesgloseDelIVA.clsDesgloseDelIVA
Imports clsBuscarProveedor.clsBuscarProveedor
Imports clsMostrarOC.clsMostrarOC

Partial Public Class ucCaja
    Inherits System.Windows.Forms.UserControl

#Region "CAPTURA DE CODIGO DE BARRAS"

#Region "BASCULA"

    ''' <summary>
    ''' Accepts a typed description and advances the capture to the quantity step; blank or
    ''' whitespace input leaves the state untouched.
    ''' </summary>
    Private Sub ProcesaLaCapturaDeLaDescripcion(Descripcion As String)
        If Len(Descripcion.ToString.Trim) > 0 Then
            ' The serial-number prompt comes first so a product tracked by series cannot reach the
            ' quantity step without its number being asked for.
            If dsInformacion.Tables.Contains("Series") AndAlso dsInformacion.Tables("Series").Rows.Count > 0 Then MuestraVentanaDeSeleccionDeNumeroDeSerie(dgvCaja.Rows.Count - 1)

            MueveLaDescripcionAlGrid(Descripcion, cNumeroDeRenglon, dgvCaja, cDescripcion)
            ' Step 2 means the next entry in tbCaptura is read as a quantity, pre-filled with
            ' 1.000 and selected so typing replaces it.
            tbProcesoDeCaptura.Text = 2
            btnMas.Enabled = True
            btnMenos.Enabled = True
            tbCaptura.Text = "1.000"
            tbCaptura.Visible = True
            tbCaptura.Enabled = True
            cboPrecio.Visible = False
            cboPrecio.Enabled = False
            oProcGenerales.SeleccionaElTexto(tbCaptura)
            tbCaptura.Select()
            tbCaptura.Focus()
        End If
    End Sub

    ''' <summary>
    ''' DataReceived is raised on a secondary thread, so the reading handler is marshalled to the UI
    ''' thread with Invoke before it touches any control. A ReadLine that exceeds the 500 ms
    ''' ReadTimeout throws and lands in the message box.
    ''' </summary>
    Private Sub serialPort_DataReceived(sender As Object, e As IO.Ports.SerialDataReceivedEventArgs) Handles serialPort.DataReceived
        Try
            Dim str As String
            str = serialPort.ReadLine()
            pDatoDeLaBascula = str
            If Not IsNothing(str) Then Invoke(New Action(AddressOf LeerDatoDeLaBascula))
        Catch ex As Exception
            MsgBox("Error: Serial Port read timed out. " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the scale port from the stored settings and locks tbCaptura so quantities come only
    ''' from the scale. Green background means the port opened; orange-red means configuration or
    ''' opening failed, and the port is closed again in every failure path.
    ''' </summary>
    Private Sub HabilitarBascula()
        Dim ListaDePuertos() As String

        ' Read-only stays set even when opening fails, so manual entry remains blocked.
        tbCaptura.ReadOnly = True

        Try
            tbCaptura.BackColor = Color.LightGreen
            tbCaptura.Refresh()
            tbCaptura.Focus()
        Catch ex As Exception

        End Try

        ListaDePuertos = IO.Ports.SerialPort.GetPortNames

        Try
            serialPort.PortName = pPuerto
            serialPort.BaudRate = pBaudRate
            ' Removes the word "bit" from the setting before parsing, so "8 bit" becomes 8; text
            ' that still is not an integer throws and is reported by the outer handler.
            serialPort.DataBits = Integer.Parse(Trim(Replace(pDatos, "bit", "")))

            ' A parity value outside the three listed keeps whatever Parity the port already had;
            ' the same holds for the handshake below.
            Select Case pParidad.ToString.Trim
                Case "Ninguno"
                    serialPort.Parity = IO.Ports.Parity.None
                Case "Non"
                    serialPort.Parity = IO.Ports.Parity.Odd
                Case "Par"
                    serialPort.Parity = IO.Ports.Parity.Even
            End Select

            serialPort.StopBits = IO.Ports.StopBits.One

            Select Case pHandshake.ToString.Trim
                Case "Ninguno"
                    serialPort.Handshake = IO.Ports.Handshake.None
                Case "XOnXOff"
                    serialPort.Handshake = IO.Ports.Handshake.XOnXOff
            End Select
            serialPort.ReadTimeout = 500
            serialPort.WriteTimeout = 500
            ' The configured name is checked against the ports Windows currently reports, so a
            ' missing scale gives a plain message instead of an exception from Open.
            If IO.Ports.SerialPort.GetPortNames.Contains(serialPort.PortName.ToString.Trim) Then
                Try
                    serialPort.Open()
                    ' Timer is started only after Open succeeds, so its ticks never run against a
                    ' closed port.
                    timer.Interval = 500
                    timer.Start()

                    tbCaptura.BackColor = Color.LightGreen
                    tbCaptura.Refresh()
                Catch ex As Exception
                    MsgBox("Error al abrir el puerto serial " & serialPort.PortName & ". Notifique a su administrador de sistemas.", vbExclamation + vbOKOnly, "ERROR PUERTO SERIAL")
                    If serialPort.IsOpen Then serialPort.Close()
                    tbCaptura.BackColor = Color.OrangeRed
                    tbCaptura.Refresh()
                End Try
            Else
                MessageBox.Show("El puerto " & serialPort.PortName & " no está disponible.")
                If serialPort.IsOpen Then serialPort.Close()
                tbCaptura.BackColor = Color.OrangeRed
                tbCaptura.Refresh()
            End If
        Catch ex As Exception
            MsgBox("Error " & ex.Message)
            If serialPort.IsOpen Then serialPort.Close()
            tbCaptura.BackColor = Color.OrangeRed
            tbCaptura.Refresh()
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Asks for the serial number of the line's product and stores it in column 23 of the
    ''' current row, rejecting a number already present in column 23 of any grid row. An empty
    ''' choice shows a warning and stores nothing.
    ''' </summary>
    Private Sub MuestraVentanaDeSeleccionDeNumeroDeSerie(ByVal RenglonActual As Integer)
        Dim Repetido As Boolean
        Dim pRow As DataGridViewRow

        Repetido = False

        If dsInformacion.Tables("Series").Rows.Count > 0 Then
            With New frmNumDeSerie
                With .UcNumDeSerie1
                    .Servidor = pServidor
                    .BaseDeDatos = pBaseDeDatos
                    .Producto = cProducto
                    .NombreDeUsuario = pNombreDeUsuario
                End With
                .Visible = False
                ' The dialog is modal, so the code below runs only after the user closes it.
                .ShowDialog(Me)

                If Len(.UcNumDeSerie1.Serie.Trim) = 0 Then
                    MsgBox("Debe seleccionar un numero de serie del producto en venta", vbExclamation + vbOKOnly, "SELECCIONE UN NUMERO DE SERIE")
                    tbCaptura.Focus()
                    .Dispose()
                    Exit Sub
                Else
                    ' Only a numeric serial number is checked and stored; a non-empty non-numeric
                    ' entry passes without being written to the grid.
                    If IsNumeric(.UcNumDeSerie1.Serie.Trim) Then
                        cNumeroDeSerie = .UcNumDeSerie1.Serie.Trim

                        ' Linear scan over all grid rows, comparing column 23 as text; for
                        ' example, if row 0 already holds 1234, entering 1234 again on row 1 is
                        ' refused.
                        For Each pRow In dgvCaja.Rows
                            If Convert.ToString(pRow.Cells(23).Value) = cNumeroDeSerie Then
                                Repetido = True
                                Exit For
                            End If
                        Next

                        If Repetido = False Then
                            dgvCaja.Item(23, cNumeroDeRenglon).Value = cNumeroDeSerie
                        Else
                            MsgBox("El numero de serie: <" & cNumeroDeSerie.Trim & "> ya esta registrado en otro producto.", vbExclamation + vbOKOnly, "NUMERO DE SERIE DUPLICADO")
                            tbCaptura.Select()
                            tbCaptura.Focus()
                            .Dispose()
                            Exit Sub
                        End If
                    End If
                End If
                .Dispose()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Records the quantity and prepares the price for the current row. With an editable price, the
    ''' suggested price is placed in tbCaptura; in mode 0 the line is priced and totalled directly;
    ''' otherwise the candidate prices are loaded into cboPrecio. A quantity of zero or less only
    ''' disables the +/− buttons.
    ''' </summary>
    Private Sub ProcesaLaCapturaDeLaCantidad(ByVal Cantidad As Decimal)
        Dim cOmitirLaActualizadeDelPrecio As Integer
        Dim ElPrecioSeEncuentraEnListaDePrecios As Integer
        ' These locals shadow the fields of the same names, so the price lookup fills the locals
        ' and Me. is needed wherever the fields must be updated.
        Dim cPrecioPorUnidad As Decimal
        Dim cPrecioPorUnidadMN As Decimal
        Dim cImporte As Decimal
        Dim cImporteMN As Decimal
        Dim cIva As Decimal
        Dim cIvaMN As Decimal
        Dim cTotalConImpuestos As Decimal
        Dim cTotalConImpuestosMN As Decimal
        Dim cMontoCopagoCliente As Decimal
        Dim cMontoCopagoClienteMN As Decimal
        Dim cPorcentajeDeIEPS As Decimal
        Dim cPorcentajeDeISAN As Decimal
        Dim cIEPS As Decimal
        Dim cIEPSMN As Decimal
        Dim cPorcentajeDeISH As Decimal
        Dim cISH As Decimal
        Dim cISHMN As Decimal
        Dim cDetImpRet(,)
        Dim cDetImpTra(,)
        Dim TcDe As Decimal
        Dim cPrecioSeg As Object = Nothing
        Dim rIndex As Integer
        Dim cProductoAsignado As Integer


        If IsNumeric(tbListaDePrecios.Text) Then
            cPrecioSeg = tbListaDePrecios.Text
        End If

        btnMas.Enabled = False
        btnMenos.Enabled = False

        If Cantidad > 0 Then
            ' Writes the quantity into the grid and copies it into the cCantidad field, which the
            ' price lookups below then use.
            MueveCantidadAlGrid(Cantidad, cNumeroDeRenglon, dgvCaja, cCantidad)

            AcumulaCantidad(Cantidad)

            tbProcesoDeCaptura.Text = 3       'Proceso de captura 3 captura del precio

            'Caja
            If cPermiteCambiarImporte = True Then
                ' The mode argument 1 is passed here and in operation mode 0; the list-based
                ' branch passes 0.
                ArrPrecios = ArmaEstructuraParaMostrarPrecioDeVenta(dsInformacion, pMonedaNacional, pMonedaVenta, pTdCSel, cProducto, cDescripcion, "LDP", cCantidad, 1, cOmitirLaActualizadeDelPrecio, ElPrecioSeEncuentraEnListaDePrecios, cPrecioPorUnidad, cPrecioPorUnidadMN, cImporte, cImporteMN, cIva, cIvaMN, cTotalConImpuestos, cTotalConImpuestosMN, cMontoCopagoCliente, cMontoCopagoClienteMN, cPorcentajeDeIEPS, cPorcentajeDeISAN, cIEPS, cIEPSMN, cPorcentajeDeISH, cISH, cISHMN, cDetImpRet, cDetImpTra, TcDe)

                If IsNothing(ArrPrecios) Then
                    ' With no price structure the suggested price falls back to 1.00 for the
                    ' cashier to overwrite.
                    tbCaptura.Text = "1.00"
                Else

                    MuevePrecioPorUnidadAlGrid(cPrecioPorUnidad, cNumeroDeRenglon, dgvCaja, Me.cPrecioPorUnidad)
                    MuevePrecioPorUnidadMNAlGrid(cPrecioPorUnidadMN, cNumeroDeRenglon, dgvCaja, Me.cPrecioPorUnidadMN)

                    If Not IsNothing(cDetImpRet) Then
                        ' ReDim Preserve only resizes the last dimension, so entries already
                        ' stored for earlier rows survive while the tax dimension grows to this
                        ' line's tax count when needed.
                        If IsNothing(Me.cDetImpRet) OrElse UBound(Me.cDetImpRet, 3) < UBound(cDetImpRet, 2) Then
                            ReDim Preserve Me.cDetImpRet(500, 5, UBound(cDetImpRet, 2))
                        End If
                        For rIndex = 0 To UBound(cDetImpRet, 2)
                            Me.cDetImpRet(cNumeroDeRenglon, 0, rIndex) = cDetImpRet(0, rIndex)
                            Me.cDetImpRet(cNumeroDeRenglon, 1, rIndex) = cDetImpRet(1, rIndex)
                            Me.cDetImpRet(cNumeroDeRenglon, 2, rIndex) = cDetImpRet(2, rIndex)
                            Me.cDetImpRet(cNumeroDeRenglon, 3, rIndex) = cDetImpRet(3, rIndex)
                            Me.cDetImpRet(cNumeroDeRenglon, 4, rIndex) = cDetImpRet(4, rIndex)
                            Me.cDetImpRet(cNumeroDeRenglon, 5, rIndex) = cDetImpRet(5, rIndex)
                        Next
                    End If

                    If Not IsNothing(cDetImpTra) Then
                        If IsNothing(Me.cDetImpTra) OrElse UBound(Me.cDetImpTra, 3) < UBound(cDetImpTra, 2) Then
                            ReDim Preserve Me.cDetImpTra(500, 5, UBound(cDetImpTra, 2))
                        End If
                        For rIndex = 0 To UBound(cDetImpTra, 2)
                            Me.cDetImpTra(cNumeroDeRenglon, 0, rIndex) = cDetImpTra(0, rIndex)
                            Me.cDetImpTra(cNumeroDeRenglon, 1, rIndex) = cDetImpTra(1, rIndex)
                            Me.cDetImpTra(cNumeroDeRenglon, 2, rIndex) = cDetImpTra(2, rIndex)
                            Me.cDetImpTra(cNumeroDeRenglon, 3, rIndex) = cDetImpTra(3, rIndex)
                            Me.cDetImpTra(cNumeroDeRenglon, 4, rIndex) = cDetImpTra(4, rIndex)
                            Me.cDetImpTra(cNumeroDeRenglon, 5, rIndex) = cDetImpTra(5, rIndex)
                        Next
                    End If

                    ' The suggested price is shown in the currency of the sale: the
                    ' national-currency price when both currencies match, otherwise the
                    ' foreign-currency price.
                    If pMonedaVenta = pMonedaNacional Then
                        tbCaptura.Text = Format(cPrecioPorUnidadMN, "###,###,###,##0.00####")
                    Else
                        tbCaptura.Text = Format(cPrecioPorUnidad, "###,###,###,##0.00####")
                    End If
                End If

                tbCaptura.Visible = True
                tbCaptura.Enabled = True
                cboPrecio.Visible = False
                cboPrecio.Enabled = False
                oProcGenerales.SeleccionaElTexto(tbCaptura)
                tbCaptura.Select()
                tbCaptura.Focus()
            Else
                If ModoDeOperacion = 0 Then
                    ArrPrecios = ArmaEstructuraParaMostrarPrecioDeVenta(dsInformacion, pMonedaNacional, pMonedaVenta, pTdCSel, cProducto, cDescripcion, "LDP", cCantidad, 1, cOmitirLaActualizadeDelPrecio, ElPrecioSeEncuentraEnListaDePrecios, cPrecioPorUnidad, cPrecioPorUnidadMN, cImporte, cImporteMN, cIva, cIvaMN, cTotalConImpuestos, cTotalConImpuestosMN, cMontoCopagoCliente, cMontoCopagoClienteMN, cPorcentajeDeIEPS, cPorcentajeDeISAN, cIEPS, cIEPSMN, cPorcentajeDeISH, cISH, cISHMN, cDetImpRet, cDetImpTra, TcDe)

                    If pEtiquetaXP Then ImprimirEtiqueta(cProducto, cDescripcion, cCantidad, cPrecioPorUnidadMN)

                    ' In this mode the first computed price is accepted directly: the unit prices,
                    ' amounts, taxes and detail arrays all go to the row in one call, with no
                    ' price selection shown.
                    MuevePreciosYTotales(cPrecioPorUnidad, cPrecioPorUnidadMN, cImporte, cImporteMN, cIva, cIvaMN, cTotalConImpuestos, cTotalConImpuestosMN, cMontoCopagoCliente, cMontoCopagoClienteMN, cPorcentajeDeIEPS, cPorcentajeDeISAN, cIEPS, cIEPSMN, cPorcentajeDeISH, cISH, cISHMN, cDetImpRet, cDetImpTra, ArrSubPro, cOmitirLaActualizadeDelPrecio, ElPrecioSeEncuentraEnListaDePrecios, TcDe)
                Else
                    ArrPrecios = ArmaEstructuraParaMostrarPrecioDeVenta(dsInformacion, pMonedaNacional, pMonedaVenta, pTdCSel, cProducto, cDescripcion, "LDP", cCantidad, 0, cOmitirLaActualizadeDelPrecio, ElPrecioSeEncuentraEnListaDePrecios, cPrecioPorUnidad, cPrecioPorUnidadMN, cImporte, cImporteMN, cIva, cIvaMN, cTotalConImpuestos, cTotalConImpuestosMN, cMontoCopagoCliente, cMontoCopagoClienteMN, cPorcentajeDeIEPS, cPorcentajeDeISAN, cIEPS, cIEPSMN, cPorcentajeDeISH, cISH, cISHMN, cDetImpRet, cDetImpTra, TcDe)

                    cboPrecio.Items.Clear()

                    ' Caps a numeric list index at the last available price column; for example,
                    ' list "5" against three columns (upper bound 2) becomes 2.
                    If Not IsNothing(ArrPrecios) AndAlso Not UBound(ArrPrecios, 2) >= cPrecioSeg Then cPrecioSeg = UBound(ArrPrecios, 2)

                    ' With a numeric list only the price at that column is added, so cboPrecio
                    ' holds one item; otherwise every non-empty price is added in column order.
                    For rIndex = 0 To If(IsNothing(ArrPrecios), -1, UBound(ArrPrecios, 2))
                        If IsNumeric(cPrecioSeg) Then
                            If rIndex = cPrecioSeg Then
                                cboPrecio.Items.Add(ArrPrecios(2, rIndex))
                            End If
                        Else
                            If Not IsNothing(ArrPrecios(2, rIndex)) Then
                                cboPrecio.Items.Add(ArrPrecios(2, rIndex))
                            End If
                        End If
                    Next

                    Try
                        If IsNumeric(tbListaDePrecios.Text) Then
                            If dsInformacion.Tables.Contains("Asignados") Then
                                If dsInformacion.Tables("Asignados").Rows.Count > 0 Then
                                    ' The index returned for an assigned price becomes the
                                    ' selected item; a negative result selects the first price,
                                    ' and any index past the end lands in the catch below.
                                    cboPrecio.SelectedIndex = Math.Max(BuscarElProductoAsignado(dsInformacion, cProducto), 0)
                                    cboPrecio.Refresh()
                                Else
                                    cboPrecio.SelectedIndex = 0
                                    cboPrecio.Refresh()
                                End If
                            Else
                                cboPrecio.SelectedIndex = tbListaDePrecios.Text
                                cboPrecio.Refresh()
                            End If
                        Else
                            If dsInformacion.Tables.Contains("Asignados") Then
                                If dsInformacion.Tables("Asignados").Rows.Count > 0 Then
                                    cProductoAsignado = 0
                                    ' A negative result means no assigned price was found for the
                                    ' product, and the first price is used instead.
                                    cProductoAsignado = BuscarElProductoAsignado(dsInformacion, cProducto)

                                    If cProductoAsignado >= 0 Then
                                        cboPrecio.SelectedIndex = cProductoAsignado
                                        cboPrecio.Refresh()
                                    Else
                                        cboPrecio.SelectedIndex = 0
                                        cboPrecio.Refresh()
                                    End If
                                Else
                                    cboPrecio.SelectedIndex = 0
                                    cboPrecio.Refresh()
                                End If
                            Else
                                ' Without an Asignados table, the list position reported by the
                                ' price lookup becomes the default selection.
                                cboPrecio.SelectedIndex = ElPrecioSeEncuentraEnListaDePrecios
                                cboPrecio.Refresh()
                            End If
                        End If
                    Catch ex As Exception
                        'Si la lista de precios no tiene elaborado el siguiente renglón posiciona en el primer precio
                        If cboPrecio.Items.Count > 0 Then cboPrecio.SelectedIndex = 0
                        cboPrecio.Refresh()
                    End Try

                    ' Price capture switches from typed entry to list selection, so focus moves to
                    ' cboPrecio and tbCaptura is hidden until the next step.
                    tbCaptura.Visible = False
                    tbCaptura.Enabled = False
                    cboPrecio.Visible = True
                    cboPrecio.Enabled = True
                    cboPrecio.Select()
                    cboPrecio.Focus()
                End If
            End If
        End If
    End Sub

#End Region

End Class

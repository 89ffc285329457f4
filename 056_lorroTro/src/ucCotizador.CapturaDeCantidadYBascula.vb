Imports clsBuscarP
Imports clsProcGenerales
Imports clsNumDeSerie
Partial Public Class ucCotizador
    Inherits System.Windows.Forms.UserControl

    '********************************************************************************************
    'VARIABLES PRIVADAS
    '********************************************************************************************

    'Declaración previa de las variables del puerto serial (en el inicio de la clase "Cotizador").

    ''' <summary>
    ''' Accepts the typed description and moves the screen to the quantity stage: an optional
    ''' serial-number pick, the description into the grid, then tbCaptura reset to "1.000", selected
    ''' and focused.
    ''' </summary>
    Private Sub ProcesaLaCapturaDeLaDescripcion(ByVal Descripcion As String)
        Dim CodigoDelProducto As String
        Dim DescripcionCorrecta As String

        ' Blank or whitespace-only input leaves the stage unchanged.
        If Len(Descripcion.ToString.Trim) <= 0 Then
            Exit Sub
        End If

        ' Contains is checked first because the string indexer yields Nothing for an absent table;
        ' when "Series" has rows, the serial is chosen before the description is written.
        If dsInformacion.Tables.Contains("Series") Then
            If dsInformacion.Tables("Series").Rows.Count > 0 Then
                MuestraVentanaDeSeleccionDeNumeroDeSerie(dgvCaja.Rows.Count - 1)
            End If
        End If

        MueveLaDescripcionAlGrid(Descripcion, cNumeroDeRenglon, dgvCaja, cDescripcion)

        btnMas.Enabled = True
        btnMenos.Enabled = True

        ' Default quantity of one with three decimals, selected so that the next keystroke
        ' replaces it.
        tbCaptura.Text = "1.000"
        tbCaptura.Visible = True
        tbCaptura.Enabled = True

        ' cboPrecio stays hidden until the quantity step chooses the price-list path.
        cboPrecio.Visible = False
        cboPrecio.Enabled = False

        tbProcesoDeCaptura.Text = CStr(2)

        oProcGenerales.SeleccionaElTexto(tbCaptura)
        tbCaptura.Select()
        tbCaptura.Focus()
    End Sub

    ''' <summary>
    ''' Each scale reading must end with a newline: ReadLine waits up to the 500 ms ReadTimeout and
    ''' otherwise throws, and the Catch then shows a message box from the port's thread.
    ''' </summary>
    Private Sub serialPort_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles serialPort.DataReceived
        Try
            ' Leemos el dato del puerto serial.
            Dim data As String = serialPort.ReadLine()
            ' Invoke runs MostrarValor on the UI thread and waits for it, because controls may
            ' only be touched from the thread that created them.
            If IsNothing(data) = False Then
                ' Mostramos el valor leído en el hilo de la interfaz mediante Invoke.
                Invoke(New DelegadoMostrarValor(Sub() MostrarValor(data)))
            End If
        Catch ex As Exception
            MsgBox("Error: Serial Port read timed out. " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Prepares tbCaptura for scale input and opens serialPort with the saved settings; a light
    ''' green box means the port opened and the timer runs, OrangeRed means a failure, and every
    ''' failure path closes the port if it was left open.
    ''' </summary>
    Private Sub HabilitarBascula()
        Dim puertosCOM() As String
        Dim baud As Integer
        Dim datos As Integer
        Dim parid As System.IO.Ports.Parity
        Dim stopb As System.IO.Ports.StopBits
        Dim flow As System.IO.Ports.Handshake

        ' Read-only so the quantity comes from the scale, not from the keyboard.
        tbCaptura.ReadOnly = True

        ' Any error while painting or focusing is swallowed, and port setup goes on.
        Try
            tbCaptura.BackColor = Color.LightGreen

            tbCaptura.Refresh()

            tbCaptura.Focus()
        Catch ex As Exception

        End Try

        puertosCOM = System.IO.Ports.SerialPort.GetPortNames

        Try
            serialPort.PortName = pPuerto       ' Asignamos un puerto al serial...

            serialPort.BaudRate = pBaudRate     ' Asignamos la velocidad de transmisión de datos en Baudios...

            ' Strips the "bit" suffix: "8 bit" becomes "8 " and then 8; text that is still not a
            ' number throws a FormatException and reaches the outer Catch.
            serialPort.DataBits = Integer.Parse(Trim(Replace(pDatos, "bit", ""))) ' Asignamos el # de bits...

            ' Only "Ninguno", "Non" and "Par" are mapped; any other text leaves Parity at its
            ' current value.
            Select Case pParidad.ToString.Trim
                Case "Ninguno"
                    serialPort.Parity = System.IO.Ports.Parity.None
                Case "Non"
                    serialPort.Parity = System.IO.Ports.Parity.Odd
                Case "Par"
                    serialPort.Parity = System.IO.Ports.Parity.Even
            End Select

            ' Stop bits are always one, whatever the saved settings hold.
            serialPort.StopBits = System.IO.Ports.StopBits.One  ' Asignamos el # de bits de parada...

            ' Only "Ninguno" and "XOnXOff" are mapped; other text keeps the current Handshake.
            Select Case pHandshake.ToString.Trim
                Case "Ninguno"
                    serialPort.Handshake = System.IO.Ports.Handshake.None
                Case "XOnXOff"
                    serialPort.Handshake = System.IO.Ports.Handshake.XOnXOff
            End Select

            ' This 500 ms limit is what bounds ReadLine in serialPort_DataReceived.
            serialPort.ReadTimeout = 500 ' Definimos el tiempo máximo de espera antes de mandar un error de tiempo excedido de espera.
            serialPort.WriteTimeout = 500 ' Definimos el tiempo máximo de espera antes de mandar un error de tiempo excedido de espera.

            ' A port name the system does not list gets a plain message instead of an Open
            ' attempt.
            If System.IO.Ports.SerialPort.GetPortNames.Contains(serialPort.PortName.ToString.Trim) = True Then
                Try
                    serialPort.Open()  ' Abrimos el puerto serial...

                    ' The timer starts only after Open succeeds, so a failed open never starts it.
                    timer.Interval = 500  ' Temporizador para ejecutar la transmisión de datos de manera continua...
                    timer.Start()
                    tbCaptura.BackColor = Color.LightGreen
                    tbCaptura.Refresh()

                Catch ex As Exception
                    ' Open can fail when another program holds the port or access is denied.
                    MsgBox("Error al abrir el puerto serial " & serialPort.PortName & ". Notifique a su administrador de sistemas.", MsgBoxStyle.Exclamation, "ERROR PUERTO SERIAL")

                    If serialPort.IsOpen() = True Then
                        serialPort.Close()
                    End If

                    tbCaptura.BackColor = Color.OrangeRed
                    tbCaptura.Refresh()
                End Try
            Else
                MessageBox.Show("El puerto " & serialPort.PortName & " no está disponible.")

                If serialPort.IsOpen() = True Then
                    serialPort.Close()
                End If

                tbCaptura.BackColor = Color.OrangeRed
                tbCaptura.Refresh()
            End If

        Catch ex As Exception
            ' Reached when a data-bits text does not parse or a setter rejects a value such as an
            ' invalid baud rate; the cleanup matches the other failures.
            MsgBox("Error " & ex.Message)

            If serialPort.IsOpen() = True Then
                serialPort.Close()
            End If

            tbCaptura.BackColor = Color.OrangeRed
            tbCaptura.Refresh()
        End Try
    End Sub

    ''' <summary>
    ''' Shows frmNumDeSerie modally and, when a numeric serial that is not already in grid column 23
    ''' is chosen, writes it to column 23 of row cNumeroDeRenglon.
    ''' </summary>
    Private Sub MuestraVentanaDeSeleccionDeNumeroDeSerie(ByVal RenglonActual As Integer)
        Dim cDatos As String
        Dim wSerieDuplicada As Boolean
        Dim FilaDeSerie As DataGridViewRow

        Dim FrmNumDeSerie As frmNumDeSerie

        wSerieDuplicada = False

        If dsInformacion.Tables("Series").Rows.Count > 0 Then
            FrmNumDeSerie = New frmNumDeSerie
            With FrmNumDeSerie
                .UcNumDeSerie1.Servidor = pServidor
                .UcNumDeSerie1.BaseDeDatos = pBaseDeDatos
                ' The picker gets the line's product code (tbCaptura holds its description by now).
                .UcNumDeSerie1.Producto = cProducto
                .UcNumDeSerie1.NombreDeUsuario = pNombreDeUsuario
                ' ShowDialog(Me) blocks here, with this control as owner, until the picker closes.
                .Visible = False
                .ShowDialog(Me)
            End With

            ' An empty selection is refused with a warning, and the row keeps no serial.
            If Len(FrmNumDeSerie.UcNumDeSerie1.Serie.Trim) = 0 Then
                MsgBox("Debe seleccionar un numero de serie del producto en venta", MsgBoxStyle.Exclamation, "SELECCIONE UN NUMERO DE SERIE")
                tbCaptura.Focus()

                FrmNumDeSerie.Dispose()
                Exit Sub
            Else
                ' A non-numeric serial is skipped without a message, so nothing is written to
                ' column 23.
                If IsNumeric(FrmNumDeSerie.UcNumDeSerie1.Serie.Trim) = True Then
                    ' The serial is kept as trimmed text, so "00123" is stored and compared as
                    ' "00123".
                    cDatos = FrmNumDeSerie.UcNumDeSerie1.Serie.Trim
                    cNumeroDeSerie = cDatos

                    wSerieDuplicada = False
                    ' Scans every row, the current one included, comparing column 23 as text; the
                    ' first match ends the scan.
                    For Each FilaDeSerie In dgvCaja.Rows
                        If Convert.ToString(FilaDeSerie.Cells(23).Value) = cNumeroDeSerie Then
                            wSerieDuplicada = True
                            Exit For
                        End If
                    Next

                    If wSerieDuplicada = False Then
                        dgvCaja(23, cNumeroDeRenglon).Value = cNumeroDeSerie
                    Else
                        ' The duplicate is reported and the current row's column 23 is left as it
                        ' was.
                        MsgBox("El numero de serie: <" & cNumeroDeSerie.Trim & "> ya esta registrado en otro producto.", MsgBoxStyle.Exclamation, "NUMERO DE SERIE DUPLICADO")
                        tbCaptura.Select()
                        tbCaptura.Focus()

                        Exit Sub
                    End If
                End If
            End If

            FrmNumDeSerie.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Takes the entered quantity and, when it is positive, writes it to the grid, passes it to
    ''' AcumulaCantidad and sets stage 3. One of three paths follows: an editable price in tbCaptura
    ''' when cPermiteCambiarImporte is set, direct prices and totals when ModoDeOperacion is 0, or a
    ''' price-list choice in cboPrecio otherwise.
    ''' </summary>
    Private Sub ProcesaLaCapturaDeLaCantidad(ByVal Cantidad As Decimal)
        Dim rPosicionArrPrecios As Integer
        Dim rPosicionDeListadePrecios As Integer
        Dim rPrecio As Decimal
        Dim rPrecioMN As Decimal
        Dim rSubTotal As Decimal
        Dim rSubTotalMN As Decimal
        Dim rDesc1 As Decimal
        Dim rDesc1MN As Decimal
        Dim rDesc2 As Decimal
        Dim rDesc2MN As Decimal
        Dim rCostoPrm As Decimal
        Dim rUtilidadPrm As Decimal
        Dim rPorcentajeDeUtilidadPrm As Decimal
        Dim rCostoPrmMN As Decimal
        Dim rUtilidadPrmMN As Decimal
        Dim rPorcentajeDeUtilidadPrmMN As Decimal
        Dim rCostoUEPS As Decimal
        Dim rUtilidadUEPS As Decimal
        Dim rPorcentajeDeUtilidadUEPS As Decimal
        Dim rExiste As String
        Dim rVieneDeUnKit As String
        Dim rProdUlt As Integer
        Dim rNumEle As Integer
        Dim rDetImpRet(,) As Object
        Dim rDetImpTra(,) As Object
        Dim rCostoProductoEntrada As Decimal
        ' Stays Nothing unless tbListaDePrecios holds a number; this decides whether cboPrecio
        ' offers one list or all of them.
        Dim rListaDePrecio As Object = Nothing

        Dim x As Integer
        Dim y As Integer


        If IsNumeric(tbListaDePrecios.Text) = True Then
            rListaDePrecio = tbListaDePrecios.Text
        End If

        ' Disabled before the quantity check, so they end up disabled even for a zero or negative
        ' quantity.
        btnMas.Enabled = False
        btnMenos.Enabled = False


        ' A zero or negative quantity changes nothing else, and the stage stays at 2.
        If Cantidad > 0 Then
            MueveCantidadAlGrid(Cantidad, cNumeroDeRenglon, dgvCaja, cCantidad)

            AcumulaCantidad(Cantidad)
            tbProcesoDeCaptura.Text = CStr(3)

            rExiste = "LDP"

            ' Editable-price path: prices are computed with the same arguments as the
            ' ModoDeOperacion 0 path, the unit prices go to the grid, and tbCaptura is loaded with
            ' the price so that the user can change it.
            If cPermiteCambiarImporte = True Then
                ArrPrecios = mdlProcesosGlobales.ArmaEstructuraParaMostrarPrecioDeVenta(dsInformacion,
                                                                                        pMonedaNacional,
                                                                                        pMonedaCotizacion,
                                                                                        pTdCSel,
                                                                                        cProducto,
                                                                                        cDescripcion,
                                                                                        rExiste,
                                                                                        cCantidad, 1,
                                                                                        rPosicionArrPrecios,
                                                                                        rPosicionDeListadePrecios,
                                                                                        rPrecio,
                                                                                        rPrecioMN,
                                                                                        rSubTotal,
                                                                                        rSubTotalMN,
                                                                                        rDesc1,
                                                                                        rDesc1MN,
                                                                                        rDesc2,
                                                                                        rDesc2MN,
                                                                                        rCostoPrm,
                                                                                        rUtilidadPrm,
                                                                                        rPorcentajeDeUtilidadPrm,
                                                                                        rCostoPrmMN,
                                                                                        rUtilidadPrmMN,
                                                                                        rPorcentajeDeUtilidadPrmMN,
                                                                                        rCostoUEPS,
                                                                                        rUtilidadUEPS,
                                                                                        rPorcentajeDeUtilidadUEPS,
                                                                                        rDetImpRet,
                                                                                        rDetImpTra,
                                                                                        rCostoProductoEntrada)

                ' When no price matrix comes back, the price box defaults to "1.00" and no tax
                ' detail is stored.
                If IsNothing(ArrPrecios) = True Then
                    tbCaptura.Text = "1.00"
                Else
                    MuevePrecioPorUnidadAlGrid(rPrecio, cNumeroDeRenglon, dgvCaja, cPrecioPorUnidad)
                    MuevePrecioPorUnidadMNAlGrid(rPrecioMN, cNumeroDeRenglon, dgvCaja, cPrecioPorUnidadMN)

                    If IsNothing(rDetImpRet) = False Then
                        ' ReDim Preserve may change only the last bound, so the first two always
                        ' stay 500 and 5, and the third grows to this line's entry count when
                        ' that is larger, for every row. With UBound(rDetImpRet, 2) = 1 a new
                        ' array becomes (0..500, 0..5, 0..1). On the first call the field is
                        ' Nothing, and this creates it.
                        If IsNothing(cDetImpRet) OrElse UBound(cDetImpRet, 3) < UBound(rDetImpRet, 2) Then
                            ReDim Preserve cDetImpRet(500, 5, UBound(rDetImpRet, 2))
                        End If

                        ' Copies all six fields of each entry into the current row's slice.
                        For x = 0 To UBound(rDetImpRet, 2)
                            cDetImpRet(cNumeroDeRenglon, 0, x) = rDetImpRet(0, x)
                            cDetImpRet(cNumeroDeRenglon, 1, x) = rDetImpRet(1, x)
                            cDetImpRet(cNumeroDeRenglon, 2, x) = rDetImpRet(2, x)
                            cDetImpRet(cNumeroDeRenglon, 3, x) = rDetImpRet(3, x)
                            cDetImpRet(cNumeroDeRenglon, 4, x) = rDetImpRet(4, x)
                            cDetImpRet(cNumeroDeRenglon, 5, x) = rDetImpRet(5, x)
                        Next
                    End If

                    If IsNothing(rDetImpTra) = False Then
                        ' Same resizing rule as cDetImpRet, using the entry count of rDetImpTra.
                        If IsNothing(cDetImpTra) OrElse UBound(cDetImpTra, 3) < UBound(rDetImpTra, 2) Then
                            ReDim Preserve cDetImpTra(500, 5, UBound(rDetImpTra, 2))
                        End If

                        For x = 0 To UBound(rDetImpTra, 2)
                            cDetImpTra(cNumeroDeRenglon, 0, x) = rDetImpTra(0, x)
                            cDetImpTra(cNumeroDeRenglon, 1, x) = rDetImpTra(1, x)
                            cDetImpTra(cNumeroDeRenglon, 2, x) = rDetImpTra(2, x)
                            cDetImpTra(cNumeroDeRenglon, 3, x) = rDetImpTra(3, x)
                            cDetImpTra(cNumeroDeRenglon, 4, x) = rDetImpTra(4, x)
                            cDetImpTra(cNumeroDeRenglon, 5, x) = rDetImpTra(5, x)
                        Next
                    End If

                    ' Shows the national-currency price when the quote is in national currency;
                    ' the format keeps two to six decimals with group separators, so 1234.5
                    ' becomes "1,234.50" and 0.1234567 becomes "0.123457".
                    If pMonedaCotizacion = pMonedaNacional Then
                        tbCaptura.Text = Format(rPrecioMN, "###,###,###,##0.00####")
                    Else
                        tbCaptura.Text = Format(rPrecio, "###,###,###,##0.00####")
                    End If
                End If

                tbCaptura.Visible = True
                tbCaptura.Enabled = True

                cboPrecio.Visible = False
                cboPrecio.Enabled = False

                syraNor.mdlDefinicionesGlobales.oProcGenerales.SeleccionaElTexto(tbCaptura)
                tbCaptura.Select()
                tbCaptura.Focus()

                ' Returns here, so neither ModoDeOperacion path runs and MuevePreciosYTotales is
                ' never called on this path.
                Exit Sub
            End If


            ' Direct path: the price call gets 1 as its ninth argument, then the optional label
            ' and MuevePreciosYTotales complete the line.
            If ModoDeOperacion = 0 Then
                ArrPrecios = mdlProcesosGlobales.ArmaEstructuraParaMostrarPrecioDeVenta(dsInformacion,
                                                                                        pMonedaNacional,
                                                                                        pMonedaCotizacion,
                                                                                        pTdCSel,
                                                                                        cProducto,
                                                                                        cDescripcion,
                                                                                        rExiste,
                                                                                        cCantidad, 1,
                                                                                        rPosicionArrPrecios,
                                                                                        rPosicionDeListadePrecios,
                                                                                        rPrecio,
                                                                                        rPrecioMN,
                                                                                        rSubTotal,
                                                                                        rSubTotalMN,
                                                                                        rDesc1,
                                                                                        rDesc1MN,
                                                                                        rDesc2,
                                                                                        rDesc2MN,
                                                                                        rCostoPrm,
                                                                                        rUtilidadPrm,
                                                                                        rPorcentajeDeUtilidadPrm,
                                                                                        rCostoPrmMN,
                                                                                        rUtilidadPrmMN,
                                                                                        rPorcentajeDeUtilidadPrmMN,
                                                                                        rCostoUEPS,
                                                                                        rUtilidadUEPS,
                                                                                        rPorcentajeDeUtilidadUEPS,
                                                                                        rDetImpRet,
                                                                                        rDetImpTra,
                                                                                        rCostoProductoEntrada)
                ' Labels get the national-currency unit price.
                If pEtiquetaXP = True Then
                    ImprimirEtiqueta(cProducto, cDescripcion, cCantidad, rPrecioMN)
                End If

                MuevePreciosYTotales(rPrecio,
                                      rPrecioMN,
                                      rSubTotal,
                                      rSubTotalMN,
                                      rDesc1,
                                      rDesc1MN,
                                      rDesc2,
                                      rDesc2MN,
                                      rCostoPrm,
                                      rUtilidadPrm,
                                      rPorcentajeDeUtilidadPrm,
                                      rCostoPrmMN,
                                      rUtilidadPrmMN,
                                      rPorcentajeDeUtilidadPrmMN,
                                      rCostoUEPS,
                                      rUtilidadUEPS,
                                      rPorcentajeDeUtilidadUEPS,
                                      rDetImpRet,
                                      rDetImpTra,
                                      ArrSubPro,
                                      rPosicionArrPrecios,
                                      rPosicionDeListadePrecios,
                                      rCostoProductoEntrada)
            Else
                ' List-choice path: the same call with 0 as the ninth argument; ArrPrecios's
                ' second dimension is indexed like the price-list number, and row 2 of each column
                ' is the text shown in cboPrecio.
                ArrPrecios = mdlProcesosGlobales.ArmaEstructuraParaMostrarPrecioDeVenta(dsInformacion,
                                                                                        pMonedaNacional,
                                                                                        pMonedaCotizacion,
                                                                                        pTdCSel,
                                                                                        cProducto,
                                                                                        cDescripcion,
                                                                                        rExiste,
                                                                                        cCantidad, 0,
                                                                                        rPosicionArrPrecios,
                                                                                        rPosicionDeListadePrecios,
                                                                                        rPrecio,
                                                                                        rPrecioMN,
                                                                                        rSubTotal,
                                                                                        rSubTotalMN,
                                                                                        rDesc1,
                                                                                        rDesc1MN,
                                                                                        rDesc2,
                                                                                        rDesc2MN,
                                                                                        rCostoPrm,
                                                                                        rUtilidadPrm,
                                                                                        rPorcentajeDeUtilidadPrm,
                                                                                        rCostoPrmMN,
                                                                                        rUtilidadPrmMN,
                                                                                        rPorcentajeDeUtilidadPrmMN,
                                                                                        rCostoUEPS,
                                                                                        rUtilidadUEPS,
                                                                                        rPorcentajeDeUtilidadUEPS,
                                                                                        rDetImpRet,
                                                                                        rDetImpTra,
                                                                                        rCostoProductoEntrada)

                ' Clears items left from the previous product first.
                cboPrecio.Items.Clear()

                If IsNothing(ArrPrecios) = True Then
                    Exit Sub
                End If

                ' Clamps a list number beyond the last column down to the last column: with
                ' columns 0 to 3 and tbListaDePrecios at "5", rListaDePrecio becomes 3.
                If UBound(ArrPrecios, 2) >= rListaDePrecio = False Then
                    rListaDePrecio = UBound(ArrPrecios, 2)
                End If


                ' With a numeric list number only that column's entry is added, so cboPrecio holds
                ' one item; otherwise every column whose row 2 is not Nothing is added.
                For x = 0 To UBound(ArrPrecios, 2)

                    If IsNumeric(rListaDePrecio) = True Then
                        If x = rListaDePrecio Then
                            cboPrecio.Items.Add(ArrPrecios(2, x))
                        End If
                    Else
                        If IsNothing(ArrPrecios(2, x)) = False Then
                            cboPrecio.Items.Add(ArrPrecios(2, x))
                        End If
                    End If
                Next

                ' Chooses the starting item: the position from BuscarElProductoAsignado (0 for a
                ' product it does not hold) when "Asignados" has rows, otherwise 0, the typed list number or
                ' rPosicionDeListadePrecios; an index that does not fit the items throws, and the
                ' Catch selects item 0.
                Try
                    If IsNumeric(tbListaDePrecios.Text) = True Then
                        If dsInformacion.Tables.Contains("Asignados") = True Then
                            If dsInformacion.Tables("Asignados").Rows.Count > 0 Then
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
                        If dsInformacion.Tables.Contains("Asignados") = True Then
                            If dsInformacion.Tables("Asignados").Rows.Count > 0 Then
                                y = 0
                                y = BuscarElProductoAsignado(dsInformacion, cProducto)
                                ' A negative result falls back to the first item.
                                If y >= 0 Then
                                    cboPrecio.SelectedIndex = y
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
                            ' With no "Asignados" table, the position reported by the price
                            ' routine is used.
                            cboPrecio.SelectedIndex = rPosicionDeListadePrecios
                        End If
                    End If
                Catch ex As Exception
                    cboPrecio.SelectedIndex = 0
                    cboPrecio.Refresh()
                End Try

                ' Swaps tbCaptura for cboPrecio so that the next input is a list choice.
                tbCaptura.Visible = False
                tbCaptura.Enabled = False

                cboPrecio.Visible = True
                cboPrecio.Enabled = True

                cboPrecio.Select()
                cboPrecio.Focus()
            End If
        End If
    End Sub

End Class

Imports clsBuscarXP.clsBuscarXP
Imports clsBuscarP.clsBuscarP
Imports clsNumDeSerie.clsNumDeSerie
Imports clsContextosGenerales.clsContextosGenerales
Imports System.Data.DataRowState
Imports clsProcGenerales.clsProcGenerales
Imports clsCrearNDCPS.clsCrearNDCPS
Imports clsVideoTutorial.clsVideoTutorial
Imports clsImprimirNotaDeCredito.clsImprimirNDCR

Partial Public Class ucCapturarProducto
    Inherits System.Windows.Forms.UserControl

#Region "DECLARACION DE VARIABLES"

    ' Propiedades para la Configuración 

    ' Declaras el Precio Default de la Sucursal
#End Region
#Region "DECLARACION DE CONTROLES"

#Region "REFERENCIAS PARA DECLARAR LO CONTROLES"

#End Region

#End Region

#Region "FUNCIONES Y SUBRUTINAS"
    Private Sub HabilitarBascula()
        ' The box is made read-only before the port is touched, so input comes from the scale; the
        ' failure paths below change only its colour.
        Me.tbCaptura.ReadOnly = True

        ' Errors while painting or focusing are ignored so that port setup still runs.
        Try
            Me.tbCaptura.BackColor = Color.LightGreen
            Me.tbCaptura.Refresh()
            Me.tbCaptura.Focus()
        Catch ex As Exception
        End Try


        ' Port names are taken once, before configuring, and used to decide whether Open is
        ' attempted at all.
        Dim arrPuertos() As String = Global.System.IO.Ports.SerialPort.GetPortNames()

        Try

            ' Esta propiedad contiene el nombre del puerto que utilizaremos
            Me.serialPort.PortName = pPuerto
            Me.serialPort.BaudRate = pBaudRate
            ' Example: "8 bit" becomes "8 " after Replace and "8" after Trim, giving 8 data bits.
            ' Text that is still not a number throws and ends in the outer Catch.
            Me.serialPort.DataBits = Integer.Parse(Trim(Replace(pDatos, "bit", "")))

            Dim exParidad As String = pParidad.ToString.Trim

            ' Only these three labels are mapped; any other text leaves Parity at its current
            ' value.
            Select Case exParidad
                Case "Ninguno"
                    Me.serialPort.Parity = IO.Ports.Parity.None
                Case "Non"
                    Me.serialPort.Parity = IO.Ports.Parity.Odd
                Case "Par"
                    Me.serialPort.Parity = IO.Ports.Parity.Even
            End Select

            Me.serialPort.StopBits = IO.Ports.StopBits.One

            Dim exHandshake As String = pHandshake.ToString.Trim
            ' As with parity, any label other than these two leaves Handshake unchanged.
            Select Case exHandshake
                Case "Ninguno"
                    Me.serialPort.Handshake = IO.Ports.Handshake.None
                Case "XOnXOff"
                    Me.serialPort.Handshake = IO.Ports.Handshake.XOnXOff
            End Select


            ' 500 ms limits keep a blocking read or write from waiting indefinitely.
            Me.serialPort.ReadTimeout = 500
            Me.serialPort.WriteTimeout = 500


            ' A name not in the list shows a message and skips Open entirely.
            If arrPuertos.Contains(Me.serialPort.PortName.ToString.Trim) Then
                Try

                    ' The timer is started only if Open succeeds.
                    Me.serialPort.Open()

                    Me.timer.Interval = 500
                    Me.timer.Start()
                    Me.tbCaptura.BackColor = Color.LightGreen
                    Me.tbCaptura.Refresh()


                Catch ex As Exception
                    MsgBox("Error al abrir el puerto serial " + Me.serialPort.PortName + ". Notifique a su administrador de sistemas.", MsgBoxStyle.Exclamation, "ERROR PUERTO SERIAL")
                    ' Close only if Open had succeeded before a later step threw.
                    If Me.serialPort.IsOpen Then Me.serialPort.Close()
                    Me.tbCaptura.BackColor = Color.OrangeRed
                    Me.tbCaptura.Refresh()
                End Try
            Else
                MessageBox.Show("El puerto " & Me.serialPort.PortName & " no está disponible.")
                If Me.serialPort.IsOpen Then Me.serialPort.Close()
                Me.tbCaptura.BackColor = Color.OrangeRed
                Me.tbCaptura.Refresh()

            End If
        Catch ex As Exception
            ' Catches errors in parsing or assigning the settings, before any Open attempt.
            MsgBox("Error " & ex.Message)
            If Me.serialPort.IsOpen Then Me.serialPort.Close()
            Me.tbCaptura.BackColor = Color.OrangeRed
            Me.tbCaptura.Refresh()
        End Try


    End Sub

    ''' <summary>
    ''' Runs only when the "Series" table has rows. It shows frmNumDeSerie modally for the product
    ''' code typed in tbCaptura, then writes the chosen serial to column 23 of row cNumeroDeRenglon
    ''' unless some grid row already holds it.
    ''' </summary>
    Private Sub MuestraVentanaDeSeleccionDeNumeroDeSerie(RenglonActual As Integer)
        Dim Response As Boolean
        Response = False

        If Me.dsInformacion.Tables("Series").Rows.Count > 0 Then

            Dim frmNumDeSerie As New frmNumDeSerie
            With frmNumDeSerie
                .UcNumDeSerie1.Servidor = pServidor
                .UcNumDeSerie1.BaseDeDatos = pBaseDeDatos
                .UcNumDeSerie1.Producto = Trim(tbCaptura.Text)
                .UcNumDeSerie1.NombreDeUsuario = pUsuario
                ' ShowDialog throws on a form that is already visible, so the form is hidden
                ' first.
                .Visible = False
                .ShowDialog(Me)

                ' An empty selection warns and exits without changing the grid.
                If Len(frmNumDeSerie.UcNumDeSerie1.Serie.Trim) = 0 Then
                    MsgBox("Debe seleccionar un numero de serie del producto en venta", MsgBoxStyle.Exclamation, "SELECCIONE UN NUMERO DE SERIE")
                    Me.tbCaptura.Focus()
                    .Dispose()
                    Exit Sub
                End If

                ' A non-numeric serial writes nothing, and the dialog is disposed.
                If IsNumeric(frmNumDeSerie.UcNumDeSerie1.Serie.Trim) Then
                    ' Example: "00123" is stored as "00123", as chosen.
                    Me.cNumeroDeSerie = frmNumDeSerie.UcNumDeSerie1.Serie.Trim
                    Response = False
                    ' The scan includes the current row, so a serial that the row already carries
                    ' also counts as a duplicate.
                    For Each Serie As DataGridViewRow In Me.dgvCaja.Rows
                        If Convert.ToString(Serie.Cells(23).Value) = cNumeroDeSerie Then
                            Response = True
                            Exit For
                        End If
                    Next
                    If Response = False Then
                        Me.dgvCaja(23, cNumeroDeRenglon).Value = Me.cNumeroDeSerie
                    Else
                        MsgBox("El numero de serie: <" & cNumeroDeSerie.Trim & "> ya esta registrado en otro producto.", MsgBoxStyle.Exclamation, "NUMERO DE SERIE DUPLICADO")
                        Me.tbCaptura.Select()
                        Me.tbCaptura.Focus()
                        .Dispose()
                        Exit Sub
                    End If


                End If
                .Dispose()
            End With

        End If

    End Sub
    ''' <summary>
    ''' Reached with the typed quantity; values of zero or below do nothing. For a positive quantity
    ''' it records the quantity, sets step 3 and chooses among the editable-price, direct and
    ''' price-list routes.
    ''' </summary>
    Private Sub ProcesaLaCapturaDeLaCantidad(Cantidad As Decimal)

        ' Both start at zero and are passed to every lookup; in the list route PrecioElegido can
        ' become the cboPrecio index.
        Dim ListaDePrecios, PrecioElegido As Integer

        ListaDePrecios = 0
        PrecioElegido = 0
        Dim PrecioDeVenta, PrecioDeVentaMN, MontoDeIVA, MontoDeVenta, PrecioSinCosto, PrecioSinCostoMN, MontoDeVentaMN, VentaNeta, VentaNetaMN, DescuentoCantidad, FacDeDescuentoCantidad, DescuentoAutomatico, FacDescuentoAutomatico, TasaDeDescuento, FacTasaDeDescuento, FacImpuesto, CantFacturada As Decimal
        Dim DetImpuestosRetenidos(,) As Object
        Dim DetImpuestosTrasladados(,) As Object
        'Variables para recuperar información de subproductos configurados como pedidos o lista del pedidos
        Dim FacSubProductoPedido As Decimal
        ' Starts as Nothing. While it is not numeric, every non-empty price entry is listed.
        Dim ProSubproducto As Object
        ProSubproducto = Nothing

        If Cantidad > 0 Then

            'Se guarda la cantidad ingresada en el arraylist y en el grid 
            MueveCantidadAlGrid(Cantidad, cNumeroDeRenglon, dgvCaja, cCantidad)

            ' Si se requiere se acumula la cantidad capturada 
            AcumulaCantidad(Cantidad)
            'Se indica que se continua con el proceso de captura con el precio negociado
            Me.tbProcesoDeCaptura.Text = 3

            ' Editable-price route: the price is filled in and the clerk may overwrite it.
            If Me.cPermiteCambiarImporte Then
                ' The second flag argument is 1 here and in the direct route, and 0 when the list
                ' is built.
                ArrPrecios = ArmaEstructuraParaMostrarPrecioDeVenta(dsInformacion, pMonedaNacional, pMonedaVenta, pTipoCambio, cProducto, Me.cDescripcion, "LDP", cCantidad, 1, ListaDePrecios, PrecioElegido, PrecioDeVenta, PrecioDeVentaMN, MontoDeIVA, MontoDeVenta, PrecioSinCosto, PrecioSinCostoMN, MontoDeVentaMN, VentaNeta, VentaNetaMN, DescuentoCantidad, FacDeDescuentoCantidad, DescuentoAutomatico, FacDescuentoAutomatico, TasaDeDescuento, FacTasaDeDescuento, FacImpuesto, CantFacturada, DetImpuestosRetenidos, DetImpuestosTrasladados, FacSubProductoPedido)

                ' When no structure comes back, the box defaults to "1.00".
                If IsNothing(ArrPrecios) Then
                    Me.tbCaptura.Text = "1.00"
                Else
                    ' se asignan los precios y totales.
                    MuevePrecioPorUnidadAlGrid(PrecioDeVenta, cNumeroDeRenglon, dgvCaja, cPrecioPorUnidad)
                    MuevePrecioPorUnidadMNAlGrid(PrecioDeVentaMN, cNumeroDeRenglon, dgvCaja, cPrecioPorUnidadMN)
                    If Not IsNothing(DetImpuestosRetenidos) Then
                        ' ReDim Preserve can only resize the last dimension, so the row bound 500
                        ' and field bound 5 stay fixed, and the tax-count bound, shared by all
                        ' rows, is only raised. Example: two retained taxes give UBound 1 and an
                        ' array of at least (500, 5, 1).
                        If IsNothing(cDetImpRet) OrElse UBound(cDetImpRet, 3) < UBound(DetImpuestosRetenidos, 2) Then ReDim Preserve cDetImpRet(500, 5, CInt(UBound(DetImpuestosRetenidos, 2)))

                        ' Copies the six fields of each tax into this row only.
                        For x As Integer = 0 To UBound(DetImpuestosRetenidos, 2)
                            cDetImpRet(cNumeroDeRenglon, 0, x) = DetImpuestosRetenidos(0, x)
                            cDetImpRet(cNumeroDeRenglon, 1, x) = DetImpuestosRetenidos(1, x)
                            cDetImpRet(cNumeroDeRenglon, 2, x) = DetImpuestosRetenidos(2, x)
                            cDetImpRet(cNumeroDeRenglon, 3, x) = DetImpuestosRetenidos(3, x)
                            cDetImpRet(cNumeroDeRenglon, 4, x) = DetImpuestosRetenidos(4, x)
                            cDetImpRet(cNumeroDeRenglon, 5, x) = DetImpuestosRetenidos(5, x)
                        Next
                    End If
                    If Not IsNothing(DetImpuestosTrasladados) Then
                        If IsNothing(cDetImpTra) OrElse UBound(cDetImpTra, 3) < UBound(DetImpuestosTrasladados, 2) Then ReDim Preserve cDetImpTra(500, 5, CInt(UBound(DetImpuestosTrasladados, 2)))
                        For x As Integer = 0 To UBound(DetImpuestosTrasladados, 2)
                            cDetImpTra(cNumeroDeRenglon, 0, x) = DetImpuestosTrasladados(0, x)
                            cDetImpTra(cNumeroDeRenglon, 1, x) = DetImpuestosTrasladados(1, x)
                            cDetImpTra(cNumeroDeRenglon, 2, x) = DetImpuestosTrasladados(2, x)
                            cDetImpTra(cNumeroDeRenglon, 3, x) = DetImpuestosTrasladados(3, x)
                            cDetImpTra(cNumeroDeRenglon, 4, x) = DetImpuestosTrasladados(4, x)
                            cDetImpTra(cNumeroDeRenglon, 5, x) = DetImpuestosTrasladados(5, x)
                        Next
                    End If

                    If Me.pMonedaVenta = Me.pMonedaNacional Then
                        ' The format keeps 2 to 6 decimals: 1234.5 shows as "1,234.50" and 0.125
                        ' shows as "0.125".
                        Me.tbCaptura.Text = Microsoft.VisualBasic.Strings.Format(PrecioDeVentaMN, "###,###,###,##0.00####")
                    Else
                        Me.tbCaptura.Text = Microsoft.VisualBasic.Strings.Format(PrecioDeVenta, "###,###,###,##0.00####")
                    End If
                End If


                ' The price box is shown with its text selected, so typing replaces the suggested
                ' price.
                Me.tbCaptura.Visible = True
                Me.tbCaptura.Enabled = True
                Me.cboPrecio.Visible = False
                Me.cboPrecio.Enabled = False
                oProcGenerales.SeleccionaElTexto(Me.tbCaptura)
                Me.tbCaptura.Select()
                Me.tbCaptura.Focus()

                Exit Sub
            End If

            ' Direct route: prices and totals go to the grid without any choice by the clerk.
            If Me.ModoDeOperacion = 0 Then
                ArrPrecios = ArmaEstructuraParaMostrarPrecioDeVenta(dsInformacion, pMonedaNacional, pMonedaVenta, pTipoCambio, cProducto, Me.cDescripcion, "LDP", cCantidad, 1, ListaDePrecios, PrecioElegido, PrecioDeVenta, PrecioDeVentaMN, MontoDeIVA, MontoDeVenta, PrecioSinCosto, PrecioSinCostoMN, MontoDeVentaMN, VentaNeta, VentaNetaMN, DescuentoCantidad, FacDeDescuentoCantidad, DescuentoAutomatico, FacDescuentoAutomatico, TasaDeDescuento, FacTasaDeDescuento, FacImpuesto, CantFacturada, DetImpuestosRetenidos, DetImpuestosTrasladados, FacSubProductoPedido)
                MuevePreciosYTotales(PrecioDeVenta, PrecioDeVentaMN, MontoDeIVA, MontoDeVenta, PrecioSinCosto, PrecioSinCostoMN, MontoDeVentaMN, VentaNeta, VentaNetaMN, DescuentoCantidad, FacDeDescuentoCantidad, DescuentoAutomatico, FacDescuentoAutomatico, TasaDeDescuento, FacTasaDeDescuento, FacImpuesto, CantFacturada, DetImpuestosRetenidos, DetImpuestosTrasladados, ArrSubPro, ListaDePrecios, PrecioElegido, FacSubProductoPedido)
                Exit Sub
            End If

            ' List route: the lookup is made with flag 0 to build the choices.
            ArrPrecios = ArmaEstructuraParaMostrarPrecioDeVenta(dsInformacion, pMonedaNacional, pMonedaVenta, pTipoCambio, cProducto, Me.cDescripcion, "LDP", cCantidad, 0, ListaDePrecios, PrecioElegido, PrecioDeVenta, PrecioDeVentaMN, MontoDeIVA, MontoDeVenta, PrecioSinCosto, PrecioSinCostoMN, MontoDeVentaMN, VentaNeta, VentaNetaMN, DescuentoCantidad, FacDeDescuentoCantidad, DescuentoAutomatico, FacDescuentoAutomatico, TasaDeDescuento, FacTasaDeDescuento, FacImpuesto, CantFacturada, DetImpuestosRetenidos, DetImpuestosTrasladados, FacSubProductoPedido)
            ' When no structure comes back, the box defaults to "1.00".
            If IsNothing(ArrPrecios) Then
                Me.tbCaptura.Text = "1.00"
                Exit Sub
            End If
            ' Clears the choices of the previous product.
            Me.cboPrecio.Items.Clear()
            ' Si se pone Precio
            If Not UBound(ArrPrecios, 2) >= ProSubproducto Then ProSubproducto = UBound(ArrPrecios, 2)
            For i As Integer = 0 To UBound(ArrPrecios, 2)
                ' A numeric ProSubproducto lists only that column; otherwise every column whose
                ' row-2 entry is not Nothing is listed.
                If IsNumeric(ProSubproducto) Then
                    If i = ProSubproducto Then
                        Me.cboPrecio.Items.Add(ArrPrecios(2, i))
                    End If
                Else
                    If Not IsNothing(ArrPrecios(2, i)) Then
                        Me.cboPrecio.Items.Add(ArrPrecios(2, i))
                    End If
                End If
            Next
            Try
                ' Default selection: an assigned product from "Asignados" wins, an empty
                ' "Asignados" gives 0, and with no such table the default list index is used.
                If IsNumeric(pListaDePrecios) Then
                    If Me.dsInformacion.Tables.Contains("Asignados") Then
                        If Me.dsInformacion.Tables("Asignados").Rows.Count > 0 Then
                            ' A negative result, meaning no assignment was found, falls back to the first entry.
                            Me.cboPrecio.SelectedIndex = Math.Max(BuscarElProductoAsignado(Me.dsInformacion, cProducto), 0)
                            Me.cboPrecio.Refresh()
                        Else
                            Me.cboPrecio.SelectedIndex = 0
                            Me.cboPrecio.Refresh()
                        End If
                    Else
                        Me.cboPrecio.SelectedIndex = pListaDePrecios
                        Me.cboPrecio.Refresh()
                    End If
                Else
                    If Me.dsInformacion.Tables.Contains("Asignados") Then
                        If Me.dsInformacion.Tables("Asignados").Rows.Count > 0 Then
                            Dim posAsignado As Integer = 0
                            posAsignado = BuscarElProductoAsignado(Me.dsInformacion, cProducto)
                            ' A negative result, meaning no assignment was found, falls back to
                            ' the first entry.
                            If posAsignado >= 0 Then
                                Me.cboPrecio.SelectedIndex = posAsignado
                                Me.cboPrecio.Refresh()
                            Else
                                Me.cboPrecio.SelectedIndex = 0
                                Me.cboPrecio.Refresh()
                            End If

                        Else
                            Me.cboPrecio.SelectedIndex = 0
                            Me.cboPrecio.Refresh()
                        End If
                    Else
                        ' Uses the index that the lookup chose.
                        Me.cboPrecio.SelectedIndex = PrecioElegido
                        Me.cboPrecio.Refresh()
                    End If
                End If

            Catch ex As Exception
                ' Any failure setting SelectedIndex, such as an index past the item count, falls
                ' back to the first entry.
                Me.cboPrecio.SelectedIndex = 0
                Me.cboPrecio.Refresh()

            End Try

            ' The quantity box is swapped for the price list so that the next keystrokes choose a
            ' price.
            Me.tbCaptura.Visible = False
            Me.tbCaptura.Enabled = False
            Me.cboPrecio.Visible = True
            Me.cboPrecio.Enabled = True
            Me.cboPrecio.Select()
            Me.cboPrecio.Focus()

        End If

    End Sub

#End Region
End Class

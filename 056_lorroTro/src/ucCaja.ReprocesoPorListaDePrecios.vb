Imports System.IO, System.Environment, System.IO.Directory
Imports System.Data.OleDb
Imports System.Drawing.Color
Imports System.Drawing.SystemColors
Imports MiveRa
Imports clsAVI7N
Imports clsProcGenerales

Partial Public Class ucCaja
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Re-prices the whole sale grid. When tbListaDePrecios holds a number, every row is saved into
    ''' ArrGridCaja and its cell 25 into ListaOriginal. The grid and totals are then cleared, and
    ''' each saved row is re-read, priced with that list, added back, summed into the totals and
    ''' registered again in the database. When the text is not numeric, the saved rows are replayed
    ''' with each row's own saved list, and then the saved data is dropped.
    ''' </summary>
    Private Sub btnReprocesarClick()
        Dim fXClie As Integer = 0 'Se iniciliza con cero para que tome el cliente del documento
        ' Stays 0 unless tbListaDePrecios parses as a number; in the numeric branch this one list
        ' is applied to every row.
        Dim fXLDP As Integer = 0
        ' Per-row list used only when restoring; it comes from ListaOriginal at the same index as
        ' the saved row.
        Dim fLDP As Integer
        ' True only until the first grid row is copied, so ArrGridCaja gets a fresh one-column
        ' shape before later rows widen it by one.
        Dim UnaSolaVez As Boolean
        Dim I As Integer
        Dim J As Integer

        Dim fIdDetalle As Object = Nothing
        Dim fProducto As String = Nothing
        Dim fClaveProdServ As String = Nothing
        Dim fDescripcion As String = Nothing
        ' Assigning Nothing to a Decimal gives 0.
        Dim fCantidad As Decimal = Nothing
        Dim fClaveUnidad As String = Nothing
        Dim fNumeroDeSerie As Object = Nothing
        Dim fPermitirFracciones As Integer
        Dim fIdCompraE As Object = Nothing
        Dim fIdCompraD As Object = Nothing

        Dim fCveLDP As Integer
        Dim fPrecioPorUnidad As Decimal
        Dim fPrecioPorUnidadMN As Decimal
        Dim fPorcentajeDescuento As Decimal
        Dim fDescuento As Decimal
        Dim fDescuentoMN As Decimal
        Dim fPrecioFinal As Decimal
        Dim fPrecioFinalMN As Decimal
        Dim fImpRet As Decimal
        Dim fImpRetMN As Decimal
        Dim fImpTra As Decimal
        Dim fImpTraMN As Decimal
        Dim fPrecioGlobal As Decimal
        Dim fPrecioGlobalMN As Decimal
        Dim fImpRetGlobal As Decimal
        Dim fImpRetGlobalMN As Decimal
        Dim fImpTraGlobal As Decimal
        Dim fImpTraGlobalMN As Decimal
        ' Two-dimensional tax breakdowns that the pricing call fills; they go on to the per-row
        ' detail arrays and to RegistrarProducto.
        Dim fDetImpTra(,) As Object
        Dim fDetImpRet(,) As Object
        Dim fValorEnPuntos As Decimal

        ' Hiding the grid while every row is cleared and re-added avoids repainting on each
        ' change; DoEvents lets the hide show before the long loop starts.
        dgvCaja.Visible = False
        Application.DoEvents()

        '**VOLAR MATRIZ PRECIOS
        ArrPrecios = Nothing
        ' The tax detail arrays are indexed by grid row, and the grid is rebuilt from row 0, so
        ' they are emptied, when a list rebuilds the grid, and refilled row by row below.
        If IsNumeric(tbListaDePrecios.Text) OrElse Me.ListaOriginal.Count > 0 Then
            cDetImpRet = Nothing
            cDetImpRetMN = Nothing
            cDetImpTra = Nothing
            cDetImpTraMN = Nothing
        End If

        ' Non-numeric or empty client text leaves fXClie at 0.
        If IsNumeric(tbCliente.Text) Then
            fXClie = CInt(tbCliente.Text)
        End If

        ' A numeric list chooses the re-price branch; anything else, including empty text, falls
        ' to the restore branch.
        If IsNumeric(tbListaDePrecios.Text) Then
            fXLDP = CInt(tbListaDePrecios.Text)
            ' The list is checked only when an LDPB table exists with rows; if it is missing or
            ' empty, any number is accepted.
            If pDGyCP.Tables.Contains("LDPB") AndAlso pDGyCP.Tables("LDPB").Rows.Count > 0 Then
                ' The filter is built by concatenation, e.g. list 3 gives "Lista=3"; no matching
                ' row means the list is rejected.
                If pDGyCP.Tables("LDPB").Select("Lista=" & fXLDP).Length = 0 Then
                    ' The grid is shown again here because Exit Sub skips the re-show at the end
                    ' of the method.
                    dgvCaja.Visible = True
                    Application.DoEvents()
                    MsgBox("La lista especificada no existe en las listas autorizadas para el almacen. Verifique.", MsgBoxStyle.Critical, "LISTA INEXISTENTE")
                    tbListaDePrecios.Select()
                    tbListaDePrecios.Focus()
                    Exit Sub
                End If
            End If
            Me.ListaOriginal.Clear()
            UnaSolaVez = True
            'PRIMERO COPIAR TODO EL GRID AL ARRAY ARRGRIDCAJA PARA LIMPIAR Y PODER PROCESARLO
            For Each oRow As DataGridViewRow In Me.dgvCaja.Rows
                Me.ListaOriginal.Add(oRow.Cells(25).Value)
                If UnaSolaVez Then
                    ' ReDim Preserve can only resize the last dimension, so each grid row becomes
                    ' a column of ArrGridCaja; three grid rows end as ArrGridCaja(37, 2).
                    ReDim Preserve Me.ArrGridCaja(37, 0)
                    UnaSolaVez = False
                Else
                    ReDim Preserve Me.ArrGridCaja(37, UBound(Me.ArrGridCaja, 2) + 1)
                End If
                ' Cells 0 to 36 are copied into the newest column; slot 37 is left empty.
                For I = 0 To 36
                    Me.ArrGridCaja(I, UBound(Me.ArrGridCaja, 2)) = dgvCaja.Item(I, oRow.Index).Value
                Next
            Next

            dgvCaja.Rows.Clear()
            ' Totals are zeroed because AcumulaImportesEnTotales adds each rebuilt row onto these
            ' boxes.
            tbDescuento.Text = "0.00"
            tbSubTotal.Text = "0.00"
            tbImpuestos.Text = "0.00"
            tbTotal.Text = "0.00"
            tbDescuentoMN.Text = "0.00"
            tbSubTotalMN.Text = "0.00"
            tbImpuestosMN.Text = "0.00"
            tbTotalMN.Text = "0.00"
            tbArticulos.Text = "0.000"
            Application.DoEvents()

            fIdDetalle = Nothing
            fProducto = Nothing
            fClaveProdServ = Nothing
            fDescripcion = Nothing
            fCantidad = 0
            fClaveUnidad = Nothing
            fNumeroDeSerie = Nothing
            ' Each J is one former grid row, visited in its original order, so rebuilt rows keep
            ' their positions.
            For J = 0 To If(Me.ArrGridCaja Is Nothing, -1, UBound(Me.ArrGridCaja, 2))
                ' Every pricing output is reset per row so nothing from the previous product
                ' carries into a row whose pricing leaves a value unset.
                fCveLDP = 0
                fPrecioPorUnidad = 0
                fPrecioPorUnidadMN = 0
                fPorcentajeDescuento = 0
                fDescuento = 0
                fDescuentoMN = 0
                fPrecioFinal = 0
                fPrecioFinalMN = 0
                fImpRet = 0
                fImpRetMN = 0
                fImpTra = 0
                fImpTraMN = 0
                fPrecioGlobal = 0
                fPrecioGlobalMN = 0
                fImpRetGlobal = 0
                fImpRetGlobalMN = 0
                fImpTraGlobal = 0
                fImpTraGlobalMN = 0
                fDetImpRet = Nothing
                fDetImpTra = Nothing
                fValorEnPuntos = 0
                fIdCompraE = Nothing
                fIdCompraD = Nothing

                ' Only fixed slots are read back: 0 to 5 for the line's identity and quantity, 23
                ' serial number, 27 and 28 purchase ids, 29 the fractions flag.
                fIdDetalle = ArrGridCaja(0, J)
                fProducto = ArrGridCaja(1, J)
                fClaveProdServ = ArrGridCaja(2, J)
                fDescripcion = ArrGridCaja(3, J)
                fCantidad = ArrGridCaja(4, J)
                fClaveUnidad = ArrGridCaja(5, J)
                fNumeroDeSerie = ArrGridCaja(23, J)
                fPermitirFracciones = ArrGridCaja(29, J)
                fIdCompraE = ArrGridCaja(27, J)
                fIdCompraD = ArrGridCaja(28, J)
                'OBTENER EL RESTO DE LOS VALORES DEL PRODUCTO DE DEFAULT
                Dim ds As New DataSet
                ' Product data is re-read for this line's purchase ids under the current sale
                ' currency, warehouse, client and operation date.
                ds = oMantProductos.DSDatosProductoVenta(pBaseDeDatos, pServidor, fIdCompraE, fIdCompraD, pMonedaVenta, pTdCSel, pAlmacen, fXClie, pFechaDeOperacion)
                'Para seleccionar el array correcto hay que pasar la lista que corresponda al cliente
                ArrPrecios = ArmaEstructuraParaMostrarPrecioDeVenta(ds, pMonedaNacional, pMonedaVenta, pTdCSel, fProducto, fDescripcion, "LDP", fCantidad, 2,
                                                                    fCveLDP, fXLDP,
                                                                    fPrecioPorUnidad,
                                                                    fPrecioPorUnidadMN,
                                                                    fPorcentajeDescuento, fDescuento, fDescuentoMN, fPrecioFinal, fPrecioFinalMN,
                                                                    fImpRet, fImpRetMN, fImpTra, fImpTraMN, fPrecioGlobal, fPrecioGlobalMN,
                                                                    fImpRetGlobal, fImpRetGlobalMN, fImpTraGlobal, fImpTraGlobalMN,
                                                                    fDetImpRet, fDetImpTra, fValorEnPuntos)
                ' The new row is always the last one, so every move below targets Rows.Count - 1.
                dgvCaja.Rows.Add()
                'Se sustituyó el grid activo por el que se está recorriendo
                MueveIdDetalleAlGrid(fIdDetalle, dgvCaja.Rows.Count - 1, dgvCaja, cIdDetalle)
                MueveElCampoProductoAlGrid(fProducto, dgvCaja.Rows.Count - 1, dgvCaja, cProducto)
                MueveClaveProdServAlGrid(fClaveProdServ, dgvCaja.Rows.Count - 1, dgvCaja, cClaveProdServ)
                MueveLaDescripcionAlGrid(fDescripcion, dgvCaja.Rows.Count - 1, dgvCaja, cDescripcion)
                MueveCantidadAlGrid(fCantidad, dgvCaja.Rows.Count - 1, dgvCaja, cCantidad)
                MueveClaveUnidadAlGrid(fClaveUnidad, dgvCaja.Rows.Count - 1, dgvCaja, cClaveUnidad)
                MuevePrecioPorUnidadAlGrid(fPrecioPorUnidad, dgvCaja.Rows.Count - 1, dgvCaja, cPrecioPorUnidad)
                MuevePrecioPorUnidadMNAlGrid(fPrecioPorUnidadMN, dgvCaja.Rows.Count - 1, dgvCaja, cPrecioPorUnidadMN)
                MueveDescuentoAlGrid(fPorcentajeDescuento, dgvCaja.Rows.Count - 1, dgvCaja, cPorcentajeDescuento)
                MueveImporteDescontadoAlGrid(fDescuento, dgvCaja.Rows.Count - 1, dgvCaja, cDescuento)
                MueveImporteDescontadoMNAlGrid(fDescuentoMN, dgvCaja.Rows.Count - 1, dgvCaja, cDescuentoMN)
                MuevePrecioFinalAlGrid(fPrecioFinal, dgvCaja.Rows.Count - 1, dgvCaja, cPrecioFinal)
                MuevePrecioFinalMNAlGrid(fPrecioFinalMN, dgvCaja.Rows.Count - 1, dgvCaja, cPrecioFinalMN)
                MueveImpRetAlGrid(fImpRet, dgvCaja.Rows.Count - 1, dgvCaja, cImpRetenidos)
                MueveImpRetMNAlGrid(fImpRetMN, dgvCaja.Rows.Count - 1, dgvCaja, cImpRetenidosMN)
                MueveImpTraAlGrid(fImpTra, dgvCaja.Rows.Count - 1, dgvCaja, cImpTrasladados)
                MueveImpTraMNAlGrid(fImpTraMN, dgvCaja.Rows.Count - 1, dgvCaja, cImpTrasladadosMN)
                MuevePrecioGlobalAlGrid(fPrecioGlobal, dgvCaja.Rows.Count - 1, dgvCaja, cPrecioGlobal)
                MuevePrecioGlobalMNAlGrid(fPrecioGlobalMN, dgvCaja.Rows.Count - 1, dgvCaja, cPrecioGlobalMN)
                MueveImpRetGlobalAlGrid(fImpRetGlobal, dgvCaja.Rows.Count - 1, dgvCaja, cImpRetGlobal)
                MueveImpRetGlobalMNAlGrid(fImpRetGlobalMN, dgvCaja.Rows.Count - 1, dgvCaja, cImpRetGlobalMN)
                MueveImpTraGlobalAlGrid(fImpTraGlobal, dgvCaja.Rows.Count - 1, dgvCaja, cImpTraGlobal)
                MueveImpTraGlobalMNAlGrid(fImpTraGlobalMN, dgvCaja.Rows.Count - 1, dgvCaja, cImpTraGlobalMN)
                'FIN DE AGREGADO
                MueveNumeroDeSerieAlGrid(fNumeroDeSerie, dgvCaja.Rows.Count - 1, dgvCaja, cNumeroDeSerie)
                ' The significant-value column is always set to 1 for rebuilt rows.
                MueveValorSiginificativoAlGrid(1, dgvCaja.Rows.Count - 1, dgvCaja, cValorSignificativo)
                ' The row records fXLDP, the list just applied, not the list it had before.
                MueveListaSeleccionadaAlGrid(fXLDP, dgvCaja.Rows.Count - 1, dgvCaja, cListaDePrecios)
                MueveValorEnPuntosSeleccionadoAlGrid(fValorEnPuntos, dgvCaja.Rows.Count - 1, dgvCaja, cValorEnPuntos)
                MuevePermitirFraccionesAlGrid(fPermitirFracciones, dgvCaja.Rows.Count - 1, dgvCaja, cPermitirFracciones)
                MueveIdCompraESeleccionadoAlGrid(fIdCompraE, dgvCaja.Rows.Count - 1, dgvCaja, cIdCompraE)
                MueveIdCompraDSeleccionadoAlGrid(fIdCompraD, dgvCaja.Rows.Count - 1, dgvCaja, cIdCompraD)
                ' The tax breakdowns are stored under the new row's index, matching the arrays
                ' emptied at the start.
                MueveDetalleImpuestosRetenidosAlArray(fDetImpRet, dgvCaja.Rows.Count - 1, cDetImpRet)
                MueveDetalleImpuestosTrasladadosAlArray(fDetImpTra, dgvCaja.Rows.Count - 1, cDetImpTra)
                ' Adds the new row's amounts onto the total boxes, so the totals match the grid
                ' once the last row is added.
                AcumulaImportesEnTotales(pMonedaVenta, pTdCSel, cPrecioPorUnidad, cPrecioPorUnidadMN,
                                         cPorcentajeDescuento, cDescuento, cDescuentoMN, cPrecioFinal, cPrecioFinalMN,
                                         cPrecioGlobal, cPrecioGlobalMN, cImpRetGlobal, cImpRetGlobalMN, cImpTraGlobal,
                                         cImpTraGlobalMN, 0, tbSubTotal, tbDescuento, tbImpuestos, tbTotal, tbPuntosPorVenta,
                                         tbSubTotalMN, tbDescuentoMN, tbImpuestosMN, tbTotalMN, tbPuntosPorVentaMN)
                ' Keeps the screen responsive between rows, since each row also makes database
                ' calls.
                Application.DoEvents()
                ' t1 is empty and t2 holds the sale id; both are throwaway boxes handed to
                ' RegistrarProducto and disposed at the end of the row.
                Dim t1 = New TextBox
                t1.Text = ""
                Dim t2 = New TextBox
                t2.Text = CStr(pIdVentaE)
                Dim oResp1 As OleDbDataReader = Nothing
                ' The line's stored taxes are deleted first. It is registered again only when the
                ' reader's first row reports "OK"; otherwise the row stays in the grid and totals
                ' but is not re-registered.
                oResp1 = oMantOpCaja.BorrarImpuestosVentaPorProducto(pBaseDeDatos, pServidor, pIdVentaE, CInt(fIdDetalle))
                If oResp1.HasRows Then
                    oResp1.Read()
                    If oResp1.Item("Resultado") = "OK" Then
                        ' Keeps the day of the operation date but takes the current clock time,
                        ' giving "yyyy-MM-dd HH:mm:ss".
                        pFechaDeOperacion = Format(pFechaDeOperacion, "yyyy-MM-dd") & " " & Format(Now, "HH:mm:ss")
                        ' Mode "O" registers the grid row just built, reading it through the
                        ' column indexes and taking the fresh tax breakdowns of this row.
                        RegistrarProducto("O", pBaseDeDatos, pServidor,
                                          pMonedaVenta, pTdCSel, pFechaDeOperacion, pAlmacen, 0, pCaja, pNombreDeUsuario, dgvCaja.Rows.Count - 1, t1, t2, pIdVentaE, tbCliente, tbVendedor, tbPorcentajeComision,
                                          cProducto, cClaveProdServ, cDescripcion, cCantidad, cClaveUnidad, cPrecioPorUnidad, cPrecioPorUnidadMN, cPorcentajeDescuento, cDescuento, cDescuentoMN, cPrecioFinal, cPrecioFinalMN,
                                          pMonedaVenta, pTdCSel, cImpRetenidos, cImpRetenidosMN, cImpTrasladados, cImpTrasladadosMN, cListaDePrecios, cValorSignificativo, cNumeroDeSerie, cValorEnPuntos,
                                          cIdCompraE, cIdCompraD, cIdDetalle, cKitArmado, cRequiereSP, cCantidadSP, cProductoSobrePedido, ArrSubPro, fDetImpRet, fDetImpTra)
                        ' Shows the sale id after each successful registration.
                        tbIdVentaE.Text = CStr(pIdVentaE)
                        'Se sustituyó el grid activo por el que se está recorriendo
                        MueveIdDetalleAlGrid(cIdDetalle, dgvCaja.Rows.Count - 1, dgvCaja, cIdDetalle)
                    End If
                End If
                oResp1.Close()
                ' The helper boxes are disposed each iteration whether or not registration ran.
                t1.Dispose()
                t2.Dispose()
            Next

        Else
            ' Restoring needs saved data from an earlier numeric run; with an empty ListaOriginal
            ' only the grid is shown again.
            If Me.ListaOriginal.Count > 0 Then
                dgvCaja.Rows.Clear()
                tbDescuento.Text = "0.00"
                tbSubTotal.Text = "0.00"
                tbImpuestos.Text = "0.00"
                tbTotal.Text = "0.00"
                tbDescuentoMN.Text = "0.00"
                tbSubTotalMN.Text = "0.00"
                tbImpuestosMN.Text = "0.00"
                tbTotalMN.Text = "0.00"
                tbArticulos.Text = "0.000"
                Application.DoEvents()

                fIdDetalle = Nothing
                fProducto = Nothing
                fClaveProdServ = Nothing
                fDescripcion = Nothing
                fCantidad = 0
                fClaveUnidad = Nothing
                fNumeroDeSerie = Nothing
                ' ArrGridCaja still holds the rows saved by the numeric branch, and J indexes both
                ' it and ListaOriginal.
                For J = 0 To UBound(Me.ArrGridCaja, 2)
                    ' fLDP is reset per row like the other pricing values.
                    fLDP = 0
                    fCveLDP = 0
                    fPrecioPorUnidad = 0
                    fPrecioPorUnidadMN = 0
                    fPorcentajeDescuento = 0
                    fDescuento = 0
                    fDescuentoMN = 0
                    fPrecioFinal = 0
                    fPrecioFinalMN = 0
                    fImpRet = 0
                    fImpRetMN = 0
                    fImpTra = 0
                    fImpTraMN = 0
                    fPrecioGlobal = 0
                    fPrecioGlobalMN = 0
                    fImpRetGlobal = 0
                    fImpRetGlobalMN = 0
                    fImpTraGlobal = 0
                    fImpTraGlobalMN = 0
                    fDetImpRet = Nothing
                    fDetImpTra = Nothing
                    fValorEnPuntos = 0
                    fIdCompraE = Nothing
                    fIdCompraD = Nothing
                    ' Each row gets back the list it had when it was saved.
                    fLDP = Me.ListaOriginal.Item(J)

                    fIdDetalle = ArrGridCaja(0, J)
                    fProducto = ArrGridCaja(1, J)
                    fClaveProdServ = ArrGridCaja(2, J)
                    fDescripcion = ArrGridCaja(3, J)
                    fCantidad = ArrGridCaja(4, J)
                    fClaveUnidad = ArrGridCaja(5, J)
                    fNumeroDeSerie = ArrGridCaja(23, J)
                    fPermitirFracciones = ArrGridCaja(29, J)
                    fIdCompraE = ArrGridCaja(27, J)
                    fIdCompraD = ArrGridCaja(28, J)
                    'OBTENER EL RESTO DE LOS VALORES DEL PRODUCTO DE DEFAULT
                    Dim ds As New DataSet
                    ds = oMantProductos.DSDatosProductoVenta(pBaseDeDatos, pServidor, fIdCompraE, fIdCompraD, pMonedaVenta, pTdCSel, pAlmacen, fXClie, pFechaDeOperacion)

                    'Para seleccionar el array correcto hay que pasar la lista que corresponda al cliente
                    If IsNumeric(tbListaDePrecios.Text) Then
                        fLDP = CInt(tbListaDePrecios.Text)
                    End If
                    ' Same pricing as the re-price branch, but using this row's own list fLDP.
                    ArrPrecios = ArmaEstructuraParaMostrarPrecioDeVenta(ds, pMonedaNacional, pMonedaVenta, pTdCSel, fProducto, fDescripcion, "LDP", fCantidad, 2,
                                                                        fCveLDP, fLDP,
                                                                        fPrecioPorUnidad,
                                                                        fPrecioPorUnidadMN,
                                                                        fPorcentajeDescuento, fDescuento, fDescuentoMN, fPrecioFinal, fPrecioFinalMN,
                                                                        fImpRet, fImpRetMN, fImpTra, fImpTraMN, fPrecioGlobal, fPrecioGlobalMN,
                                                                        fImpRetGlobal, fImpRetGlobalMN, fImpTraGlobal, fImpTraGlobalMN,
                                                                        fDetImpRet, fDetImpTra, fValorEnPuntos)


                    ' As before, the new row is the last row and every move targets Rows.Count -
                    ' 1.
                    dgvCaja.Rows.Add()
                    'Se sustituyó el grid activo por el que se está recorriendo
                    MueveIdDetalleAlGrid(fIdDetalle, dgvCaja.Rows.Count - 1, dgvCaja, cIdDetalle)
                    MueveElCampoProductoAlGrid(fProducto, dgvCaja.Rows.Count - 1, dgvCaja, cProducto)
                    MueveClaveProdServAlGrid(fClaveProdServ, dgvCaja.Rows.Count - 1, dgvCaja, cClaveProdServ)
                    MueveLaDescripcionAlGrid(fDescripcion, dgvCaja.Rows.Count - 1, dgvCaja, cDescripcion)
                    MueveCantidadAlGrid(fCantidad, dgvCaja.Rows.Count - 1, dgvCaja, cCantidad)
                    MueveClaveUnidadAlGrid(fClaveUnidad, dgvCaja.Rows.Count - 1, dgvCaja, cClaveUnidad)
                    MuevePrecioPorUnidadAlGrid(fPrecioPorUnidad, dgvCaja.Rows.Count - 1, dgvCaja, cPrecioPorUnidad)
                    MuevePrecioPorUnidadMNAlGrid(fPrecioPorUnidadMN, dgvCaja.Rows.Count - 1, dgvCaja, cPrecioPorUnidadMN)
                    MueveDescuentoAlGrid(fPorcentajeDescuento, dgvCaja.Rows.Count - 1, dgvCaja, cPorcentajeDescuento)
                    MueveImporteDescontadoAlGrid(fDescuento, dgvCaja.Rows.Count - 1, dgvCaja, cDescuento)
                    MueveImporteDescontadoMNAlGrid(fDescuentoMN, dgvCaja.Rows.Count - 1, dgvCaja, cDescuentoMN)
                    MuevePrecioFinalAlGrid(fPrecioFinal, dgvCaja.Rows.Count - 1, dgvCaja, cPrecioFinal)
                    MuevePrecioFinalMNAlGrid(fPrecioFinalMN, dgvCaja.Rows.Count - 1, dgvCaja, cPrecioFinalMN)
                    MueveImpRetAlGrid(fImpRet, dgvCaja.Rows.Count - 1, dgvCaja, cImpRetenidos)
                    MueveImpRetMNAlGrid(fImpRetMN, dgvCaja.Rows.Count - 1, dgvCaja, cImpRetenidosMN)
                    MueveImpTraAlGrid(fImpTra, dgvCaja.Rows.Count - 1, dgvCaja, cImpTrasladados)
                    MueveImpTraMNAlGrid(fImpTraMN, dgvCaja.Rows.Count - 1, dgvCaja, cImpTrasladadosMN)
                    MuevePrecioGlobalAlGrid(fPrecioGlobal, dgvCaja.Rows.Count - 1, dgvCaja, cPrecioGlobal)
                    MuevePrecioGlobalMNAlGrid(fPrecioGlobalMN, dgvCaja.Rows.Count - 1, dgvCaja, cPrecioGlobalMN)
                    MueveImpRetGlobalAlGrid(fImpRetGlobal, dgvCaja.Rows.Count - 1, dgvCaja, cImpRetGlobal)
                    MueveImpRetGlobalMNAlGrid(fImpRetGlobalMN, dgvCaja.Rows.Count - 1, dgvCaja, cImpRetGlobalMN)
                    MueveImpTraGlobalAlGrid(fImpTraGlobal, dgvCaja.Rows.Count - 1, dgvCaja, cImpTraGlobal)
                    MueveImpTraGlobalMNAlGrid(fImpTraGlobalMN, dgvCaja.Rows.Count - 1, dgvCaja, cImpTraGlobalMN)
                    'FIN DE AGREGADO
                    MueveNumeroDeSerieAlGrid(fNumeroDeSerie, dgvCaja.Rows.Count - 1, dgvCaja, cNumeroDeSerie)
                    MueveValorSiginificativoAlGrid(1, dgvCaja.Rows.Count - 1, dgvCaja, cValorSignificativo)
                    ' The list column receives fLDP, returning the row to its saved list.
                    MueveListaSeleccionadaAlGrid(fLDP, dgvCaja.Rows.Count - 1, dgvCaja, cListaDePrecios)
                    MueveValorEnPuntosSeleccionadoAlGrid(fValorEnPuntos, dgvCaja.Rows.Count - 1, dgvCaja, cValorEnPuntos)
                    MuevePermitirFraccionesAlGrid(fPermitirFracciones, dgvCaja.Rows.Count - 1, dgvCaja, cPermitirFracciones)
                    MueveIdCompraESeleccionadoAlGrid(fIdCompraE, dgvCaja.Rows.Count - 1, dgvCaja, cIdCompraE)
                    MueveIdCompraDSeleccionadoAlGrid(fIdCompraD, dgvCaja.Rows.Count - 1, dgvCaja, cIdCompraD)
                    ' Tax breakdowns are stored by the new row index, as in the re-price branch.
                    MueveDetalleImpuestosRetenidosAlArray(fDetImpRet, dgvCaja.Rows.Count - 1, cDetImpRet)
                    MueveDetalleImpuestosTrasladadosAlArray(fDetImpTra, dgvCaja.Rows.Count - 1, cDetImpTra)

                    ' Totals are rebuilt one row at a time from the zeroed boxes.
                    AcumulaImportesEnTotales(pMonedaVenta, pTdCSel, cPrecioPorUnidad, cPrecioPorUnidadMN,
                                             cPorcentajeDescuento, cDescuento, cDescuentoMN, cPrecioFinal, cPrecioFinalMN,
                                             cPrecioGlobal, cPrecioGlobalMN, cImpRetGlobal, cImpRetGlobalMN, cImpTraGlobal,
                                             cImpTraGlobalMN, 0, tbSubTotal, tbDescuento, tbImpuestos, tbTotal, tbPuntosPorVenta,
                                             tbSubTotalMN, tbDescuentoMN, tbImpuestosMN, tbTotalMN, tbPuntosPorVentaMN)
                    Application.DoEvents()

                    Dim t1 = New TextBox
                    t1.Text = ""
                    Dim t2 = New TextBox
                    t2.Text = CStr(pIdVentaE)
                    Dim oResp1 As OleDbDataReader = Nothing
                    ' As in the re-price branch, stored taxes are deleted first and the line is
                    ' registered again only on an "OK" result.
                    oResp1 = oMantOpCaja.BorrarImpuestosVentaPorProducto(pBaseDeDatos, pServidor, pIdVentaE, CInt(fIdDetalle))
                    If oResp1.HasRows Then
                        oResp1.Read()
                        If oResp1.Item("Resultado") = "OK" Then
                            ' Keeps the stored day and takes the current time.
                            pFechaDeOperacion = Format(pFechaDeOperacion, "yyyy-MM-dd") & " " & Format(Now, "HH:mm:ss")
                            RegistrarProducto("O", pBaseDeDatos, pServidor,
                                             pMonedaVenta, pTdCSel, pFechaDeOperacion, pAlmacen, 0, pCaja, pNombreDeUsuario, dgvCaja.Rows.Count - 1, t1, t2, pIdVentaE, tbCliente, tbVendedor, tbPorcentajeComision,
                                             cProducto, cClaveProdServ, cDescripcion, cCantidad, cClaveUnidad, cPrecioPorUnidad, cPrecioPorUnidadMN, cPorcentajeDescuento, cDescuento, cDescuentoMN, cPrecioFinal, cPrecioFinalMN,
                                             pMonedaVenta, pTdCSel,
                                             cImpRetenidos, cImpRetenidosMN, cImpTrasladados, cImpTrasladadosMN, cListaDePrecios, cValorSignificativo, cNumeroDeSerie, cValorEnPuntos,
                                             cIdCompraE, cIdCompraD, cIdDetalle, cKitArmado, cRequiereSP, cCantidadSP, cProductoSobrePedido, ArrSubPro, fDetImpRet, fDetImpTra)
                            tbIdVentaE.Text = CStr(pIdVentaE)
                        End If
                    End If
                    oResp1.Close()
                    ' The helper boxes are disposed every iteration.
                    t1.Dispose()
                    t2.Dispose()
                Next

                ' Clearing ListaOriginal together with ArrGridCaja means the Count check above
                ' stops a later restore from looping over a Nothing array.
                Me.ListaOriginal.Clear()
                Me.ListaUtilizada.Clear()
                Me.ArrGridCaja = Nothing
            End If

        End If

        ' Reached by both branches, and also when there is no saved data, so the grid is never
        ' left hidden on a normal exit.
        dgvCaja.Visible = True
        Application.DoEvents()

    End Sub

End Class

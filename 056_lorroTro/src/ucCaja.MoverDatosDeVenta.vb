Option Explicit On
Imports System.Data.OleDb
Partial Public Class ucCaja
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Nothing means there are no related UUIDs. UUIDRelacionados walks the second dimension, so
    ''' entry x pairs (0, x) with (1, x), and x itself is sent as the position of that relation.
    ''' </summary>
    Private UUIDsRelacionados As Object(,)         ' UUIDs a relacionar. Objeto bidimensional --> (0, x): IdSolicitudE
    '                                                                  --> (1, x): UUID a referenciar
    ''' <summary>
    ''' Read by ClicEnBtnF1, which only shows a warning while this is still Nothing.
    ''' </summary>
    Private UltimoProducto As Object                ' Guarda el ultimo producto procesado en CAJA (debido a tecla F1)

    ' Mueve los datos de la Venta y de sus detalles al dgvCaja. Se utiliza durante el proceso de RECUPERACION DESDE COTIZACION y durant: FacturarAutomaticamente
    Private Sub MoverDatosVentaDetalleAlFormulario(DS As DataSet, FC As Date)
        ' Running sum of the quantities of all detail rows, shown in tbArticulos once the loop
        ' ends.
        Dim Articulos As Decimal = 0
        Dim rwVentaE As DataRow = Nothing

        ' Only the first VentaE row is read, so the DataSet must contain at least one header row
        ' or this line throws.
        rwVentaE = DS.Tables("VentaE").Rows(0)
        tbCotizacionFecha.Text = FC
        tbCliente.Text = rwVentaE("Cliente").ToString.Trim
        tbClienteNombre.Text = rwVentaE("ClienteNombre").ToString.Trim
        tbVendedor.Text = rwVentaE("Vendedor").ToString.Trim
        tbVendedorNombre.Text = rwVentaE("VendedorNombre").ToString.Trim
        ' Assigned without ToString, so the column value is converted implicitly to text and a
        ' DBNull here would throw.
        tbPorcentajeComision.Text = rwVentaE("Porcentaje de comision")

        ' Mueve los datos de la Venta al DataGridView
        For Each rwVentaD As DataRow In DS.Tables("VentaD").Rows
            ' Rows.Add appends an empty row, and Count - 1 is taken as its index. Every cell below
            ' is then written to that row by column position, so the column order of dgvCaja must
            ' match these indexes.
            dgvCaja.Rows.Add()
            cNumeroDeRenglon = dgvCaja.Rows.Count - 1
            dgvCaja.Item(0, cNumeroDeRenglon).Value = rwVentaD("IdVentaD")                                                ' Identificador de la tabla VentaD
            dgvCaja.Item(1, cNumeroDeRenglon).Value = rwVentaD("Producto").ToString.Trim                                  ' Numero del Producto
            dgvCaja.Item(2, cNumeroDeRenglon).Value = rwVentaD("ClaveProdServ").ToString.Trim                                ' Clave del Producto o Servicio
            dgvCaja.Item(3, cNumeroDeRenglon).Value = rwVentaD("Descripcion").ToString.Trim                                ' Descripcion del producto
            ' Quantities always show three decimals, for example 1234.5 becomes "1,234.500" when
            ' the culture groups thousands with a comma.
            dgvCaja.Item(4, cNumeroDeRenglon).Value = Format(rwVentaD("Cantidad"), "###,###,###,##0.000")                 ' Cantidad vendida
            dgvCaja.Item(5, cNumeroDeRenglon).Value = rwVentaD("ClaveUnidad").ToString.Trim                                ' Clave de Unidad
            ' Money values keep at least two and at most six decimals, for example 12.5 becomes
            ' "12.50" and 3.14159265 becomes "3.141593".
            dgvCaja.Item(6, cNumeroDeRenglon).Value = Format(rwVentaD("PrecioUnitario"), "###,###,###,##0.00####")        ' Precio unitario
            dgvCaja.Item(7, cNumeroDeRenglon).Value = Format(rwVentaD("PrecioUnitarioMN"), "###,###,###,##0.00####")  ' Precio unitario
            dgvCaja.Item(8, cNumeroDeRenglon).Value = Format(rwVentaD("PorcentajeDescuento"), "###,###,###,##0.00####")    ' Porcentaje de descuento sobre el precio unitario
            dgvCaja.Item(9, cNumeroDeRenglon).Value = Format(rwVentaD("ImporteDescuento"), "###,###,###,##0.00####") ' Importe del descuento
            dgvCaja.Item(10, cNumeroDeRenglon).Value = Format(rwVentaD("ImporteDescuentoMN"), "###,###,###,##0.00####")    ' Importe del descuento en MN
            dgvCaja.Item(11, cNumeroDeRenglon).Value = Format(rwVentaD("PrecioFinal"), "###,###,###,##0.00####")           ' Precio unitario despues de descuento
            dgvCaja.Item(12, cNumeroDeRenglon).Value = Format(rwVentaD("PrecioFinalMN"), "###,###,###,##0.00####")           ' Precio unitario despues de descuento EN MN
            dgvCaja.Item(13, cNumeroDeRenglon).Value = Format(rwVentaD("ImpuestosRetenidos"), "###,###,###,##0.00####")   ' Importe de impuestos retenidos
            dgvCaja.Item(14, cNumeroDeRenglon).Value = Format(rwVentaD("ImpuestosRetenidosMN"), "###,###,###,##0.00####")   ' Importe de impuestos retenidos
            dgvCaja.Item(15, cNumeroDeRenglon).Value = Format(rwVentaD("ImpuestosTrasladados"), "###,###,###,##0.00####")   ' Importe de impuestos trasladados
            dgvCaja.Item(16, cNumeroDeRenglon).Value = Format(rwVentaD("ImpuestosTrasladadosMN"), "###,###,###,##0.00####") ' Importe de impuestos trasladados
            dgvCaja.Item(17, cNumeroDeRenglon).Value = Format(rwVentaD("ImporteVenta"), "###,###,###,##0.00####")           ' Importe total del renglon
            dgvCaja.Item(18, cNumeroDeRenglon).Value = Format(rwVentaD("ImporteVentaMN"), "###,###,###,##0.00####")           ' Importe total del renglon
            dgvCaja.Item(19, cNumeroDeRenglon).Value = Format(rwVentaD("TotalImpuestosRetenidos"), "###,###,###,##0.00####")
            dgvCaja.Item(20, cNumeroDeRenglon).Value = Format(rwVentaD("TotalImpuestosRetenidosMN"), "###,###,###,##0.00####")
            dgvCaja.Item(21, cNumeroDeRenglon).Value = Format(rwVentaD("TotalImpuestosTrasladados"), "###,###,###,##0.00####")
            dgvCaja.Item(22, cNumeroDeRenglon).Value = Format(rwVentaD("TotalImpuestosTrasladadosMN"), "###,###,###,##0.00####")
            dgvCaja.Item(23, cNumeroDeRenglon).Value = rwVentaD("Numero de serie").ToString.Trim()                        ' Numero de Serie
            dgvCaja.Item(24, cNumeroDeRenglon).Value = rwVentaD("Valor significativo")                                    ' Valor significativo
            dgvCaja.Item(25, cNumeroDeRenglon).Value = rwVentaD("Lista de precios")                                     ' Lista de precios
            ' Columns 26, 29, 34 and 35 are not read from the quotation; they always start at 0 or
            ' the empty string for a recovered line.
            dgvCaja.Item(26, cNumeroDeRenglon).Value = 0                                                                        ' Minimo
            dgvCaja.Item(27, cNumeroDeRenglon).Value = rwVentaD("IdCompraE")                                           ' Identificador de la tabla CompraE
            dgvCaja.Item(28, cNumeroDeRenglon).Value = rwVentaD("IdCompraD")                                           ' Identificador de la tabla CompraD
            dgvCaja.Item(29, cNumeroDeRenglon).Value = 0                                                         ' Inicialmente no hace impuestos
            dgvCaja.Item(34, cNumeroDeRenglon).Value = ""
            dgvCaja.Item(35, cNumeroDeRenglon).Value = ""

            ' The quantity is added late-bound from the DataRow, for example 2 and 1.5 give 3.5.
            ' The same row's amounts are then added onto the total boxes in both currencies, and
            ' nothing here clears those boxes first, so they accumulate onto whatever they already
            ' hold.
            Articulos = Articulos + rwVentaD("Cantidad")

            ' Acumula totales.
            AcumulaImportesEnTotales(
                pMonedaVenta, pTdCSel,                                                      ' Moneda de la captura y el tipo de cambio
                rwVentaD("PrecioUnitario"), rwVentaD("PrecioUnitarioMN"),
                    rwVentaD("PorcentajeDescuento"),
                    rwVentaD("ImporteDescuento"), rwVentaD("ImporteDescuentoMN"),
                    rwVentaD("PrecioFinal"), rwVentaD("PrecioFinalMN"),                                        ' Precios, Importes de Descuento y Precios Netos del renglon
                    rwVentaD("ImporteVenta"), rwVentaD("ImporteVentaMN"),                                          ' Importes del renglon
                    rwVentaD("TotalImpuestosRetenidos"), rwVentaD("TotalImpuestosRetenidosMN"),
                    rwVentaD("TotalImpuestosTrasladados"), rwVentaD("TotalImpuestosTrasladadosMN"),            ' Total de Impuestos
                0,                                                                     ' Puntos por producto
                tbSubTotal, tbDescuento, tbImpuestos, tbTotal,
                tbPuntosPorVenta,                                                         ' Totales a acumular, moneda origen
                tbSubTotalMN, tbDescuentoMN, tbImpuestosMN,
                tbTotalMN, tbPuntosPorVentaMN                                             ' Totales a acumular, moneda MN
            )
        Next rwVentaD

        ' Runs once, after every detail row is in the grid, rather than inside the loop.
        MostrarElUltimoRegistroCapturado()

        ' Same three-decimal format as the quantity column, so 3.5 shows as "3.500".
        tbArticulos.Text = Format(Articulos, "###,###,###,##0.000")

        ' Resizes the columns to the newly loaded contents, once the loop has finished adding
        ' rows.
        dgvCaja.AutoResizeColumns()
    End Sub
    ''' <summary>
    ''' Attaches each ImpuestosRT record to the grid row whose column 0 holds its IdCotizacionD.
    ''' Retained ("R") and transferred ("T") taxes go into cDetImpRet and cDetImpTra; any other type
    ''' is ignored. Concepts are 0 Impuesto, 1 Tasa, 2 Importe, 4 ClaveImpuesto and 5 Porcentaje.
    ''' </summary>
    Private Sub MoverDatosImpuestosPorProducto(DS As DataSet)
        Dim FilaImpuestos As Integer = -1
        Dim Encontrado As Boolean = False
        Dim rwImpuestoD As DataRow

        ' Both arrays are cleared first, so taxes left from a previous sale never mix with the
        ' quotation being loaded.
        cDetImpRet = Nothing
        cDetImpTra = Nothing

        ' A missing or empty tax table leaves both arrays as Nothing.
        If DS.Tables.Contains("ImpuestosRT") AndAlso DS.Tables("ImpuestosRT").Rows.Count > 0 Then
            For Each rwImpuestoD In DS.Tables("ImpuestosRT").Rows
                FilaImpuestos = -1
                Encontrado = False

                Try
                    ' Column 0 of every row, the line's id, is compared as text with the tax's
                    ' IdCotizacionD, and the first matching row wins. A column 0 whose Value is
                    ' Nothing throws on ToString, which lands in the Catch and drops that tax record.
                    For Each rwVentaD As DataGridViewRow In dgvCaja.Rows
                        For Each rwVentaDcelda As DataGridViewCell In rwVentaD.Cells
                            If rwVentaDcelda.ColumnIndex = 0 AndAlso rwVentaDcelda.Value.ToString = rwImpuestoD("IdCotizacionD") Then
                                FilaImpuestos = rwVentaD.Index
                                Encontrado = True
                            End If
                            If Encontrado = True Then Exit For                                                ' Si encontro el renglon, sale de la busqueda de la VentaD.Cells, de donde sacara numero de PARTE
                        Next rwVentaDcelda
                        If Encontrado = True Then Exit For                                                      ' Si encontro el renglon, sale de la busqueda de la VentaD, de donde sacara numero de PARTE
                    Next rwVentaD
                Catch ex As Exception
                    FilaImpuestos = -1
                End Try

                ' A record whose row was not found, or whose search threw, is skipped entirely.
                If FilaImpuestos >= 0 Then
                    If rwImpuestoD("Tipo de impuesto") = "R" Then                                               ' Tipo de impuesto "IMPUESTOS RETENIDOS"
                        If IsNothing(cDetImpRet) Then
                            ' The first record creates a single slice. ReDim Preserve may only
                            ' resize the last dimension, which is why records grow along the third
                            ' index.
                            ReDim cDetImpRet(500, 5, 0)                                                             ' Renglones de VentaD (0->500) y conceptos (0->5)
                        Else
                            ReDim Preserve cDetImpRet(500, 5, UBound(cDetImpRet, 3) + 1)
                        End If
                        ' UBound of the third dimension is the slice just created. For example,
                        ' two retained taxes on row 0 and one on row 2 fill slices 0 and 1 of row
                        ' 0 and slice 2 of row 2.
                        cDetImpRet(FilaImpuestos, 0, UBound(cDetImpRet, 3)) = rwImpuestoD("Impuesto")
                        cDetImpRet(FilaImpuestos, 1, UBound(cDetImpRet, 3)) = rwImpuestoD("Tasa")
                        cDetImpRet(FilaImpuestos, 2, UBound(cDetImpRet, 3)) = rwImpuestoD("Importe")
                        cDetImpRet(FilaImpuestos, 4, UBound(cDetImpRet, 3)) = rwImpuestoD("ClaveImpuesto")
                        cDetImpRet(FilaImpuestos, 5, UBound(cDetImpRet, 3)) = rwImpuestoD("Porcentaje")

                    ElseIf rwImpuestoD("Tipo de impuesto") = "T" Then                                           ' Tipo de impuesto "IMPUESTOS TRASLADADOS"
                        If IsNothing(cDetImpTra) Then
                            ' Same layout and growth rule as the retained array, kept separately
                            ' for transferred taxes.
                            ReDim cDetImpTra(500, 5, 0)                                                             ' Renglones de VentaD (0->500) y conceptos (0->5)
                        Else
                            ReDim Preserve cDetImpTra(500, 5, UBound(cDetImpTra, 3) + 1)
                        End If
                        cDetImpTra(FilaImpuestos, 0, UBound(cDetImpTra, 3)) = rwImpuestoD("Impuesto")
                        cDetImpTra(FilaImpuestos, 1, UBound(cDetImpTra, 3)) = rwImpuestoD("Tasa")
                        cDetImpTra(FilaImpuestos, 2, UBound(cDetImpTra, 3)) = rwImpuestoD("Importe")
                        cDetImpTra(FilaImpuestos, 4, UBound(cDetImpTra, 3)) = rwImpuestoD("ClaveImpuesto")
                        cDetImpTra(FilaImpuestos, 5, UBound(cDetImpTra, 3)) = rwImpuestoD("Porcentaje")
                    End If

                End If
            Next rwImpuestoD
        End If

    End Sub
    ''' <summary>
    ''' Builds ArrSubPro from the SubProductos table, adding one column per row in table order.
    ''' Column k holds IdVentaE, IdVentaD, Secuencia, Producto, Descripcion, CantidadDeProducto,
    ''' Costo and CostoMN at field indexes 0 to 7.
    ''' </summary>
    Private Sub MoverDatosSubProductoPorProducto(DS As DataSet)
        ' Mueve los SUBPRODUCTOS de cada producto al arreglo donde se guardan en caja para su ejecucion cuando seran descontados del inventario.
        ' Esto se hace para evitar un viaje a la Base de datos
        ArrSubPro = Nothing

        If DS.Tables.Contains("SubProductos") AndAlso DS.Tables("SubProductos").Rows.Count > 0 Then
            For Each rwSubPro As DataRow In DS.Tables("SubProductos").Rows
                If IsNothing(ArrSubPro) Then
                    ' The first subproduct creates column 0, and later ones grow the last
                    ' dimension by one, the only dimension ReDim Preserve can change.
                    ReDim ArrSubPro(7, 0)
                Else
                    ReDim Preserve ArrSubPro(7, UBound(ArrSubPro, 2) + 1)
                End If

                ArrSubPro(0, UBound(ArrSubPro, 2)) = rwSubPro("IdVentaE")                                               ' IdVentaE
                ArrSubPro(1, UBound(ArrSubPro, 2)) = rwSubPro("IdVentaD")
                ArrSubPro(2, UBound(ArrSubPro, 2)) = rwSubPro("Secuencia")                                              ' Secuencia del subproducto en la VentaD
                ArrSubPro(3, UBound(ArrSubPro, 2)) = rwSubPro("Producto")                                               ' RefProducto
                ' A missing or unreadable Descripcion column is stored as an empty string instead
                ' of stopping the load.
                Try
                    ArrSubPro(4, UBound(ArrSubPro, 2)) = rwSubPro("Descripcion")                                    ' Descripcion
                Catch ex As Exception
                    ArrSubPro(4, UBound(ArrSubPro, 2)) = ""
                End Try
                ArrSubPro(5, UBound(ArrSubPro, 2)) = rwSubPro("CantidadDeProducto")                                     ' Cantidad
                ArrSubPro(6, UBound(ArrSubPro, 2)) = rwSubPro("Costo")
                ArrSubPro(7, UBound(ArrSubPro, 2)) = rwSubPro("CostoMN")
            Next rwSubPro
        End If
    End Sub
    ''' <summary>
    ''' Sends each pair stored in UUIDsRelacionados to oMantOpCaja.UUIDsRelacionados together with
    ''' the sale ID and TipoDeRelacionCFDI. Each failure is reported on its own and does not stop
    ''' the remaining pairs from being sent.
    ''' </summary>
    Private Sub UUIDRelacionados()
        Dim rwUU As OleDbDataReader = Nothing
        Dim pIdSolicitudE As Integer = 0
        Dim pUUID As String = ""

        If Not IsNothing(UUIDsRelacionados) Then
            ' Fila runs over the second dimension, so a single stored pair gives exactly one call,
            ' with Fila equal to 0.
            For Fila As Integer = 0 To UBound(UUIDsRelacionados, 2)
                pIdSolicitudE = UUIDsRelacionados(0, Fila)
                pUUID = UUIDsRelacionados(2, Fila)

                ' Fila is passed as well, giving each related UUID its position within the sale.
                rwUU = oMantOpCaja.UUIDsRelacionados(pBaseDeDatos, pServidor, pIdVentaE, Fila, TipoDeRelacionCFDI, pIdSolicitudE, pUUID)

                If rwUU.HasRows Then
                    rwUU.Read()
                    ' Only a first row reading "NOK" raises the message. A reader with no rows, or
                    ' any other result, is passed over without notice.
                    If rwUU("Resultado") = "NOK" Then
                        MsgBox("Ocurrio un error al actualizar UUIDs relacionados en la base de datos. " &
                               "Notifique al encargado del sistema.", vbCritical,
                               "ERROR AL ACTUALIZAR UUIDs RELACIONADOS EN LA BASE DE DATOS")
                    End If
                End If
            Next Fila
        End If
    End Sub
    ''' <summary>
    ''' Re-sends the last processed product through the normal capture path, and only while
    ''' tbProcesoDeCaptura holds 0, compared through VB's implicit conversion.
    ''' </summary>
    Private Sub ClicEnBtnF1()
        If tbProcesoDeCaptura.Text = 0 Then
            If IsNothing(UltimoProducto) Then
                MsgBox("No hay un producto registrado que procesar",
                        vbExclamation, "NO HAY PRODUCTO PROCESADO")
            Else
                ' The product goes through tbCaptura, so the capture box shows the same text that
                ' ProcesaLaCapturaDelProducto receives.
                tbCaptura.Text = UltimoProducto.ToString.Trim                                                           ' Mueve el contenido del ultimo producto procesado a la caja de captura
                ' Registering is disabled before the capture is processed, so the sale cannot be
                ' registered while this product is being handled.
                btnRegistrar.Enabled = False
                ProcesaLaCapturaDelProducto(tbCaptura.Text)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the drawer on the first assigned printer that has a non-empty ImpresoraTickets1, then
    ''' returns focus to the capture box or, failing that, the price list.
    ''' </summary>
    Private Sub ClicEnBtnF3()
        Dim rwImpresoras As OleDbDataReader = Nothing

        rwImpresoras = oMantImpresoras.ListaDeImpresorasAsignadasCaja(pBaseDeDatos, pServidor, pAlmacen, pCaja)

        If rwImpresoras.HasRows Then
            Do While rwImpresoras.Read()
                ' In VB, comparing a string with Nothing treats Nothing as the empty string, so
                ' this skips rows with a blank printer name.
                If rwImpresoras("ImpresoraTickets1").ToString.Trim <> Nothing Then
                    AbreCajonDeDinero(rwImpresoras("ImpresoraTickets1").ToString.Trim)
                    Exit Do
                End If
            Loop
        End If

        ' The capture box takes priority. The price combo gets focus only when the capture box is
        ' hidden.
        If tbCaptura.Visible = True Then
            tbCaptura.Select()
            tbCaptura.Focus()
            Exit Sub
        End If

        If cboPrecio.Visible = True Then
            cboPrecio.Select()
            cboPrecio.Focus()
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Puts the screen in the state it needs after a quotation is recovered. Quotation entry is
    ''' locked so it cannot be recovered twice, and seller, customer, product capture and the grid
    ''' are opened for editing.
    ''' </summary>
    Private Sub ControlesCotizacionRecuperada()
        tbCotizacionRegistrada.Enabled = False
        btnCotizacion.Enabled = False

        tbVendedor.Enabled = True
        btnVendedor.Enabled = True
        tbCliente.Enabled = True
        btnCliente.Enabled = True
        HabilitarCheckBox(True)
        ' Restored from the VB registry settings, defaulting to 1 (Checked) when nothing has been
        ' saved.
        chbProcesarManual.CheckState = GetSetting("AVI7", "OPVIS", "manual", 1)
        tbCaptura.Enabled = True
        tbCaptura.Visible = True
        ' The capture box and the price combo are shown one at a time, and here capture is the
        ' visible one.
        cboPrecio.Visible = False
        cboPrecio.Enabled = False

        dgvCaja.Enabled = True

        ' Focus starts on the seller, the first field left to edit after a recovery.
        tbVendedor.Select()
        tbVendedor.Focus()
    End Sub

End Class

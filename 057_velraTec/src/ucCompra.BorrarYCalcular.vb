' Deletes purchase product lines, checks a supplier document for duplicates, fills the XML concept
' arrays and recalculates purchase totals, balance and exchange-rate conversions for the purchase
' control. Most routines branch on pProcesoDeOperacion. At 2, only the grids and totals on screen
' are changed. At 3, the oMantCompras delete runs first, and the grids change only if the returned
' "Resultado" is not "NOK". Product rows in dgvProductos and rows in the two tax grids are linked
' by the sequence number in column 0, so deletions must remove both. The calculators read amounts
' from text boxes, treat non-numeric text as zero and write results back with thousand separators.
Imports System.Data.OleDb
Imports System.Xml
Imports System.Xml.XPath
Partial Public Class ucCompra
    Inherits UserControl

#Region "Procesos Internos"

#Region "Botones Accion Rapida"
    ''' <summary>
    ''' Clears every product and tax row after the user confirms; the default button is No, so
    ''' pressing Enter cancels. Any other pProcesoDeOperacion value does nothing after the prompt.
    ''' </summary>
    Private Sub btnBorraTodoClick()
        Dim Renglon As Integer = 0
        If (MsgBox("Desea borrar todos los productos de la REMISION/NOTA/FACTURA..?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "BORRAR PRODUCTOS DE LA COMPRA") = MsgBoxResult.Yes) Then
            ' At 2 nothing has been saved yet, so the grids are emptied and both tax totals reset
            ' to 0.00 before the summary is recalculated.
            If pProcesoDeOperacion = 2 Then
                WithholdingTaxGrid.Rows.Clear()
                TransferredTaxGrid.Rows.Clear()
                dgvProductos.Rows.Clear()
                tbTotalImpRet.Text = Format(0D, "###,###,###,##0.00")
                tbTotalImpTra.Text = Format(0D, "###,###,###,##0.00")
                SumarizaDetalleDeProductos(dgvProductos)
            ElseIf pProcesoDeOperacion = 3 Then
                Dim OleDBEj_DR As OleDbDataReader = Nothing
                Renglon = tbIdCompraE.Text
                'Si hay proceso, se borra de la base
                OleDBEj_DR = oMantCompras.BorrarProductosDeCompra(pBaseDeDatos, pServidor, Renglon)
                ' With no returned row, neither the error message nor the grid clearing happens;
                ' the reader is still closed below.
                If OleDBEj_DR.HasRows Then
                    OleDBEj_DR.Read()
                    If OleDBEj_DR.Item("Resultado") = "NOK" Then
                        MsgBox("Ocurrio un error al borrar el producto en la base de datos. Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL BORRAR PRODUCTO")
                    Else
                        WithholdingTaxGrid.Rows.Clear()
                        TransferredTaxGrid.Rows.Clear()
                        dgvProductos.Rows.Clear()
                        SumarizaDetalleDeProductos(dgvProductos)
                    End If
                End If
                OleDBEj_DR.Close()
            End If
        End If
    End Sub
#End Region

#Region "Borrar Renglon del Producto Auxiliar"
    ''' <summary>
    ''' Deletes one product row, given its grid index, together with its tax rows, which are matched
    ''' on the sequence read from column 0.
    ''' </summary>
    Private Sub BorrarProducto(ByVal Renglon As Integer)
        Dim ConceptoSelect As Integer = 0
        Dim Producto As String = ""
        Dim iSecuencia As Integer = 0
        Dim oSecuencia As Integer = 0
        ' A non-numeric sequence stays 0, so only tax rows whose column 0 equals 0 would be
        ' matched.
        If IsNumeric(dgvProductos.Item(0, Renglon).Value) Then
            oSecuencia = dgvProductos.Item(0, Renglon).Value
        End If
        If Not IsNothing(dgvProductos.Item(3, Renglon).Value) Then
            Producto = dgvProductos.Item(3, Renglon).Value
        End If
        If MsgBox("Desea borrar el registro del producto [" & Producto.Trim & "] con número de secuencia[" & oSecuencia & "]..?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "BORRAR PRODUCTO DE LA COMPRA") = MsgBoxResult.Yes Then
            If pProcesoDeOperacion = 2 Then
                ' Walks backwards so that removing a row does not shift the rows still to be
                ' visited.
                For iFila As Integer = WithholdingTaxGrid.Rows.Count - 1 To 0 Step -1
                    Dim filaImpuestoR As DataGridViewRow = WithholdingTaxGrid.Rows(iFila)
                    If filaImpuestoR.Cells(0).Value = oSecuencia Then
                        Dim oImporteDeRetencion As Decimal = 0
                        Dim oImporteTotalDeRetencion As Decimal = 0
                        If IsNumeric(tbTotalImpRet.Text) Then
                            oImporteTotalDeRetencion = tbTotalImpRet.Text
                        End If
                        If IsNumeric(filaImpuestoR.Cells(5).Value) Then
                            oImporteDeRetencion = filaImpuestoR.Cells(5).Value
                        End If
                        'Actualizamos total relativo del impuesto retenido
                        tbTotalImpRet.Text = Format(oImporteTotalDeRetencion - oImporteDeRetencion, "###,###,###,##0.00")
                        'Por ultimo borramos el item. 
                        WithholdingTaxGrid.Rows.Remove(WithholdingTaxGrid.Rows(filaImpuestoR.Index))
                    End If
                Next
                For iFila As Integer = TransferredTaxGrid.Rows.Count - 1 To 0 Step -1
                    Dim filaImpuestoT As DataGridViewRow = TransferredTaxGrid.Rows(iFila)
                    If filaImpuestoT.Cells(0).Value = oSecuencia Then
                        Dim oImporteDeSlado As Decimal = 0
                        Dim oImporteTotalDeSaldo As Decimal = 0
                        If IsNumeric(tbTotalImpTra.Text) Then
                            oImporteTotalDeSaldo = tbTotalImpTra.Text
                        End If
                        If IsNumeric(filaImpuestoT.Cells(5).Value) Then
                            oImporteDeSlado = filaImpuestoT.Cells(5).Value
                        End If
                        'Actualizamos total relativo del impuesto transferido
                        tbTotalImpTra.Text = Format(oImporteTotalDeSaldo - oImporteDeSlado, "###,###,###,##0.00")
                        'Por ultimo borramos el item. 
                        TransferredTaxGrid.Rows.Remove(TransferredTaxGrid.Rows(filaImpuestoT.Index))
                    End If
                Next
                ' Piece count comes from column 2, with three decimals, e.g. 10.000 surtidas minus
                ' a line of 2.5 gives 7.500.
                Dim PTotales As Decimal = 0
                Dim PDelRenglon As Decimal = 0
                If IsNumeric(tbPiezasSurtidas.Text) Then
                    PTotales = tbPiezasSurtidas.Text
                End If
                If IsNumeric(dgvProductos.Item(2, Renglon).Value) Then PDelRenglon = dgvProductos.Item(2, Renglon).Value
                tbPiezasSurtidas.Text = Format(CDec(PTotales) - (PDelRenglon), "###,###,###,##0.000")
                ' The product row is removed only after its index has been used to read column 2,
                ' because the removal shifts later rows.
                dgvProductos.Rows.Remove(dgvProductos.Rows(Renglon))
                SumarizaDetalleDeProductos(dgvProductos)
            ElseIf pProcesoDeOperacion = 3 Then
                'Si hay proceso, se borra de la base
                Dim OleDBEj_DR As OleDbDataReader = Nothing
                iSecuencia = CInt(tbIdCompraE.Text)
                ' The delete needs both the purchase id from tbIdCompraE and the line's sequence.
                OleDBEj_DR = oMantCompras.BorrarProductoDeCompra(pBaseDeDatos, pServidor, iSecuencia, oSecuencia)
                If OleDBEj_DR.HasRows Then
                    OleDBEj_DR.Read()
                    If OleDBEj_DR.Item("Resultado") = "NOK" Then
                        MsgBox("Ocurrio un error al borrar el producto en la base de datos. Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL BORRAR PRODUCTO")
                    Else
                        ' In this branch the tax rows are removed without adjusting tbTotalImpRet
                        ' or tbTotalImpTra.
                        For iFila As Integer = WithholdingTaxGrid.Rows.Count - 1 To 0 Step -1
                            Dim filaImpuestoR As DataGridViewRow = WithholdingTaxGrid.Rows(iFila)
                            If filaImpuestoR.Cells(0).Value = oSecuencia Then
                                WithholdingTaxGrid.Rows.Remove(WithholdingTaxGrid.Rows(filaImpuestoR.Index))
                            End If
                        Next
                        For iFila As Integer = TransferredTaxGrid.Rows.Count - 1 To 0 Step -1
                            Dim filaImpuestoT As DataGridViewRow = TransferredTaxGrid.Rows(iFila)
                            If filaImpuestoT.Cells(0).Value = oSecuencia Then
                                TransferredTaxGrid.Rows.Remove(TransferredTaxGrid.Rows(filaImpuestoT.Index))
                            End If
                        Next
                        dgvProductos.Rows.Remove(dgvProductos.Rows(Renglon))
                        SumarizaDetalleDeProductos(dgvProductos)
                    End If
                End If
                OleDBEj_DR.Close()
            End If
        End If
    End Sub
#End Region

#Region "Validar existencia de un Documento"
    ''' <summary>
    ''' Asks oMantCompras whether the supplier document already exists. A count above zero means a
    ''' duplicate. Only acts when pProcesoDeOperacion is 2.
    ''' </summary>
    Private Sub btnValidaDocumentoClick(Optional Origen As String = "Leave")
        Dim TipoDeDoc As String = Nothing
        Dim CodigoDeProveedor As Integer = 0
        Dim RemisionProveedor As String = Nothing
        Dim SerieDeFactura As String = Nothing
        Dim NumeroDeFactura As String = Nothing
        Dim iDocumentoExiste As Integer = 0
        If pProcesoDeOperacion = 2 Then
            ' A non-numeric supplier code is sent as 0.
            If IsNumeric(tbProveedor.Text) Then
                CodigoDeProveedor = CInt(tbProveedor.Text)
            End If
            ' Type "F" sends series and number, leaving the remision as Nothing; any other type
            ' sends only the remision, leaving series and number as Nothing.
            If cmbTipoDeDocumento.SelectedValue = "F" Then
                TipoDeDoc = cmbTipoDeDocumento.SelectedValue
                SerieDeFactura = tbSFactura.Text.Trim
                NumeroDeFactura = tbNFactura.Text.Trim
            Else
                TipoDeDoc = cmbTipoDeDocumento.SelectedValue
                RemisionProveedor = tbRemision.Text.Trim
            End If
            iDocumentoExiste = oMantCompras.ValidarDocumento(pBaseDeDatos, pServidor, TipoDeDoc, CodigoDeProveedor, RemisionProveedor, SerieDeFactura, NumeroDeFactura)
            If iDocumentoExiste > 0 Then
                MsgBox("El documento que intenta ingresar ya existe en la base de datos. Verifique.", MsgBoxStyle.Critical, "DOCUMENTO YA REGISTRADO")
            Else
                ' The success message shows only when called with "Boton"; the default "Leave"
                ' stays silent unless a duplicate is found.
                If Origen = "Boton" Then MsgBox("Documento correcto. Continue.", MsgBoxStyle.OkOnly, "DOCUMENTO CORRECTO")
            End If
        End If
    End Sub
#End Region

#End Region

#Region "XML"

#Region "Agregar Valor al Arreglo"
    ''' <summary>
    ''' Writes one field of the concept being built into the last column of a 2-D array: the first
    ''' index selects the field, and the second is the concept. The caller must have already grown
    ''' the array by one column for the current concept. Field names not listed are ignored.
    ''' </summary>
    Private Sub AgregarValorAlArray(ByRef ArrConcepto As Object(,), ByVal Campo As String, ByVal Valor As Object)
        Select Case Campo
            Case "ClaveProdServ"
                ArrConcepto(0, UBound(ArrConcepto, 2)) = Valor
            Case "NoIdentificacion"
                ArrConcepto(1, UBound(ArrConcepto, 2)) = Valor
            Case "Cantidad"
                ArrConcepto(2, UBound(ArrConcepto, 2)) = Valor
            Case "ClaveUnidad"
                ArrConcepto(3, UBound(ArrConcepto, 2)) = Valor
            Case "Unidad"
                ArrConcepto(4, UBound(ArrConcepto, 2)) = Valor
            Case "Descripcion"
                ArrConcepto(5, UBound(ArrConcepto, 2)) = Valor
            Case "ValorUnitario"
                ArrConcepto(6, UBound(ArrConcepto, 2)) = Valor
            Case "Importe"
                ArrConcepto(7, UBound(ArrConcepto, 2)) = Valor
            Case "Descuento"
                ArrConcepto(8, UBound(ArrConcepto, 2)) = Valor
            Case "ObjetoImp"
                ArrConcepto(9, UBound(ArrConcepto, 2)) = Valor
            Case "Secuencia"
                ' Secuencia is stored at the row given by gp_PrecioMN instead of a fixed index.
                ArrConcepto(gp_PrecioMN, UBound(ArrConcepto, 2)) = Valor
        End Select
    End Sub
    ''' <summary>
    ''' Same pattern as the concept array, for transferred taxes: six field rows, with the last
    ''' column being the current tax entry.
    ''' </summary>
    Private Sub AgregarTrasladoAlArray(ByRef ArrImpTra As Object(,), ByVal Campo As String, ByVal Valor As Object)
        Select Case Campo
            Case "Base"
                ArrImpTra(0, UBound(ArrImpTra, 2)) = Valor
            Case "Impuesto"
                ArrImpTra(1, UBound(ArrImpTra, 2)) = Valor
            Case "TipoFactor"
                ArrImpTra(2, UBound(ArrImpTra, 2)) = Valor
            Case "TasaOCuota"
                ' Rates given as a fraction become a percentage, e.g. 0.16 is stored as 16; values
                ' of 0, of 1 or more, or negative are stored unchanged.
                If Valor > 0 And Valor < 1 Then Valor = Valor * 100
                ArrImpTra(3, UBound(ArrImpTra, 2)) = Valor
            Case "Importe"
                ArrImpTra(4, UBound(ArrImpTra, 2)) = Valor
            Case "Secuencia"
                ArrImpTra(5, UBound(ArrImpTra, 2)) = Valor
        End Select
    End Sub
    ''' <summary>
    ''' Stores the UUID in the last element, so the caller must have grown the array first.
    ''' </summary>
    Private Sub AgregarUUIDAlArray(ByRef ArrUUID() As Object, ByVal Campo As String, ByVal Valor As Object)
        Select Case Campo
            Case "UUID"
                ArrUUID(UBound(ArrUUID, 1)) = Valor
        End Select
    End Sub
#End Region

#End Region

#Region "Procesos de Pago"

#Region "Borrar Registros del Calendario de Pagos"
    ''' <summary>
    ''' Removes the payment calendar entries for the current supplier and purchase, identified by
    ''' pProveedor and pIdCompraE.
    ''' </summary>
    Private Sub BorrarRegistrosDeCalendarioDePagos()
        oMantCXP.BorrarCalendarioDePagosParaProveedor(pBaseDeDatos, pServidor, pProveedor, pIdCompraE)
    End Sub
#End Region

#End Region

#Region "Calcular Precios en Moneda Nacional"
    Private Sub CalculaPreciosDelGridDeProductos(iRenglon As Integer, iColumna As Integer)

    End Sub
#End Region

#Region "Calcular Saldo de la Compra"
    ''' <summary>
    ''' Balance is total minus paid, e.g. 1,000.00 - 250.00 = 750.00; it can go negative, and
    ''' non-numeric text counts as 0.
    ''' </summary>
    Private Sub CalcularSaldo()
        Dim oTotalDeLaCompra As Decimal = 0.0
        Dim oTotalPagado As Decimal = 0.0
        Dim oSaldo As Decimal = 0.0
        If IsNumeric(tbTotalCompra.Text) Then
            oTotalDeLaCompra = tbTotalCompra.Text
        End If
        If IsNumeric(tbTotalPagado.Text) Then
            oTotalPagado = tbTotalPagado.Text
        End If
        'Realizamos el Calculo
        oSaldo = oTotalDeLaCompra - oTotalPagado
        tbSaldo.Text = Format(oSaldo, "###,###,###,##0.00")
    End Sub
#End Region

#Region "Calcular Total de la Compra"
    ''' <summary>
    ''' Total is subtotal plus transferred tax plus freight minus withheld tax, shown in the
    ''' document's currency and again multiplied by the exchange rate.
    ''' </summary>
    Private Sub CalcularTotalCompra()
        Dim oTipoDeCambio As Decimal = 0.0
        Dim oSubTotal As Decimal = 0.0
        Dim oDescuento As Decimal = 0.0
        Dim oTotalImpRet As Decimal = 0.0
        Dim oTotalImpTra As Decimal = 0.0
        Dim oFlete As Decimal = 0.0

        Dim oTotalSinIVA As Decimal = 0.0
        Dim oTotalDelaCompra As Decimal = 0.0

        Dim oSTMN As Decimal = 0.0
        Dim oDescMN As Decimal = 0.0
        Dim oRetMN As Decimal = 0.0
        Dim oTraMN As Decimal = 0.0
        Dim oFleMN As Decimal = 0.0

        Dim oTotalSinIVAMN As Decimal = 0.0
        Dim oTotalDelaCompraMN As Decimal = 0.0

        ' If the exchange rate is blank or not numeric it stays 0, which makes every
        ' national-currency total 0.00.
        If IsNumeric(tbTipoCambio.Text) Then
            Decimal.TryParse(tbTipoCambio.Text, oTipoDeCambio)
        End If
        If IsNumeric(tbSubTotal.Text) Then
            oSubTotal = tbSubTotal.Text
        End If
        If IsNumeric(tbDescuento.Text) Then
            oDescuento = tbDescuento.Text
        End If
        If IsNumeric(tbTotalImpRet.Text) Then
            oTotalImpRet = tbTotalImpRet.Text
        End If
        If IsNumeric(tbTotalImpTra.Text) Then
            oTotalImpTra = tbTotalImpTra.Text
        End If
        If IsNumeric(tbFlete.Text) Then
            oFlete = tbFlete.Text
        End If

        ' Each part is converted separately, e.g. subtotal 1000, transferred 160, freight 50 and
        ' withheld 40 give 1,170.00, and at a rate of 17.5 they give 20,475.00.
        oSTMN = oSubTotal * oTipoDeCambio
        oDescMN = oDescuento * oTipoDeCambio
        oRetMN = oTotalImpRet * oTipoDeCambio
        oTraMN = oTotalImpTra * oTipoDeCambio
        oFleMN = oFlete * oTipoDeCambio

        'Totales en moneda Extranjera
        oTotalSinIVA = (oSubTotal + oTotalImpTra + oFlete) - oTotalImpRet
        'Totales en moneda Nacional
        oTotalSinIVAMN = (oSTMN + oTraMN + oFleMN) - oRetMN

        ' The purchase total and the supplied total always receive the same value.
        tbTotalCompra.Text = Format(oTotalSinIVA, "###,###,###,##0.00")
        tbTotalSurtido.Text = Format(oTotalSinIVA, "###,###,###,##0.00")

        tbTotalCompraMN.Text = Format(oTotalSinIVAMN, "###,###,###,##0.00")
        tbTotalSurtidoMN.Text = Format(oTotalSinIVAMN, "###,###,###,##0.00")
    End Sub
#End Region

#Region "Calculo de %"
    ''' <summary>
    ''' Percentage from amounts, e.g. a discount of 25 on a subtotal of 500 gives 5. The ST &gt; 0
    ''' check avoids dividing by zero and yields 0 for zero or negative subtotals. DSC is only read.
    ''' </summary>
    Private Sub CalculaPorcentajeDescuento(ByVal ST As Decimal, ByRef PD As Decimal, ByRef DSC As Decimal)
        'ST = Subtotal
        'PD = Porcentaje de Descuento
        'DSC = Descuento
        'Calculamos el % de descuento
        If ST > 0 Then
            PD = (DSC * 100) / ST
        Else
            PD = 0.0
        End If
    End Sub
    ''' <summary>
    ''' Inverse of CalculaPorcentajeDescuento, e.g. 500 * (5 / 100) = 25; PD is only read, and no
    ''' check on ST is needed because there is no division by it.
    ''' </summary>
    Private Sub CalculaValorDescuento(ByVal ST As Decimal, ByRef PD As Decimal, ByRef DSC As Decimal)
        'ST = Subtotal
        'PD = Porcentaje de Descuento
        'DSC = Descuento
        'Calculamos el Descuento
        DSC = ST * (PD / 100)
    End Sub
#End Region

#Region "Buscador del Proveedor"
    ''' <summary>
    ''' Looks up the supplier name only for a positive numeric code; otherwise the name box keeps
    ''' its current text.
    ''' </summary>
    Private Sub CampoNumericoProveedor()
        Dim iCodigoDeproveedor As Integer = 0
        If IsNumeric(tbProveedor.Text) Then
            iCodigoDeproveedor = CInt(tbProveedor.Text)
        End If
        If iCodigoDeproveedor > 0 Then
            tbNombreProveedor.Text = BuscarNombreDelProveedor(pBaseDeDatos, pServidor, iCodigoDeproveedor, RFC, RegimenFiscal, PersonaFoM)
        End If
    End Sub
#End Region

#Region "Celdas Interes Solo Lectura"
    ''' <summary>
    ''' Passing True locks column 0 of both tax grids and False unlocks it; the parameter name reads
    ''' the other way, so go by the value.
    ''' </summary>
    Private Sub CeldasInteresesSoloLectura(ByVal Habilitar As Boolean)
        dgvImpuestosR.Columns(0).ReadOnly = Habilitar
        dgvImpuestosT.Columns(0).ReadOnly = Habilitar
    End Sub
#End Region

#Region "Complementar Grids de Impuestos"
    ''' <summary>
    ''' Calls MostrarImpuestosDelProducto once per product row, in grid order, with the row's
    ''' sequence; a non-numeric sequence is passed as 0.
    ''' </summary>
    Private Sub ComplementarGridsImpuestos()
        Dim iSecuencia As Integer = 0
        For i As Integer = 0 To dgvProductos.Rows.Count - 1 Step 1
            iSecuencia = 0
            If IsNumeric(dgvProductos.Item(0, i).Value) Then
                iSecuencia = CInt(dgvProductos.Item(0, i).Value)
            End If
            MostrarImpuestosDelProducto(iSecuencia)
        Next
    End Sub
#End Region

#Region "Consultar Datos Generales"
    ''' <summary>
    ''' Advances to the first row when one is returned; the reader is closed in either case.
    ''' </summary>
    Private Sub ConsultaDatosGenerales()
        Dim OleDBEj_DR As OleDbDataReader = Nothing
        OleDBEj_DR = oMantGenerales.ConsultaDatosGenerales(pBaseDeDatos, pServidor)
        If OleDBEj_DR.HasRows Then
            OleDBEj_DR.Read()
        End If
        OleDBEj_DR.Close()
    End Sub
#End Region

#Region "Consulta Datos Generales del Almacen"
    Private Sub ConsultaDatosAlmacen()
        Dim OleDBEj_DR As OleDbDataReader = Nothing
        OleDBEj_DR = oMantAlmacenes.ConsultaDatosAlmacen(pBaseDeDatos, pServidor, pAlmacenCompra)
        If OleDBEj_DR.HasRows Then
            OleDBEj_DR.Read()
            ' The "Nombre" column must hold integer text, since CInt converts it into
            ' AlmacenPoliticas.
            AlmacenPoliticas = CInt(OleDBEj_DR.Item("Nombre").ToString.Trim)
        End If
        OleDBEj_DR.Close()
    End Sub
#End Region

#Region "Controles Modo AGREGAR la Compra"
    ''' <summary>
    ''' Enables the general and totals controls and unlocks the tax key column. XML protection is
    ''' applied afterwards, so fields filled from an XML stay locked over the general enabling.
    ''' </summary>
    Private Sub ControlesAgrega()
        HabilitarControlesAgregaGenerales(True)
        HabilitarControlesTotalesDDP(True)
        CeldasInteresesSoloLectura(False)
        If ViaXML Then
            ProtegerCamposPorXML()
        End If
        ' At 2 the document type starts unselected and editing is unavailable.
        If pProcesoDeOperacion = 2 Then cmbTipoDeDocumento.SelectedIndex = -1
        If pProcesoDeOperacion = 2 Then btnEditar.Enabled = False
        btnAceptar.Enabled = True
    End Sub
#End Region

#Region "Controles Modo MODIFICAR la compra"
    ''' <summary>
    ''' Same sequence as ControlesAgrega, but it enables the general controls through the modify
    ''' routine.
    ''' </summary>
    Private Sub ControlesModifica()
        HabilitarControlesModificaGenerales(True)
        HabilitarControlesTotalesDDP(True)
        CeldasInteresesSoloLectura(False)
        If ViaXML Then
            ProtegerCamposPorXML()
        End If
        If pProcesoDeOperacion = 2 Then cmbTipoDeDocumento.SelectedIndex = -1
        If pProcesoDeOperacion = 2 Then btnEditar.Enabled = False
        btnAceptar.Enabled = True
    End Sub
#End Region

#Region "Conbtroles Modo BORRAR la Compra"
    ''' <summary>
    ''' Everything is locked for deletion, yet Aceptar stays enabled so the deletion can be
    ''' confirmed.
    ''' </summary>
    Private Sub ControlesBorrarCompra()
        InhabilitarControlesGenerales()
        HabilitarControlesTotalesDDP(False)
        CeldasInteresesSoloLectura(True)
        btnAceptar.Enabled = True
    End Sub
#End Region

#Region "Controles Modo CONSULTAR la compra"
    ''' <summary>
    ''' Read-only view: the same enabling routine as adding is called with False, and Aceptar stays
    ''' enabled to close.
    ''' </summary>
    Private Sub ControlesConsultaCompra()
        HabilitarControlesAgregaGenerales(False)
        HabilitarControlesTotalesDDP(False)
        CeldasInteresesSoloLectura(True)
        btnAceptar.Enabled = True
    End Sub
#End Region

#Region "Convetir de M.E a M.N."
    ''' <summary>
    ''' Multiplies each foreign-currency amount by TipoCambio and writes it to its MN box, e.g. a
    ''' total of 1,170.00 at 17.5 shows 20,475.00. Non-numeric amounts convert as 0.00.
    ''' </summary>
    Private Sub ConvertirMEaMN(ByVal TipoDeOperacion As String, ByVal TipoCambio As Decimal)
        Dim oImporteCompraMN As Decimal = 0.0
        Dim oAnticipoMN As Decimal = 0.0
        Dim oACreditoMN As Decimal = 0.0
        Dim oTotalPagadoMN As Decimal = 0.0
        Dim oSaldoMN As Decimal = 0.0

        Dim lTotalCompraTC As Decimal = 0.0
        Dim lAnticipo As Decimal = 0.0
        Dim lACredito As Decimal = 0.0
        Dim lTotalPagado As Decimal = 0.0
        Dim lSaldo As Decimal = 0.0

        If IsNumeric(tbTotalCompra.Text) Then
            lTotalCompraTC = tbTotalCompra.Text
        End If
        If IsNumeric(tbAnticipo.Text) Then
            lAnticipo = tbAnticipo.Text
        End If
        If IsNumeric(tbACredito.Text) Then
            lACredito = tbACredito.Text
        End If
        If IsNumeric(tbTotalPagado.Text) Then
            lTotalPagado = tbTotalPagado.Text
        End If
        If IsNumeric(tbSaldo.Text) Then
            lSaldo = tbSaldo.Text
        End If

        oImporteCompraMN = lTotalCompraTC * TipoCambio
        oAnticipoMN = lAnticipo * TipoCambio
        oACreditoMN = lACredito * TipoCambio
        oTotalPagadoMN = lTotalPagado * TipoCambio
        oSaldoMN = lSaldo * TipoCambio

        tbTotalCompraMN.Text = Format(oImporteCompraMN, "###,###,###,##0.00")
        tbAnticipoMN.Text = Format(oAnticipoMN, "###,###,###,##0.00")
        tbACreditoMN.Text = Format(oACreditoMN, "###,###,###,##0.00")
        tbTotalPagadoMN.Text = Format(oTotalPagadoMN, "###,###,###,##0.00")
        tbSaldoMN.Text = Format(oSaldoMN, "###,###,###,##0.00")
    End Sub
#End Region

End Class

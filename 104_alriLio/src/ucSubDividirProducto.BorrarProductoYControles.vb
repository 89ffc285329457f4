' Manages the lines of a purchase held in three grids (products, withheld taxes, transferred
' taxes), whose tax rows link to a product through the sequence number in their first cell.
' Deleting one product or all of them first asks for confirmation and then branches on
' pProcesoDeOperacion. In add mode (2) only the grids and running totals on screen change. In
' modify mode (3) oMantCompras deletes the data first, and the grids change only after its reader
' returns a Resultado other than "NOK". The other methods set which buttons, date picker and
' tax-grid columns are editable for each mode, recompute the displayed total, and load the
' control's text boxes and tax grids from its p-prefixed values.
Partial Public Class ucSubDividirProducto
    Inherits System.Windows.Forms.UserControl

#Region "MANEJO DE CONTROLES AGREGA - MODIFICA - BORRAR "

#Region "HABILITAR, INHABILITAR, PERMITIR AGREGAR"
    ''' <summary>
    ''' Removes the product at grid row Renglon together with every tax row that carries its
    ''' sequence number. After the user confirms, modes other than 2 and 3 do nothing.
    ''' </summary>
    Private Sub BorrarProducto(Renglon As Integer)
        'pProcesoDeOperacion: 1=Ver, 2=Agregar, 3=Modificar, 4=Borrar
        Dim IdCompraEncabezado As Integer = 0
        Dim Producto As String = ""
        Dim NRenglonC As Integer = 0
        Dim NRenglonD As Integer = 0

        ' The sequence number stays 0 if column 0 is not numeric, so only tax rows whose first
        ' cell equals 0 would then match.
        If IsNumeric(dgvProductos.Item(0, Renglon).Value) = True Then
            NRenglonD = dgvProductos.Item(0, Renglon).Value
        End If
        If IsNothing(dgvProductos.Item(3, Renglon).Value) = False Then
            Producto = dgvProductos.Item(3, Renglon).Value
        End If
        ' DefaultButton2 makes "No" the default, so pressing Enter cancels the deletion.
        If MsgBox("Desea borrar el registro del producto [" & Producto.Trim & "] con número de secuencia[" & NRenglonD & "]..?", MsgBoxStyle.Question + vbYesNo + MsgBoxStyle.DefaultButton2, "BORRAR PRODUCTO DE LA COMPRA") = MsgBoxResult.Yes Then
            If pProcesoDeOperacion = 2 Then
                ' The loop runs from the last row down so that removing a row never shifts the
                ' index of a row not yet visited.
                For IdxRet As Integer = dgvImpRet.Rows.Count - 1 To 0 Step -1
                    Dim Retenciones As DataGridViewRow = dgvImpRet.Rows(IdxRet)
                    If Retenciones.Cells(0).Value = NRenglonD Then
                        Dim ImporteFila As Decimal = 0
                        Dim Irgrid As Decimal = 0
                        If IsNumeric(tbImpRetMN.Text) = True Then
                            Irgrid = CDec(tbImpRetMN.Text)
                        End If
                        If IsNumeric(Retenciones.Cells(5).Value) = True Then
                            ImporteFila = CDec(Retenciones.Cells(5).Value)
                        End If
                        ' The row's amount is subtracted from the running total text, for example
                        ' 1,250.00 minus 200.00 gives "1,050.00". A non-numeric total or cell
                        ' counts as 0.
                        tbImpRetMN.Text = Format(Irgrid - ImporteFila, "###,###,###,##0.00")
                        dgvImpRet.Rows.Remove(dgvImpRet.Rows(Retenciones.Index))
                    End If
                Next
                For IdxTra As Integer = dgvImpTra.Rows.Count - 1 To 0 Step -1
                    Dim Traslados As DataGridViewRow = dgvImpTra.Rows(IdxTra)
                    If Traslados.Cells(0).Value = NRenglonD Then
                        Dim ImporteFila As Decimal = 0
                        Dim Itgrid As Decimal = 0
                        If IsNumeric(tbImpTraMN.Text) = True Then
                            Itgrid = CDec(tbImpTraMN.Text)
                        End If
                        If IsNumeric(Traslados.Cells(5).Value) = True Then
                            ImporteFila = CDec(Traslados.Cells(5).Value)
                        End If
                        tbImpTraMN.Text = Format(Itgrid - ImporteFila, "###,###,###,##0.00")
                        dgvImpTra.Rows.Remove(dgvImpTra.Rows(Traslados.Index))
                    End If
                Next
                Dim Partidas As Decimal = 0
                Dim PSurtidas As Decimal = 0

                If IsNumeric(tbPiezasSurtidas.Text) = True Then
                    Partidas = CDec(tbPiezasSurtidas.Text)
                End If
                If IsNumeric(dgvProductos.Item(2, Renglon).Value) = True Then
                    PSurtidas = CDec(dgvProductos.Item(2, Renglon).Value)
                End If
                ' Column 2 holds the product's supplied pieces, for example 10.000 minus 2.500
                ' gives "7.500". Three decimals are kept here, against two for money.
                tbPiezasSurtidas.Text = Format(Partidas - PSurtidas, "###,###,###,##0.000")
                dgvProductos.Rows.Remove(dgvProductos.Rows(Renglon))
                ' This runs only after the row is removed, so the removed product is no longer in
                ' the grid passed in.
                SumarizaDetalleDeProductos(dgvProductos)
            ElseIf pProcesoDeOperacion = 3 Then
                Dim DR As OleDb.OleDbDataReader = Nothing
                ' CInt throws if the header id text box is empty or not numeric.
                NRenglonC = CInt(tbIdCompraEA.Text) 'Estraer el id de compras del encabezado de la compra
                DR = oMantCompras.BorrarProductoDeCompra(pBaseDeDatos, pServidor, NRenglonC, NRenglonD)
                ' With no rows returned, the grids are left untouched and only the reader is
                ' closed below.
                If DR.HasRows = True Then
                    DR.Read()
                    ' The reader is closed here because Exit Sub skips the Close at the end of the
                    ' method.
                    If DR.Item("Resultado") = "NOK" Then
                        DR.Close()
                        MsgBox("Ocurrio un error al borrar el producto en la base de datos. Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL BORRAR PRODUCTO")
                        Exit Sub
                    Else
                        ' Unlike add mode, the tax text boxes are not reduced row by row in this
                        ' branch.
                        For IdxRet As Integer = dgvImpRet.Rows.Count - 1 To 0 Step -1
                            Dim Retenciones As DataGridViewRow = dgvImpRet.Rows(IdxRet)
                            If Retenciones.Cells(0).Value = NRenglonD Then
                                dgvImpRet.Rows.Remove(dgvImpRet.Rows(Retenciones.Index))
                            End If
                        Next
                        For IdxTra As Integer = dgvImpTra.Rows.Count - 1 To 0 Step -1
                            Dim Traslados As DataGridViewRow = dgvImpTra.Rows(IdxTra)
                            If Traslados.Cells(0).Value = NRenglonD Then
                                dgvImpTra.Rows.Remove(dgvImpTra.Rows(Traslados.Index))
                            End If
                        Next
                        dgvProductos.Rows.Remove(dgvProductos.Rows(Renglon))
                        SumarizaDetalleDeProductos(dgvProductos)
                    End If
                End If
                DR.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does the same as BorrarProducto, but for every product of the purchase at once, using
    ''' BorrarProductosDeCompra keyed only by the header id.
    ''' </summary>
    Private Sub btnBorraTodoClick()
        Dim NRenglonC As Integer = 0
        'pProcesoDeOperacion: 1=Ver, 2=Agregar, 3=Modificar, 4=Borrar
        If MsgBox("Desea borrar todos los productos de la REMISION/NOTA/FACTURA..?", MsgBoxStyle.Question + vbYesNo + MsgBoxStyle.DefaultButton2, "BORRAR PRODUCTOS DE LA COMPRA") = MsgBoxResult.Yes Then
            If pProcesoDeOperacion = 2 Then
                dgvImpRet.Rows.Clear()
                dgvImpTra.Rows.Clear()
                dgvProductos.Rows.Clear()
                SumarizaDetalleDeProductos(dgvProductos)
            ElseIf pProcesoDeOperacion = 3 Then
                Dim DR As OleDb.OleDbDataReader = Nothing
                NRenglonC = CInt(tbIdCompraEA.Text) 'Estraer el id de compras del encabezado de la compra
                DR = oMantCompras.BorrarProductosDeCompra(pBaseDeDatos, pServidor, NRenglonC)
                If DR.HasRows = True Then
                    DR.Read()
                    If DR.Item("Resultado") = "NOK" Then
                        DR.Close()
                        MsgBox("Ocurrio un error al borrar el producto en la base de datos. Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL BORRAR PRODUCTO")
                        Exit Sub
                    Else
                        dgvImpRet.Rows.Clear()
                        dgvImpTra.Rows.Clear()
                        dgvProductos.Rows.Clear()
                        SumarizaDetalleDeProductos(dgvProductos)
                    End If
                End If
                DR.Close()
            End If
        End If
    End Sub


    ''' <summary>
    ''' The total is SubTotal + transferred taxes + ImpLocRet − withheld taxes, and ImpLocRet is
    ''' always 0 here. For example 1,000.00 + 160.00 − 100.00 gives "1,060.00". Any field that is
    ''' not numeric counts as 0.
    ''' </summary>
    Private Sub CalcularTotalCompra()
        Dim SubTotal As Decimal = 0
        Dim ImpRet As Decimal = 0
        Dim ImpTra As Decimal = 0
        Dim ImpLocRet As Decimal = 0
        Dim Nota As Decimal = 0

        If IsNumeric(tbSubTotalMN.Text) = True Then SubTotal = CDec(tbSubTotalMN.Text)
        If IsNumeric(tbImpRetMN.Text) = True Then ImpRet = CDec(tbImpRetMN.Text)
        If IsNumeric(tbImpTraMN.Text) = True Then ImpTra = CDec(tbImpTraMN.Text)

        Nota = SubTotal + ImpTra + ImpLocRet - ImpRet
        tbTotalMN.Text = Format(Nota, "###,###,###,##0.00")
    End Sub

    ''' <summary>
    ''' Passing True locks the first column of both tax grids, and False unlocks it.
    ''' </summary>
    Private Sub CeldasInteresesSoloLectura(Habilitar As Boolean)
        dgvImpuestosR.Columns(0).ReadOnly = Habilitar
        dgvImpuestosT.Columns(0).ReadOnly = Habilitar
    End Sub

    Private Sub ComplementarGridsImpuestos()
        Dim NRenglonD As Integer = 0
        ' Column 1 of each product row, or 0 if it is not numeric, is passed to
        ' MostrarImpuestosDelProducto. This column differs from the column 0 key used when
        ' deleting.
        For Ren = 0 To dgvProductos.Rows.Count() - 1
            NRenglonD = 0
            If IsNumeric(dgvProductos.Item(1, Ren).Value) = True Then
                NRenglonD = dgvProductos.Item(1, Ren).Value
            End If
            MostrarImpuestosDelProducto(NRenglonD)
        Next
    End Sub

    Private Sub ControlesAgrega()
        HabilitarControlesAgregaGenerales(True)
        CeldasInteresesSoloLectura(False)
        btnAceptar.Enabled = True
    End Sub

    Private Sub ControlesModifica()
        CeldasInteresesSoloLectura(False)
        btnAceptar.Enabled = True
    End Sub

    Private Sub ControlesBorrarCompra()
        InhabilitarControlesGenerales()
        CeldasInteresesSoloLectura(True)
        btnAceptar.Enabled = True
    End Sub

    Private Sub LimpiarGridsDeImpuestos()
        LlenarGridsDeImpuestos(pDGyCP, dgvImpuestosR, dgvImpuestosT)
    End Sub

    ''' <summary>
    ''' Only the date picker follows the argument. The add button is always enabled and the
    ''' delete-all button always disabled, whatever value is passed.
    ''' </summary>
    Private Sub HabilitarControlesAgregaGenerales(Habilitar As Boolean)
        dtpFecha.Enabled = Habilitar
        btnAgregarProducto.Enabled = True
        btnBorraTodo.Enabled = False
    End Sub

    Private Sub HabilitarBotonAgregaYBorraTodo(Habilitar As Boolean)
        'pProcesoDeOperacion: 1=Ver, 2=Agregar, 3=Modificar, 4=Borrar
        If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
            ' Passing False changes nothing, so this can enable the two buttons but never disable
            ' them, and only in modes 2 and 3.
            If Habilitar = True Then
                btnAgregarProducto.Enabled = Habilitar
                btnBorraTodo.Enabled = Habilitar
            End If
        End If
    End Sub

    Private Sub InhabilitarControlesGenerales()
        dtpFecha.Enabled = False
        btnAgregarProducto.Enabled = False
        btnBorraTodo.Enabled = False
    End Sub
#End Region

    ''' <summary>
    ''' Copies the p-prefixed values into the display controls and reloads the tax grids from
    ''' pDGyCP.
    ''' </summary>
    Public Sub InicializarControl()
        ' Cargando stays True while the controls are filled and is reset at the end, so any
        ' handler that checks it can tell that loading is in progress.
        Cargando = True
        tbAlmacenNombre.Text = pALMNombre.Trim
        tbProveedor.Text = pPRV
        tbProveedorNombre.Text = pPRVNombre
        tbIdCompraEO.Text = pIdCompraE
        tbIdCompraDO.Text = pIdCompraD
        tbDocumento.Text = pTDDDescripcion
        tbNotaORemision.Text = pNOR
        tbSFactura.Text = pSerie
        tbNFactura.Text = pFolio
        ' A null or DBNull date leaves the picker at its current value instead of failing in
        ' CDate.
        If Not (IsDBNull(pFPedido) Or IsNothing(pFPedido)) Then dtpFechaPedido.Value = CDate(pFPedido)
        If Not (IsDBNull(pFSurtido) Or IsNothing(pFSurtido)) Then dtpFechaSurtido.Value = CDate(pFSurtido)
        ' The pattern shows two to six decimals, so 1234.5 becomes "1,234.50" and 0.1234567
        ' becomes "0.123457".
        tbCantidad.Text = Format(pCantidad, "###,###,###,##0.00####")
        tbProducto.Text = pPRO.ToString.Trim
        tbProductoDescripcion.Text = pPRODescripcion.ToString.Trim
        tbCostoMN.Text = Format(pCostoMN, "###,###,###,##0.00####")
        LlenarGridsDeImpuestos(pDGyCP, dgvImpuestosR, dgvImpuestosT)
        Cargando = False

    End Sub
#End Region


End Class

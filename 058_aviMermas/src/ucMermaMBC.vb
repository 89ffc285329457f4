' Records a loss (merma) of goods taken from the lines of one purchase, as a user control hosted
' by a form. The host sets the write-only properties and then calls InicializarControl, which
' loads the loss types and, for an existing record, runs the query path that fills the header
' fields, the purchase in dgvCompras and the stored lines in dgvProductosSEL. Entering a purchase
' row loads its lines with their existence into dgvProductosPE; clicking a line's quantity cell
' captures an amount and appends a pending line (IdMermaD 0) to dgvProductosSEL, while
' SumarValoresSeleccionados keeps article, piece and amount totals as running sums in text boxes.
' On accept, mode 3 validates and saves the header and then each line, and mode 4 deletes the
' whole record; each raises CerrarElControl on success. Modes 4 and 7 only show data, since both
' grid click handlers return at once in those modes.
Imports System.Data.OleDb

''' <summary>
''' Three sets of column-index constants fix cell positions: rc_ for dgvCompras, gp_ for
''' dgvProductosPE and ps_ for dgvProductosSEL. From IdCompraE through ClaveSAT each ps_ index is
''' the gp_ index plus one, because dgvProductosSEL has IdMermaD first and a delete column last.
''' </summary>
Public Class ucMermaMBC

    'Estructura de columnas de dgvCompras
    Const rc_IdCompraE As Integer = 0
    Const rc_Proveedor As Integer = 1
    Const rc_ProveedorNombre As Integer = 2
    Const rc_Almacen As Integer = 3
    Const rc_AlmacenReceptor As Integer = 4
    Const rc_Fecha As Integer = 5
    Const rc_TDDocumento As Integer = 6
    Const rc_TDDocumentoDescripcion As Integer = 7
    Const rc_SFactura As Integer = 8
    Const rc_NFactura As Integer = 9
    Const rc_Remision As Integer = 10
    Const rc_OrdenDeCompra As Integer = 11
    Const rc_FechaPedido As Integer = 12
    Const rc_FechaSurtido As Integer = 13
    Const rc_TotalPedido As Integer = 14
    Const rc_TotalSurtido As Integer = 15
    Const rc_Anticipo As Integer = 16
    Const rc_ACredito As Integer = 17
    Const rc_TotalPagado As Integer = 18
    Const rc_PorcDescuento As Integer = 19
    Const rc_Descuento As Integer = 20
    Const rc_TipoMoneda As Integer = 21
    Const rc_TipoCambio As Integer = 22
    Const rc_Plazo As Integer = 23
    Const rc_PDTiempoDescripcion As Integer = 24
    Const rc_PiezasTSuridas As Integer = 25
    Const rc_PiezasTDProveedor As Integer = 26
    Const rc_PiezasTVendidas As Integer = 27
    Const rc_PiezasTDCliente As Integer = 28
    Const rc_PiezasTAInventario As Integer = 29
    Const rc_PiezasTRInventario As Integer = 30
    Const rc_PiezasTMerma As Integer = 31
    Const rc_PiezasTExistencia As Integer = 32
    Const rc_PiezasTApartado As Integer = 33
    Const rc_ValorTCostoMN As Integer = 34
    Const rc_ValorTCostoME As Integer = 35
    Const rc_Situacion As Integer = 36
    Const rc_FechaIngreso As Integer = 37
    Const rc_UsuarioIngreso As Integer = 38
    Const rc_APartirDe As Integer = 39
    Const rc_EquivalenciaEnDias As Integer = 40
    Const rc_IdCompraEO As Integer = 41


    ''' <summary>
    ''' Column count of dgvCompras; the indices above run from 0 to 41.
    ''' </summary>
    Const rc_Columnas As Integer = 42
    'Fin Estructura de columnas dgvCompras

    'Estructura Grid de productos proveidos por el proveedor
    Const gp_IdCompraE As Integer = 0
    Const gp_IdCompraD As Integer = 1
    Const gp_Secuencia As Integer = 2
    Const gp_Cantidad As Integer = 3
    Const gp_Producto As Integer = 4
    Const gp_Descripcion As Integer = 5
    Const gp_Presentacion As Integer = 6
    Const gp_Contenido As Integer = 7
    Const gp_CveUnidad As Integer = 8
    Const gp_Unidad As Integer = 9
    Const gp_PrecioUnitario As Integer = 10
    Const gp_Descuento As Integer = 11
    Const gp_ImpuestoR As Integer = 12
    Const gp_ImpuestoT As Integer = 13
    Const gp_Total As Integer = 14
    Const gp_ClaveSAT As Integer = 15
    ''' <summary>
    ''' Column count of dgvProductosPE; the indices above run from 0 to 15.
    ''' </summary>
    Const gp_Columnas As Integer = 16
    'Fin Estructura del grid de productos proveidos por proveedor

    'Estructura Grid de productos seleccionados para traspaso
    Const ps_IdMermaD As Integer = 0
    Const ps_IdCompraE As Integer = 1
    Const ps_IdCompraD As Integer = 2
    Const ps_Secuencia As Integer = 3
    Const ps_Cantidad As Integer = 4
    Const ps_Producto As Integer = 5
    Const ps_Descripcion As Integer = 6
    Const ps_Presentacion As Integer = 7
    Const ps_Contenido As Integer = 8
    Const ps_CveUnidad As Integer = 9
    Const ps_Unidad As Integer = 10
    Const ps_PrecioUnitario As Integer = 11
    Const ps_Descuento As Integer = 12
    Const ps_ImpuestoR As Integer = 13
    Const ps_ImpuestoT As Integer = 14
    Const ps_Total As Integer = 15
    Const ps_ClaveSAT As Integer = 16
    ''' <summary>
    ''' The delete-click handler finds this column by its name dgvBorrarS, not by this index.
    ''' </summary>
    Const ps_Borrar As Integer = 17
    ''' <summary>
    ''' Column count of dgvProductosSEL; the indices above run from 0 to 17.
    ''' </summary>
    Const ps_Columnas As Integer = 18
    'Fin Estructura Grid de productos seleccionados para traspaso

    WriteOnly Property Servidor As String
        Set(value As String)
            ' The server and database names are passed with each call to oMantCompras and
            ' oMantMermas as the connection target.
            pServidor = value
        End Set
    End Property
    ''' <summary>
    ''' Every property of the control is write-only; the values are kept only in the p-prefixed
    ''' fields below.
    ''' </summary>
    WriteOnly Property BaseDeDatos As String
        Set(value As String)
            pBaseDeDatos = value
        End Set
    End Property

    WriteOnly Property DGyCP As DataSet
        Set(value As DataSet)
            pDGyCP = value
        End Set
    End Property
    ''' <summary>
    ''' Warehouse key that InicializarControl shows in tbAlmacen and RegrabarMerma sends with the
    ''' header save.
    ''' </summary>
    WriteOnly Property Almacen As Integer
        Set(value As Integer)
            pAlmacen = value
        End Set
    End Property
    ''' <summary>
    ''' Must be set before InicializarControl, which calls Trim on it.
    ''' </summary>
    WriteOnly Property AlmacenNombre As String
        Set(value As String)
            pAlmacenNombre = value
        End Set
    End Property
    ''' <summary>
    ''' IdMermaE of the record to load; InicializarControl shows it in tbIdMermaE, and a value of 0
    ''' or less makes btnAceptarClick skip the query, so the screen stays empty.
    ''' </summary>
    WriteOnly Property Registro As Integer
        Set(value As Integer)
            pRegistro = value
        End Set
    End Property

    ''' <summary>
    ''' Mode code: 0 queries, 3 adds or modifies, 4 deletes, and 7 is loaded like 4 while accept
    ''' does nothing for it. InicializarControl, btnAceptarClick and both grid click handlers branch
    ''' on it.
    ''' </summary>
    WriteOnly Property ProcesoDeOperacion As Integer
        Set(value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property
    ''' <summary>
    ''' User name sent with every header and line save.
    ''' </summary>
    WriteOnly Property Usuario As String
        Set(value As String)
            pUsuario = value
        End Set
    End Property

    ''' <summary>
    ''' Set True for the duration of InicializarControl and False at its end.
    ''' </summary>
    Private pCargando As Boolean = True
    ''' <summary>
    ''' True while MoverInformacionAPantalla adds the purchase row, so the RowEnter that Rows.Add
    ''' can raise does not start a product query for a row whose cells are still empty.
    ''' </summary>
    Private pCargandoGrid As Boolean = False

    Private pServidor As String = Nothing
    Private pBaseDeDatos As String = Nothing

    Private pDGyCP As DataSet = Nothing
    ''' <summary>
    ''' Assigning Nothing to an Integer field gives 0, so pAlmacen, pRegistro, the mode and the grid
    ''' positions below all start at 0.
    ''' </summary>
    Private pAlmacen As Integer = Nothing
    Private pAlmacenNombre As String = Nothing
    Private pRegistro As Integer = Nothing

    Private pProcesoDeOperacion As Integer = Nothing
    Private pUsuario As String = Nothing

    ''' <summary>
    ''' Row of dgvCompras last entered, set by dgvCompras_RowEnter; dgvProductos_CellClick colours
    ''' this row when a quantity is taken.
    ''' </summary>
    Private pRCompras As Integer = Nothing
    Private pCCompras As Integer = Nothing

    ''' <summary>
    ''' Row of dgvProductosPE last entered, set by dgvProductos_RowEnter and coloured together with
    ''' the purchase row.
    ''' </summary>
    Private pRProducto As Integer = Nothing
    Private pCProducto As Integer = Nothing

    Private pRPRecibido As Integer = Nothing
    Private pCPRecibido As Integer = Nothing

    ''' <summary>
    ''' Data access objects for all queries and saves. Each call receives the database and server
    ''' names; save and delete calls return a reader whose first row has a Resultado field that the
    ''' code checks for OK or NOK.
    ''' </summary>
    Dim oMantCompras As New clsALVIVIO.clsMantCompras
    Dim oMantMermas As New clsAVI7N.clsMantMermas

    ''' <summary>
    ''' Clicking the dgvCantidad cell of a purchase line offers that line's existence minus the
    ''' pieces already picked in unsaved lines for the same IdCompraD. For example, with an
    ''' existence of 10 and two pending picks of 3, the third click offers 4.
    ''' </summary>
    Private Sub dgvProductos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductosPE.CellClick
        Dim GCantidadE As Decimal = 0
        Dim GCantidadS As Decimal = 0
        Dim Q As Integer = 0
        Dim MinVal As Decimal = 0.0
        Dim MaxVal As Decimal = 0.0

        ' Column 0 and the header row (RowIndex -1) are ignored.
        If e.ColumnIndex > 0 AndAlso e.RowIndex >= 0 Then
            If dgvProductosPE.Columns(e.ColumnIndex).Name = "dgvCantidad" Then

                ' Modes 4 and 7 only show the lines, so no quantity is captured.
                If pProcesoDeOperacion = 7 Or pProcesoDeOperacion = 4 Then
                    Exit Sub
                End If

                GCantidadE = 0
                GCantidadS = 0
                Q = 0
                MinVal = 0.0
                MaxVal = 0.0

                ' Index 3 is gp_Cantidad. A non-numeric existence leaves GCantidadE at 0, which
                ' falls through to the no-existence message.
                If IsNumeric(dgvProductosPE.Item(3, e.RowIndex).Value) Then
                    GCantidadE = dgvProductosPE.Item(gp_Cantidad, e.RowIndex).Value
                    GCantidadE -= CantidadSeleccionadaDe(dgvProductosPE.Item(gp_IdCompraD, e.RowIndex).Value)
                End If

                If Convert.ToInt32(GCantidadE) > 0 Then
                    ' Convert.ToInt32 rounds to the nearest even integer. An existence of 0.4
                    ' gives 0, as the capture of whole pieces would, so it gets the no-existence
                    ' message below. An existence of 2.5 proposes 2.
                    Q = Convert.ToInt32(GCantidadE)

                    ' The capture is bounded from 0.001 to the exact remaining existence, so a
                    ' fraction can be taken although the proposed value is whole. For example, a
                    ' remaining 6.25 proposes 6 and accepts anything up to 6.25.
                    MinVal = 0.001
                    MaxVal = GCantidadE

                    If Q > 0 Then
                        Dim oCapturaValor As New clsCapturarValor.clsCapturaValor

                        oCapturaValor.SeleccionDeIngreso = "C"
                        oCapturaValor.ValorEstablecido = Q
                        oCapturaValor.ValorMinimo = MinVal
                        oCapturaValor.ValorMaximo = MaxVal

                        oCapturaValor.CapturarValor()

                        ' Only the exit code A records anything; any other exit leaves both grids
                        ' untouched and just releases the capture object.
                        If oCapturaValor.Salir = "A" Then
                            ' OK is 1 for a positive amount and 0 otherwise, and it is the article
                            ' count passed to the totals.
                            Dim OK As Integer = IIf(oCapturaValor.ValorEstablecido > 0, 1, 0)

                            GCantidadS = oCapturaValor.ValorEstablecido

                            Dim GImporteBruto As Decimal = 0

                            Dim GPrecio As Decimal = 0

                            GPrecio = dgvProductosPE.Item(gp_PrecioUnitario, e.RowIndex).Value
                            ' The line amount is only price times quantity, for example 12.50 x 4
                            ' = 50.00. Discount and taxes are copied into their columns but not
                            ' applied.
                            GImporteBruto = GPrecio * GCantidadS

                            If OK > 0 Then
                                ' Marks the purchase and the product line that have picks, using
                                ' the positions stored by the RowEnter handlers.
                                dgvCompras.Rows(pRCompras).DefaultCellStyle.BackColor = Color.Green
                                dgvCompras.Rows(pRCompras).DefaultCellStyle.ForeColor = Color.Yellow

                                dgvProductosPE.Rows(pRProducto).DefaultCellStyle.BackColor = Color.Green
                                dgvProductosPE.Rows(pRProducto).DefaultCellStyle.ForeColor = Color.Yellow

                                ' Each pick becomes a new row, even for a line picked before.
                                ' IdMermaD 0 marks the row as unsaved, which is how
                                ' CantidadSeleccionadaDe and RegrabarMerma tell it from stored
                                ' lines.
                                Dim NewRow As Object() = New Object(ps_Columnas) {}
                                dgvProductosSEL.Rows.Add(NewRow)
                                dgvProductosSEL.Item(ps_IdMermaD, dgvProductosSEL.Rows.Count - 1).Value = 0
                                dgvProductosSEL.Item(ps_IdCompraE, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE.Item(gp_IdCompraE, e.RowIndex).Value
                                dgvProductosSEL.Item(ps_IdCompraD, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE.Item(gp_IdCompraD, e.RowIndex).Value
                                dgvProductosSEL.Item(ps_Cantidad, dgvProductosSEL.Rows.Count - 1).Value = GCantidadS
                                dgvProductosSEL.Item(ps_Producto, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE.Item(gp_Producto, e.RowIndex).Value
                                dgvProductosSEL.Item(ps_Descripcion, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE.Item(gp_Descripcion, e.RowIndex).Value
                                dgvProductosSEL.Item(ps_Presentacion, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE.Item(gp_Presentacion, e.RowIndex).Value
                                dgvProductosSEL.Item(ps_Contenido, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE.Item(gp_Contenido, e.RowIndex).Value
                                dgvProductosSEL.Item(ps_CveUnidad, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE.Item(gp_CveUnidad, e.RowIndex).Value
                                dgvProductosSEL.Item(ps_Unidad, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE.Item(gp_Unidad, e.RowIndex).Value
                                dgvProductosSEL.Item(ps_PrecioUnitario, dgvProductosSEL.Rows.Count - 1).Value = GPrecio
                                dgvProductosSEL.Item(ps_Descuento, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE.Item(gp_Descuento, e.RowIndex).Value
                                dgvProductosSEL.Item(ps_ImpuestoR, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE.Item(gp_ImpuestoR, e.RowIndex).Value
                                dgvProductosSEL.Item(ps_ImpuestoT, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE.Item(gp_ImpuestoT, e.RowIndex).Value
                                dgvProductosSEL.Item(ps_Total, dgvProductosSEL.Rows.Count - 1).Value = GImporteBruto
                                dgvProductosSEL.Item(ps_ClaveSAT, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE.Item(gp_ClaveSAT, e.RowIndex).Value

                                ' Adds one article, the quantity and the amount to the displayed
                                ' totals.
                                SumarValoresSeleccionados(OK, GCantidadS, GImporteBruto)
                            End If
                        End If

                        ' The capture object is released whether or not a value was accepted.
                        oCapturaValor.Finalizar()
                        oCapturaValor = Nothing
                    End If
                Else
                    MsgBox("No hay existencia para traspaso de mercancia.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "SIN EXISTENCIA")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes a selected line after confirmation. It calls BorrarDatosMermaD with the header and
    ''' line ids first, and the grid row and totals change only when the reader's first row says OK.
    ''' </summary>
    Private Sub dgvProductosSEL_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductosSEL.CellClick
        Dim dRcd As OleDbDataReader = Nothing
        Dim Producto As String = Nothing
        Dim Cantidad As Decimal = 0
        Dim IdMermaE As Integer = 0
        Dim IdMermaD As Integer = 0

        ' The header row and column 0 are ignored, and modes 4 and 7 allow no deletion.
        If e.ColumnIndex > 0 AndAlso e.RowIndex >= 0 Then
            If pProcesoDeOperacion = 7 Or pProcesoDeOperacion = 4 Then
                Exit Sub
            End If

            If dgvProductosSEL.Columns(e.ColumnIndex).Name = "dgvBorrarS" Then
                If dgvProductosSEL.Item(ps_Producto, e.RowIndex).Value.ToString.Trim.Length > 0 Then
                    Producto = dgvProductosSEL.Item(ps_Producto, e.RowIndex).Value.ToString.Trim
                End If
                ' A non-numeric quantity is shown and subtracted as 0.
                If IsNumeric(dgvProductosSEL.Item(ps_Cantidad, e.RowIndex).Value) Then
                    Cantidad = dgvProductosSEL.Item(ps_Cantidad, e.RowIndex).Value
                End If
                ' DefaultButton2 makes No the default answer, so pressing Enter does not delete.
                If MsgBox("Desea borrar el producto de merma [" & Producto.Trim & "] con la cantidad [" & Format(Cantidad, "###,###,###,##0.000") & "]..?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "BORRAR PRODUCTO") = MsgBoxResult.Yes Then
                    If IsNumeric(tbIdMermaE.Text) Then
                        ' tbIdMermaE holds pRegistro, written there by InicializarControl.
                        IdMermaE = tbIdMermaE.Text
                    End If
                    If IsNumeric(dgvProductosSEL.Item(ps_IdMermaD, e.RowIndex).Value) Then
                        IdMermaD = dgvProductosSEL.Item(ps_IdMermaD, e.RowIndex).Value
                    End If
                    dRcd = oMantMermas.BorrarDatosMermaD(pBaseDeDatos, pServidor, IdMermaE, IdMermaD)
                    If dRcd.HasRows Then
                        dRcd.Read()
                        If dRcd("Resultado") = "OK" Then
                            ' Negative arguments undo what the pick added. Removing 4 pieces worth
                            ' 50.00 from totals of 3 / 10.000 / 120.00 leaves 2 / 6.000 / 70.00.
                            ' The totals change before the row is removed because the amount is
                            ' read from that row.
                            SumarValoresSeleccionados(-1, -Cantidad, -CDec(dgvProductosSEL.Item(ps_Total, e.RowIndex).Value))
                            dgvProductosSEL.Rows.Remove(dgvProductosSEL.Rows(e.RowIndex))
                        End If
                    End If
                    dRcd.Close()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' The accept action depends on the current mode, set through ProcesoDeOperacion.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        btnAceptarClick()
    End Sub

    ''' <summary>
    ''' sender is typed Object, so backcolor and selectall are bound at run time; the empty Catch
    ''' ignores a sender lacking them.
    ''' </summary>
    Private Sub CamposDeTexto_GotFocus(sender As Object, e As EventArgs) Handles tbDescripcion.GotFocus, tbMotivo.GotFocus
        Try
            sender.backcolor = Color.Yellow
            sender.selectall()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Restores the default window colour that GotFocus replaced with yellow.
    ''' </summary>
    Private Sub CamposDeTexto_LostFocus(sender As Object, e As EventArgs) Handles tbDescripcion.LostFocus, tbMotivo.LostFocus
        Try
            sender.backcolor = SystemColors.Window
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Stores the position and loads the lines of the entered purchase into dgvProductosPE, except
    ''' while pCargandoGrid is set.
    ''' </summary>
    Private Sub dgvCompras_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCompras.RowEnter
        Dim IdDato As Integer = 0
        pRCompras = e.RowIndex
        pCCompras = e.ColumnIndex
        ' The purchase key is read before the pCargandoGrid check, but it is used only when a
        ' query runs.
        IdDato = CType(dgvCompras.Item(rc_IdCompraE, e.RowIndex).Value, Integer)
        If Not pCargandoGrid Then
            BuscarProductosDeCompra(IdDato)
        End If
    End Sub

    Private Sub dgvProductos_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductosPE.RowEnter
        pRProducto = e.RowIndex
        pCProducto = e.ColumnIndex
    End Sub

    Private Sub dgvProductosRecibidos_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductosSEL.RowEnter
        pRPRecibido = e.RowIndex
        pCPRecibido = e.ColumnIndex
    End Sub

    ''' <summary>
    ''' Deletes the record by its IdMermaE. It returns False only when the reader's first row says
    ''' NOK, so an id of 0 or an empty reader returns True and the control closes.
    ''' </summary>
    Private Function btnBorrarClick() As Boolean
        btnBorrarClick = True
        Dim dRcd As OleDbDataReader = Nothing
        Dim IdMermaE As Integer = 0
        If IsNumeric(tbIdMermaE.Text) Then
            IdMermaE = tbIdMermaE.Text
        End If
        If IdMermaE > 0 Then
            dRcd = oMantMermas.BorrarDatosMermaE(pBaseDeDatos, pServidor, IdMermaE)
            If dRcd.HasRows Then
                dRcd.Read()
                If dRcd("Resultado") = "NOK" Then
                    MsgBox("Ocurrio un problema al borrar el registro de merma con numero[" & tbIdMermaE.Text.Trim & "]. Notifique a su administrador de sistemas.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "BORRAR REGISTRO DE MERMA")
                    btnBorrarClick = False
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Saves the header, then walks dgvProductosSEL: rows with IdMermaD 0 are inserted and others
    ''' are updated. The first NOK stops the loop and returns False, and rows sent before it stay
    ''' stored. A NOK or empty result on the header sends no lines.
    ''' </summary>
    Private Function RegrabarMerma() As Boolean
        RegrabarMerma = True

        Dim dRcd As OleDbDataReader = Nothing

        Dim IdMermaE As Integer = 0
        Dim TipoDeMerma As String = Nothing
        Dim Fecha As Date = Nothing
        Dim Descripcion As Object = Nothing
        Dim Motivo As Object = Nothing

        If IsNumeric(tbIdMermaE.Text) Then
            IdMermaE = tbIdMermaE.Text
        End If
        TipoDeMerma = cmbTipoDeMerma.SelectedValue
        Fecha = dtpFecha.Value
        Descripcion = tbDescripcion.Text.Trim
        Motivo = tbMotivo.Text.Trim

        dRcd = oMantMermas.RegrabarDatosMermaE(pBaseDeDatos, pServidor, IdMermaE, pAlmacen, Fecha, TipoDeMerma, Descripcion, Motivo, pUsuario)
        If dRcd.HasRows Then
            dRcd.Read()
            If dRcd("Resultado") = "OK" Then
                ' The lines are sent with the IdMermaE that the header save returns, not with the
                ' value read from tbIdMermaE.
                IdMermaE = dRcd("IdMermaE")

                For Each row As DataGridViewRow In Me.dgvProductosSEL.Rows
                    Dim IdMermaD As Integer = 0
                    Dim IdCompraE As Integer = 0
                    Dim IdCompraD As Integer = 0
                    Dim ClaveProducto As Object = Nothing
                    Dim Cantidad As Decimal = 0

                    IdMermaD = row.Cells(ps_IdMermaD).Value
                    IdCompraE = row.Cells(ps_IdCompraE).Value
                    IdCompraD = row.Cells(ps_IdCompraD).Value
                    ClaveProducto = row.Cells(ps_Producto).Value
                    Cantidad = row.Cells(ps_Cantidad).Value

                    ' IdMermaD 0 marks a line picked in this session that has not been stored yet.
                    If IdMermaD = 0 Then
                        ' The previous reader, first the header's, is closed before dRcd is reused
                        ' for this row's call.
                        dRcd.Close()
                        dRcd = oMantMermas.GrabarDatosMermaD(pBaseDeDatos, pServidor, IdMermaE, IdCompraE, IdCompraD, ClaveProducto, Cantidad, pUsuario)
                        If dRcd.HasRows Then
                            dRcd.Read()
                            If dRcd("Resultado") = "NOK" Then
                                RegrabarMerma = False
                                Exit For
                            Else
                                ' Writing the new IdMermaD back makes a later save of the same
                                ' grid update this row instead of inserting it again, and stops
                                ' CantidadSeleccionadaDe from counting it.
                                row.Cells(ps_IdMermaD).Value = dRcd("IdMermaD")
                            End If
                        End If
                    Else
                        dRcd.Close()
                        dRcd = oMantMermas.RegrabarDatosMermaD(pBaseDeDatos, pServidor, IdMermaE, IdMermaD, IdCompraE, IdCompraD, ClaveProducto, Cantidad, pUsuario)
                        If dRcd.HasRows Then
                            dRcd.Read()
                            If dRcd("Resultado") = "NOK" Then
                                RegrabarMerma = False
                                Exit For
                            End If
                        End If
                    End If
                Next
                ' The confirmation message appears only when every line was saved.
                If RegrabarMerma Then
                    MsgBox("Merma actualizada.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "MERMA")
                End If
            Else
                RegrabarMerma = False
            End If
        End If
        ' Closes the last reader used, whether it came from the header or from a line.
        dRcd.Close()

    End Function

    ''' <summary>
    ''' Checks in order the loss type, the short description, the motive and at least one line. It
    ''' stops at the first failure, shows its message and moves focus to that field.
    ''' </summary>
    Private Function ValidarInformacion() As Boolean
        ValidarInformacion = True

        If ValidarInformacion Then
            ' LlenaCombo leaves SelectedIndex at -1, so a type must be chosen explicitly.
            If cmbTipoDeMerma.SelectedIndex < 0 Then
                MsgBox("Debe seleccionar un tipo de merma.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "TIPO DE MERMA")
                ValidarInformacion = False
                cmbTipoDeMerma.Select()
                cmbTipoDeMerma.Focus()
            End If
        End If

        If ValidarInformacion Then
            If tbDescripcion.Text.Trim.Length = 0 Then
                MsgBox("Debe especificar una descripción para el registro.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "DESCRIPCION BREVE")
                ValidarInformacion = False
                tbDescripcion.Select()
                tbDescripcion.Focus()
            End If
        End If

        If ValidarInformacion Then
            If tbMotivo.Text.Trim.Length = 0 Then
                MsgBox("Debe especificar una descripción detallada del motivo de la merma.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "DESCRIPCION DETALLADA")
                ValidarInformacion = False
                tbMotivo.Select()
                tbMotivo.Focus()
            End If
        End If

        If ValidarInformacion Then
            If dgvProductosSEL.Rows.Count = 0 Then
                MsgBox("Debe seleccionar productos para el traspaso.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "SELECCIONE PRODUCTOS")
                ValidarInformacion = False
                dgvProductosSEL.Select()
                dgvProductosSEL.Focus()
            End If
        End If

    End Function

    ''' <summary>
    ''' Raised only after a successful save in mode 3 or a confirmed, successful delete in mode 4,
    ''' so the host can close the control.
    ''' </summary>
    Public Event CerrarElControl()

    ''' <summary>
    ''' Dispatches on pProcesoDeOperacion; any mode other than 0, 3 and 4, including 7, does nothing
    ''' here.
    ''' </summary>
    Private Sub btnAceptarClick()
        Dim dsData As DataSet = New DataSet
        If pProcesoDeOperacion = 0 Then
            'CONSULTA
            If pRegistro > 0 Then
                ' The screen is filled only when a Compras table with at least one row comes back;
                ' MoverInformacionAPantalla also reads the MermaE and MermaD tables of the same
                ' DataSet.
                dsData = oMantMermas.DSConsultaComprasPorMerma(pBaseDeDatos, pServidor, pRegistro)
                If dsData.Tables.Count > 0 Then
                    If dsData.Tables.Contains("Compras") Then
                        If dsData.Tables("Compras").Rows.Count > 0 Then
                            MoverInformacionAPantalla(dsData)
                        End If
                    End If
                End If
            End If
        ElseIf pProcesoDeOperacion = 3 Then
            'AGREGAR/MODIFICAR
            If ValidarInformacion() Then
                ' The control closes only if validation passes and every save returns OK.
                If RegrabarMerma() Then
                    RaiseEvent CerrarElControl()
                End If
            End If
        ElseIf pProcesoDeOperacion = 4 Then
            ' No is the default answer, so pressing Enter keeps the record.
            If MsgBox("Desea borrar el registro completo de merma con numero[" & tbIdMermaE.Text.Trim & "].?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "BORRAR REGISTRO DE MERMA") = MsgBoxResult.Yes Then
                If btnBorrarClick() Then
                    RaiseEvent CerrarElControl()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the lines of one purchase with their existence. A missing Productos table shows a
    ''' not-found message, while a present but empty one leaves dgvProductosPE as it was.
    ''' </summary>
    Private Sub BuscarProductosDeCompra(IdCompraE As Integer)
        Dim dsData As DataSet = New DataSet
        dsData = oMantCompras.DSConsultaProductosParaTraspaso(pBaseDeDatos, pServidor, IdCompraE)
        If dsData.Tables.Contains("Productos") Then
            If dsData.Tables("Productos").Rows.Count > 0 Then
                MoverInformacionDeProductosAPantalla(dsData)
            End If
        Else
            MsgBox("El registro no existe.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "REGISTRO NO ENCONTRADO")
        End If
    End Sub

    ''' <summary>
    ''' The pieces of a purchase line in lines not yet stored (IdMermaD 0); the stored ones are
    ''' already out of the existence shown.
    ''' </summary>
    Private Function CantidadSeleccionadaDe(IdCompraD As Object) As Decimal
        CantidadSeleccionadaDe = 0
        For Each row As DataGridViewRow In dgvProductosSEL.Rows
            ' Example: with pending picks of 3 and 2 for this IdCompraD and a stored line of 5,
            ' the result is 5.
            If row.Cells(ps_IdMermaD).Value = 0 AndAlso row.Cells(ps_IdCompraD).Value = IdCompraD Then
                CantidadSeleccionadaDe += row.Cells(ps_Cantidad).Value
            End If
        Next
    End Function

    ''' <summary>
    ''' Enables the type and short description for mode 3; ControlesConsulta disables them for modes
    ''' 4 and 7.
    ''' </summary>
    Private Sub ControlesAgregaModifica()
        cmbTipoDeMerma.Enabled = True
        tbDescripcion.Enabled = True
    End Sub

    Private Sub ControlesConsulta()
        cmbTipoDeMerma.Enabled = False
        tbDescripcion.Enabled = False
    End Sub

    ''' <summary>
    ''' Must run after the properties are set. For modes 3, 4 and 7 it sets the mode to 0 around
    ''' btnAceptarClick and then restores it, so the existing record is loaded by the query path
    ''' before the real mode applies.
    ''' </summary>
    Public Sub InicializarControl()
        tbAlmacen.Text = pAlmacen
        tbAlmacenNombre.Text = pAlmacenNombre.Trim
        tbIdMermaE.Text = pRegistro
        pCargando = True

        ' The type list is loaded before the query, because MoverInformacionAPantalla selects the
        ' type by its value.
        LlenaCombo()

        ' Mode 0 loads nothing here; its query runs only when btnAceptar is clicked.
        If pProcesoDeOperacion <> 0 Then
            If pProcesoDeOperacion = 3 Then
                pProcesoDeOperacion = 0
                btnAceptarClick()
                ControlesAgregaModifica()
                pProcesoDeOperacion = 3
            ElseIf pProcesoDeOperacion = 4 Then
                pProcesoDeOperacion = 0
                btnAceptarClick()
                ControlesConsulta()
                pProcesoDeOperacion = 4
            ElseIf pProcesoDeOperacion = 7 Then
                pProcesoDeOperacion = 0
                btnAceptarClick()
                ControlesConsulta()
                pProcesoDeOperacion = 7
            End If
        End If
        pCargando = False
    End Sub

    ''' <summary>
    ''' Copies the reader into a table named TDM and binds the combo, with TipoDeMerma as the value
    ''' and Descripcion as the text. If the reader has no rows, the combo is left unbound.
    ''' </summary>
    Private Sub LlenaCombo()

        Dim dRcd As OleDbDataReader = Nothing
        Dim dsData As DataSet = New DataSet
        dRcd = oMantMermas.ConsultaTiposDeMerma(pBaseDeDatos, pServidor)
        If dRcd.HasRows Then
            dsData.Tables.Add("TDM")
            dsData.Tables("TDM").Load(dRcd)
            If dsData.Tables.Contains("TDM") Then
                If dsData.Tables("TDM").Rows.Count > 0 Then
                    cmbTipoDeMerma.DataSource = dsData.Tables("TDM")
                    cmbTipoDeMerma.ValueMember = "TipoDeMerma"
                    cmbTipoDeMerma.DisplayMember = "Descripcion"
                    ' Starts with no type chosen, so ValidarInformacion asks for one.
                    cmbTipoDeMerma.SelectedIndex = -1
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Fills the header fields from the first MermaE row, one dgvCompras row from the first Compras
    ''' row, and dgvProductosSEL from every MermaD row. dgvCompras is cleared first, while the
    ''' selected lines and the totals are added to whatever they already hold.
    ''' </summary>
    Private Sub MoverInformacionAPantalla(dsData As DataSet)
        dgvCompras.Rows.Clear()
        dgvCompras.DataSource = Nothing

        Dim dRow As DataRow

        'Merma
        dRow = dsData.Tables("MermaE").Rows(0)

        ' Selecting by value works only after LlenaCombo has bound the list.
        cmbTipoDeMerma.SelectedValue = dRow("TipoDeMerma")
        tbDescripcion.Text = dRow("Descripcion").ToString.Trim
        tbMotivo.Text = dRow("Motivo").ToString.Trim

        '\\Compras
        'Compras Cabecera
        dRow = dsData.Tables("Compras").Rows(0)

        Dim NewRow As Object() = New Object(rc_Columnas) {}
        ' Suppresses the product query in dgvCompras_RowEnter while the new row is still blank.
        pCargandoGrid = True
        dgvCompras.Rows.Add(NewRow)
        dgvCompras.Item(rc_IdCompraE, dgvCompras.Rows.Count - 1).Value = dRow("IdCompraE")
        dgvCompras.Item(rc_Proveedor, dgvCompras.Rows.Count - 1).Value = dRow("Proveedor")
        dgvCompras.Item(rc_ProveedorNombre, dgvCompras.Rows.Count - 1).Value = dRow("ProveedorNombre").ToString.Trim
        dgvCompras.Item(rc_Almacen, dgvCompras.Rows.Count - 1).Value = dRow("AlmacenCompra")
        dgvCompras.Item(rc_AlmacenReceptor, dgvCompras.Rows.Count - 1).Value = dRow("AlmacenNombreCompra").ToString.Trim
        dgvCompras.Item(rc_Fecha, dgvCompras.Rows.Count - 1).Value = dRow("Fecha")
        dgvCompras.Item(rc_TDDocumento, dgvCompras.Rows.Count - 1).Value = dRow("TipoDeDocumento")
        dgvCompras.Item(rc_TDDocumentoDescripcion, dgvCompras.Rows.Count - 1).Value = dRow("TipoDeDocumentoDescripcion").ToString.Trim
        dgvCompras.Item(rc_SFactura, dgvCompras.Rows.Count - 1).Value = dRow("SFactura")
        dgvCompras.Item(rc_NFactura, dgvCompras.Rows.Count - 1).Value = dRow("NFactura")
        dgvCompras.Item(rc_Remision, dgvCompras.Rows.Count - 1).Value = dRow("Remision")
        dgvCompras.Item(rc_OrdenDeCompra, dgvCompras.Rows.Count - 1).Value = dRow("OrdenDeCompra")
        dgvCompras.Item(rc_FechaPedido, dgvCompras.Rows.Count - 1).Value = dRow("FechaPedido")
        dgvCompras.Item(rc_FechaSurtido, dgvCompras.Rows.Count - 1).Value = dRow("FechaSurtido")
        dgvCompras.Item(rc_TotalPedido, dgvCompras.Rows.Count - 1).Value = dRow("TotalPedido")
        dgvCompras.Item(rc_TotalSurtido, dgvCompras.Rows.Count - 1).Value = dRow("TotalSurtido")
        dgvCompras.Item(rc_Anticipo, dgvCompras.Rows.Count - 1).Value = dRow("Anticipo")
        dgvCompras.Item(rc_ACredito, dgvCompras.Rows.Count - 1).Value = dRow("ACredito")
        dgvCompras.Item(rc_TotalPagado, dgvCompras.Rows.Count - 1).Value = dRow("TotalPagado")
        dgvCompras.Item(rc_PorcDescuento, dgvCompras.Rows.Count - 1).Value = dRow("PorcentajeDescuento")
        dgvCompras.Item(rc_Descuento, dgvCompras.Rows.Count - 1).Value = dRow("TotalImporteDescuentoMN")
        dgvCompras.Item(rc_TipoMoneda, dgvCompras.Rows.Count - 1).Value = dRow("Moneda")
        dgvCompras.Item(rc_TipoCambio, dgvCompras.Rows.Count - 1).Value = dRow("TipoCambio")
        dgvCompras.Item(rc_Plazo, dgvCompras.Rows.Count - 1).Value = dRow("Plazo")
        dgvCompras.Item(rc_PDTiempoDescripcion, dgvCompras.Rows.Count - 1).Value = dRow("PeriodoDeTiempoDescripcion").ToString.Trim
        dgvCompras.Item(rc_PiezasTSuridas, dgvCompras.Rows.Count - 1).Value = dRow("PiezasTSurtidas")
        dgvCompras.Item(rc_PiezasTDProveedor, dgvCompras.Rows.Count - 1).Value = dRow("PiezasTDProveedor")
        dgvCompras.Item(rc_PiezasTVendidas, dgvCompras.Rows.Count - 1).Value = dRow("PiezasTVendidas")
        dgvCompras.Item(rc_PiezasTDCliente, dgvCompras.Rows.Count - 1).Value = dRow("PiezasTDCliente")
        dgvCompras.Item(rc_PiezasTAInventario, dgvCompras.Rows.Count - 1).Value = dRow("PiezasTAInventario")
        dgvCompras.Item(rc_PiezasTRInventario, dgvCompras.Rows.Count - 1).Value = dRow("PiezasTRInventario")
        dgvCompras.Item(rc_PiezasTExistencia, dgvCompras.Rows.Count - 1).Value = dRow("PiezasTExistencia")
        dgvCompras.Item(rc_PiezasTApartado, dgvCompras.Rows.Count - 1).Value = dRow("PiezasTApartado")
        dgvCompras.Item(rc_ValorTCostoMN, dgvCompras.Rows.Count - 1).Value = dRow("TotalPrecioFinalMN")
        dgvCompras.Item(rc_ValorTCostoME, dgvCompras.Rows.Count - 1).Value = dRow("TotalPrecioFinalME")
        dgvCompras.Item(rc_Situacion, dgvCompras.Rows.Count - 1).Value = dRow("Situacion")
        dgvCompras.Item(rc_FechaIngreso, dgvCompras.Rows.Count - 1).Value = dRow("FechaIngreso")
        dgvCompras.Item(rc_UsuarioIngreso, dgvCompras.Rows.Count - 1).Value = dRow("UsuarioIngreso")
        dgvCompras.Item(rc_APartirDe, dgvCompras.Rows.Count - 1).Value = dRow("APartirDe")

        ' The source column name contains spaces and must be written exactly.
        dgvCompras.Item(rc_EquivalenciaEnDias, dgvCompras.Rows.Count - 1).Value = dRow("Equivalencia en dias")
        ' A non-numeric IdCompraEO, such as a null, leaves the cell empty.
        If IsNumeric(dRow("IdCompraEO")) Then
            dgvCompras.Item(rc_IdCompraEO, dgvCompras.Rows.Count - 1).Value = dRow("IdCompraEO")
        End If

        If dRow("Situacion") = "C" Then
            dgvCompras.Rows(dgvCompras.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Gold
        ElseIf dRow("Situacion") = "I" Then
            dgvCompras.Rows(dgvCompras.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Chartreuse
        End If

        Dim FechaPedido As Date = Nothing
        Dim DiasEquivalenciaPago As Integer = 0

        ' Equal supplied and paid totals mark the paid cell green. When less has been paid and
        ' APartirDe is a date, the due date is APartirDe plus Equivalencia en dias, for example
        ' the 1st plus 30 days gives the 31st. If that date is still after now the cell turns red
        ' with gold text, otherwise gold with red text.
        If dRow("TotalSurtido") = dRow("TotalPagado") Then
            dgvCompras.Item(rc_TotalPagado, dgvCompras.Rows.Count - 1).Style.BackColor = Color.Green
            dgvCompras.Item(rc_TotalPagado, dgvCompras.Rows.Count - 1).Style.ForeColor = Color.Gold
        ElseIf (dRow("TotalSurtido") > dRow("TotalPagado")) And (dRow("TotalPagado") >= 0) Then
            If IsDate(dRow("APartirDe")) Then
                FechaPedido = dRow("APartirDe")
                DiasEquivalenciaPago = dRow("Equivalencia en dias")

                If DateAdd(DateInterval.Day, DiasEquivalenciaPago, FechaPedido) > Now() Then
                    dgvCompras.Item(rc_TotalPagado, dgvCompras.Rows.Count - 1).Style.BackColor = Color.Red
                    dgvCompras.Item(rc_TotalPagado, dgvCompras.Rows.Count - 1).Style.ForeColor = Color.Gold
                Else
                    dgvCompras.Item(rc_TotalPagado, dgvCompras.Rows.Count - 1).Style.BackColor = Color.Gold
                    dgvCompras.Item(rc_TotalPagado, dgvCompras.Rows.Count - 1).Style.ForeColor = Color.Red
                End If
            End If
        End If
        pCargandoGrid = False

        '\\ Grid de productos seleccionados para merma

        ' Variables para totales grid
        Dim NArticulos As Integer = 0
        Dim NCantidad As Decimal = 0
        Dim NImporte As Decimal = 0
        If dsData.Tables.Contains("MermaD") Then
            If dsData.Tables("MermaD").Rows.Count > 0 Then
                For Each dRow In dsData.Tables("MermaD").Rows
                    Dim NewRow2 As Object() = New Object(ps_Columnas - 2) {}
                    dgvProductosSEL.Rows.Add(NewRow2)
                    ' Stored lines carry their real IdMermaD, so CantidadSeleccionadaDe ignores
                    ' them and RegrabarMerma updates rather than inserts them.
                    dgvProductosSEL.Item(ps_IdMermaD, dgvProductosSEL.Rows.Count - 1).Value = dRow("IdMermaD")
                    dgvProductosSEL.Item(ps_IdCompraE, dgvProductosSEL.Rows.Count - 1).Value = dRow("IdCompraE")
                    dgvProductosSEL.Item(ps_IdCompraD, dgvProductosSEL.Rows.Count - 1).Value = dRow("IdCompraD")
                    dgvProductosSEL.Item(ps_Cantidad, dgvProductosSEL.Rows.Count - 1).Value = dRow("PiezasMerma")
                    ' Pieces, article count and amount are summed here and sent to the totals in
                    ' one call after the loop.
                    NCantidad = NCantidad + dRow("PiezasMerma")
                    dgvProductosSEL.Item(ps_Producto, dgvProductosSEL.Rows.Count - 1).Value = dRow("Producto").ToString.Trim
                    NArticulos = NArticulos + 1
                    dgvProductosSEL.Item(ps_Descripcion, dgvProductosSEL.Rows.Count - 1).Value = dRow("Descripcion").ToString.Trim
                    dgvProductosSEL.Item(ps_Presentacion, dgvProductosSEL.Rows.Count - 1).Value = dRow("Presentacion")
                    dgvProductosSEL.Item(ps_Contenido, dgvProductosSEL.Rows.Count - 1).Value = dRow("ContenidoDeLaPresentacion")
                    dgvProductosSEL.Item(ps_CveUnidad, dgvProductosSEL.Rows.Count - 1).Value = dRow("ClaveUnidad")
                    dgvProductosSEL.Item(ps_Unidad, dgvProductosSEL.Rows.Count - 1).Value = dRow("ClaveUnidadNombre")
                    dgvProductosSEL.Item(ps_PrecioUnitario, dgvProductosSEL.Rows.Count - 1).Value = dRow("CostoMN")
                    dgvProductosSEL.Item(ps_Descuento, dgvProductosSEL.Rows.Count - 1).Value = dRow("ImporteDescuentoMN")
                    dgvProductosSEL.Item(ps_ImpuestoR, dgvProductosSEL.Rows.Count - 1).Value = dRow("ImpRetUnitarioMN")
                    dgvProductosSEL.Item(ps_ImpuestoT, dgvProductosSEL.Rows.Count - 1).Value = dRow("ImpTraUnitarioMN")
                    dgvProductosSEL.Item(ps_Total, dgvProductosSEL.Rows.Count - 1).Value = dRow("TotalFinalMN")
                    NImporte = NImporte + dRow("TotalFinalMN")
                    dgvProductosSEL.Item(ps_ClaveSAT, dgvProductosSEL.Rows.Count - 1).Value = dRow("ClaveProdServ")
                Next
                ' Adds the stored lines' count, pieces and amount to the totals boxes.
                SumarValoresSeleccionados(NArticulos, NCantidad, NImporte)
            End If
        End If

        dgvCompras.AutoResizeColumns()
        dgvProductosPE.AutoResizeColumns()
        dgvProductosSEL.AutoResizeColumns()
    End Sub

    ''' <summary>
    ''' Refills dgvProductosPE from the Productos table, skipping rows whose IdCompraD is not
    ''' numeric. The grid is hidden while it is cleared and filled and shown again at the end.
    ''' </summary>
    Private Sub MoverInformacionDeProductosAPantalla(dsData As DataSet)
        dgvProductosPE.Visible = False
        dgvProductosPE.Rows.Clear()

        '\\Productos proveidos por proveedor
        ' Variables para totales de grid
        Dim NImpuestoR As Decimal = 0
        Dim NImpuestoT As Decimal = 0
        Dim NImporte As Decimal = 0

        For Each dRow As DataRow In dsData.Tables("Productos").Rows
            If IsNumeric(dRow("IdCompraD")) Then
                With dgvProductosPE
                    Dim NewRow2 As Object() = New Object(gp_Columnas) {}
                    dgvProductosPE.Rows.Add(NewRow2)
                    dgvProductosPE.Item(gp_IdCompraE, dgvProductosPE.Rows.Count - 1).Value = dRow("IdCompraE")
                    dgvProductosPE.Item(gp_IdCompraD, dgvProductosPE.Rows.Count - 1).Value = dRow("IdCompraD")
                    ' The quantity column holds PiezasExistencia, the existence that
                    ' dgvProductos_CellClick offers for loss.
                    dgvProductosPE.Item(gp_Cantidad, dgvProductosPE.Rows.Count - 1).Value = dRow("PiezasExistencia")
                    dgvProductosPE.Item(gp_Producto, dgvProductosPE.Rows.Count - 1).Value = dRow("Producto").ToString.Trim
                    dgvProductosPE.Item(gp_Descripcion, dgvProductosPE.Rows.Count - 1).Value = dRow("Descripcion").ToString.Trim
                    dgvProductosPE.Item(gp_Presentacion, dgvProductosPE.Rows.Count - 1).Value = dRow("Presentacion").ToString.Trim
                    dgvProductosPE.Item(gp_Contenido, dgvProductosPE.Rows.Count - 1).Value = dRow("ContenidoDeLaPresentacion").ToString.Trim
                    dgvProductosPE.Item(gp_CveUnidad, dgvProductosPE.Rows.Count - 1).Value = dRow("ClaveUnidad").ToString.Trim
                    dgvProductosPE.Item(gp_Unidad, dgvProductosPE.Rows.Count - 1).Value = dRow("ClaveUnidadNombre")
                    ' DCostoMN becomes the unit price that a pick multiplies by the captured
                    ' quantity.
                    dgvProductosPE.Item(gp_PrecioUnitario, dgvProductosPE.Rows.Count - 1).Value = dRow("DCostoMN")
                    dgvProductosPE.Item(gp_Descuento, dgvProductosPE.Rows.Count - 1).Value = dRow("DPorcentajeDescuentoMN")
                    dgvProductosPE.Item(gp_ImpuestoR, dgvProductosPE.Rows.Count - 1).Value = dRow("DImpRetUnitarioMN")
                    NImpuestoR = NImpuestoR + dRow("DImpRetUnitarioMN")
                    dgvProductosPE.Item(gp_ImpuestoT, dgvProductosPE.Rows.Count - 1).Value = dRow("DImpTraUnitarioMN")
                    NImpuestoT = NImpuestoT + dRow("DImpTraUnitarioMN")
                    dgvProductosPE.Item(gp_Total, dgvProductosPE.Rows.Count - 1).Value = dRow("DTotalFinalMN")
                    NImporte = NImporte + dRow("DTotalFinalMN")
                    dgvProductosPE.Item(gp_ClaveSAT, dgvProductosPE.Rows.Count - 1).Value = dRow("ClaveProdServ")
                End With
            End If
        Next

        dgvCompras.AutoResizeColumns()
        dgvProductosPE.AutoResizeColumns()
        dgvProductosPE.Refresh()
        dgvProductosPE.Visible = True
        dgvProductosSEL.AutoResizeColumns()
    End Sub

    ''' <summary>
    ''' Keeps the three totals as running sums in the text boxes themselves. It reads the shown
    ''' values, treating non-numeric text as 0, adds the arguments and writes the results back
    ''' formatted; for example, 10.000 pieces plus 2.500 shows 12.500. Negative arguments subtract,
    ''' which the delete handler relies on.
    ''' </summary>
    Private Sub SumarValoresSeleccionados(NArticulos As Integer, NCantidad As Decimal, NImporte As Decimal)
        Dim OrigArticulos As Integer = 0
        Dim OrigCantidad As Decimal = 0
        Dim OrigImporte As Decimal = 0
        If IsNumeric(tbArticulos.Text) Then
            OrigArticulos = tbArticulos.Text
        End If
        If IsNumeric(tbCantidad.Text) Then
            OrigCantidad = tbCantidad.Text
        End If
        If IsNumeric(tbImporteSeleccionado.Text) Then
            OrigImporte = tbImporteSeleccionado.Text
        End If

        OrigArticulos += NArticulos
        OrigCantidad += NCantidad
        OrigImporte += NImporte
        ' Articles are shown whole, pieces with three decimals and the amount with two.
        tbArticulos.Text = Format(OrigArticulos, "###,###,###,##0")
        tbCantidad.Text = Format(OrigCantidad, "###,###,###,##0.000")
        tbImporteSeleccionado.Text = Format(OrigImporte, "###,###,###,##0.00")

    End Sub

End Class

''' <summary>
''' Lets a user build a stock transfer from one purchase record, or view one that is already saved.
''' The host sets the write-only properties and then calls InicializarControl. In view mode (7) that
''' call loads the saved transfer through btnAceptarClick and MoverInformacionAPantalla. Entering a
''' row in dgvCompras fetches that purchase's in-stock products into dgvProductosPE. Clicking a
''' product's Cantidad button asks for a quantity, copies the line into dgvProductosSEL and adds to
''' the totals shown in the three read-only text boxes. On accept in mode 3, RegrabarTraspaso writes
''' the header and then one detail per selected row, and CerrarElControl is raised.
''' </summary>
Public Class ucTransferenciaMBC
    ''' <summary>
    ''' Raised only from btnAceptarClick in mode 3, after RegrabarTraspaso returns True; the host is
    ''' expected to remove or close the control.
    ''' </summary>
    Public Event CerrarElControl()
    Private pCargando As Boolean = True
    ''' <summary>
    ''' Set to True while MoverInformacionAPantalla fills the header row, so dgvCompras_RowEnter
    ''' does not query products for a row whose IdCompraEO cell is still empty.
    ''' </summary>
    Private pCargandoGrid As Boolean = False
    Private pServidor As String = Nothing
    ''' <summary>
    ''' Server name passed to every clsMantCompras call together with pBaseDeDatos; it must be set
    ''' before InicializarControl or any grid event runs.
    ''' </summary>
    Public WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            pServidor = value
        End Set
    End Property
    ' Definir la base de datos que se utiliza para el catalogo de productos.
    Private pBaseDeDatos As String = Nothing
    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            pBaseDeDatos = value
        End Set
    End Property
    ' Definir DataSet que contiene los catalogos referentes al ingreso de compras modularizada.
    Private pDGyCP As DataSet = Nothing
    Public WriteOnly Property DGyCP() As DataSet
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property
    ' Definir el almacen que se va a trabajar
    Private pAlmacen As Integer = 0
    ''' <summary>
    ''' Id of the working store; it is shown in tbAlmacen and sent to GrabarTraspasoE as the store
    ''' of the new transfer header.
    ''' </summary>
    Public WriteOnly Property Almacen() As Integer
        Set(ByVal value As Integer)
            pAlmacen = value
        End Set
    End Property
    ' Definir el nombre del almacen que se va a trabajar al almacen que se va a trabajar
    Private pAlmacenNombre As String = Nothing
    Public WriteOnly Property AlmacenNombre() As String
        Set(ByVal value As String)
            pAlmacenNombre = value
        End Set
    End Property
    ' Definir el traspaso
    Private pRegistro As Integer = Nothing
    ''' <summary>
    ''' Transfer id to load; btnAceptarClick only queries when it is greater than 0, and an unset
    ''' value reads as 0 because Nothing on an Integer is 0.
    ''' </summary>
    Public WriteOnly Property Registro() As Integer
        Set(ByVal value As Integer)
            pRegistro = value
        End Set
    End Property
    ' Determinar el proceso de operacion que se va a realizar
    Private pProcesoDeOperacion As Integer = Nothing
    ''' <summary>
    ''' Mode codes used here: 0 consult, 3 build and save a transfer, 4 has no action, 7 view only.
    ''' Both CellClick handlers ignore clicks when the mode is 7.
    ''' </summary>
    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property
    ' Definir el usuario que esta ejecutando el sistema
    Private pUsuario As String = Nothing
    Public WriteOnly Property Usuario() As String
        Set(ByVal value As String)
            pUsuario = value
        End Set
    End Property
    ' Definir la ubicacion (fila y columna) en la cual el usuario esta seleccionando datos del grid de compras
    Private pRCompras As Integer = Nothing
    ''' <summary>
    ''' pRCompras is the dgvCompras row last entered; RegrabarTraspaso reads currency and exchange
    ''' rate from it, and the product click handler colours it, so it must point at the purchase
    ''' whose products are listed.
    ''' </summary>
    Private pCCompras As Integer = Nothing
    ' Definir la ubicacion (fila y columna) en la cual el usuario esta seleccionando datos del grid de productos
    Private pRProducto As Integer = Nothing
    ''' <summary>
    ''' pRProducto is the dgvProductosPE row last entered; the product click handler colours this
    ''' row rather than e.RowIndex, relying on RowEnter having fired for the clicked row.
    ''' </summary>
    Private pCProducto As Integer = Nothing
    ' Definir la ubicacion (fila y columna) en la cual el usuario esta seleccionando datos del grid de productos recibidos
    Private pRPRecibido As Integer = Nothing
    Private pCPRecibido As Integer = Nothing
    'TIPOS DE DOCUMENTO
    '    0 Compras
    '    1 Entradas
    '    2 Cortesias
    '    3 Salidas

    ' Definir las constantes que integran al grid de traspasos
    Const rc_IdCompraE As Integer = 0
    ''' <summary>
    ''' rc_ constants are column indexes into dgvCompras and must match the order passed to
    ''' Columns.AddRange in the designer. Users may drag columns, but that changes DisplayIndex, not
    ''' Index, so the constants stay valid.
    ''' </summary>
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
    Const rc_PiezasTExistencia As Integer = 31
    Const rc_PiezasTApartado As Integer = 32
    Const rc_ValorTCostoMN As Integer = 33
    Const rc_ValorTCostoME As Integer = 34
    Const rc_Situacion As Integer = 35
    Const rc_FechaIngreso As Integer = 36
    Const rc_UsuarioIngreso As Integer = 37
    Const rc_APartirDe As Integer = 38
    Const rc_EquivalenciaEnDias As Integer = 39
    Const rc_IdCompraEO As Integer = 40
    ''' <summary>
    ''' Column count of dgvCompras, matching the 41 columns added in the designer.
    ''' </summary>
    Const rc_Columnas As Integer = 41
    ' Definir las constantes que integran al grid de productos
    Const gp_IdCompraE As Integer = 0
    ''' <summary>
    ''' gp_ constants index dgvProductosPE in designer order; gp_Descuento is the column the
    ''' designer names DataGridViewTextBoxColumn1.
    ''' </summary>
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
    Const gp_Columnas As Integer = 16
    ' Definir las constantes que integran al grid de productos seleccionados
    Const ps_IdCompraE As Integer = 0
    ''' <summary>
    ''' ps_ constants index dgvProductosSEL in designer order. ps_Borrar is the button column that
    ''' dgvProductosSEL_CellClick reacts to by name.
    ''' </summary>
    Const ps_IdCompraD As Integer = 1
    Const ps_Secuencia As Integer = 2
    Const ps_Cantidad As Integer = 3
    Const ps_Producto As Integer = 4
    Const ps_Descripcion As Integer = 5
    Const ps_Presentacion As Integer = 6
    Const ps_Contenido As Integer = 7
    Const ps_CveUnidad As Integer = 8
    Const ps_Unidad As Integer = 9
    Const ps_PrecioUnitario As Integer = 10
    Const ps_Descuento As Integer = 11
    Const ps_ImpuestoR As Integer = 12
    Const ps_ImpuestoT As Integer = 13
    Const ps_Total As Integer = 14
    Const ps_ClaveSAT As Integer = 15
    Const ps_Borrar As Integer = 16
    Const ps_Columnas As Integer = 17
    ' Declarar el objeto de clase
    Public oMantCompras As New clsALVIVIO.clsMantCompras

#Region "Evento de los controles"

    ''' <summary>
    ''' Turns a click on a product's Cantidad button into a selected line. The quantity offered is
    ''' the stock in that cell, which MoverInformacionDeProductosAPantalla filled from
    ''' PiezasExistencia.
    ''' </summary>
    Private Sub dgvProductos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductosPE.CellClick

        ' dgvProductos
        If e.ColumnIndex > 0 AndAlso e.RowIndex >= 0 Then
            ' ColumnIndex > 0 skips the hidden IdCompraE column, and RowIndex >= 0 skips the
            ' header row. The column is then matched by its designer Name, not by a gp_ index.
            Select Case dgvProductosPE.Columns(e.ColumnIndex).Name
                Case "dgvCantidad"
                    ' Realizar el proceso de seleccion del producto a recibir
                    If pProcesoDeOperacion <> 7 Then
                        ' Capturar la cantidad y calcular el importe
                        Dim NCantidad As Decimal = 0D
                        Dim NSeleccionada As Decimal = 0D
                        Dim NImporte As Decimal = 0D
                        Dim NMaxValor As Decimal = 0D
                        Dim NMinValor As Decimal = 0D
                        Dim NEstablecido As Integer = 0
                        ' A non-numeric or empty cell leaves NCantidad at 0, which leads to the
                        ' no-stock message below.
                        If IsNumeric(dgvProductosPE.Item(gp_Cantidad, e.RowIndex).Value) Then
                            NCantidad = dgvProductosPE.Item(gp_Cantidad, e.RowIndex).Value
                        End If
                        If NCantidad > 0D Then
                            ' CType to Integer rounds to the nearest whole number with ties to
                            ' even. A stock of 12.5 gives a default of 12, 2.7 gives 3, and 0.4
                            ' gives 0, so a stock below 0.5 shows neither the dialog nor the
                            ' no-stock message.
                            NEstablecido = CType(NCantidad, Integer)
                            ' The dialog accepts from 0.001 up to the full stock in the cell. With
                            ' a stock of 12.5 the user may enter 12.5 even though the default is
                            ' 12.
                            NMinValor = 0.001D
                            NMaxValor = NCantidad
                            If NEstablecido > 0 Then
                                Dim SfrmCaptura As New clsCapturarValor.clsCapturaValor
                                SfrmCaptura.SeleccionDeIngreso = "C"
                                SfrmCaptura.ValorEstablecido = NEstablecido
                                SfrmCaptura.ValorMinimo = NMinValor
                                SfrmCaptura.ValorMaximo = NMaxValor
                                SfrmCaptura.CapturarValor()
                                ' The entered value is used only when Salir is "A". Any other
                                ' value skips the line, but Finalizar still runs below.
                                If SfrmCaptura.Salir = "A" Then
                                    ' Counts one article per accepted line; a value of 0 or less
                                    ' adds nothing to the grid or to the totals.
                                    Dim NArticulos As Integer = IIf(SfrmCaptura.ValorEstablecido > 0, 1, 0)
                                    Dim NCantidadSeleccionada As Decimal = SfrmCaptura.ValorEstablecido
                                    Dim NImporteSeleccionado As Decimal = 0D
                                    Dim PrecioCosto As Decimal = 0D
                                    PrecioCosto = dgvProductosPE.Item(gp_PrecioUnitario, e.RowIndex).Value
                                    ' Line amount is the unit price times the chosen quantity, for
                                    ' example 25.50 × 3 = 76.50. This goes into ps_Total instead
                                    ' of the product's DTotalFinalMN.
                                    NImporteSeleccionado = PrecioCosto * NCantidadSeleccionada
                                    If NArticulos > 0 Then
                                        ' Seleccionar los colores apropiados del registro de compra
                                        dgvCompras.Rows(pRCompras).DefaultCellStyle.BackColor = Color.Green
                                        dgvCompras.Rows(pRCompras).DefaultCellStyle.ForeColor = Color.Yellow
                                        ' Seleccionar los colores apropiados del registro de producto seleccionado
                                        dgvProductosPE.Rows(pRProducto).DefaultCellStyle.BackColor = Color.Green
                                        dgvProductosPE.Rows(pRProducto).DefaultCellStyle.ForeColor = Color.Yellow
                                        ' Agregar los productos en el siguiente grid
                                        Dim CeldasSEL(17) As Object
                                        ' Each accepted click appends a new row, so picking the
                                        ' same product twice gives two lines and counts it twice
                                        ' in the totals.
                                        dgvProductosSEL.Rows.Add(CeldasSEL)
                                        ' Each value goes into the last row, which is the one just
                                        ' added. ps_Secuencia is left empty.
                                        dgvProductosSEL.Item(ps_IdCompraE, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE.Item(gp_IdCompraE, e.RowIndex).Value
                                        dgvProductosSEL.Item(ps_IdCompraD, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE.Item(gp_IdCompraD, e.RowIndex).Value
                                        dgvProductosSEL.Item(ps_Cantidad, dgvProductosSEL.Rows.Count - 1).Value = NCantidadSeleccionada
                                        dgvProductosSEL.Item(ps_Producto, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE.Item(gp_Producto, e.RowIndex).Value
                                        dgvProductosSEL.Item(ps_Descripcion, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE.Item(gp_Descripcion, e.RowIndex).Value
                                        dgvProductosSEL.Item(ps_Presentacion, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE.Item(gp_Presentacion, e.RowIndex).Value
                                        dgvProductosSEL.Item(ps_Contenido, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE.Item(gp_Contenido, e.RowIndex).Value
                                        dgvProductosSEL.Item(ps_CveUnidad, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE.Item(gp_CveUnidad, e.RowIndex).Value
                                        dgvProductosSEL.Item(ps_Unidad, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE.Item(gp_Unidad, e.RowIndex).Value
                                        dgvProductosSEL.Item(ps_PrecioUnitario, dgvProductosSEL.Rows.Count - 1).Value = PrecioCosto
                                        dgvProductosSEL.Item(ps_Descuento, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE.Item(gp_Descuento, e.RowIndex).Value
                                        dgvProductosSEL.Item(ps_ImpuestoR, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE.Item(gp_ImpuestoR, e.RowIndex).Value
                                        dgvProductosSEL.Item(ps_ImpuestoT, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE.Item(gp_ImpuestoT, e.RowIndex).Value
                                        dgvProductosSEL.Item(ps_Total, dgvProductosSEL.Rows.Count - 1).Value = NImporteSeleccionado
                                        dgvProductosSEL.Item(ps_ClaveSAT, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE.Item(gp_ClaveSAT, e.RowIndex).Value
                                        ' Acumular los totales
                                        ' NArticulos, NCantidad, NImporte
                                        SumarValoresSeleccionados(NArticulos, NCantidadSeleccionada, NImporteSeleccionado)
                                    End If
                                End If
                                ' Runs whether the dialog was accepted or not, so the capture
                                ' object is finished on every path that created it.
                                SfrmCaptura.Finalizar()
                                SfrmCaptura = Nothing
                            End If
                        Else
                            ' Shown only when the stock cell is 0, negative or non-numeric.
                            MsgBox("No hay existencia para traspaso de mercancia.", vbExclamation, "SIN EXISTENCIA")
                        End If
                    End If
                Case Else
                    ' No hacer nada
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Deletes a selected line when its Borrar button is clicked, unless the mode is 7, and takes it
    ''' out of tbArticulos, tbCantidad and tbImporteSeleccionado.
    ''' </summary>
    Private Sub dgvProductosSEL_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductosSEL.CellClick
        If e.ColumnIndex > 0 AndAlso e.RowIndex >= 0 Then
            If pProcesoDeOperacion <> 7 Then
                Select Case dgvProductosSEL.Columns(e.ColumnIndex).Name
                    Case "dgvBorrarS"
                        SumarValoresSeleccionados(-1, -dgvProductosSEL.Item(ps_Cantidad, e.RowIndex).Value, -dgvProductosSEL.Item(ps_Total, e.RowIndex).Value)
                        dgvProductosSEL.Rows.Remove(dgvProductosSEL.Rows(e.RowIndex))
                    Case Else
                        ' No hacer nada
                End Select
            End If
        End If
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click

        ' The click only delegates, so InicializarControl can run the same logic in mode 7 without
        ' a button event.
        btnAceptarClick()

    End Sub

    ''' <summary>
    ''' Records the current purchase row and loads its products. The purchase id comes from the
    ''' IdCompraEO column, not from IdCompraE.
    ''' </summary>
    Private Sub dgvCompras_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCompras.RowEnter
        Dim NIdCompra As Integer = 0
        pRCompras = e.RowIndex
        pCCompras = e.ColumnIndex
        ' An empty cell converts to 0; a DBNull value would fail the conversion to Integer.
        NIdCompra = dgvCompras.Item(rc_IdCompraEO, e.RowIndex).Value
        If pCargandoGrid = False Then
            BuscarProductosDeCompra(NIdCompra)
        End If
    End Sub
    ''' <summary>
    ''' Keeps pRProducto current so the Cantidad click handler can colour the right product row.
    ''' </summary>
    Private Sub dgvProductos_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductosPE.RowEnter
        pRProducto = e.RowIndex
        pCProducto = e.ColumnIndex
    End Sub
    ''' <summary>
    ''' pRPRecibido and pCPRecibido are recorded here but not read by any method shown.
    ''' </summary>
    Private Sub dgvProductosRecibidos_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductosSEL.RowEnter
        pRPRecibido = e.RowIndex
        pCPRecibido = e.ColumnIndex
    End Sub

#End Region

#Region "Funciones y sub"

    ''' <summary>
    ''' The only check before saving is that dgvProductosSEL has at least one row. Quantities were
    ''' already bounded by the capture dialog when each line was added.
    ''' </summary>
    Private Function ValidarInformacion() As Boolean
        Dim NResultado As Boolean = True
        If NResultado Then
            If dgvProductosSEL.Rows.Count = 0 Then
                MsgBox("Debe seleccionar productos para el traspaso.", vbExclamation + vbOKOnly, "SELECCIONE PRODUCTOS")
                NResultado = False
            End If
        End If
        Return NResultado
    End Function

    ''' <summary>
    ''' Dispatches on pProcesoDeOperacion. Mode 0 loads transfer pRegistro into the grids, mode 3
    ''' validates and saves, and mode 4 has no action.
    ''' </summary>
    Private Sub btnAceptarClick()
        Dim DsDatosCompras As New DataSet
        If pProcesoDeOperacion = 0 Then ' MODO CONSULTA
            If pRegistro > 0 Then
                ' The returned DataSet must hold a "Compras" table; MoverInformacionAPantalla also
                ' reads a "Productos" table from the same set without checking for it.
                DsDatosCompras = oMantCompras.DSConsultaCompraPorTraspaso(pBaseDeDatos, pServidor, pRegistro)
                If DsDatosCompras.Tables.Count > 0 Then
                    If DsDatosCompras.Tables.Contains("Compras") Then
                        If DsDatosCompras.Tables("Compras").Rows.Count > 0 Then
                            MoverInformacionAPantalla(DsDatosCompras)
                        End If
                    End If
                End If
            End If
        ElseIf pProcesoDeOperacion = 3 Then ' MODO TRANSFERENCIA
            If ValidarInformacion() Then
                Dim iReg As Long = 0
                ' RegrabarTraspaso returns True on every path that does not throw, so the control
                ' is closed even when the header call returned no ids and no details were written.
                If RegrabarTraspaso() Then
                    iReg = 1
                End If
                If iReg > 0 Then
                    RaiseEvent CerrarElControl()
                End If
            End If
        ElseIf pProcesoDeOperacion = 4 Then ' MODO SELECCION DE COMPRAS PARA RECEPCION
            ' no existe
        End If
    End Sub

    ''' <summary>
    ''' Lists the in-stock products of one purchase into dgvProductosPE. When the "Productos" table
    ''' exists but has no rows, the grid keeps the previous purchase's products.
    ''' </summary>
    Private Sub BuscarProductosDeCompra(ByVal IdCompraE As Integer)
        Dim DsDatosCompras As New DataSet
        DsDatosCompras = oMantCompras.DSConsultaProductosParaTraspaso(pBaseDeDatos, pServidor, IdCompraE)
        If DsDatosCompras.Tables.Contains("Productos") Then
            If DsDatosCompras.Tables("Productos").Rows.Count > 0 Then
                MoverInformacionDeProductosAPantalla(DsDatosCompras)
            End If
        Else
            ' Shown only when the "Productos" table is missing from the result, not when it is
            ' empty.
            MsgBox("El registro no existe.", vbExclamation, "REGISTRO NO ENCONTRADO")
        End If
    End Sub

    ''' <summary>
    ''' Must run after the properties are set: it copies store and transfer id into the header boxes
    ''' and, in mode 7, loads the saved transfer. pAlmacenNombre must be set, because .Trim on
    ''' Nothing throws.
    ''' </summary>
    Public Sub InicializarControl()
        tbAlmacen.Text = pAlmacen
        tbAlmacenNombre.Text = pAlmacenNombre.Trim
        tbIdTraspasoE.Text = pRegistro
        pCargando = True
        ' Modes 0, 3 and 4 end with the same value they started with. Only mode 7 changes
        ' behaviour, which the next branch shows.
        If pProcesoDeOperacion = 0 Then
            ' no pasa nada
        ElseIf pProcesoDeOperacion = 3 Then
            ' Ajustar el proceso de operacion
            pProcesoDeOperacion = 0
            ' Generar el traspaso
            pProcesoDeOperacion = 3
        ElseIf pProcesoDeOperacion = 4 Then
            ' Seleccionar las compras para recepcion
            ' Ajustar el proceso de operacion
            pProcesoDeOperacion = 0
            pProcesoDeOperacion = 4
        ElseIf pProcesoDeOperacion = 7 Then
            ' Ajustar el proceso de operacion
            pProcesoDeOperacion = 0
            ' Mode 7 is switched to 0 for this one call so btnAceptarClick takes the consult
            ' branch and loads pRegistro. It is then restored to 7, which keeps both grids' click
            ' handlers inert for view-only use.
            btnAceptarClick()
            pProcesoDeOperacion = 7
        End If
        pCargando = False
    End Sub

    ''' <summary>
    ''' Shows a saved transfer: the first "Compras" row becomes the only dgvCompras row, and every
    ''' "Productos" row is appended to dgvProductosSEL. The totals are added to whatever the text
    ''' boxes already hold.
    ''' </summary>
    Private Sub MoverInformacionAPantalla(ByVal dsData As DataSet)

        ' Limpiar grid
        dgvCompras.Rows.Clear()
        ' Grid rows are added by hand, so DataSource is cleared to keep the grid unbound; Rows.Add
        ' is not allowed on a bound grid.
        dgvCompras.DataSource = Nothing
        Dim drCompras As DataRow
        ' Only the first "Compras" row is used, and the caller ensures there is at least one. A
        ' missing column name in any of the Item calls below throws.
        drCompras = dsData.Tables("Compras").Rows(0)
        Dim Celdas(41) As Object
        ' Suppresses the product lookup in dgvCompras_RowEnter while the new row's cells,
        ' including IdCompraEO, are being filled.
        pCargandoGrid = True
        tbTipoDeDocumento.Text = drCompras.Item("TipoDeDocumento")
        tbTipoDeDocumentoDescripcion.Text = drCompras.Item("TipoDeDocumentoDescripcion")
        tbFecha.Text = drCompras.Item("Fecha")
        dgvCompras.Rows.Add(Celdas)
        dgvCompras.Item(rc_IdCompraE, dgvCompras.Rows.Count - 1).Value = drCompras.Item("IdCompraE")
        dgvCompras.Item(rc_Proveedor, dgvCompras.Rows.Count - 1).Value = drCompras.Item("Proveedor")
        dgvCompras.Item(rc_ProveedorNombre, dgvCompras.Rows.Count - 1).Value = drCompras.Item("ProveedorNombre").ToString.Trim
        dgvCompras.Item(rc_Almacen, dgvCompras.Rows.Count - 1).Value = drCompras.Item("AlmacenCompra")
        dgvCompras.Item(rc_AlmacenReceptor, dgvCompras.Rows.Count - 1).Value = drCompras.Item("AlmacenNombreCompra").ToString.Trim
        dgvCompras.Item(rc_Fecha, dgvCompras.Rows.Count - 1).Value = drCompras.Item("Fecha")
        dgvCompras.Item(rc_TDDocumento, dgvCompras.Rows.Count - 1).Value = drCompras.Item("TipoDeDocumento")
        dgvCompras.Item(rc_TDDocumentoDescripcion, dgvCompras.Rows.Count - 1).Value = drCompras.Item("TipoDeDocumentoDescripcion").ToString.Trim
        dgvCompras.Item(rc_SFactura, dgvCompras.Rows.Count - 1).Value = drCompras.Item("SFactura")
        dgvCompras.Item(rc_NFactura, dgvCompras.Rows.Count - 1).Value = drCompras.Item("NFactura")
        dgvCompras.Item(rc_Remision, dgvCompras.Rows.Count - 1).Value = drCompras.Item("Remision")
        dgvCompras.Item(rc_OrdenDeCompra, dgvCompras.Rows.Count - 1).Value = drCompras.Item("OrdenDeCompra")
        dgvCompras.Item(rc_FechaPedido, dgvCompras.Rows.Count - 1).Value = drCompras.Item("FechaPedido")
        dgvCompras.Item(rc_FechaSurtido, dgvCompras.Rows.Count - 1).Value = drCompras.Item("FechaSurtido")
        dgvCompras.Item(rc_TotalPedido, dgvCompras.Rows.Count - 1).Value = drCompras.Item("TotalPedido")
        dgvCompras.Item(rc_TotalSurtido, dgvCompras.Rows.Count - 1).Value = drCompras.Item("TotalSurtido")
        dgvCompras.Item(rc_Anticipo, dgvCompras.Rows.Count - 1).Value = drCompras.Item("Anticipo")
        dgvCompras.Item(rc_ACredito, dgvCompras.Rows.Count - 1).Value = drCompras.Item("ACredito")
        dgvCompras.Item(rc_TotalPagado, dgvCompras.Rows.Count - 1).Value = drCompras.Item("TotalPagado")
        dgvCompras.Item(rc_PorcDescuento, dgvCompras.Rows.Count - 1).Value = drCompras.Item("PorcentajeDescuento")
        dgvCompras.Item(rc_Descuento, dgvCompras.Rows.Count - 1).Value = drCompras.Item("TotalImporteDescuentoMN")
        dgvCompras.Item(rc_TipoMoneda, dgvCompras.Rows.Count - 1).Value = drCompras.Item("Moneda")
        dgvCompras.Item(rc_TipoCambio, dgvCompras.Rows.Count - 1).Value = drCompras.Item("TipoCambio")
        dgvCompras.Item(rc_Plazo, dgvCompras.Rows.Count - 1).Value = drCompras.Item("Plazo")
        dgvCompras.Item(rc_PDTiempoDescripcion, dgvCompras.Rows.Count - 1).Value = drCompras.Item("PeriodoDeTiempoDescripcion").ToString.Trim
        dgvCompras.Item(rc_PiezasTSuridas, dgvCompras.Rows.Count - 1).Value = drCompras.Item("PiezasTSurtidas")
        dgvCompras.Item(rc_PiezasTDProveedor, dgvCompras.Rows.Count - 1).Value = drCompras.Item("PiezasTDProveedor")
        dgvCompras.Item(rc_PiezasTVendidas, dgvCompras.Rows.Count - 1).Value = drCompras.Item("PiezasTVendidas")
        dgvCompras.Item(rc_PiezasTDCliente, dgvCompras.Rows.Count - 1).Value = drCompras.Item("PiezasTDCliente")
        dgvCompras.Item(rc_PiezasTAInventario, dgvCompras.Rows.Count - 1).Value = drCompras.Item("PiezasTAInventario")
        dgvCompras.Item(rc_PiezasTRInventario, dgvCompras.Rows.Count - 1).Value = drCompras.Item("PiezasTRInventario")
        dgvCompras.Item(rc_PiezasTExistencia, dgvCompras.Rows.Count - 1).Value = drCompras.Item("PiezasTExistencia")
        dgvCompras.Item(rc_PiezasTApartado, dgvCompras.Rows.Count - 1).Value = drCompras.Item("PiezasTApartado")
        dgvCompras.Item(rc_ValorTCostoMN, dgvCompras.Rows.Count - 1).Value = drCompras.Item("TotalPrecioFinalMN")
        dgvCompras.Item(rc_ValorTCostoME, dgvCompras.Rows.Count - 1).Value = drCompras.Item("TotalPrecioFinalME")
        dgvCompras.Item(rc_Situacion, dgvCompras.Rows.Count - 1).Value = drCompras.Item("Situacion")
        dgvCompras.Item(rc_FechaIngreso, dgvCompras.Rows.Count - 1).Value = drCompras.Item("FechaIngreso")
        dgvCompras.Item(rc_UsuarioIngreso, dgvCompras.Rows.Count - 1).Value = drCompras.Item("UsuarioIngreso")
        dgvCompras.Item(rc_APartirDe, dgvCompras.Rows.Count - 1).Value = drCompras.Item("APartirDe")
        dgvCompras.Item(rc_EquivalenciaEnDias, dgvCompras.Rows.Count - 1).Value = drCompras.Item("Equivalencia en dias")
        ' IdCompraEO is copied only when numeric, so a null leaves the cell empty, and
        ' dgvCompras_RowEnter then converts it to 0.
        If IsNumeric(drCompras.Item("IdCompraEO")) Then
            dgvCompras.Item(rc_IdCompraEO, dgvCompras.Rows.Count - 1).Value = drCompras.Item("IdCompraEO")
        End If
        ' Row colour reflects Situacion: "C" turns gold and "I" turns chartreuse; other values
        ' keep the alternating default.
        If drCompras.Item("Situacion") = "C" Then ' Cancelado
            dgvCompras.Rows(dgvCompras.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Gold
        ElseIf drCompras.Item("Situacion") = "I" Then ' Inactivo
            dgvCompras.Rows(dgvCompras.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Chartreuse
        End If
        ' Fecha al cual hay que aplicar el tiempo de equivalencia de dias
        Dim dtAPartirDe As Date = Nothing
        Dim iTiempoAAplicar As Integer = 0
        Dim dtFechaACalcular As Date = Nothing
        ' Verificar que si el pedido esta surtido en su totalidad.
        If drCompras.Item("TotalSurtido") = drCompras.Item("TotalPagado") Then
            dgvCompras.Item(rc_TotalPagado, dgvCompras.Rows.Count - 1).Style.BackColor = Color.Green
            dgvCompras.Item(rc_TotalPagado, dgvCompras.Rows.Count - 1).Style.ForeColor = Color.Gold
        ElseIf (drCompras.Item("TotalSurtido") > drCompras.Item("TotalPagado")) And (drCompras.Item("TotalPagado") >= 0) Then
            ' Determinar a partir de cuando se aplica
            If IsDate(drCompras.Item("APartirDe")) Then
                dtAPartirDe = drCompras.Item("APartirDe")
                iTiempoAAplicar = drCompras.Item("Equivalencia en dias")
                dtFechaACalcular = DateAdd(DateInterval.Day, iTiempoAAplicar, dtAPartirDe)
                If dtFechaACalcular > Now Then
                    dgvCompras.Item(rc_TotalPagado, dgvCompras.Rows.Count - 1).Style.BackColor = Color.Red
                    dgvCompras.Item(rc_TotalPagado, dgvCompras.Rows.Count - 1).Style.ForeColor = Color.Gold
                Else
                    dgvCompras.Item(rc_TotalPagado, dgvCompras.Rows.Count - 1).Style.BackColor = Color.Gold
                    dgvCompras.Item(rc_TotalPagado, dgvCompras.Rows.Count - 1).Style.ForeColor = Color.Red
                End If
            End If
        End If
        ' Reset before the product rows so later row changes in dgvCompras query products again.
        pCargandoGrid = False
        Dim NArticulos As Integer = 0
        Dim NCantidad As Decimal = 0D
        Dim NImporte As Decimal = 0D
        ' Lines are appended without clearing dgvProductosSEL, so loading twice shows each line
        ' twice. Quantities come from PiezasSurtidas and amounts from DTotalFinalMN.
        For Each drProductos As DataRow In dsData.Tables("Productos").Rows
            Dim CeldasSEL(16) As Object
            dgvProductosSEL.Rows.Add(CeldasSEL)
            dgvProductosSEL.Item(ps_IdCompraE, dgvProductosSEL.Rows.Count - 1).Value = drProductos.Item("IdCompraE")
            dgvProductosSEL.Item(ps_IdCompraD, dgvProductosSEL.Rows.Count - 1).Value = drProductos.Item("IdCompraD")
            dgvProductosSEL.Item(ps_Cantidad, dgvProductosSEL.Rows.Count - 1).Value = drProductos.Item("PiezasSurtidas")
            ' Sums for the totals boxes: for two lines of 5 and 3 pieces, articles become 2 and
            ' quantity 8. A DBNull value here fails the addition.
            NCantidad = NCantidad + drProductos.Item("PiezasSurtidas")
            dgvProductosSEL.Item(ps_Producto, dgvProductosSEL.Rows.Count - 1).Value = drProductos.Item("Producto").ToString.Trim
            NArticulos = NArticulos + 1
            dgvProductosSEL.Item(ps_Descripcion, dgvProductosSEL.Rows.Count - 1).Value = drProductos.Item("Descripcion").ToString.Trim
            dgvProductosSEL.Item(ps_Presentacion, dgvProductosSEL.Rows.Count - 1).Value = drProductos.Item("Presentacion")
            dgvProductosSEL.Item(ps_Contenido, dgvProductosSEL.Rows.Count - 1).Value = drProductos.Item("ContenidoDeLaPresentacion")
            dgvProductosSEL.Item(ps_CveUnidad, dgvProductosSEL.Rows.Count - 1).Value = drProductos.Item("ClaveUnidad")
            dgvProductosSEL.Item(ps_Unidad, dgvProductosSEL.Rows.Count - 1).Value = drProductos.Item("ClaveUnidadNombre")
            dgvProductosSEL.Item(ps_PrecioUnitario, dgvProductosSEL.Rows.Count - 1).Value = drProductos.Item("DPrecioFinalMN")
            dgvProductosSEL.Item(ps_Descuento, dgvProductosSEL.Rows.Count - 1).Value = drProductos.Item("DImporteDescuentoMN")
            dgvProductosSEL.Item(ps_ImpuestoR, dgvProductosSEL.Rows.Count - 1).Value = drProductos.Item("DImpRetUnitarioMN")
            dgvProductosSEL.Item(ps_ImpuestoT, dgvProductosSEL.Rows.Count - 1).Value = drProductos.Item("DImpTraUnitarioMN")
            dgvProductosSEL.Item(ps_Total, dgvProductosSEL.Rows.Count - 1).Value = drProductos.Item("DTotalFinalMN")
            NImporte = NImporte + drProductos.Item("DTotalFinalMN")
            dgvProductosSEL.Item(ps_ClaveSAT, dgvProductosSEL.Rows.Count - 1).Value = drProductos.Item("ClaveProdServ")
        Next
        ' Adds the whole set's totals in one call, on top of the current text box values.
        SumarValoresSeleccionados(NArticulos, NCantidad, NImporte)

        'Acomodar el Formato del Grid
        dgvCompras.AutoResizeColumns()
        dgvProductosPE.AutoResizeColumns()
        dgvProductosSEL.AutoResizeColumns()

    End Sub

    ''' <summary>
    ''' Rebuilds dgvProductosPE from the "Productos" table. It is hidden during the fill to avoid
    ''' repainting on every cell, and shown again at the end.
    ''' </summary>
    Private Sub MoverInformacionDeProductosAPantalla(ByVal dsData As DataSet)
        dgvProductosPE.Visible = False
        dgvProductosPE.Rows.Clear()
        Dim SumaImpRet As Decimal = 0D
        Dim SumaImpTrs As Decimal = 0D
        Dim SumaTotal As Decimal = 0D
        For Each drProductos As DataRow In dsData.Tables("Productos").Rows
            ' Rows whose IdCompraD is not numeric are skipped, so header-only rows from a join do
            ' not appear as products.
            If IsNumeric(drProductos.Item("IdCompraD")) Then
                With dgvProductosPE
                    Dim Celdas(16) As Object
                    dgvProductosPE.Rows.Add(Celdas)

                    dgvProductosPE.Item(gp_IdCompraE, dgvProductosPE.Rows.Count - 1).Value = drProductos.Item("IdCompraE")
                    dgvProductosPE.Item(gp_IdCompraD, dgvProductosPE.Rows.Count - 1).Value = drProductos.Item("IdCompraD")

                    ' The Cantidad button column shows stock on hand (PiezasExistencia); the click
                    ' handler treats this value as the maximum that can be moved.
                    dgvProductosPE.Item(gp_Cantidad, dgvProductosPE.Rows.Count - 1).Value = drProductos.Item("PiezasExistencia")
                    dgvProductosPE.Item(gp_Producto, dgvProductosPE.Rows.Count - 1).Value = drProductos.Item("Producto").ToString.Trim
                    dgvProductosPE.Item(gp_Descripcion, dgvProductosPE.Rows.Count - 1).Value = drProductos.Item("Descripcion").ToString.Trim
                    dgvProductosPE.Item(gp_Presentacion, dgvProductosPE.Rows.Count - 1).Value = drProductos.Item("Presentacion").ToString.Trim
                    dgvProductosPE.Item(gp_Contenido, dgvProductosPE.Rows.Count - 1).Value = drProductos.Item("ContenidoDeLaPresentacion").ToString.Trim
                    dgvProductosPE.Item(gp_CveUnidad, dgvProductosPE.Rows.Count - 1).Value = drProductos.Item("ClaveUnidad").ToString.Trim
                    dgvProductosPE.Item(gp_Unidad, dgvProductosPE.Rows.Count - 1).Value = drProductos.Item("ClaveUnidadNombre")
                    ' The unit price column gets DCostoMN, and the click handler multiplies it by
                    ' the chosen quantity. The Descuento column gets DPorcentajeDescuentoMN.
                    dgvProductosPE.Item(gp_PrecioUnitario, dgvProductosPE.Rows.Count - 1).Value = drProductos.Item("DCostoMN")
                    dgvProductosPE.Item(gp_Descuento, dgvProductosPE.Rows.Count - 1).Value = drProductos.Item("DPorcentajeDescuentoMN")

                    dgvProductosPE.Item(gp_ImpuestoR, dgvProductosPE.Rows.Count - 1).Value = drProductos.Item("DImpRetUnitarioMN")
                    SumaImpRet = SumaImpRet + drProductos.Item("DImpRetUnitarioMN")

                    dgvProductosPE.Item(gp_ImpuestoT, dgvProductosPE.Rows.Count - 1).Value = drProductos.Item("DImpTraUnitarioMN")
                    SumaImpTrs = SumaImpTrs + drProductos.Item("DImpTraUnitarioMN")

                    dgvProductosPE.Item(gp_Total, dgvProductosPE.Rows.Count - 1).Value = drProductos.Item("DTotalFinalMN")
                    SumaTotal = SumaTotal + drProductos.Item("DTotalFinalMN")

                    dgvProductosPE.Item(gp_ClaveSAT, dgvProductosPE.Rows.Count - 1).Value = drProductos.Item("ClaveProdServ")

                End With
            End If
        Next
        ' Acomodar el Formato del Grid
        dgvCompras.AutoResizeColumns()
        dgvProductosPE.AutoResizeColumns()
        dgvProductosPE.Refresh()
        dgvProductosPE.Visible = True
        dgvProductosSEL.AutoResizeColumns()

    End Sub

    ''' <summary>
    ''' Saves the transfer in two steps: GrabarTraspasoE creates the header and returns a reader
    ''' with IdCompraEA and IdCompraER; then GrabarTraspasoD is called once per dgvProductosSEL row
    ''' with those ids.
    ''' </summary>
    Private Function RegrabarTraspaso() As Boolean
        Dim NResultado As Boolean = True
        Dim dr As Data.OleDb.OleDbDataReader = Nothing
        Dim NIdCompraEA As Integer = 0
        Dim NIdCompraER As Integer = 0
        Dim NIdCompraE As Integer = 0
        Dim NProveedor As Object = Nothing
        Dim NImporteTraspasoMN As Decimal = 0D
        Dim NImporteSeleccionado As Decimal = 0D
        Dim NTipoDeCambio As Decimal = Nothing
        Dim CTiposDeMoneda As Object = Nothing
        Dim NTipoDeCambio2 As Decimal = 1D
        Dim NTiempoAFecha As Integer = 0
        ' The header amount is the running total shown on screen. Its formatted text, for example
        ' "1,234.50", is read back through IsNumeric and converted to Decimal.
        If IsNumeric(tbImporteSeleccionado.Text) Then
            NImporteSeleccionado = tbImporteSeleccionado.Text
        End If
        ' Currency and exchange rate come from dgvCompras row pRCompras, so that row must be the
        ' purchase the lines were taken from.
        CTiposDeMoneda = dgvCompras.Item(rc_TipoMoneda, pRCompras).Value
        NTipoDeCambio2 = dgvCompras.Item(rc_TipoCambio, pRCompras).Value
        ' The header is sent with NIdCompraE 0, NProveedor Nothing, NImporteTraspasoMN 0 and
        ' NTiempoAFecha 0. Only the store, user, selected amount, currency and exchange rate carry
        ' data.
        dr = oMantCompras.GrabarTraspasoE(pBaseDeDatos, pServidor, pAlmacen, pAlmacenNombre, NIdCompraE, NProveedor, NImporteTraspasoMN, NImporteSeleccionado, CTiposDeMoneda, NTipoDeCambio2, pUsuario, NTiempoAFecha)

        ' Only the first row of the reader is read. With no rows both ids stay 0 and the detail
        ' step is skipped.
        If dr.HasRows Then
            dr.Read()
            NIdCompraEA = dr.Item("IdCompraEA")
            NIdCompraER = dr.Item("IdCompraER")
        End If
        ' Details are written only when the header returned two positive ids; otherwise nothing
        ' more is saved and no message is shown.
        If NIdCompraEA > 0 And NIdCompraER > 0 Then
            '  Terminar de grabar el traspaso.
            Dim NIdCompraDA As Integer = 0
            Dim NIdCompraDR As Integer = 0
            Dim NCantidad As Decimal = 0D
            For Each Seleccionados As DataGridViewRow In dgvProductosSEL.Rows
                NIdCompraDA = 0
                NIdCompraDR = 0
                NCantidad = 0D
                ' Each line sends the purchase header id (ps_IdCompraE) and the purchase detail id
                ' (ps_IdCompraD) from its source row, plus the quantity chosen in the capture
                ' dialog.
                NIdCompraDA = Seleccionados.Cells(ps_IdCompraE).Value
                NIdCompraDR = Seleccionados.Cells(ps_IdCompraD).Value
                NCantidad = Seleccionados.Cells(ps_Cantidad).Value
                ' The reader returned for each detail is assigned to dr but not read.
                dr = oMantCompras.GrabarTraspasoD(pBaseDeDatos, pServidor, NIdCompraEA, NIdCompraER, NIdCompraDA, NIdCompraDR, NCantidad)
            Next
            MsgBox("Traspaso generado.")
        End If
        Return NResultado
    End Function

    ''' <summary>
    ''' Adds one increment to the running totals. The text boxes are the only place the totals are
    ''' stored, so each call parses their current text, adds, and writes it back formatted.
    ''' </summary>
    Private Sub SumarValoresSeleccionados(ByVal NArticulos As Integer, ByVal NCantidad As Decimal, ByVal NImporte As Decimal)
        Dim NSelArticulos As Integer = 0
        Dim NSelCantidad As Decimal = 0D
        Dim NSelImporte As Decimal = 0D
        If IsNumeric(tbArticulos.Text) Then
            NSelArticulos = tbArticulos.Text
        End If
        If IsNumeric(tbCantidad.Text) Then
            NSelCantidad = tbCantidad.Text
        End If
        If IsNumeric(tbImporteSeleccionado.Text) Then
            NSelImporte = tbImporteSeleccionado.Text
        End If
        ' Example: with "2", "5.000" and "120.00" shown, adding 1, 3.5 and 89.25 gives 3, 8.500
        ' and 209.25.
        NSelArticulos = NSelArticulos + NArticulos
        NSelCantidad = NSelCantidad + NCantidad
        NSelImporte = NSelImporte + NImporte
        ' Formats use group separators and fixed decimals (0, 3 and 2), matching the designer's
        ' initial texts "0", "0.000" and "0.00".
        tbArticulos.Text = Format(NSelArticulos, "###,###,###,##0")
        tbCantidad.Text = Format(NSelCantidad, "###,###,###,##0.000")
        tbImporteSeleccionado.Text = Format(NSelImporte, "###,###,###,##0.00")
    End Sub

#End Region

End Class

Imports System.Data.OleDb
Imports clsAVI7N

Public Class frmAsignarProveedorParaOC
    ''' <summary>
    ''' Connection values handed to every data-layer call; note that those calls take the database
    ''' first and the server second, the reverse of the order these two fields are declared in.
    ''' </summary>
    Private pServidor = Nothing
    Private pBaseDeDatos = Nothing
    Private pDGyCP As New DataSet
    Private pIdVentaE As Integer = 0
    Private pAlmacen As Integer = 0
    ''' <summary>
    ''' Becomes the FechaPedido of every purchase order header built in btnRegistrarClick.
    ''' </summary>
    Private pFechaDeOperacion As Date = Nothing
    Private pCliente As Integer = 0
    Private pMoneda = Nothing
    ''' <summary>
    ''' Starts at 1.0, so if the caller never sets TipoCambio, every detail line is recorded with an
    ''' exchange rate of 1.
    ''' </summary>
    Private pTipoCambio As Decimal = 1.0
    Private pVendedor As Integer = 0
    Private pPorcentajeComision As Decimal = 0.0
    Private pUsuario = Nothing
    Private pPFIJO = Nothing
    ''' <summary>
    ''' Source grid that InicializarControl reads from; it is read by the same gp_ indices as this
    ''' form's own grid, so its column layout must line up with them.
    ''' </summary>
    Private pdgvCaja As DataGridView = Nothing

    'Conelas columnas del XDG pdgvCaptura
    Public Const gp_IdVentaE As Integer = 0
    ''' <summary>
    ''' Each index must equal the column's position in the designer's AddRange list for
    ''' dgvProductosSP (IdVentaE is 0, CostoAsignado is 37). Reordering columns in the designer
    ''' without renumbering these would make every read and write below hit the wrong cell.
    ''' </summary>
    Public Const gp_IdVentaD As Integer = 1
    Public Const gp_Proveedor As Integer = 2
    Public Const gp_ProveedorNombre As Integer = 3
    Public Const gp_Producto As Integer = 4
    Public Const gp_ClaveProdServ As Integer = 5
    Public Const gp_Descripcion As Integer = 6
    Public Const gp_Cantidad As Integer = 7
    Public Const gp_ClaveUnidad As Integer = 8
    Public Const gp_PrecioUnitario As Integer = 9
    Public Const gp_PrecioUnitarioMN As Integer = 10
    Public Const gp_Descuento As Integer = 11
    Public Const gp_ImporteDescontado As Integer = 12
    Public Const gp_ImporteDescontadoMN As Integer = 13
    Public Const gp_PrecioFinal As Integer = 14
    Public Const gp_PrecioFinalMN As Integer = 15
    Public Const gp_ImpRet As Integer = 16
    Public Const gp_ImpRetMN As Integer = 17
    Public Const gp_ImpTra As Integer = 18
    Public Const gp_ImpTraMN As Integer = 19
    Public Const gp_TotalAPagar As Integer = 20
    Public Const gp_TotalAPagarMN As Integer = 21
    Public Const gp_TotImpRet As Integer = 22
    Public Const gp_TotImpRetMN As Integer = 23
    Public Const gp_TotImpTra As Integer = 24
    Public Const gp_TotImpTraMN As Integer = 25
    Public Const gp_Serie As Integer = 26
    Public Const gp_ValorSignificativo As Integer = 27
    Public Const gp_ListaSeleccionada As Integer = 28
    Public Const gp_ValorEnPuntos As Integer = 29
    Public Const gp_IdCompraE As Integer = 30
    Public Const gp_IdCompraD As Integer = 31
    Public Const gp_PermitirFracciones As Integer = 32
    Public Const gp_KitArmado As Integer = 33
    Public Const gp_RequiereSP As Integer = 34
    Public Const gp_CantidadSP As Integer = 35
    ''' <summary>
    ''' Points at the designer column named dgvProductoSP; the name differs but the position is 36.
    ''' </summary>
    Public Const gp_ProductoSobrePedido As Integer = 36
    Public Const gp_CostoAsignado As Integer = 37

    ''' <summary>
    ''' Used as the upper bound of the blank value array in InicializarControl, so that array holds
    ''' gp_Columnas + 1 slots.
    ''' </summary>
    Public Const gp_Columnas As Integer = 38

    ''' <summary>
    ''' All of these setters are write-only and just store the value; the caller must set them, and
    ''' dgvArticulos in particular, before calling InicializarControl or pressing Registrar, because
    ''' nothing here reads them back or checks them.
    ''' </summary>
    Public WriteOnly Property SRV As Object
        Set(value As Object)
            pServidor = value
        End Set
    End Property

    Public WriteOnly Property BDD As Object
        Set(value As Object)
            pBaseDeDatos = value
        End Set
    End Property

    Public WriteOnly Property DGyCP As DataSet
        Set(value As DataSet)
            pDGyCP = value
        End Set
    End Property

    Public WriteOnly Property Almacen As Integer
        Set(value As Integer)
            pAlmacen = value
        End Set
    End Property

    Public WriteOnly Property FechaOperacion As Date
        Set(value As Date)
            pFechaDeOperacion = value
        End Set
    End Property

    Public WriteOnly Property Cliente As Integer
        Set(value As Integer)
            pCliente = value
        End Set
    End Property

    Public WriteOnly Property IdVentaE As Integer
        Set(value As Integer)
            pIdVentaE = value
        End Set
    End Property

    Public WriteOnly Property Moneda As Object
        Set(value As Object)
            pMoneda = value
        End Set
    End Property

    Public WriteOnly Property TipoCambio As Decimal
        Set(value As Decimal)
            pTipoCambio = value
        End Set
    End Property

    Public WriteOnly Property Vendedor As Integer
        Set(value As Integer)
            pVendedor = value
        End Set
    End Property

    Public WriteOnly Property PorcentajeComision As Decimal
        Set(value As Decimal)
            pPorcentajeComision = value
        End Set
    End Property

    ''' <summary>
    ''' Supplies pdgvCaja; if it is still Nothing, InicializarControl fails with a
    ''' NullReferenceException on its first loop.
    ''' </summary>
    Public WriteOnly Property dgvArticulos As DataGridView
        Set(value As DataGridView)
            pdgvCaja = value
        End Set
    End Property

    Public WriteOnly Property Usuario As Object
        Set(value As Object)
            pUsuario = value
        End Set
    End Property

    Public WriteOnly Property PFIJO As Object
        Set(value As Object)
            pPFIJO = value
        End Set
    End Property

    ''' <summary>
    ''' Runs on every check or uncheck, including changes made in code. Checking copies one provider
    ''' to every row; unchecking offers to blank all providers. Neither path calls
    ''' VerificaInformacionActualizada, so row colors do not change here.
    ''' </summary>
    Private Sub chbMismoProveedor_CheckedChanged(sender As Object, e As EventArgs) Handles chbMismoProveedor.CheckedChanged
        Dim MismoProveedor As Integer = 0
        Dim NombreProveedor = Nothing

        ' The first row whose provider cell is numeric wins. With provider cells "", 15 and 22,
        ' the value 15 and its name are copied to all three rows, overwriting the 22.
        If chbMismoProveedor.Checked Then
            'Traer el proveedor y nombre si existe
            For Each renglon As DataGridViewRow In dgvProductosSP.Rows
                If IsNumeric(renglon.Cells(gp_Proveedor).Value) Then
                    MismoProveedor = renglon.Cells(gp_Proveedor).Value
                    NombreProveedor = renglon.Cells(gp_ProveedorNombre).Value
                    Exit For
                End If
            Next

            'Asignar los proveedores
            If MismoProveedor > 0 Then
                For Each renglon As DataGridViewRow In dgvProductosSP.Rows
                    renglon.Cells(gp_Proveedor).Value = MismoProveedor
                    renglon.Cells(gp_ProveedorNombre).Value = NombreProveedor
                Next
            Else
                ' The checkbox stays checked after this message even though nothing was assigned,
                ' so the user must uncheck it, which triggers the clear prompt, before trying
                ' again.
                MsgBox("No se ha encontrado ningun proveedor asignado. Seleccione al menos uno.", MsgBoxStyle.Critical, "PROVEEDOR NO ASIGNADO")
                Exit Sub
            End If
        Else
            ' The default button is No, so pressing Enter keeps the providers.
            If MsgBox("Desea limpiar la informacion de todos los proveedores seleccionados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "LIMIAR PROVEEDORES") = MsgBoxResult.Yes Then
                For Each renglon As DataGridViewRow In dgvProductosSP.Rows
                    ' An empty string fails IsNumeric, so a cleared row is rejected by
                    ' ValidarRegistros until a provider is picked again.
                    renglon.Cells(gp_Proveedor).Value = ""
                    renglon.Cells(gp_ProveedorNombre).Value = ""
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' The grid's EditMode is EditProgrammatically, so these clicks are the only way to change a
    ''' provider or a cost. Clicks on headers (index -1) are ignored.
    ''' </summary>
    Private Sub dgvProductosSP_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductosSP.CellClick
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            ' The column is matched by its designer Name, not by the gp_ index, so renaming a
            ' column in the designer silently disables its click action.
            If dgvProductosSP.Columns(e.ColumnIndex).Name = "dgvProveedor" Then
                Dim pTablaClientes = "AVI010PRV"
                Dim pRetornar = "Proveedor"
                Dim pOrdernarPor = "Nombre"
                Dim pRegresoCodigo = Nothing
                Dim pRegresoDescripcion = Nothing

                Dim mostCliente As New clsBuscarProveedor.clsBuscarProveedor
                ' Opens the provider lookup over table AVI010PRV, ordered by Nombre. The chosen
                ' code and description are read back from pRegresoCodigo and pRegresoDescripcion
                ' once it returns.
                mostCliente.BuscarProveedor(pServidor, pBaseDeDatos, pTablaClientes, pRetornar, pOrdernarPor, pRegresoCodigo, pRegresoDescripcion)
                ' A blank code or a Nothing description, as when the lookup is closed without a
                ' choice, leaves the row's current provider untouched.
                If Not IsNothing(pRegresoCodigo) AndAlso pRegresoCodigo.ToString.Trim.Length > 0 AndAlso Not IsNothing(pRegresoDescripcion) Then
                    dgvProductosSP.Item(gp_Proveedor, e.RowIndex).Value = pRegresoCodigo
                    dgvProductosSP.Item(gp_ProveedorNombre, e.RowIndex).Value = pRegresoDescripcion.ToString.Trim
                End If

                ' Called even when nothing was picked, so it only colors the row once both a
                ' provider and a cost are present.
                VerificaInformacionActualizada(e.RowIndex)
            ElseIf dgvProductosSP.Columns(e.ColumnIndex).Name = "dgvPrecioFinalMN" Then

                ' Read before the dialog opens. It is converted to Decimal from whatever was
                ' copied into the Cantidad cell by InicializarControl.
                Dim pCantidadRequerida As Decimal = dgvProductosSP.Item(gp_Cantidad, e.RowIndex).Value
                Dim pCostoProducto As Decimal = 0.0
                Dim pPrecioFinal As Decimal = 0.0
                Dim pTotalAPagar As Decimal = 0.0

                Dim oCaptura As New frmCapturarPrecio
                ' The dialog starts from the value currently shown in the clicked PrecioFinalMN
                ' cell.
                oCaptura.Precio = dgvProductosSP.Item(e.ColumnIndex, e.RowIndex).Value

                ' Precio is read after the dialog closes whatever the dialog result is, so closing
                ' it without changes still marks the cost as assigned, using the value it was
                ' opened with.
                oCaptura.ShowDialog()

                pCostoProducto = oCaptura.Precio
                oCaptura.Dispose()
                ' Line total = unit cost × required quantity; for example, a cost of 12.5 and a
                ' quantity of 4 give 50.
                pTotalAPagar = pCostoProducto * pCantidadRequerida

                ' The same cost goes into all four price cells as text. The format keeps at least
                ' two and up to six decimals with thousands separators, so 12.5 shows as "$12.50"
                ' and 1234.56789 as "$1,234.56789".
                dgvProductosSP.Item(gp_PrecioUnitario, e.RowIndex).Value = Format(pCostoProducto, "$###,###,###,##0.00####")
                dgvProductosSP.Item(gp_PrecioUnitarioMN, e.RowIndex).Value = Format(pCostoProducto, "$###,###,###,##0.00####")
                dgvProductosSP.Item(gp_PrecioFinal, e.RowIndex).Value = Format(pCostoProducto, "$###,###,###,##0.00####")
                dgvProductosSP.Item(gp_PrecioFinalMN, e.RowIndex).Value = Format(pCostoProducto, "$###,###,###,##0.00####")
                dgvProductosSP.Item(gp_TotalAPagar, e.RowIndex).Value = Format(pTotalAPagar, "$###,###,###,##0.00####")
                dgvProductosSP.Item(gp_TotalAPagarMN, e.RowIndex).Value = Format(pTotalAPagar, "$###,###,###,##0.00####")
                ' This flag is what ValidarRegistros and VerificaInformacionActualizada test; it
                ' is set only here, after a price capture.
                dgvProductosSP.Item(gp_CostoAsignado, e.RowIndex).Value = True

                VerificaInformacionActualizada(e.RowIndex)

            End If
            ' Widths are recomputed after any cell click because the provider name or formatted
            ' prices may now be longer.
            dgvProductosSP.AutoResizeColumns()
        End If
    End Sub

    ''' <summary>
    ''' Validation runs first and blocks registration if any row lacks a provider or a captured
    ''' cost. The form is hidden, not closed, only when btnRegistrarClick reports success.
    ''' </summary>
    Private Sub btnRegistrar_Click(sender As Object, e As EventArgs) Handles btnRegistrar.Click
        If ValidarRegistros() Then
            If btnRegistrarClick() Then
                Me.Hide()
            End If
        Else
            MsgBox("Algunos registros no tienen asignado un proveedor, o no ha asignado el valor de costo para su empresa. Verifique.", MsgBoxStyle.Exclamation, "ASIGNE PROVEEDOR")
        End If

    End Sub

    Private Sub frmAsignarProveedorParaOC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Sized here rather than in Load so the widths reflect the rows that InicializarControl has
    ''' already added.
    ''' </summary>
    Private Sub frmAsignarProveedorParaOC_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        dgvProductosSP.AutoResizeColumns()
    End Sub

    ''' <summary>
    ''' Groups the grid rows by provider into two in-memory tables, then for each provider creates a
    ''' header and its detail lines through the data layer. ProcesoExitoso starts True and only a
    ''' failed registration step sets it False.
    ''' </summary>
    Private Function btnRegistrarClick() As Boolean
        Dim ProcesoExitoso As Boolean = True
        Dim dsPedidos As New DataSet

        If dgvProductosSP.Rows.Count > 0 Then
            'Verificar que el proveedor no este vacio o sea cero y si costo esta como cero
            Dim ProveedorCapturado As Boolean = True
            ' The same provider test as ValidarRegistros, repeated here: a zero or non-numeric
            ' provider stops the loop at once.
            For Each renglon As DataGridViewRow In dgvProductosSP.Rows
                If IsNumeric(renglon.Cells(gp_Proveedor).Value) Then
                    If renglon.Cells(gp_Proveedor).Value = 0 Then ProveedorCapturado = False : Exit For
                Else
                    ProveedorCapturado = False
                    Exit For
                End If
            Next

            If ProveedorCapturado Then
                'Crear las tablas de informacion para los pedidos
                CrearTablasTemporales(dsPedidos)

                For Each renglon As DataGridViewRow In dgvProductosSP.Rows
                    Dim pproveedor As Integer = 0

                    ' Every row has passed the numeric, non-zero provider check above, so this
                    ' assignment gets a real provider id.
                    pproveedor = renglon.Cells(gp_Proveedor).Value
                    If pproveedor > 0 Then
                        'Agregar el encabezado si no existe ya
                        If dsPedidos.Tables("PedidosE").Select("Proveedor = " & pproveedor).Length = 0 Then
                            ' One header per distinct provider, found with the Select filter
                            ' above. Rows for providers 7, 7 and 9 give two headers (7 and 9) and
                            ' three detail rows. The header takes IdVentaE from the first row seen
                            ' for that provider.
                            Dim nuevoRegistroP As DataRow = dsPedidos.Tables("PedidosE").NewRow
                            nuevoRegistroP("Proveedor") = renglon.Cells(gp_Proveedor).Value
                            nuevoRegistroP("FechaPedido") = pFechaDeOperacion
                            nuevoRegistroP("Cliente") = pCliente
                            nuevoRegistroP("Vendedor") = pVendedor
                            nuevoRegistroP("Usuario") = pUsuario
                            nuevoRegistroP("Observaciones") = ""
                            ' Same status code that is later sent with the header update as
                            ' nEstatus.
                            nuevoRegistroP("Estatus") = "S"
                            nuevoRegistroP("IdVentaE") = renglon.Cells(gp_IdVentaE).Value
                            dsPedidos.Tables("PedidosE").Rows.Add(nuevoRegistroP)
                        End If

                        'Crear el detalle
                        Dim nuevoRegistroD As DataRow = dsPedidos.Tables("PedidosD").NewRow
                        ' Proveedor is kept on each detail row so that the detail lines can later
                        ' be pulled back out by provider with Select.
                        nuevoRegistroD("Proveedor") = renglon.Cells(gp_Proveedor).Value
                        nuevoRegistroD("ClaveProdServ") = renglon.Cells(gp_ClaveProdServ).Value
                        nuevoRegistroD("Producto") = renglon.Cells(gp_Producto).Value
                        nuevoRegistroD("Descripcion") = renglon.Cells(gp_Descripcion).Value
                        nuevoRegistroD("Cantidad") = renglon.Cells(gp_Cantidad).Value
                        nuevoRegistroD("ClaveUnidad") = renglon.Cells(gp_ClaveUnidad).Value
                        nuevoRegistroD("Moneda") = pMoneda
                        nuevoRegistroD("TipoCambio") = pTipoCambio
                        ' Removes the "$" that the price capture put in front of the value, so
                        ' that only the number text is stored in the Decimal column.
                        nuevoRegistroD("PrecioUnitario") = Replace(renglon.Cells(gp_PrecioUnitario).Value, "$", "")
                        nuevoRegistroD("PrecioUnitarioMN") = Replace(renglon.Cells(gp_PrecioUnitarioMN).Value, "$", "")
                        ' Because of how InicializarControl copies rows, this cell holds the
                        ' source row's KitArmado value.
                        nuevoRegistroD("ProductoSobrePedido") = renglon.Cells(gp_ProductoSobrePedido).Value
                        nuevoRegistroD("IdVentaE") = renglon.Cells(gp_IdVentaE).Value
                        nuevoRegistroD("IdVentaD") = renglon.Cells(gp_IdVentaD).Value

                        dsPedidos.Tables("PedidosD").Rows.Add(nuevoRegistroD)
                    End If
                Next renglon

                'Registrar los pedidos
                If dsPedidos.Tables.Contains("PedidosE") AndAlso dsPedidos.Tables("PedidosE").Rows.Count > 0 Then
                    ' Reused for each provider, always overwritten by RegistrarPedidoE before it
                    ' is used.
                    Dim IdPedidoE As Integer = 0
                    For Each renext As DataRow In dsPedidos.Tables("PedidosE").Rows
                        Dim nProveedor As Integer = renext("Proveedor")
                        Dim nFechaPedido As Date = renext("FechaPedido")
                        Dim nCliente = renext("Cliente")
                        Dim nMoneda = pMoneda
                        Dim nTipoCambio As Decimal = pTipoCambio
                        Dim nVendedor = renext("Vendedor")
                        Dim nMovMercancia = Nothing
                        Dim nEstatus As String = "S"

                        ' Two-step write: first create the header and obtain its id, then update
                        ' that id with provider, client, currency, exchange rate, seller, user and
                        ' status.
                        IdPedidoE = RegistrarPedidoE(nProveedor, nFechaPedido)
                        If IdPedidoE > 0 Then
                            Dim oResultado As OleDb.OleDbDataReader = Nothing

                            ' The currency and exchange rate come from the form's fields, not from
                            ' the header row. The merchandise movement is sent as Nothing.
                            oResultado = oMantPedidos.ActualizarRegistroPedidoEncabezado(pBaseDeDatos, pServidor, IdPedidoE, nProveedor, nCliente, nMoneda, nTipoCambio, nVendedor, pUsuario, nMovMercancia, nEstatus)

                            If oResultado.HasRows Then
                                oResultado.Read()

                                ' Only an "OK" first row from the update lets the provider's
                                ' detail lines be written.
                                If oResultado.Item("Resultado") = "OK" Then
                                    'Extraer el detalle del pedido
                                    Dim detPedido As DataTable = Nothing
                                    ' Clone copies the schema only, so detPedido starts empty and
                                    ' then receives just the lines whose Proveedor matches this
                                    ' header.
                                    detPedido = dsPedidos.Tables("PedidosD").Clone

                                    Dim ren() As DataRow = dsPedidos.Tables("PedidosD").Select("Proveedor=" & nProveedor)

                                    For Each row As DataRow In ren
                                        detPedido.ImportRow(row)
                                    Next

                                    'Insertar el detalle
                                    If detPedido.Rows.Count > 0 Then
                                        Dim oResD As OleDb.OleDbDataReader = Nothing

                                        ' Each line is also created in two steps, with
                                        ' RegistrarPedidoD and then
                                        ' ActualizarRegistroPedidoDetalle. A failure on one line
                                        ' shows a message and moves on, so the lines already
                                        ' written stay in place.
                                        For Each renR As DataRow In detPedido.Rows
                                            Dim pClaveProdServ = renR("ClaveProdServ")
                                            Dim pProducto = renR("Producto")
                                            Dim pDescripcion = renR("Descripcion")
                                            Dim pCantidad As Decimal = renR("Cantidad")
                                            Dim pClaveUnidad = renR("ClaveUnidad")
                                            ' These overwrite the header-level variables with the
                                            ' detail row's values, which were filled from the same
                                            ' pMoneda and pTipoCambio.
                                            nMoneda = renR("Moneda")
                                            nTipoCambio = renR("TipoCambio")
                                            Dim PrecioU = renR("PrecioUnitario")
                                            Dim PrecioUMN = renR("PrecioUnitarioMN")
                                            Dim KitConSobrepedido As Boolean = renR("ProductoSobrePedido")
                                            Dim nIdVentaE As Integer = renR("IdVentaE")
                                            Dim nIdVentaD As Integer = renR("IdVentaD")
                                            Dim nIdPedidoD As Integer = 0

                                            ' Returns 0 on failure, which skips the detail update
                                            ' for this line.
                                            nIdPedidoD = RegistrarPedidoD(IdPedidoE, pProducto)
                                            If nIdPedidoD > 0 Then
                                                oResD = oMantPedidos.ActualizarRegistroPedidoDetalle(pBaseDeDatos, pServidor, IdPedidoE, nIdPedidoD, pClaveProdServ, pProducto, pDescripcion, pCantidad, pClaveUnidad, nMoneda, nTipoCambio, PrecioU, PrecioUMN, KitConSobrepedido, nIdVentaE, nIdVentaD)

                                                If oResD.HasRows Then
                                                    oResD.Read()
                                                    ' Any result other than "OK" marks the whole run as
                                                    ' failed but does not stop the remaining lines or
                                                    ' providers.
                                                    If oResD.Item("Resultado") <> "OK" Then
                                                        MsgBox("Ocurrio un error al actualizar el pedido (D). Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "PEDIDO NO REGISTRADO")
                                                        ProcesoExitoso = False
                                                    End If
                                                End If
                                                oResD.Close()
                                            Else
                                                MsgBox("Ocurrio un error al registrar el pedido (D). Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "PEDIDO NO REGISTRADO")
                                                ProcesoExitoso = False
                                            End If
                                        Next renR
                                    End If
                                Else
                                    MsgBox("Ocurrio un error al actualizar el pedido (E). Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "PEDIDO NO REGISTRADO")
                                    ProcesoExitoso = False
                                End If
                            End If
                            oResultado.Close()
                        Else
                            ' Reached when RegistrarPedidoE returned 0. If that came from a "not
                            ' OK" result, RegistrarPedidoE has already shown its own message, so
                            ' the user sees two.
                            MsgBox("Ocurrio un error al registrar el pedido (E). Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "PEDIDO NO REGISTRADO")
                            ProcesoExitoso = False
                        End If
                    Next renext

                    Dim oOCs As New clsMostrarOC.clsMostrarOC

                End If
            Else
                MsgBox("Debe asignar un proveedor para cada uno de los productos sobre pedido.", MsgBoxStyle.Critical, "PROVEEDOR NO ASIGNADO")
            End If
        End If
        ' False when any header or line step failed, in which case the caller keeps the form open.
        Return ProcesoExitoso
    End Function

    ''' <summary>
    ''' Creates only a bare header for the warehouse, provider and date, and returns the new
    ''' IdPedidoE taken from the first result row. It returns 0 on a "not OK" result or when no row
    ''' comes back.
    ''' </summary>
    Private Function RegistrarPedidoE(Proveedor As Integer, FechaPedido As DateTime) As Integer
        Dim IdPedido As Integer = 0

        Dim Pedidos As New clsMantPedidos
        Dim oResultado As OleDb.OleDbDataReader = Nothing

        ' The warehouse comes from pAlmacen, not from the Almacen column of PedidosE, which is
        ' never filled.
        oResultado = Pedidos.RegistrarPedidoEncabezado(pBaseDeDatos, pServidor, pAlmacen, Proveedor, FechaPedido)
        If oResultado.HasRows Then
            oResultado.Read()
            If oResultado.Item("Resultado") = "OK" Then
                IdPedido = oResultado.Item("IdPedidoE")
            Else
                MsgBox("Ocurrio un error al registrar el pedido (E). Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "PEDIDO NO REGISTRADO")
                IdPedido = 0
            End If
        End If
        oResultado.Close()
        Return IdPedido
    End Function

    ''' <summary>
    ''' Creates a bare detail line for a product under an existing header and returns its IdPedidoD.
    ''' It returns 0 on a "not OK" result or when no row comes back. The caller then fills in the
    ''' rest of the line with ActualizarRegistroPedidoDetalle.
    ''' </summary>
    Private Function RegistrarPedidoD(IdPedidoE As Integer, Producto As Object) As Integer
        Dim IdPedidoD As Integer = 0
        Dim Pedidos As New clsMantPedidos
        Dim oResultado As OleDb.OleDbDataReader = Nothing

        oResultado = Pedidos.RegistrarPedidoDetalle(pBaseDeDatos, pServidor, IdPedidoE, Producto)

        If oResultado.HasRows Then
            oResultado.Read()
            If oResultado.Item("Resultado") = "OK" Then
                IdPedidoD = oResultado.Item("IdPedidoD")
            Else
                MsgBox("Ocurrio un error al registrar el pedido(D). Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "PEDIDO DETALLE NO REGISTRADO")
                IdPedidoD = 0
            End If
        End If
        oResultado.Close()

        Return IdPedidoD
    End Function

    ''' <summary>
    ''' Checks every row and stops at the first failure. It returns True only when every row has a
    ''' numeric provider above zero and a CostoAsignado cell equal to True. A grid with no rows
    ''' returns True.
    ''' </summary>
    Private Function ValidarRegistros()
        Dim ProceciosExitoso As Boolean = True
        For Each renglon As DataGridViewRow In dgvProductosSP.Rows
            ' Rows just loaded by InicializarControl hold "" here, so they fail until a provider
            ' is picked.
            If IsNumeric(renglon.Cells(gp_Proveedor).Value) Then
                If renglon.Cells(gp_Proveedor).Value > 0 Then
                    'Ok
                Else
                    ProceciosExitoso = False
                    Exit For
                End If
            Else
                ProceciosExitoso = False
                Exit For
            End If

            'Verificando si el costo ha sido actualizado
            If IsNumeric(renglon.Cells(gp_CostoAsignado).Value) Then
                ' CostoAsignado is never written by InicializarControl, so this test holds only
                ' after a cost has been captured in the grid for that row.
                If renglon.Cells(gp_CostoAsignado).Value = True Then
                    'Ok
                Else
                    ProceciosExitoso = False
                    Exit For
                End If
            Else
                ProceciosExitoso = False
                Exit For
            End If
        Next

        Return ProceciosExitoso
    End Function

    ''' <summary>
    ''' Adds the PedidosE and PedidosD tables to the DataSet passed in. Adding them twice to the
    ''' same DataSet would throw a duplicate-name exception, so each registration run must start
    ''' with a new DataSet.
    ''' </summary>
    Private Sub CrearTablasTemporales(ByRef dsPedidos As DataSet)
        'ENCABEZADO
        Dim tblPedidosE As New DataTable("PedidosE")
        ' Both tables carry a Proveedor column, which links a detail line to its header in the
        ' Select calls of btnRegistrarClick.
        Dim tblPedidosD As New DataTable("PedidosD")

        tblPedidosE.Columns.Add("Proveedor", GetType(Integer))
        tblPedidosE.Columns.Add("FechaPedido", GetType(Date))
        tblPedidosE.Columns.Add("Almacen", GetType(Integer))
        tblPedidosE.Columns.Add("Cliente", GetType(Integer))
        tblPedidosE.Columns.Add("Vendedor", GetType(Integer))
        tblPedidosE.Columns.Add("Usuario", GetType(String))
        tblPedidosE.Columns.Add("Observaciones", GetType(String))
        tblPedidosE.Columns.Add("Estatus", GetType(String))
        tblPedidosE.Columns.Add("IdVentaE", GetType(Integer))
        ' Almacen, Observaciones and Estatus are carried in the header table, but the data-layer
        ' calls take their values from other sources.
        dsPedidos.Tables.Add(tblPedidosE)

        'DETALLE
        tblPedidosD.Columns.Add("Proveedor", GetType(Integer))
        tblPedidosD.Columns.Add("ClaveProdServ", GetType(String))
        tblPedidosD.Columns.Add("Producto", GetType(String))
        tblPedidosD.Columns.Add("Descripcion", GetType(String))
        tblPedidosD.Columns.Add("Cantidad", GetType(Decimal))
        tblPedidosD.Columns.Add("ClaveUnidad", GetType(String))
        tblPedidosD.Columns.Add("Moneda", GetType(String))
        tblPedidosD.Columns.Add("TipoCambio", GetType(Decimal))
        tblPedidosD.Columns.Add("PrecioUnitario", GetType(Decimal))
        tblPedidosD.Columns.Add("PrecioUnitarioMN", GetType(Decimal))
        tblPedidosD.Columns.Add("ProductoSobrePedido", GetType(Boolean))
        tblPedidosD.Columns.Add("IdVentaE", GetType(Integer))
        tblPedidosD.Columns.Add("IdVentaD", GetType(Integer))
        ' Detail columns are typed, so assigning a value that cannot be converted, such as
        ' non-numeric price text, throws when the row is filled.
        dsPedidos.Tables.Add(tblPedidosD)
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from pdgvCaja, keeping only the rows whose KitArmado cell is True. It must
    ''' be called after dgvArticulos and IdVentaE are set and before the form is shown.
    ''' </summary>
    Public Sub InicializarControl()
        ' Clears any rows from a previous call so that the form can be reused for another sale.
        dgvProductosSP.Rows.Clear()
        dgvProductosSP.DataSource = Nothing

        'Extraer solo los renglones en los que el XDG dgvCaja, cuya columna KitArmado sea = True
        For Each renglon As DataGridViewRow In pdgvCaja.Rows
            ' Compared with =, so a Nothing or non-Boolean cell is converted first. The index used
            ' here is this form's gp_KitArmado, applied to the source grid.
            If renglon.Cells(gp_KitArmado).Value = True Then
                ' A blank array with gp_Columnas + 1 slots, used only to add an empty row. Its
                ' cells are then filled one by one on the last row.
                Dim nuevoObjeto(gp_Columnas) As Object
                dgvProductosSP.Rows.Add(nuevoObjeto)
                ' Every pass writes the same values to the same last row, so the result matches a
                ' single pass.
                For Columna As Integer = 0 To pdgvCaja.Columns.Count

                    dgvProductosSP.Item(gp_IdVentaE, dgvProductosSP.Rows.Count - 1).Value = pIdVentaE
                    ' The source row's first cell becomes the sale detail id, while the sale
                    ' header id comes from pIdVentaE.
                    dgvProductosSP.Item(gp_IdVentaD, dgvProductosSP.Rows.Count - 1).Value = renglon.Cells(0).Value
                    ' The provider is left blank so that each copied row starts unassigned and
                    ' fails validation until a provider is chosen.
                    dgvProductosSP.Item(gp_Proveedor, dgvProductosSP.Rows.Count - 1).Value = ""
                    dgvProductosSP.Item(gp_ProveedorNombre, dgvProductosSP.Rows.Count - 1).Value = ""
                    dgvProductosSP.Item(gp_Producto, dgvProductosSP.Rows.Count - 1).Value = renglon.Cells(1).Value
                    dgvProductosSP.Item(gp_ClaveProdServ, dgvProductosSP.Rows.Count - 1).Value = renglon.Cells(2).Value
                    dgvProductosSP.Item(gp_Descripcion, dgvProductosSP.Rows.Count - 1).Value = renglon.Cells(3).Value
                    dgvProductosSP.Item(gp_Cantidad, dgvProductosSP.Rows.Count - 1).Value = renglon.Cells(4).Value
                    dgvProductosSP.Item(gp_ClaveUnidad, dgvProductosSP.Rows.Count - 1).Value = renglon.Cells(5).Value
                    dgvProductosSP.Item(gp_PrecioUnitario, dgvProductosSP.Rows.Count - 1).Value = renglon.Cells(6).Value
                    dgvProductosSP.Item(gp_PrecioUnitarioMN, dgvProductosSP.Rows.Count - 1).Value = renglon.Cells(7).Value
                    dgvProductosSP.Item(gp_Descuento, dgvProductosSP.Rows.Count - 1).Value = renglon.Cells(8).Value
                    dgvProductosSP.Item(gp_ImporteDescontado, dgvProductosSP.Rows.Count - 1).Value = renglon.Cells(9).Value
                    ' From Producto onward, each target column takes the source column three
                    ' places to its left. For example, target 13 takes source 10, and target 4
                    ' takes source 1.
                    dgvProductosSP.Item(gp_ImporteDescontadoMN, dgvProductosSP.Rows.Count - 1).Value = renglon.Cells(gp_PrecioUnitarioMN).Value
                    dgvProductosSP.Item(gp_PrecioFinal, dgvProductosSP.Rows.Count - 1).Value = renglon.Cells(gp_Descuento).Value
                    dgvProductosSP.Item(gp_PrecioFinalMN, dgvProductosSP.Rows.Count - 1).Value = renglon.Cells(gp_ImporteDescontado).Value
                    dgvProductosSP.Item(16, dgvProductosSP.Rows.Count - 1).Value = renglon.Cells(gp_ImporteDescontadoMN).Value
                    dgvProductosSP.Item(gp_ImpRetMN, dgvProductosSP.Rows.Count - 1).Value = renglon.Cells(gp_PrecioFinal).Value
                    dgvProductosSP.Item(gp_ImpTra, dgvProductosSP.Rows.Count - 1).Value = renglon.Cells(gp_PrecioFinalMN).Value
                    dgvProductosSP.Item(gp_ImpTraMN, dgvProductosSP.Rows.Count - 1).Value = renglon.Cells(16).Value
                    dgvProductosSP.Item(gp_TotalAPagar, dgvProductosSP.Rows.Count - 1).Value = renglon.Cells(gp_ImpRetMN).Value
                    dgvProductosSP.Item(gp_TotalAPagarMN, dgvProductosSP.Rows.Count - 1).Value = renglon.Cells(gp_ImpTra).Value
                    dgvProductosSP.Item(gp_TotImpRet, dgvProductosSP.Rows.Count - 1).Value = renglon.Cells(gp_ImpTraMN).Value
                    dgvProductosSP.Item(gp_TotImpRetMN, dgvProductosSP.Rows.Count - 1).Value = renglon.Cells(gp_TotalAPagar).Value
                    dgvProductosSP.Item(gp_TotImpTra, dgvProductosSP.Rows.Count - 1).Value = renglon.Cells(gp_TotalAPagarMN).Value
                    dgvProductosSP.Item(gp_TotImpTraMN, dgvProductosSP.Rows.Count - 1).Value = renglon.Cells(gp_TotImpRet).Value
                    dgvProductosSP.Item(gp_Serie, dgvProductosSP.Rows.Count - 1).Value = renglon.Cells(gp_TotImpRetMN).Value
                    dgvProductosSP.Item(gp_ValorSignificativo, dgvProductosSP.Rows.Count - 1).Value = renglon.Cells(gp_TotImpTra).Value
                    dgvProductosSP.Item(gp_ListaSeleccionada, dgvProductosSP.Rows.Count - 1).Value = renglon.Cells(gp_TotImpTraMN).Value
                    dgvProductosSP.Item(gp_ValorEnPuntos, dgvProductosSP.Rows.Count - 1).Value = renglon.Cells(gp_Serie).Value
                    dgvProductosSP.Item(gp_IdCompraE, dgvProductosSP.Rows.Count - 1).Value = renglon.Cells(gp_ValorSignificativo).Value
                    dgvProductosSP.Item(gp_IdCompraD, dgvProductosSP.Rows.Count - 1).Value = renglon.Cells(gp_ListaSeleccionada).Value
                    dgvProductosSP.Item(gp_PermitirFracciones, dgvProductosSP.Rows.Count - 1).Value = renglon.Cells(gp_ValorEnPuntos).Value
                    dgvProductosSP.Item(gp_KitArmado, dgvProductosSP.Rows.Count - 1).Value = renglon.Cells(gp_IdCompraE).Value
                    dgvProductosSP.Item(gp_RequiereSP, dgvProductosSP.Rows.Count - 1).Value = renglon.Cells(gp_IdCompraD).Value
                    dgvProductosSP.Item(gp_CantidadSP, dgvProductosSP.Rows.Count - 1).Value = renglon.Cells(gp_PermitirFracciones).Value
                    ' Under that shift, target 36 takes the source's KitArmado cell, which passed
                    ' the True filter above, so every loaded row has ProductoSobrePedido set to
                    ' True.
                    dgvProductosSP.Item(gp_ProductoSobrePedido, dgvProductosSP.Rows.Count - 1).Value = renglon.Cells(gp_KitArmado).Value
                Next
            End If
        Next

        ' Widths are fitted after all rows are in, since the copied descriptions and prices change
        ' the column sizes.
        dgvProductosSP.AutoResizeColumns()
    End Sub

    ''' <summary>
    ''' Colors a row light green once it has both a provider above zero and CostoAsignado True. The
    ''' color is only ever set here and never cleared, so it can outlast a provider being blanked
    ''' later.
    ''' </summary>
    Private Sub VerificaInformacionActualizada(Ren As Integer)
        Dim InfoProveedor As Boolean = False
        Dim InfoCosto As Boolean = False

        If IsNumeric(dgvProductosSP.Item(gp_Proveedor, Ren).Value) Then
            If dgvProductosSP.Item(gp_Proveedor, Ren).Value > 0 Then
                InfoProveedor = True
            End If
        End If

        If IsNumeric(dgvProductosSP.Item(gp_CostoAsignado, Ren).Value) Then
            If dgvProductosSP.Item(gp_CostoAsignado, Ren).Value = True Then
                InfoCosto = True
            End If
        End If

        ' Both conditions must hold. A row with only a provider, or only a captured cost, keeps
        ' its normal or alternating color.
        If InfoProveedor And InfoCosto Then
            dgvProductosSP.Rows(Ren).DefaultCellStyle.BackColor = Color.LightGreen
        End If
    End Sub
End Class

' A user control that creates, edits, views and deletes a supplier order whose product lines live
' in dgvProductos. The host sets the write-only properties (connection, DataSet, warehouse, mode,
' order id, supplier, user), calls InicializarControl, and Load then prepares the controls for the
' chosen pProcesoDeOperacion, loading an existing order through the consult branch of
' btnAceptarClick. Products enter through a search dialog, and the order header is inserted in the
' database the first time a product is added. Every change to the grid goes through
' SumarizaDetalleDeProductos, whose write to tbTotalPedidoMN fires tbTotalPedidoMN_TextChanged to
' update tbTotalPedido and the converted total. Aceptar validates and then saves, modifies or
' deletes according to the mode, reading each database reply's Resultado column for "OK" or "NOK",
' and raises CerrarElControl on success.
Imports System.Data.OleDb

Imports clsBuscar

Imports clsBuscarP

Public Class ucPedido

    ''' <summary>
    ''' Raised only after a successful save in mode 2, modification in mode 3 or deletion in mode 4;
    ''' the control never removes itself, so the host must react to this event.
    ''' </summary>
    Public Event CerrarElControl()

    'VARIABLES GENERALES
    Dim CerrarPorEscape As Boolean = False          'SE UTILIZA PARA CERRAR EL SUBFORMULARIO DE BUSQUEDA DE CONCEPTO
    Dim ClickCheckBoxGrid As Boolean = False        'SE UTILIZA PARA SABER CUANDO SE HIZO CLIC EN UNO DE LOS CONTROLES DEL GRID


    ''' <summary>
    ''' Servidor de base de datos
    ''' </summary>
    Dim pServidor As String = ""
    ''' <summary>
    ''' Servidor and BaseDeDatos are passed to every database call and search dialog, and they are
    ''' write-only, so the host must set them before InicializarControl and before the control
    ''' loads.
    ''' </summary>
    Public WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            pServidor = value
        End Set
    End Property

    ''' <summary>
    ''' Base de datos
    ''' </summary>
    Dim pBaseDeDatos As String = ""
    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            pBaseDeDatos = value
        End Set
    End Property

    ''' <summary>
    ''' DataSet que trae la informacion de tipos de documentos generales y de cada PAC
    ''' </summary>
    Dim pDGyCP As DataSet = Nothing
    ''' <summary>
    ''' InicializarControl reads the table "TdeMSAT" from this DataSet without checking for it, so
    ''' it must be set first; its Descripcion and Moneda columns fill cmbMoneda, and rows with
    ''' Predeterminado = 1 mark the default currency.
    ''' </summary>
    Public WriteOnly Property DGyCP() As DataSet
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property

    ''' <summary>
    ''' Identificador del Almacén al cual esta conectado el usuario
    ''' </summary>
    Dim pAlmacenCompra As Integer = 0
    ''' <summary>
    ''' The warehouse id is sent with header saves, with the product search dialog and with the
    ''' stock lookup in BuscarExistencia.
    ''' </summary>
    Public WriteOnly Property AlmacenCompra() As Integer
        Set(ByVal value As Integer)
            pAlmacenCompra = value
        End Set
    End Property

    ''' <summary>
    ''' Nombre del Almacén al cual esta conectado el usuario
    ''' </summary>
    Dim pAlmacenNombre As String = Nothing
    ''' <summary>
    ''' Starts as Nothing, and InicializarControl calls Trim on it, so the host must assign a name
    ''' before that call.
    ''' </summary>
    Public WriteOnly Property AlmacenNombre() As String
        Set(ByVal value As String)
            pAlmacenNombre = value
        End Set
    End Property

    ''' <summary>
    ''' Identificador del proceso que se va a hacer en el control de pedidos
    ''' </summary>
    Dim pProcesoDeOperacion As Integer = 0
    ''' <summary>
    ''' The mode drives the whole control: 0 runs the load branch of btnAceptarClick, 2 creates a
    ''' new order, 3 modifies one, 4 deletes one and 7 only views one. Load sets it to 0 for a
    ''' moment to reuse the loader and then restores it.
    ''' </summary>
    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property

    ''' <summary>
    ''' Identificador del PEDIDO al cual esta conectado el usuario. MARCA COMO UN PEDIDO EXISTENTE
    ''' </summary>
    Dim pIdPedidoE As Integer = 0
    ''' <summary>
    ''' Zero means no header row exists yet; btnAgregarProducto registers the header and stores the
    ''' returned id here when the first product is added, and it also assigns this property from
    ''' tbIdPedidoE.
    ''' </summary>
    Public WriteOnly Property IdPedidoE() As Integer
        Set(ByVal value As Integer)
            pIdPedidoE = value
        End Set
    End Property

    ''' <summary>
    ''' Identificador del proveedor
    ''' </summary>
    Dim pProveedor As Integer = 0
    Public WriteOnly Property Proveedor() As Integer
        Set(ByVal value As Integer)
            pProveedor = value
            ' A positive id is shown in tbProveedor, while zero or a negative value clears the
            ' box; writing the text fires tbProveedor_TextChanged, which parses the text back into
            ' pProveedor.
            If pProveedor > 0 Then
                tbProveedor.Text = pProveedor
            Else
                tbProveedor.Text = ""
            End If
        End Set
    End Property

    ''' <summary>
    ''' Nombre del proveedor
    ''' </summary>
    Dim pNombreProveedor As String = ""
    Public WriteOnly Property NombreProveedor() As String
        Set(ByVal value As String)
            pNombreProveedor = value
            ' Writing the name fires CamposAlfanumericos_TextChanged, which reruns the check that
            ' may enable the add and clear-all buttons.
            tbNombreProveedor.Text = pNombreProveedor
        End Set
    End Property

    ''' <summary>
    ''' Usuario al cual esta conectado en el sistema
    ''' </summary>
    Dim pNombreDeUsuario As String = ""
    ''' <summary>
    ''' The user name is sent as an argument to every header and detail save call and to the product
    ''' search dialog.
    ''' </summary>
    Public WriteOnly Property NombreDeUsuario() As String
        Set(ByVal value As String)
            pNombreDeUsuario = value
        End Set
    End Property

    'VARIABLES PARA BANDERAS DE TERMINOS CONDICIONALES
    Dim CargandoGrid As Boolean = False
    Dim ProcesarImpuestos As Boolean = True
    Dim dsImp As New DataSet

    'VARIABLES PARA INFORMACION DEL CLIENTE/PROVEEDOR
    Dim RFC As String = Nothing             'SE UTILIZA PARA LA INFORMACION DEL CLIENTE/PROVEEDOR
    ''' <summary>
    ''' RFC, RegimenFiscal and PersonaFoM are handed to BuscarNombreDelProveedor together with the
    ''' supplier id on each supplier lookup in CampoNumericoProveedor.
    ''' </summary>
    Dim RegimenFiscal As Integer = 0
    Dim PersonaFoM As String = ""           'VALORES F O M


    Dim Calculando As Integer = 0
    Const tdc_Ninguno = 0,
          tdc_Cantidad = 1,
          tdc_PUnitario = 2

    ''' <summary>
    ''' gColumna tracks the column last entered (CellEnter) and gRenglon the row last entered
    ''' (RowEnter) in dgvProductos.
    ''' </summary>
    Dim gColumna As Integer = 0
    Dim gRenglon As Integer = 0
    ''' <summary>
    ''' Starts as True and becomes False only at the end of InicializarControl; until then
    ''' cmbMoneda_SelectedIndexChanged and VerificaHabilitarBotonAgregaYBorraTodo return early, so
    ''' filling the combo does not reset the exchange rate.
    ''' </summary>
    Dim Cargando As Boolean = True

    Const tp_Productos = 0,
          tp_Pagos = 1,
          tp_TabPages = 2

    'NUMEROS DE COLUMNA EN EL DATAGRIDVIEW
    Const gp_IdPedidoD = 0,
          gp_Secuencia = 1,
          gp_NID = 2,
          gp_Cantidad = 3,
          gp_Producto = 4,
          gp_Descripcion = 5,
          gp_CveUnidad = 8,
          gp_UltimoCosto = 9,
          gp_Total = 10,
          gp_ClaveSAT = 11,
          gp_Borrar = 12,
          gp_Columnas = 13

    ''' <summary>
    ''' ValidaPedido reports its result through its ByRef argument; the mode-specific action in
    ''' btnAceptarClick runs only when a supplier is set and the grid has at least one row.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Dim ValidarPedido As Boolean = False
        ValidaPedido(ValidarPedido)
        If ValidarPedido Then btnAceptarClick()
    End Sub

    ''' <summary>
    ''' Adds one product line: it makes sure an order header exists, opens the product search, then
    ''' appends a row built from the chosen purchase record with quantity 1.
    ''' </summary>
    Private Sub btnAgregarProducto_Click(sender As Object, e As EventArgs) Handles btnAgregarProducto.Click
        Dim IdCompra As Integer = 0       'LLAVE DEL PEDIDO Y DEL PEDIDODETALLES
        Dim IdCompraDetalle As Integer = 0        'DESCRIPCION DEL PEDIDO
        ' Renglon(gp_Columnas) has bounds 0 to 13, which gives 14 slots, one for each grid column
        ' index; the cells at indexes 6 and 7 have no gp_ constant and are not filled here.
        Dim Renglon(gp_Columnas) As Object
        Dim CostoVenta As Decimal = 0.0D

        Dim drGenerales As OleDbDataReader = Nothing

        'OBTENER LOS VALORES DE CABECERAS Y CONVERTIRLOS DE TEXTO A NUMERICO O AL CAMPO CORRESPONDIENTE
        If IsNumeric(tbIdPedidoE.Text) Then IdPedidoE = CInt(tbIdPedidoE.Text)
        If IsNumeric(tbTipoCambio.Text) Then Dim TipoDeCambio As Decimal = CDec(tbTipoCambio.Text)
        If cmbMoneda.SelectedIndex >= 0 Then cmbMoneda.Text.Trim()
        If cmbMoneda.SelectedIndex >= 0 Then Dim Moneda As String = cmbMoneda.SelectedValue

        ' The header is inserted before any detail can exist. If registration fails,
        ' RegistrarPedido returns the numeric text of tbIdPedidoE (0 for a new order), so
        ' pIdPedidoE stays 0 and the next add tries again.
        If pIdPedidoE = 0 Then
            pIdPedidoE = RegistrarPedido()
            tbIdPedidoE.Text = pIdPedidoE
        End If


        Dim Formulario As New frmBuscarProducto()
        With Formulario
            .UcBuscarP1.BaseDeDatos = pBaseDeDatos
            .UcBuscarP1.Servidor = pServidor
            .UcBuscarP1.Almacen = pAlmacenCompra
            .UcBuscarP1.Proveedor = pProveedor
            .UcBuscarP1.DGyCP = pDGyCP
            .UcBuscarP1.CampoDeBusqueda = ""
            .UcBuscarP1.NombreDeUsuario = pNombreDeUsuario
            .UcBuscarP1.InicializarControl()
            ' The search form stays hidden until ShowDialog shows it modally; StartPosition 1 is
            ' FormStartPosition.CenterScreen.
            .Visible = False
            .StartPosition = 1
            .ShowDialog(Me)
            Try
                If CerrarPorEscape = False Then
                    ' Both the purchase id and the detail id must be positive; otherwise they stay
                    ' 0 and no row is added.
                    If Not (.UcBuscarP1.IdCompraE <= 0) And Not (.UcBuscarP1.IdCompraD <= 0) Then
                        IdCompra = .UcBuscarP1.IdCompraE
                        IdCompraDetalle = .UcBuscarP1.IdCompraD
                    End If
                Else
                    CerrarPorEscape = False
                End If
            Catch ex As Exception
                IdCompra = 0
                IdCompraDetalle = 0
            End Try

        End With
        Formulario.Dispose()


        '1.- SI EL REGISTRO EXISTE ENTONCES CONSULTA LA INFORMACIÓN PARA CARGAR EN EL GRID
        If IdCompra > 0 And IdCompraDetalle > 0 Then

            ' Only the first row of the reader is used, and the reader is closed whether or not it
            ' returned data.
            drGenerales = oMantProductos.ConsultaDatosProducto(pBaseDeDatos, pServidor, IdCompra, IdCompraDetalle)
            With drGenerales
                If .HasRows Then
                    drGenerales.Read()

                    CostoVenta = 0

                    'INSERTAR REGISTRO Y CARGAR EL GRID
                    dgvProductos.Rows.Add(Renglon)
                    With dgvProductos
                        ' IdPedidoD 0 marks a row that has no stored detail yet; Secuencia is the
                        ' zero-based index of the new row, so adding to a grid of 2 rows gives
                        ' Count 3 and Secuencia 2.
                        .Item(gp_IdPedidoD, dgvProductos.Rows.Count - 1).Value = 0 '                 IDPEDIDOD
                        .Item(gp_Secuencia, dgvProductos.Rows.Count - 1).Value = dgvProductos.Rows.Count - 1    'SECUENCIA DEL REGISTRO DEL PEDIDO
                        ' With quantity 1 the total equals the cost: a CostoMN of 125.5 shows as
                        ' "125.50" in both the cost and the total columns.
                        .Item(gp_Cantidad, dgvProductos.Rows.Count - 1).Value = 1                   'CANTIDAD DEL PRODUCTO
                        .Item(gp_Producto, dgvProductos.Rows.Count - 1).Value = drGenerales.Item("Producto").ToString.Trim()   'NUMERO DE PRODUCTO
                        .Item(gp_Descripcion, dgvProductos.Rows.Count - 1).Value = drGenerales.Item("Descripcion").ToString.Trim() 'DESCRIPCION DEL PRODUCTO
                        .Item(gp_CveUnidad, dgvProductos.Rows.Count - 1).Value = drGenerales.Item("ClaveUnidad").ToString.Trim()    'CLAVE DE UNIDAD DEL PRODUCTO
                        .Item(gp_UltimoCosto, dgvProductos.Rows.Count - 1).Value = Format(drGenerales.Item("CostoMN"), "###,###,###,##0.00") 'COSTO DEL PRODUCTO
                        CostoVenta = 1 * drGenerales.Item("CostoMN")
                        .Item(gp_Total, dgvProductos.Rows.Count - 1).Value = Format(CostoVenta, "###,###,###,##0.00") 'TOTAL DE COSTO

                        .Item(gp_ClaveSAT, dgvProductos.Rows.Count - 1).Value = drGenerales.Item("ClaveProdServ")   'CLAVE SAT

                    End With
                    dgvProductos.AutoResizeColumns()
                    ' Recomputing the totals also updates tbTotalPedido and the converted total
                    ' through the TextChanged chain on tbTotalPedidoMN.
                    SumarizaDetalleDeProductos()
                    'MOSTRAR EL ULTIMO RENGLON
                    dgvProductos.FirstDisplayedScrollingRowIndex = dgvProductos.Rows.Count - 1
                    'Desmarcar la row seleccionada
                    dgvProductos.ClearSelection()
                    'Desmarcar la row seleccionada
                    dgvProductos.CurrentRow.Selected = False
                    'Marcar como seleccionada la última row añadida
                    dgvProductos.Rows(dgvProductos.Rows.Count - 1).Selected = True
                    'Bajar la referencia del GRID
                    CargandoGrid = False
                End If
                drGenerales.Close()
            End With

        End If
        btnAgregarProducto.Focus()
    End Sub

    'BOTON DE BUSCADOR DE PROVEEDOR
    Private Sub btnBuscarProveedor_Click(sender As Object, e As EventArgs) Handles btnBuscarProveedor.Click
        Dim Llave As Object = Nothing
        Dim Descripcion As Object = Nothing

        ' A supplier can be picked only while creating (mode 2) or modifying (mode 3) an order.
        If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
            btnBuscarProveedorClick(Llave, Descripcion)
            ' The name is copied only when the search returned a positive key; otherwise both
            ' boxes keep their current text.
            If Llave.ToString.Trim.Length > 0 AndAlso Llave > 0 Then
                tbProveedor.Text = Llave.ToString.Trim
                tbNombreProveedor.Text = Descripcion.ToString.Trim
            End If
        End If
    End Sub

    'BOTON PARA BORRAR TODO
    Private Sub btnBorraTodo_Click(sender As Object, e As EventArgs) Handles btnBorraTodo.Click
        ' With an empty grid the user gets a critical message and nothing is deleted.
        If dgvProductos.Rows.Count > 0 Then
            btnBorraTodoClick()
        Else
            MsgBox("No existen productos que eliminar del pedido en proceso.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "GRID SIN PRODUCTOS")
        End If
    End Sub

    'BOTON DE TIPO DE MONEDA
    Private Sub btnTipoDeMoneda_Click(sender As Object, e As EventArgs) Handles btnTipoDeMoneda.Click
        ' The currency catalog is reloaded only in modes 2 and 3.
        If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
            ActualizaInformacionDelCombo(CType(sender, Button))
        End If
    End Sub

    'VALIDA QUE SE HAYA SELECCIONADO UN ELEMENTO DEL GRID PARA DARLE EDICION O PARA BORRARLO
    Private Sub dgvProductos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductos.CellClick
        Dim ClavedeProducto As String = Nothing
        Dim Cantidad As Decimal = 0.0D
        Dim Costo As Decimal = 0.0D

        ' In view-only (7) and delete (4) modes, clicks on the grid change nothing.
        If pProcesoDeOperacion = 7 Then Exit Sub
        If pProcesoDeOperacion = 4 Then Exit Sub
        If e.RowIndex >= 0 Then
            If IsNumeric(dgvProductos.Item(gp_IdPedidoD, e.RowIndex).Value) Then Dim IdCotizacion As Integer = dgvProductos.Item(gp_IdPedidoD, e.RowIndex).Value
            If dgvProductos.Item(gp_Producto, e.RowIndex).Value.ToString.Trim.Length > 0 Then ClavedeProducto = dgvProductos.Item(gp_Producto, e.RowIndex).Value
            ' The quantity and cost cells hold formatted text such as "1,234.50"; text that fails
            ' IsNumeric leaves the value at 0.
            If IsNumeric(dgvProductos.Item(gp_Cantidad, e.RowIndex).Value) Then Cantidad = dgvProductos.Item(gp_Cantidad, e.RowIndex).Value
            If IsNumeric(dgvProductos.Item(gp_UltimoCosto, e.RowIndex).Value) Then Costo = dgvProductos.Item(gp_UltimoCosto, e.RowIndex).Value

            ' Clicks on column 0 (gp_IdPedidoD) are ignored, and the action is chosen by the
            ' column's Name, not its index.
            If e.ColumnIndex > 0 Then
                If pProcesoDeOperacion = 7 Then
                    Exit Sub
                End If

                If dgvProductos.Columns(e.ColumnIndex).Name = "dgvCantidad" Then
                    'SE INVOCA AL SUBFORMULARIO
                    Dim Formulario As New frmCapturarValor()
                    With Formulario
                        .SeleccionDeIngreso = "C"
                        .ValorEstablecido = Cantidad
                        .Text = ClavedeProducto.Trim
                        .StartPosition = 1
                        .ShowDialog(Me)
                        ' The value is applied only when the dialog leaves "A" in tbSalir. The new
                        ' total is the new quantity times the row cost, for example 3 × 25.00 =
                        ' 75.00, and the quantity is shown with three decimals as "3.000".
                        If .tbSalir.Text = "A" Then
                            Dim ImporteFinal As Decimal = .ValorEstablecido * Costo
                            dgvProductos.Item(gp_Cantidad, e.RowIndex).Value = Format(.ValorEstablecido, "###,###,###,##0.000")
                            dgvProductos.Item(gp_Total, e.RowIndex).Value = Format(ImporteFinal, "###,###,###,##0.00")
                            SumarizaDetalleDeProductos()
                        End If
                    End With
                    Formulario.Dispose()

                ElseIf dgvProductos.Columns(e.ColumnIndex).Name = "dgvBorrar" Then
                    ' BorrarProducto asks for confirmation and decides by mode whether the
                    ' database is touched.
                    BorrarProducto(e.RowIndex)
                End If
            End If
        End If
    End Sub

    'TOMAR EN CUENTA EL NUMERO DE COLUMNA EN EL CUAL SE ENCUENTRA ENFOCADO EL GRID PARA
    'PODER DETERMINAR LA ACCION A EJECUTAR EN EL MISMO. EJEMPLO CTL+SUPR CUANDO ESTE EN
    'LA COLUMNA PEDIDO PREGUNTARÁ SI DESEA ELIMINAR EL PEDIDO EN PROCESO
    Private Sub dgvProductos_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductos.CellEnter
        gColumna = e.ColumnIndex
    End Sub


    ''' <summary>
    ''' Pinta el fondo del campo del formulario de color amarillo cuando este recibe el foco
    ''' </summary>
    ''' <param name="Sender"></param>
    Private Sub CamposGenerales_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbProveedor.GotFocus,
                                                                                                      tbTotalPedido.GotFocus,
                                                                                                      tbTipoCambio.GotFocus

        ' ReadOnly is read late-bound from the sender; only editable boxes turn yellow, and
        ' CamposGenerales_LostFocus turns them back to white.
        If sender.readonly = False Then oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow)
    End Sub

    ''' <summary>
    ''' Valida la información digitada en los textBox de enteros y decimales, solo permite números
    ''' </summary>
    ''' <param name="Sender"></param>
    ''' <param name="e"></param>
    Private Sub tbProveedor_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbProveedor.KeyPress


        ' Tecla is the character code of the upper-cased key; Enter (13) starts the supplier name
        ' lookup instead of being filtered.
        Dim Tecla As Short = Asc(UCase(e.KeyChar))
        If Tecla = 13 Then
            CampoNumericoProveedor()
        Else
            ' SoloNumeros returns 0 to reject a key, which then is marked handled so it never
            ' reaches the box; the supplier box passes False here and the amount boxes pass True.
            Tecla = oProcGenerales.SoloNumeros(Tecla, False)

            If Tecla = 0 Then
                e.Handled = True
            End If
        End If
        ' Enter and Escape are always marked handled, so the TextBox does not process them any
        ' further.
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = CChar(ChrW(Keys.Escape)) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Valida la información digitada en los textBox de enteros y decimales, solo permite números
    ''' </summary>
    ''' <param name="Sender"></param>
    ''' <param name="e"></param>
    Private Sub CamposNumericosMoneda_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbTotalPedido.KeyPress,
                                                                                                                                           tbTipoCambio.KeyPress

        ' In the amount boxes Enter skips the filter and causes no lookup.
        Dim Tecla As Short = Asc(UCase(e.KeyChar))
        If Tecla <> 13 Then
            Tecla = oProcGenerales.SoloNumeros(Tecla, True)

            If Tecla = 0 Then
                e.Handled = True
            End If
        End If
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = CChar(ChrW(Keys.Escape)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub tbProveedor_Leave(sender As Object, e As EventArgs) Handles tbProveedor.Leave
        ' Leaving the box repeats the lookup, so the name refreshes on Tab as well as on Enter.
        CampoNumericoProveedor()
    End Sub

    Private Sub ucPedido_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' With no mode set, Load leaves every control as the designer built it.
        If pProcesoDeOperacion = 0 Then Exit Sub

        'ACTUALIZAR REGISTROS
        If pProcesoDeOperacion = 2 Then
            ' A new order: controls are enabled, the default currency is selected, the id shows 0
            ' and focus goes to the supplier.
            ControlesAgregaModifica()
            tbIdPedidoE.Text = 0
            tbProveedor.Focus()
        ElseIf pProcesoDeOperacion = 3 Then
            ' The mode is set to 0 so btnAceptarClick takes its load branch, then set back to 3 so
            ' a later Aceptar saves changes. The controls are enabled first, so the stored
            ' currency replaces the default one.
            tbIdPedidoE.Text = pIdPedidoE
            pProcesoDeOperacion = 0
            ControlesAgregaModifica()
            btnAceptarClick()
            pProcesoDeOperacion = 3
            'ELIMINAR REGISTRO
        ElseIf pProcesoDeOperacion = 4 Then
            ' Loads the order and then locks every input; Aceptar stays enabled and asks for
            ' confirmation before deleting.
            tbIdPedidoE.Text = pIdPedidoE
            pProcesoDeOperacion = 0
            btnAceptarClick()
            ControlesBorrarPedido()
            pProcesoDeOperacion = 4
            'CONSULTAR REGISTRO
        ElseIf pProcesoDeOperacion = 7 Then
            ' Same load and lock as delete mode, but Aceptar is disabled, so the order can only be
            ' viewed.
            tbIdPedidoE.Text = pIdPedidoE
            pProcesoDeOperacion = 0
            btnAceptarClick()
            ControlesBorrarPedido()
            pProcesoDeOperacion = 7
            btnAceptar.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Si existen valores numéricos se despliegan en la salida de dos dígitos cuando sale del campo del formulario
    ''' </summary>
    ''' <param name="Sender"></param>
    Private Sub CamposGenerales_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbProveedor.LostFocus,
                                                                                                       tbTotalPedido.LostFocus,
                                                                                                       tbTipoCambio.LostFocus

        'FORMATO A NUMEROS DE DOS DECIMALES 
        Dim objName As Object = sender.name
        ' Some names in this list do not belong to any handled control. Of the three boxes wired
        ' above, only tbTipoCambio and tbTotalPedido are reformatted: "1234.5" becomes "1,234.50"
        ' and any text that is not a number becomes "0.00".
        If CBool(objName = "tbTipoCambio") OrElse
           CBool(objName = "tbTotalPedido") OrElse
           CBool(objName = "tbPorcentajeRESICO") OrElse
           CBool(objName = "tbTotaPedido") OrElse
           CBool(objName = "tbTotalSurtido") OrElse
           CBool(objName = "tbFlete") Then
            If IsNumeric(sender.text) Then
                sender.text = Format(CDec(sender.text), "###,###,###,##0.00")
            Else
                sender.text = "0.00"
            End If
        End If

        If sender.readonly = False Then oProcGenerales.PintaFondoDelObjeto(sender, Color.White)
    End Sub

    Private Sub dgvProductos_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductos.RowEnter
        gRenglon = e.RowIndex
    End Sub

    Private Sub cmbMoneda_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbMoneda.SelectedIndexChanged
        ' Skipped while InicializarControl fills the combo.
        If Cargando Then Exit Sub
        If cmbMoneda.SelectedIndex >= 0 Then
            ' "MXN" locks the rate at 1.00 and hides the converted total; any other currency
            ' allows editing the rate and shows that total. Both branches reset the rate to 1.00,
            ' so a stored rate must be written after the currency is selected.
            If cmbMoneda.SelectedValue = "MXN" Then
                tbTipoCambio.Enabled = False
                tbTipoCambio.Text = "1.00"
                tbTipoCambio.ReadOnly = True
                tbTipoCambio.TabStop = False
                MostrarTotalesME(False)
            Else
                tbTipoCambio.Enabled = True
                tbTipoCambio.Text = "1.00"
                tbTipoCambio.ReadOnly = False
                tbTipoCambio.TabStop = True
                MostrarTotalesME(True)
            End If
        Else
            ' No selection is handled the same way as "MXN".
            tbTipoCambio.Enabled = False
            tbTipoCambio.Text = "1.00"
            tbTipoCambio.ReadOnly = True
            tbTipoCambio.TabStop = False
            MostrarTotalesME(False)
        End If
    End Sub

    Private Sub cmbMoneda_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbMoneda.SelectedValueChanged
        ' The result can only enable the buttons, because HabilitarBotonAgregaYBorraTodo never
        ' disables them.
        If sender.SelectedIndex >= 0 Then
            HabilitarBotonAgregaYBorraTodo(VerificaHabilitarBotonAgregaYBorraTodo())
        End If
    End Sub

    Private Sub CamposAlfanumericos_TextChanged(sender As Object, e As EventArgs) Handles tbNombreProveedor.TextChanged,
                                                                                          tbTipoCambio.TextChanged
        HabilitarBotonAgregaYBorraTodo(VerificaHabilitarBotonAgregaYBorraTodo())
    End Sub

    Private Sub tbProveedor_TextChanged(sender As Object, e As EventArgs) Handles tbProveedor.TextChanged
        ' pProveedor follows any numeric text; text that is not a number leaves the previous id in
        ' place.
        If IsNumeric(tbProveedor.Text) Then pProveedor = CInt(tbProveedor.Text)
    End Sub

    Private Sub tbTotalPedidoMN_TextChanged(sender As Object, e As EventArgs) Handles tbTotalPedidoMN.TextChanged
        ' Fires whenever SumarizaDetalleDeProductos or MoverPedidoALaPantalla writes the total,
        ' and copies the sum into tbTotalPedido so header saves send the grid total.
        Dim TipoCambio As Decimal = 0.0D
        Dim Total As Decimal = 0.0D

        'TIPO DE CAMBIO
        If IsNumeric(tbTipoCambio.Text) Then TipoCambio = CDec(tbTipoCambio.Text)

        'TOTAL PEDIDO EN MNs
        If IsNumeric(tbTotalPedidoMN.Text) Then Total = CDec(tbTotalPedidoMN.Text)
        tbTotalPedido.Text = Format(Total, "###,###,###,##0.00")

        ' Conversion runs only for a positive total and a rate other than 1; otherwise
        ' tbTotalPedidoME keeps its previous text. For example, 2,000.00 at rate 0.055 gives
        ' 110.00.
        If Total > 0 Then
            If TipoCambio <> 1.0D Then
                ConvertirMNaME()
                MostrarTotalesME(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs the action for the current mode: 0 loads an order, 2 inserts a header and its details,
    ''' 3 modifies the order, and 4 deletes it after confirmation.
    ''' </summary>
    Private Sub btnAceptarClick()
        'SI LA OPERACION ES DE CONSULTA
        If pProcesoDeOperacion = 0 Then
            If pIdPedidoE > 0 Then
                Dim dsData As New DataSet
                ' The table "PedidoEyD" carries header and detail columns in each row; the header
                ' is read from row 0 and the products from every row.
                dsData = oMantPedidos.DSConsultaPedidoCompleto(pBaseDeDatos, pServidor, pIdPedidoE)

                ' A missing table shows "not found", while a table with no rows leaves the screen
                ' unchanged.
                If dsData.Tables.Contains("PedidoEyD") Then
                    If dsData.Tables("PedidoEyD").Rows.Count > 0 Then
                        MoverPedidoALaPantalla(dsData)
                        MoverInformacionDeProductosAPantalla(dsData)
                    End If
                Else
                    MsgBox("El registro no existe.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "REGISTRO NO ENCONTRADO")
                End If
            Else
                MsgBox("Debe digitar un código de documento", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "CÓDIGO DE DOCUMENTO")
            End If

        ElseIf pProcesoDeOperacion = 2 Then
            ' The header is saved first, then every grid row through
            ' ActualizarRegistroPedidoDetalle; the control closes only when the header reply was
            ' not NOK.
            If ActualizarRegistroPedidoEncabezado() Then
                MsgBox("El registro ha sido grabado correctamente.")
                RaiseEvent CerrarElControl()
            End If

        ElseIf pProcesoDeOperacion = 3 Then
            If ModificarPedido() Then
                MsgBox("El registro del PEDIDO ha sido actualizado correctamente.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "PROCESO TERMINADO")
                RaiseEvent CerrarElControl()
            End If

        ElseIf pProcesoDeOperacion = 4 Then
            ' DefaultButton2 makes No the default answer, so pressing Enter does not delete.
            If MsgBox("El registro del PEDIDO será borrado de la base de datos. Desea continuar..?",
                  MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2,
                  "ELIMINAR REGISTRO") = MsgBoxResult.Yes Then
                If BorrarPedido() Then
                    MsgBox("El registro ha sido eliminado correctamente.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "PROCESO TERMINADO")
                    RaiseEvent CerrarElControl()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reloads the currencies from the database and restores the selection by its position in the
    ''' list, not by its currency code.
    ''' </summary>
    Private Sub ActualizaInformacionDelCombo(ByVal Boton As Button)

        Dim dsData As New DataSet
        Dim SeleccionDeCombo As Object = Nothing

        Select Case Boton.Name
            Case Is = "btnTipoDeMoneda"
                SeleccionDeCombo = cmbMoneda.SelectedIndex
                dsData = oConsTDM.DSConsultaTiposDeMonedaPorDescripcion(pBaseDeDatos, pServidor)
                oProcGenerales.LlenarComboDS(cmbMoneda, dsData.Tables(0), "Descripcion", "Moneda")
                cmbMoneda.SelectedIndex = SeleccionDeCombo
        End Select
    End Sub

    ''' <summary>
    ''' Agrega los valores de los conceptos de la factura en proceso alusivo a los productos en el GRID
    ''' </summary>
    ''' <param name="ArrConcepto">Arreglo que funciona como buffer temporal del concepto que se esta manejando </param>
    ''' <param name="Campo">Campo al cual se le va a hacer la integración del contenido en la variable de buffer temporal </param>
    ''' <param name="Valor">Contenido del objeto a evaluar y buscar donde asignar la información </param>
    Private Sub AgregarValorAlArray(ByRef ArrConcepto As Object(,), ByVal Campo As String, ByVal Valor As Object)

        ' Writes into the last column of the 2-D buffer, given by the upper bound of dimension 2,
        ' choosing the row by field name; "Secuencia" goes to row gp_Total (10), and unknown names
        ' write nothing.
        Select Case Campo
            Case Is = "ClaveProdServ"
                ArrConcepto(0, UBound(ArrConcepto, 2)) = Valor
            Case Is = "NoIdentificacion"
                ArrConcepto(1, UBound(ArrConcepto, 2)) = Valor
            Case Is = "Cantidad"
                ArrConcepto(2, UBound(ArrConcepto, 2)) = Valor
            Case Is = "ClaveUnidad"
                ArrConcepto(3, UBound(ArrConcepto, 2)) = Valor
            Case Is = "Unidad"
                ArrConcepto(4, UBound(ArrConcepto, 2)) = Valor
            Case Is = "Descripcion"
                ArrConcepto(5, UBound(ArrConcepto, 2)) = Valor
            Case Is = "ValorUnitario"
                ArrConcepto(6, UBound(ArrConcepto, 2)) = Valor
            Case Is = "Importe"
                ArrConcepto(7, UBound(ArrConcepto, 2)) = Valor
            Case Is = "Descuento"
                ArrConcepto(8, UBound(ArrConcepto, 2)) = Valor
            Case Is = "ObjetoImp"
                ArrConcepto(9, UBound(ArrConcepto, 2)) = Valor
            Case Is = "Secuencia"
                ArrConcepto(gp_Total, UBound(ArrConcepto, 2)) = Valor

            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Borra un producto del pedido solo en memoria o enviando el pedido a SQL para que se
    ''' elimine el detalle del pedido.
    ''' </summary>
    ''' <param name="Renglon">Posición en el DGV del producto a borrar</param>
    Private Sub BorrarProducto(Renglon As Integer)
        ' The sequence, detail id and product key of the row are read first; the key and sequence
        ' appear in the confirmation text.
        Dim Rengl As Integer = 0
        Dim CveProducto As String = ""
        Dim IdPedido As Integer = 0
        Dim IdProducto As Integer = 0
        'OBTIENE EL NUMERO DE SECUENCIA DEL RENGLON A EDITAR

        If IsNumeric(dgvProductos.Item(gp_Secuencia, Renglon).Value) Then Rengl = dgvProductos.Item(gp_Secuencia, Renglon).Value
        If IsNumeric(dgvProductos.Item(gp_IdPedidoD, Renglon).Value) Then IdProducto = dgvProductos.Item(gp_IdPedidoD, Renglon).Value
        If Not IsNothing(dgvProductos.Item(gp_Producto, Renglon).Value) Then
            CveProducto = dgvProductos.Item(gp_Producto, Renglon).Value
        End If

        If MsgBox("Desea borrar el registro del producto [" & CveProducto.Trim & "] con número de secuencia[" & Rengl & "]..?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2,
        "BORRAR PRODUCTO DEL PEDIDO") = MsgBoxResult.Yes Then

            ' In a new order the detail rows are written only on Aceptar, so removing the grid row
            ' is enough.
            If pProcesoDeOperacion = 2 Then
                'EJECUTA EL BORRADO DEL RENGLON
                dgvProductos.Rows.Remove(dgvProductos.Rows(Renglon))
                SumarizaDetalleDeProductos()
            ElseIf pProcesoDeOperacion = 3 Then
                ' When modifying, the detail is deleted in the database first, and the grid row is
                ' removed only if BorrarRegistro returns True, which keeps the grid and the stored
                ' order the same.
                IdPedido = tbIdPedidoE.Text
                'INVOQUE AL PROCEDIMIENTO Y ELIMINE EL REGISTRO.
                If oMantPedidos.BorrarRegistro(pBaseDeDatos, pServidor, IdPedido, IdProducto) Then
                    'EJECUTA EL BORRADO DEL RENGLON
                    dgvProductos.Rows.Remove(dgvProductos.Rows(Renglon))
                    SumarizaDetalleDeProductos()
                Else
                    MsgBox("Ocurrio un error al borrar el producto en la base de datos. Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL BORRAR PRODUCTO")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mode 2 only clears the grid. Mode 3 deletes all details of the order in the database and
    ''' clears the grid only if the reply has a row that is not NOK; a reply with no rows leaves the
    ''' grid as it was.
    ''' </summary>
    Private Sub btnBorraTodoClick()
        Dim Llave As Integer = 0
        If MsgBox("Desea borrar todos los productos del PEDIDO.?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2,
          "BORRAR PRODUCTOS DEL PEDIDO") = MsgBoxResult.Yes Then
            If pProcesoDeOperacion = 2 Then
                'EJECUTA EL BORRADO DEL RENGLON
                dgvProductos.Rows.Clear()
                SumarizaDetalleDeProductos()
            ElseIf pProcesoDeOperacion = 3 Then
                Dim drGenerales As OleDbDataReader = Nothing
                Llave = tbIdPedidoE.Text
                'INVOQUE AL PROCEDIMIENTO Y ELIMINE EL REGISTRO.
                drGenerales = oMantPedidos.BorrarProductosDePedido(pBaseDeDatos, pServidor, Llave)
                With drGenerales
                    If .HasRows Then
                        drGenerales.Read()
                        If .Item("Resultado") = "NOK" Then
                            MsgBox("Ocurrio un error al borrar el producto en la base de datos. Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL BORRAR PRODUCTO")
                            Exit Sub
                        End If
                        'EJECUTA EL BORRADO DEL RENGLON
                        dgvProductos.Rows.Clear()
                        SumarizaDetalleDeProductos()
                    End If
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs the generic search on the view "AVI010PRV" with key "Proveedor" and description
    ''' "Nombre"; Llave and Descripcion stay unchanged when nothing was picked.
    ''' </summary>
    Private Sub btnBuscarProveedorClick(ByRef Llave As Integer, ByRef Descripcion As String)
        Dim Formulario As New frmBuscarProveedor()
        With Formulario
            .UcBuscar1.BaseDeDatos = pBaseDeDatos
            .UcBuscar1.Servidor = pServidor
            .UcBuscar1.TablaOVista = "AVI010PRV"
            .UcBuscar1.CampoLlave = "Proveedor"
            .UcBuscar1.CampoDescripcion = "Nombre"
            .Visible = False
            .StartPosition = 1
            .ShowDialog(Me)
            Try
                If Len(.UcBuscar1.Registro) > 0 Then
                    Llave = .UcBuscar1.Registro
                    Descripcion = .UcBuscar1.Descripcion
                End If
            Catch ex As Exception
                Llave = ""
                Descripcion = ""
            End Try
        End With
        Formulario.Dispose()
    End Sub

    'BORRAR TODAS LAS CUENTAS POR PAGAR DE UN PEDIDO, SI EXISTE LA CUENTA POR PAGAR
    'SE BORRA DE TABLA AVI016CPG
    'EL CALENDARIO DEL PEDIDO, SI EXISTE EL CALENDARIO DE PAGOS SE BORRA DE LA TABLA 
    'AVI016CPG
    Private Sub BorrarRegistrosDeCalendarioDePagos()
        ' Both pProveedor and pIdPedidoE select which payment schedule records are removed, so
        ' both must be current before this call.
        oMantCXP.BorrarCalendarioDePagosParaProveedor(pBaseDeDatos, pServidor, pProveedor, pIdPedidoE)
    End Sub

    Private Sub CampoNumericoProveedor()
        'BUSCA EL NOMBRE DEL PROVEEDOR DIGITADO
        Dim Proveedor As Integer = 0
        If IsNumeric(tbProveedor.Text) Then Proveedor = tbProveedor.Text
        ' The lookup runs only for a positive id, so a blank or zero box keeps the name shown.
        If Proveedor > 0 Then tbNombreProveedor.Text = BuscarNombreDelProveedor(pBaseDeDatos, pServidor, Proveedor, RFC, RegimenFiscal, PersonaFoM)
    End Sub

    Private Sub ConsultaDatosGenerales()
        'DATOS GENERALES
        Dim drDatosGenerales As OleDbDataReader = Nothing

        ' Reads the first row if there is one and always closes the reader; no value from it is
        ' kept.
        drDatosGenerales = oMantGenerales.ConsultaDatosGenerales(pBaseDeDatos, pServidor)
        With drDatosGenerales
            If .HasRows Then
                drDatosGenerales.Read()
            End If
            drDatosGenerales.Close()
        End With
    End Sub

    ''' <summary>
    ''' ControlesAgregaModifica, ControlesBorrarPedido and ControlesConsultaPedido all leave
    ''' btnAceptar enabled and differ only in the helper that sets the other inputs.
    ''' </summary>
    Private Sub ControlesAgregaModifica()
        HabilitarControlesGenerales(True)
        btnAceptar.Enabled = True
    End Sub

    Private Sub ControlesBorrarPedido()
        InhabilitarControlesGenerales()
        btnAceptar.Enabled = True
    End Sub

    Private Sub ControlesConsultaPedido()
        HabilitarControlesGenerales(False)
        btnAceptar.Enabled = True
    End Sub

    ''' <summary>
    ''' Multiplies the grid total by the rate, for example 1,000.00 × 0.05 = 50.00; a rate that is
    ''' not a number counts as 0 and gives "0.00".
    ''' </summary>
    Private Sub ConvertirMNaME()
        Dim TipoCambio As Decimal = 0.0D
        Dim TotalMN As Decimal = 0.0D
        Dim TotalME As Decimal = 0.0D

        'TIPO DE CAMBIO
        If IsNumeric(tbTipoCambio.Text) Then TipoCambio = CDec(tbTipoCambio.Text)

        'TOTALES EN MNS
        If IsNumeric(tbTotalPedidoMN.Text) Then TotalMN = CDec(tbTotalPedidoMN.Text)

        'CONVIERTIENDO MNs -> MEs
        TotalME = TotalMN * TipoCambio
        tbTotalPedidoME.Text = Format(TotalME, "###,###,###,##0.00")
    End Sub

    'LIMPIAR CONTROLES DE PEDIDO
    Private Sub LimpiarControlesPedido()
        ' The warehouse name is put back from pAlmacenNombre and both date pickers go to today.
        ' DataSource is cleared before Rows.Clear because a DataGridView refuses Rows.Clear while
        ' it is data-bound.
        tbIdPedidoE.Text = ""
        tbAlmacenNombre.Text = pAlmacenNombre
        dtpFecha.Value = DateTime.Today()
        cmbMoneda.SelectedIndex = -1
        tbTipoCambio.Text = ""
        dtpFechaPedido.Value = DateTime.Today()
        tbTotalPedido.Text = "0.00"

        dgvProductos.DataSource = Nothing
        dgvProductos.Rows.Clear()

        tbTotalPedidoMN.Text = "0.00"
        tbTotalPedidoME.Text = "0.00"

    End Sub


    ''' <summary>
    ''' Habilita o deshabilita los controles generales del pedido
    ''' </summary>
    ''' <param name="Habilitar">Parámetro que indica si habilita o deshabilita los controles [True],[False]</param>
    Private Sub HabilitarControlesGenerales(ByVal Habilitar As Boolean)
        'Selecciona la moneda predeterminada
        cmbMoneda.SelectedIndex = -1
        ' Clears the currency, then selects the first "TdeMSAT" row with Predeterminado = 1;
        ' without such a row the combo stays empty. Setting SelectedValue fires the currency
        ' handlers, which reset the rate to 1.00.
        If pDGyCP.Tables.Contains("TdeMSAT") Then
            Dim drMonedas As DataRow() = pDGyCP.Tables("TdeMSAT").Select("Predeterminado = 1")
            If drMonedas.Length > 0 Then cmbMoneda.SelectedValue = drMonedas(0).Item("Moneda")
        End If
        ' The flag controls only the order date and the total box; supplier and currency stay as
        ' they are.
        dtpFechaPedido.Enabled = Habilitar

        tbTotalPedido.Enabled = Habilitar
    End Sub

    Private Sub HabilitarBotonAgregaYBorraTodo(Habilitar As Boolean)
        ' Acts only in modes 2 and 3, and only ever enables; once enabled, the buttons stay on
        ' until InhabilitarControlesGenerales turns them off.
        If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
            If Habilitar = True Then
                btnAgregarProducto.Enabled = Habilitar
                btnBorraTodo.Enabled = Habilitar
            End If
        End If
    End Sub

    Private Sub InhabilitarControlesGenerales()
        ' Locks the supplier, dates, currency, rate and total, and disables adding and clearing
        ' products; used for the delete and view modes.
        tbProveedor.Enabled = False
        dtpFecha.Enabled = False
        If pIdPedidoE = 0 Then cmbMoneda.SelectedIndex = -1
        ' For a new order, the same default-currency rule as HabilitarControlesGenerales applies;
        ' a loaded order keeps its currency and rate. The combo is then locked.
        If pIdPedidoE = 0 AndAlso pDGyCP.Tables.Contains("TdeMSAT") Then
            Dim drMonedas As DataRow() = pDGyCP.Tables("TdeMSAT").Select("Predeterminado = 1")
            If drMonedas.Length > 0 Then cmbMoneda.SelectedValue = drMonedas(0).Item("Moneda")
        End If
        cmbMoneda.Enabled = False
        tbTipoCambio.Enabled = False
        dtpFechaPedido.Enabled = False
        tbTotalPedido.Enabled = False

        btnAgregarProducto.Enabled = False
        btnBorraTodo.Enabled = False
    End Sub

    ''' <summary>
    ''' Inicializa el control con el almacén y el catálogo de monedas
    ''' </summary>
    Public Sub InicializarControl()

        ' Cargando stays True while the combo is filled so the currency handlers do not run; call
        ' this after AlmacenNombre and DGyCP are set and before the control loads.
        Cargando = True

        tbAlmacenNombre.Text = pAlmacenNombre.Trim
        oProcGenerales.LlenarComboDS(cmbMoneda, pDGyCP.Tables("TdeMSAT"), "Descripcion", "Moneda")

        ' The converted total stays hidden until a currency other than "MXN" is picked.
        MostrarTotalesME(False)

        Cargando = False
    End Sub

    'OBTENER LA INFORMACION NUEVA DEL PRODUCTO A MODIFICAR
    Private Sub ModificaProducto(Renglon As Integer)
        ' CveProductoPrim is never changed from "", so the caption always takes the [Factura]
        ' text; the row is painted LightGreen and this method does not reset that color.
        Dim CveProductoPrim As String = ""

        If IsNumeric(dgvProductos.Item(gp_IdPedidoD, Renglon).Value) Then Dim CveTipoDeOperacion As Integer = dgvProductos.Item(gp_IdPedidoD, Renglon).Value
        dgvProductos.Rows(Renglon).DefaultCellStyle.BackColor = Color.LightGreen

        Dim Formulario As New frmModificarProducto()
        With Formulario
            .Text = IIf(CveProductoPrim = "R", "Modifica producto [Remision/Nota]", "Modifica producto [Factura]")
            .StartPosition = 1
            .WindowState = FormWindowState.Normal
            .ShowDialog(Me)
        End With
        btnAgregarProducto.Focus()
    End Sub

    ''' <summary>
    ''' Mueve la información del encabezado del pedido a la pantalla
    ''' </summary>
    ''' <param name="dsData">DataSet de información del pedido</param>
    Private Sub MoverPedidoALaPantalla(ByVal dsData As DataSet)
        Dim drDetalle As DataRow = Nothing

        'MOVIENDO LA INFORMACIÓN A LA PANTALLA
        drDetalle = dsData.Tables("PedidoEyD").Rows(0)
        tbProveedor.Text = drDetalle.Item("Proveedor")
        tbNombreProveedor.Text = drDetalle.Item("ProveedorNombre").ToString.Trim
        tbIdPedidoE.Text = drDetalle.Item("IdPedidoE")
        dtpFecha.Value = IIf(IsDBNull(drDetalle.Item("Fecha")), Now, drDetalle.Item("Fecha"))
        ' Clearing the index before assigning SelectedValue makes the change handlers run even
        ' when the stored currency matches the current one. The rate is written on the next lines
        ' because those handlers reset it to 1.00.
        cmbMoneda.SelectedIndex = -1
        cmbMoneda.SelectedValue = drDetalle.Item("Moneda")
        tbTipoCambio.Text = drDetalle.Item("TipoCambio")
        ' A missing order date is shown as MinDate, and all three header save routines turn
        ' MinDate back into DBNull, so an empty date is kept when the order is saved again.
        If IsDBNull(drDetalle.Item("FechaPedido")) Then
            dtpFechaPedido.Value = dtpFechaPedido.MinDate
        Else
            dtpFechaPedido.Value = drDetalle.Item("FechaPedido")
        End If
        tbTotalPedido.Text = Format(drDetalle.Item("TotalPedido"), "###,###,###,##0.00")
        tbTotalPedidoMN.Text = Format(drDetalle.Item("TotalFinalMN"), "###,###,###,##0.00")
        ' The converted total is rebuilt from the stored values, for example TotalFinalMN 500 ×
        ' TipoCambio 0.05 shows "25.00".
        tbTotalPedidoME.Text = Format(drDetalle.Item("TotalFinalMN") * drDetalle.Item("TipoCambio"), "###,###,###,##0.00")
    End Sub

    Private Sub MoverInformacionDeProductosAPantalla(ByVal dsData As DataSet)
        ' The grid is hidden and CargandoGrid raised while rows are added, then both are reset at
        ' the end.
        dgvProductos.Visible = False
        dgvProductos.Rows.Clear()

        Dim CostoVenta As Decimal = 0.0

        CargandoGrid = True

        'MOVER EL DETALLE ENCONTRADO HACIA EL GRID
        For Each drDetalle As DataRow In dsData.Tables("PedidoEyD").Rows
            ' Rows whose IdPedidoD is not a number are skipped, so an order with no details loads
            ' with an empty grid.
            If IsNumeric(drDetalle.Item("IdPedidoD")) Then
                Dim Renglon(gp_Columnas) As Object
                dgvProductos.Rows.Add(Renglon)

                dgvProductos.Item(gp_IdPedidoD, dgvProductos.Rows.Count - 1).Value = drDetalle.Item("IdPedidoD")    'IDPEDIDOD
                ' Loaded rows use the detail id as Secuencia, while rows added on screen use their
                ' grid index.
                dgvProductos.Item(gp_Secuencia, dgvProductos.Rows.Count - 1).Value = drDetalle.Item("IdPedidoD")    'SECUENCIA
                dgvProductos.Item(gp_NID, dgvProductos.Rows.Count - 1).Value = drDetalle.Item("NoIdentificacion")    'NUMERO DE IDENTIFICACION
                dgvProductos.Item(gp_Cantidad, dgvProductos.Rows.Count - 1).Value = drDetalle.Item("PiezasSolicitadas")  'PIEZAS SOLICITADAS
                dgvProductos.Item(gp_Producto, dgvProductos.Rows.Count - 1).Value = drDetalle.Item("Producto").ToString.Trim    'PRODUCTO
                dgvProductos.Item(gp_Descripcion, dgvProductos.Rows.Count - 1).Value = drDetalle.Item("Descripcion").ToString.Trim    'DESCRIPCION
                dgvProductos.Item(gp_CveUnidad, dgvProductos.Rows.Count - 1).Value = drDetalle.Item("ClaveUnidad").ToString.Trim    'CLAVE DE UNIDAD
                dgvProductos.Item(gp_UltimoCosto, dgvProductos.Rows.Count - 1).Value = drDetalle.Item("DCostoMN") 'COSTO
                dgvProductos.Item(gp_Total, dgvProductos.Rows.Count - 1).Value = drDetalle.Item("DTotalFinalMN") 'TOTAL = COSTO X CANTIDAD

                CostoVenta = CostoVenta + drDetalle.Item("DTotalFinalMN")
                dgvProductos.Item(gp_ClaveSAT, dgvProductos.Rows.Count - 1).Value = drDetalle.Item("ClaveProdServ")   'CLAVE SAT

            End If
        Next

        ' The totals are recomputed from the grid, not taken from the header, and this also
        ' updates tbTotalPedido through the TextChanged chain.
        SumarizaDetalleDeProductos()

        CargandoGrid = False

        dgvProductos.AutoResizeColumns()

        dgvProductos.Refresh()

        dgvProductos.Visible = True
    End Sub

    Private Sub MostrarTotalesME(Mostrar As Boolean)
        lblTotalesME.Visible = Mostrar
        tbTotalPedidoME.Visible = Mostrar
    End Sub

    Private Sub OnlyNumbers_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' No Handles clause is attached in this class; where it is attached, any key that is not a
        ' digit is swallowed and a beep plays.
        If Not (Char.IsDigit(e.KeyChar)) AndAlso Not (e.KeyChar = "8") Then
            e.Handled = True
            System.Media.SystemSounds.Beep.Play()
        End If
    End Sub


    ''' <summary>
    ''' Suma las piezas y los importes de los productos del GRID
    ''' </summary>
    Private Sub SumarizaDetalleDeProductos()
        ' Adds up the quantity and total cells of every row, counting text that is not a number as
        ' 0. With quantities 2 and 1.5 and totals 100.00 and 30.00, it shows 2 records, "3.50"
        ' pieces and "130.00".
        Dim Piezas As Decimal = 0.0D
        Dim Total As Decimal = 0.0D

        For Render As Integer = 0 To dgvProductos.Rows.Count - 1
            'DEFINICION DE VARIABLE PAR ALMACENAR VALORES LOCALES DEL GRID
            Dim CantidadLocal As Decimal = 0
            Dim TotalLocal As Decimal = 0

            'EXTRAE LOS VALORES NUMERICOS DE PIEZAS E IMPORTES ACUMULADOS
            If IsNumeric(dgvProductos.Item(gp_Cantidad, Render).Value) Then CantidadLocal = dgvProductos.Item(gp_Cantidad, Render).Value
            If IsNumeric(dgvProductos.Item(gp_Total, Render).Value) Then TotalLocal = dgvProductos.Item(gp_Total, Render).Value

            'ACUMULA LAS PIEZAS Y EL IMPORTE
            Piezas = Piezas + CantidadLocal
            Total = Total + TotalLocal
        Next
        tbRegistros.Text = dgvProductos.Rows.Count
        tbTotalPiezas.Text = Format(Piezas, "###,###,###,##0.00")
        ' Writing this box fires tbTotalPedidoMN_TextChanged, which copies the total into
        ' tbTotalPedido and may refresh the converted total.
        tbTotalPedidoMN.Text = Format(Total, "###,###,###,##0.00")
    End Sub

    ''' <summary>
    ''' Checks stop at the first failure: a supplier of 0 fails before an empty grid does, and each
    ''' failure shows a message, moves focus to the control to fix, and sets Resultado to False.
    ''' </summary>
    Private Sub ValidaPedido(ByRef Resultado As Boolean)
        Dim Proveedor As Integer = 0
        Dim RegistrosGrid As Integer = 0
        Dim Total As Decimal = 0

        Resultado = True

        If IsNumeric(tbProveedor.Text) Then Proveedor = tbProveedor.Text
        RegistrosGrid = dgvProductos.Rows.Count
        If IsNumeric(tbTotalPedidoMN.Text) Then Total = tbTotalPedidoMN.Text

        'VALIDACION 1
        If Proveedor = 0 Then
            MsgBox("Debe especificar un proveedor para el PEDIDO", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "PROVEEDOR")
            tbProveedor.Focus()
            Resultado = False
            Exit Sub
        End If

        'VALIDACION 2
        If RegistrosGrid = 0 Then
            MsgBox("Debe agregar los productos del PEDIDO", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "PRODUCTOS")
            btnAgregarProducto.Focus()
            Resultado = False
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Used when saving a new order: every grid row gets a new detail id from
    ''' RegistrarPedidoDetalle, whatever its current IdPedidoD, and is then filled with one update
    ''' call.
    ''' </summary>
    Private Function ActualizarRegistroPedidoDetalle(ByVal Renglon As Integer) As Boolean
        Dim Resultado As Boolean = True

        Dim dr As OleDbDataReader = Nothing

        Dim IdPedidoD As Integer = 0
        Dim NID As Object = Nothing
        Dim Producto As String = Nothing
        Dim Descripcion As String = Nothing
        Dim CveUnidad As String = Nothing
        Dim ClaveSAT As Object = Nothing
        Dim CvePresentacion As String = Nothing
        Dim Moneda As Object = Nothing
        Dim TipoCambio As Decimal = 1.0D
        Dim Cantidad As Decimal = 0.0D
        Dim CostoMN As Decimal = 0.0D
        Dim DProductoP As Object = DBNull.Value
        Dim IgnorarExistencias As Object = DBNull.Value

        '1.- REGISTRAR EL DETALLE DEL PEDIDO
        'VALIDACION DE EXISTENCIA DEL REGISTRO ------------------------------------
        dr = oMantPedidos.RegistrarPedidoDetalle(pBaseDeDatos, pServidor, pIdPedidoE)
        With dr
            If .HasRows Then
                dr.Read()
                If .Item("Resultado") = "NOK" Then
                    MsgBox("Ocurrio un error al registrar pedido detalle: " & dgvProductos.Rows(Renglon).Cells(gp_Producto).Value & ". Notifiquelo a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISRAR PRODUCTO")
                Else
                    IdPedidoD = .Item("IdPedidoD")
                End If
            End If
        End With
        ' The new id, which stays 0 on a NOK reply, is written into the row's gp_IdPedidoD cell
        ' before the row values are read.
        dr.Close()
        '2.- VALORES PARA PARAMETROS NECESARIOS AL INSERTAR EL REGISTRO DEL PEDIDO
        dgvProductos.Rows(Renglon).Cells(gp_IdPedidoD).Value = IdPedidoD
        NID = dgvProductos.Rows(Renglon).Cells(gp_NID).Value
        Producto = dgvProductos.Rows(Renglon).Cells(gp_Producto).Value
        Dim Secuencia As Integer = dgvProductos.Rows(Renglon).Cells(gp_Secuencia).Value
        Descripcion = dgvProductos.Rows(Renglon).Cells(gp_Descripcion).Value
        ClaveSAT = dgvProductos.Rows(Renglon).Cells(gp_ClaveSAT).Value
        ' An empty product key is sent as DBNull.
        If ClaveSAT.Trim = "" Then ClaveSAT = DBNull.Value
        CveUnidad = dgvProductos.Rows(Renglon).Cells(gp_CveUnidad).Value
        CvePresentacion = Nothing
        ' Currency and rate come from the header controls for every row; the rate stays 1.0 when
        ' its text is not a number.
        If cmbMoneda.SelectedIndex >= 0 Then Moneda = cmbMoneda.SelectedValue
        If IsNumeric(tbTipoCambio.Text) Then TipoCambio = tbTipoCambio.Text
        Cantidad = dgvProductos.Rows(Renglon).Cells(gp_Cantidad).Value
        ' The cost is converted from the formatted cell text, such as "1,250.00".
        CostoMN = dgvProductos.Rows(Renglon).Cells(gp_UltimoCosto).Value
        dr = oMantPedidos.ActualizarRegistroPedidoDetalle(pBaseDeDatos, pServidor, pIdPedidoE, IdPedidoD, NID,
                                                          Producto,
                                                          Descripcion, ClaveSAT, CvePresentacion,
                                                          CveUnidad,
                                                          Moneda, TipoCambio, Cantidad, CostoMN,
                                                          pNombreDeUsuario, Now(),
                                                          DProductoP, IgnorarExistencias)
        With dr
            If .HasRows Then
                dr.Read()
                If .Item("Resultado") = "NOK" Then
                    MsgBox("Ocurrio un error al registrar producto: " & dgvProductos.Rows(Renglon).Cells(gp_Producto).Value & ". Notifiquelo a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISRAR PRODUCTO")
                    dr.Close()
                    Return Resultado
                Else
                    ' On success the sequence cell takes the detail id, matching the rows of a
                    ' loaded order.
                    dgvProductos.Rows(Renglon).Cells(gp_Secuencia).Value = IdPedidoD
                End If
            End If
        End With
        dr.Close()
        Return Resultado
    End Function

    ''' <summary>
    ''' Returns False when the reply is NOK, showing the value of its "Codigo de error" column, and
    ''' also when the reply has no rows at all.
    ''' </summary>
    Private Function ActualizarListaDePrecioDelProducto(IdPedidoE As Integer, IdPedidoD As Integer, Lista As Integer,
                                                        Moneda As Object, TipoCambio As Decimal, PrecioDeVenta As Decimal, Descuento As Decimal, HastaAgotarExistencias As Boolean,
                                                        FechaDesde As Object, FechaHasta As Object, ValorEnPuntos As Decimal, CantidadInicialDeProductoParaPrecio As Decimal, CantidadFinalDeProductoParaPrecio As Decimal) As Boolean
        Dim Resultado As Boolean = True

        Dim dr As OleDbDataReader = Nothing

        dr = oMantListasDePrecios.RegrabarPrecioEnLDP(pBaseDeDatos, pServidor, IdPedidoE, IdPedidoD, Lista, PrecioDeVenta, Moneda, TipoCambio, Descuento, HastaAgotarExistencias, FechaDesde, FechaHasta, ValorEnPuntos, CantidadInicialDeProductoParaPrecio, CantidadFinalDeProductoParaPrecio)
        With dr
            If .HasRows Then
                dr.Read()
                If .Item("Resultado") = "NOK" Then
                    MsgBox("Ha ocurrido un error al actualizar los datos del producto para esa lista de precios CodError[" & .Item("Codigo de error") & "]", MsgBoxStyle.Critical, "ERROR AL ACTUALIZAR INFORMACION")
                    Resultado = False
                End If
            Else
                MsgBox("Ha ocurrido un error al actualizar los datos del producto para esa lista de precios. [No se obtuvo respuesta]", MsgBoxStyle.Critical, "ERROR AL ACTUALIZAR INFORMACION")
                Resultado = False
            End If
        End With
        Return Resultado
    End Function

    ''' <summary>
    ''' The key is the numeric text of tbIdPedidoE, or 0; only a NOK reply makes the result False.
    ''' </summary>
    Private Function BorrarPedido() As Boolean
        Dim Resultado As Boolean = True
        Dim dr As OleDbDataReader = Nothing
        Dim Llave As Integer = 0

        If IsNumeric(tbIdPedidoE.Text) Then Llave = tbIdPedidoE.Text
        dr = oMantPedidos.BorrarPedido(pBaseDeDatos, pServidor, Llave)
        With dr
            If .HasRows Then
                dr.Read()
                If .Item("Resultado") = "NOK" Then
                    MsgBox("Ha ocurrido un error al eliminar el pedido. Notifique a su administrador de sistemas.", MsgBoxStyle.Exclamation, "BORRAR PEDIDO")
                    Resultado = False
                End If
            End If
        End With
        Return Resultado
    End Function

    ''' <summary>
    ''' Opens the product search without warehouse or supplier filters and returns the ids through
    ''' ByRef only when both are positive; an Escape close leaves them unchanged.
    ''' </summary>
    Private Function BuscarProducto(ByRef IdCompraE As Integer, ByRef IdCompraD As Integer, Optional ByVal CampoDeBusqueda As Object = "Descripcion") As String
        Dim Descripcion As String = ""

        Dim Formulario As New frmBuscarProducto()
        With Formulario
            .UcBuscarP1.BaseDeDatos = pBaseDeDatos
            .UcBuscarP1.Servidor = pServidor
            .UcBuscarP1.DGyCP = pDGyCP
            .UcBuscarP1.NombreDeUsuario = pNombreDeUsuario


            .UcBuscarP1.InicializarControl()
            .Visible = False
            .StartPosition = 1
            .ShowDialog(Me)
            Try
                If CerrarPorEscape = False Then
                    If Not (.UcBuscarP1.IdCompraE <= 0) And Not (.UcBuscarP1.IdCompraD <= 0) Then
                        IdCompraE = .UcBuscarP1.IdCompraE
                        IdCompraD = .UcBuscarP1.IdCompraD
                    End If

                Else
                    CerrarPorEscape = False
                End If
            Catch ex As Exception
                Descripcion = ""
            End Try

        End With
        Formulario.Dispose()

        Return Descripcion
    End Function

    ''' <summary>
    ''' Reads "Existencia" as text and converts it to Decimal; when no row is found the user is told
    ''' and 0 is returned.
    ''' </summary>
    Private Function BuscarExistencia(Producto As String) As Decimal
        Dim Existencia As Decimal = 0.0D
        Dim drGenerales As OleDbDataReader = Nothing

        drGenerales = oMantExistencias.ConsultaDatosExistencia(pBaseDeDatos, pServidor, pAlmacenCompra, Producto)
        With drGenerales
            If .HasRows Then
                drGenerales.Read()
                Existencia = .Item("Existencia").ToString.Trim
            Else
                MsgBox("No se ha encontrado el registro del producto especificado.", MsgBoxStyle.Exclamation, "EXISTENCIAS")
            End If
        End With
        Return Existencia
    End Function

    'PROCEDIMIENTO PARA UTILIZAR EL ENTER EN EL GRID PARA MOVER EL CURSOR
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean

        'VALIDACION PARA CAMBIAR EL COMPORTAMIENTO DEL ENTER EN EL GRID
        If dgvProductos.Focused OrElse dgvProductos.IsCurrentCellInEditMode Then
            ' Enter moves one cell to the right; from the last column it moves to column 0 of the
            ' next row, and from the last cell of the last row it goes back to row 0, column 0.
            Select Case keyData
                Case Keys.Enter
                    Dim currentCell As DataGridViewCell = dgvProductos.CurrentCell
                    If currentCell Is Nothing Then Return MyBase.ProcessCmdKey(msg, keyData)
                    Dim colIndex As Integer = currentCell.ColumnIndex,
                        rowIndex As Integer = currentCell.RowIndex
                    If colIndex = dgvProductos.Columns.Count - 1 Then           'PREGUNTAR SI ES LA ULTIMA COLUMNA
                        If rowIndex = dgvProductos.Rows.Count - 1 Then          'PREGUNTAR SI AUN SE ESTA EN EL ULTIMO RENGLON DEL GRID
                            currentCell = dgvProductos.Rows(0).Cells(0)
                        Else
                            currentCell = dgvProductos.Rows(rowIndex + 1).Cells(0)
                        End If
                    Else
                        currentCell = dgvProductos.Rows(rowIndex).Cells(colIndex + 1)
                    End If
                    ' Setting CurrentCell can throw, for example on a hidden cell; the exception
                    ' is swallowed and Enter is still reported as handled.
                    Try
                        dgvProductos.CurrentCell = currentCell
                    Catch ex As Exception

                    End Try
                    Return True
                Case Else
                    ' Every key other than Enter, and every key outside the grid, follows the
                    ' normal handling.
                    Return MyBase.ProcessCmdKey(msg, keyData)
            End Select
        Else
            Return MyBase.ProcessCmdKey(msg, keyData)
        End If

    End Function

    ''' <summary>
    ''' Updates the header of an existing order and then each grid row through
    ''' ModificarPedidoDetalle; a reply with no rows skips the details and still returns True.
    ''' </summary>
    Private Function ModificarPedido() As Boolean
        Dim Resultado As Boolean = True

        Dim dr As OleDbDataReader = Nothing
        Dim IdPedidoE As Integer = 0
        Dim Proveedor As Integer = 0

        'CAPTURANDO LOS VALORES DE CABECERA
        Dim Fecha As DateTime = Nothing
        Dim Llave As Object = Nothing
        Dim FechaPedido As Object = Nothing
        Dim TotalPedido As Decimal = 0
        Dim Moneda As Object = Nothing
        Dim TipoDeCambio As Decimal = 1.0
        ' Every modified order is sent with EsComision "S".
        Dim EsComision As String = "S"

        'TEXTO LLAVE UNICA DEL PEDIDO
        If IsNumeric(tbIdPedidoE.Text) Then IdPedidoE = tbIdPedidoE.Text

        'TEXTO PROVEEDOR
        If IsNumeric(tbProveedor.Text) Then
            Proveedor = tbProveedor.Text
        End If

        'FECHA LOCAL 
        Fecha = dtpFecha.Value

        'LLAVE ALFANUMERICA
        Llave = tbIdPedidoE.Text

        'FECHA DEL PEDIDO
        If IsDate(dtpFechaPedido.Value) = True Then FechaPedido = dtpFechaPedido.Value
        ' A date picker at MinDate means no order date, sent as DBNull.
        If dtpFechaPedido.Value = dtpFechaPedido.MinDate Then FechaPedido = DBNull.Value

        'TOTAL DEL PEDIDO
        If IsNumeric(tbTotalPedido.Text) Then TotalPedido = tbTotalPedido.Text
        ' A total of 0 also sends the order date as DBNull, even when a date was picked.
        If TotalPedido = 0 Then FechaPedido = DBNull.Value

        'IDENTIFICADOR DE MONEDA
        If cmbMoneda.SelectedIndex >= 0 Then Moneda = cmbMoneda.SelectedValue

        'TASA DE CAMBIO
        If IsNumeric(tbTipoCambio.Text) Then TipoDeCambio = CDec(tbTipoCambio.Text)

        'MARCAR EL DOCUMENTO COMO UN PEDIDO
        dr = oMantPedidos.ModificarPedido(pBaseDeDatos, pServidor, IdPedidoE, pAlmacenCompra, Proveedor, Fecha, Llave, FechaPedido, TotalPedido,
                         Moneda, TipoDeCambio, EsComision, pNombreDeUsuario, Now())
        With dr
            If .HasRows Then
                dr.Read()
                'SI EL RESULTADO NO ES NOK ENTONCES SE ACTUALIZA EL DETALLE DEL PEDIDO
                If .Item("Resultado") = "NOK" Then
                    MsgBox("Ha ocurrido un error al registrar el producto en PEDIDO. Notifique a su administrador de sistemas.", MsgBoxStyle.Exclamation, "PRODUCTO DE PEDIDO")
                    Resultado = False
                Else

                    ' Details are written in grid order, only after the header reply was not NOK.
                    For Render As Integer = 0 To dgvProductos.Rows.Count - 1
                        'GRABAR EL DETALLE DEL PEDIDO
                        ModificarPedidoDetalle(IdPedidoE, Render)
                    Next
                End If
            End If
        End With
        Return Resultado
    End Function

    ''' <summary>
    ''' Rows with IdPedidoD 0, added during this edit, first get a new detail id; rows that already
    ''' have an id are updated in place.
    ''' </summary>
    Private Function ModificarPedidoDetalle(ByVal IdPedidoE As Integer, ByVal Renglon As Integer) As Boolean
        Dim Resultado As Boolean = True

        Dim dr As OleDbDataReader = Nothing
        Dim idPedidoD As Integer = 0

        'DETALLE
        Dim NID As Object = Nothing
        Dim Producto As String = Nothing
        Dim Descripcion As String = Nothing
        Dim CveUnidad As String = Nothing       'CLAVE DE UNIDAD DEL GRID
        Dim ClaveSAT As Object = Nothing
        Dim CvePresentacion As String = Nothing     'NO SE USA, SE ENVIA VACIO AL PARAMETRO
        Dim Moneda As Object = Nothing
        Dim TipoCambio As Decimal = 1.0D
        Dim Cantidad As Decimal = 0.0D
        Dim CostoMN As Decimal = 0.0D
        Dim DProductoP As Object = DBNull.Value
        Dim IgnorarExistencias As Object = DBNull.Value


        'CAPTURANDO LOS VALORES DE DETALLE
        idPedidoD = dgvProductos.Rows(Renglon).Cells(gp_IdPedidoD).Value    'IDENTIFICADOR DEL DETALLE DEL PEDIDO
        NID = dgvProductos.Rows(Renglon).Cells(gp_NID).Value
        Producto = dgvProductos.Rows(Renglon).Cells(gp_Producto).Value
        Dim Secuencia As Integer = dgvProductos.Rows(Renglon).Cells(gp_Secuencia).Value
        Descripcion = dgvProductos.Rows(Renglon).Cells(gp_Descripcion).Value
        ClaveSAT = dgvProductos.Rows(Renglon).Cells(gp_ClaveSAT).Value
        ' IsDBNull is tested first so Trim is never called on DBNull; an empty key is also sent as
        ' DBNull.
        If IsDBNull(ClaveSAT) OrElse ClaveSAT.Trim = "" Then ClaveSAT = DBNull.Value
        CveUnidad = dgvProductos.Rows(Renglon).Cells(gp_CveUnidad).Value
        CvePresentacion = Nothing
        If cmbMoneda.SelectedIndex >= 0 Then Moneda = cmbMoneda.SelectedValue
        If IsNumeric(tbTipoCambio.Text) Then TipoCambio = tbTipoCambio.Text

        ' Quantity and cost are converted from the formatted text in the cells.
        Cantidad = dgvProductos.Rows(Renglon).Cells(gp_Cantidad).Value
        CostoMN = dgvProductos.Rows(Renglon).Cells(gp_UltimoCosto).Value

        'SI EL DETALLE AUN NO EXISTE SE REGISTRA
        If idPedidoD = 0 Then
            'VALIDACION DE EXISTENCIA DEL REGISTRO ------------------------------------
            dr = oMantPedidos.RegistrarPedidoDetalle(pBaseDeDatos, pServidor, pIdPedidoE)
            With dr
                If .HasRows Then
                    dr.Read()
                    If .Item("Resultado") = "NOK" Then
                        MsgBox("Ocurrio un error al registrar pedido detalle: " & dgvProductos.Rows(Renglon).Cells(gp_Producto).Value & ". Notifiquelo a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISRAR PRODUCTO")
                    Else
                        idPedidoD = .Item("IdPedidoD")
                    End If
                End If
            End With
        End If


        'SEGUNDO EXEC PARA INSERTAR Y ACTUALIZAR EL DETALLE DE CADA REGISTRO
        dr = oMantPedidos.ActualizarRegistroPedidoDetalle(pBaseDeDatos, pServidor, pIdPedidoE, idPedidoD, NID,
                                                         Producto,
                                                         Descripcion, ClaveSAT, CvePresentacion,
                                                         CveUnidad,
                                                         Moneda, TipoCambio, Cantidad, CostoMN,
                                                         pNombreDeUsuario, Now(),
                                                         DProductoP, IgnorarExistencias)
        With dr
            If .HasRows Then
                dr.Read()
                If .Item("Resultado") = "NOK" Then
                    MsgBox("Ocurrio un error al registrar producto: " & dgvProductos.Rows(Renglon).Cells(gp_Producto).Value & ". Notifiquelo a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISRAR PRODUCTO")
                End If
            End If
        End With
        Return Resultado
    End Function

    ''' <summary>
    ''' Sends pIdPedidoE as both the id and the key. ValidaPedido requires at least one row, and
    ''' adding a row registers the header, so an id exists by the time this runs.
    ''' </summary>
    Private Function ActualizarRegistroPedidoEncabezado() As Boolean
        Dim Resultado As Boolean = True
        Dim dr As OleDbDataReader = Nothing
        Dim Proveedor As Integer = 0

        'CAPTURANDO LOS VALORES DE CABECERA
        Dim Fecha As DateTime
        Dim Llave As Object = Nothing
        Dim FechaPedido As Object = Nothing
        Dim TotalPedido As Decimal = 0
        Dim Moneda As Object = Nothing
        Dim TipoDeCambio As Decimal = 1.0

        'TEXTO PROVEEDOR
        If IsNumeric(tbProveedor.Text) Then Proveedor = tbProveedor.Text

        'SELECCIONAR LA FECHA
        Fecha = dtpFecha.Value

        'FECHA DEL PEDIDO
        If IsDate(dtpFechaPedido.Value) = True Then FechaPedido = dtpFechaPedido.Value
        If dtpFechaPedido.Value = dtpFechaPedido.MinDate Then FechaPedido = DBNull.Value

        'LLAVE DEL PEDIDO
        Llave = pIdPedidoE

        'TOTAL DEL PEDIDO
        If IsNumeric(tbTotalPedido.Text) Then TotalPedido = tbTotalPedido.Text
        If cmbMoneda.SelectedIndex >= 0 Then Moneda = cmbMoneda.SelectedValue
        If IsNumeric(tbTipoCambio.Text) Then TipoDeCambio = tbTipoCambio.Text

        dr = oMantPedidos.ActualizarRegistroPedidoEncabezado(pBaseDeDatos, pServidor, pIdPedidoE, pAlmacenCompra, Proveedor,
                                                             Fecha, Llave,
                                                             FechaPedido, TotalPedido,
                                                             Moneda, TipoDeCambio, pNombreDeUsuario, Now())
        With dr
            If .HasRows Then
                dr.Read()
                'SI EL RESULTADO NO ES NOK ENTONCES SE GRABA EL DETALLE DEL PEDIDO
                If .Item("Resultado") = "NOK" Then
                    MsgBox("Ha ocurrido un error al registrar el producto en PEDIDOS. Notifique a su administrador de sistemas.", MsgBoxStyle.Exclamation, "PRODUCTO DE PEDIDO")
                    Resultado = False
                Else

                    ' Each row is written through ActualizarRegistroPedidoDetalle, which requests
                    ' a new detail id for it.
                    For Render As Integer = 0 To dgvProductos.Rows.Count - 1
                        'GRABAR EL DETALLE DEL PEDIDO
                        ActualizarRegistroPedidoDetalle(Render)
                    Next
                End If
            End If
        End With
        Return Resultado
    End Function

    'INSERTAR REGISTRO DE PEDIDO
    Private Function RegistrarPedido() As Integer
        ' Starts from the numeric value of tbIdPedidoE, so a failed registration returns that
        ' value, which is 0 for a new order.
        Dim Resultado As Integer = 0
        Dim dr As OleDbDataReader = Nothing

        'CAPTURANDO LOS VALORES DE CABECERA
        Dim Llave As Object = Nothing
        Dim FechaPedido As Object = Nothing
        Dim Referencia As Object = Nothing
        Dim TotalPedido As Decimal = 0
        Dim Descuento As Decimal = 0
        Dim Moneda As Object = Nothing
        Dim TipoDeCambio As Decimal = 1.0
        Dim Moneda1 As String = Nothing

        If IsNumeric(tbIdPedidoE.Text) Then Resultado = tbIdPedidoE.Text


        'TIPO DE CAMBIO
        If IsNumeric(tbTipoCambio.Text) Then
            TipoDeCambio = CDec(tbTipoCambio.Text)
        End If
        If cmbMoneda.SelectedIndex >= 0 Then
            cmbMoneda.Text.Trim()
        End If
        If cmbMoneda.SelectedIndex >= 0 Then
            Moneda1 = cmbMoneda.SelectedValue
        End If


        ' MinDate on the picker is sent as DBNull, the same convention the header save routines
        ' use.
        If dtpFechaPedido.Value = dtpFechaPedido.MinDate Then
            FechaPedido = DBNull.Value
        Else
            FechaPedido = dtpFechaPedido.Value
        End If
        If IsNumeric(tbTipoCambio.Text) Then
            TipoDeCambio = tbTipoCambio.Text
        End If
        If tbTotalPedido.Text.Trim.Length > 0 Then
            TotalPedido = tbTotalPedido.Text
        End If

        ' The header is created with the current time, no key or reference, a discount of 0, and
        ' the currency code taken from Moneda1.
        dr = oMantPedidos.RegistrarPedidoEncabezado(pBaseDeDatos, pServidor, pAlmacenCompra, pProveedor,
                                                    Now(), Llave, FechaPedido, Referencia,
                                                    TotalPedido, Descuento, Moneda1)
        With dr
            If .HasRows Then
                dr.Read()
                'SI EL RESULTADO FUE OK ENTONCES SE REGISTRO CORRECTAMENTE EL PEDIDO
                If .Item("Resultado") = "OK" Then
                    Resultado = .Item("IdPedidoE")
                Else
                    MsgBox("Ocurrio un error al registrar el pedido. Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR PEDIDO (E)")
                End If

            End If
        End With
        Return Resultado
    End Function

    'REGISTRAR EL ELEMENTO DE PEDIDO
    Private Function RegistrarPedidoDetalle() As Integer
        ' Returns the IdPedidoD of the first reply row, or 0 when the reply is empty.
        Dim Resultado As Integer = 0

        Dim dr As OleDbDataReader = Nothing

        dr = oMantPedidos.RegistrarPedidoDetalle(pBaseDeDatos, pServidor, pIdPedidoE)
        With dr
            If .HasRows Then
                dr.Read()
                Resultado = .Item("IdPedidoD")
            End If
        End With
        Return Resultado
    End Function

    Private Function VerificaHabilitarBotonAgregaYBorraTodo() As Boolean
        ' Returns False while the control is loading; because HabilitarBotonAgregaYBorraTodo only
        ' reacts to True, a False result never disables the buttons.
        Dim Resultado As Boolean = False

        If Cargando = True Then Return Resultado

        'DECLARACION Y DEFINICION DE VARIABLES
        Dim Proveedor As Integer = 0
        Dim TipoDeComprobante As String = Nothing
        Dim TipoMoneda As String = Nothing
        Dim FechaPedido As Object = Nothing
        Dim TipoDocumento As Object = Nothing
        Dim Moneda As String = Nothing
        Dim TipoCambio As Decimal = 0.0D
        Dim TotalPedido As Decimal = 0.0D

        'ASIGNAR LOS VALORES DE LOS CONTROLES A LAS VARIABLES
        If IsNumeric(tbProveedor.Text) Then Proveedor = CInt(tbProveedor.Text)
        If cmbMoneda.SelectedIndex >= 0 Then Moneda = cmbMoneda.SelectedValue
        If IsNumeric(tbTipoCambio.Text) Then TipoCambio = CDec(tbTipoCambio.Text)

        If TipoDeComprobante = "F" Then
            If Proveedor > 0 And TipoDeComprobante > "" And (FechaPedido > "" Or TipoDocumento > "") And
            Moneda > "" And TipoCambio > 0 And TotalPedido > 0 Then
                Resultado = True
            End If
        Else
            If Proveedor > 0 And TipoDeComprobante > "" And TipoMoneda > "" _
                And Moneda > "" And TipoCambio > 0 And TotalPedido > 0 Then
                Resultado = True
            End If
        End If

        Return Resultado
    End Function

End Class

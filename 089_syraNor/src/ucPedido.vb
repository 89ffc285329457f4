Imports System.Windows.Forms.DataGridView

''' <summary>
''' Edits one purchase order as a user control driven by two values: a mode number that the host
''' sets before calling InicializarControl, and a capture step kept as text in the hidden
''' tbProcesoDeCaptura box. Each order line is typed into the single box tbCaptura in four steps:
''' product code, description, quantity and price. Each Enter moves the value into the current grid
''' row and advances the step, and the price step saves the line to the database at once. Grid
''' buttons reopen or remove saved lines and subtract their amounts from the totals. Aceptar then
''' loads, saves the header, deletes, or just raises CerrarElControl.
''' </summary>
Public Class ucPedido
    '==================================================================================================
    '                DECLARACION DE LOS EVENTOS DEL CONTROL
    '==================================================================================================
    Public Event CerrarElControl()
    '==================================================================================================
    '                DECLARACION DE VARIABLES DEL ARCHIVO
    '==================================================================================================
    Private pVendedor As Integer = 0
    ''' <summary>
    ''' Untyped value sent as the observations argument of both header saves. InicializarControl
    ''' sets it to an empty string in add mode, and no other code in the class assigns it.
    ''' </summary>
    Private pObservaciones = Nothing
    ''' <summary>
    ''' Untyped order status. Add mode starts it at "S", and loading an order takes it from the
    ''' Estatus column of the first row. Both header saves pass it through CStr.
    ''' </summary>
    Private pEstatus = Nothing
    ''' <summary>
    ''' Holds the lookup results for client, supplier and vendor as tables named Cliente, Proveedor
    ''' and Vendedor. Every lookup removes its old table before adding the new one, because a
    ''' DataSet throws when a second table with the same name is added.
    ''' </summary>
    Private dsPCV As DataSet = New DataSet
    ''' <summary>
    ''' Result of the latest product lookup, replaced each time a code is entered.
    ''' ProcesaLaCapturaDelProducto reads ClaveProdServ, ClaveUnidad and Descripcion from the first
    ''' row of its Producto table.
    ''' </summary>
    Private dsInformacion As DataSet = New DataSet
    ''' <summary>
    ''' Currency code of the order. It starts as MXN and is replaced by the MonedaD column when an
    ''' existing order is loaded. It goes to the product lookup, the per-line save, the totals
    ''' helper and the header saves.
    ''' </summary>
    Private pMonedaPedido As String = "MXN"
    ''' <summary>
    ''' Exchange rate paired with pMonedaPedido. It stays 1 until a loaded order supplies
    ''' TipoCambioD, and it follows the currency into every lookup and save.
    ''' </summary>
    Private pTipoCambio As Decimal = 1.0
    ''' <summary>
    ''' Untyped copy of the last product code entered. Both the Enter branch of the capture box and
    ''' the product step write it from tbCaptura.
    ''' </summary>
    Private UltimoProducto
    ''' <summary>
    ''' Becomes True when any loaded line carries the ProductoSobrePedido flag, and nothing here
    ''' resets it. While it is True, ControlesAgrega and ControlesModifica keep the client box and
    ''' button disabled.
    ''' </summary>
    Private pProductoSP As Boolean = False

    'INICIO DE TRANSACCION
    Private PMRenglon As Integer = 0
    ''' <summary>
    ''' Server and database names go unchanged to every lookup, search dialog, data call and report.
    ''' The host must therefore set them through the write-only properties before InicializarControl
    ''' runs its first query.
    ''' </summary>
    Private pServidor As String = ""
    Private pBaseDeDatos As String = ""
    ''' <summary>
    ''' Warehouse number, passed to the product lookup, the product search dialog and the per-line
    ''' save.
    ''' </summary>
    Private pAlmacen As Integer = 0
    ''' <summary>
    ''' CDate(Nothing) gives the default Date value. The real operation date arrives through
    ''' FechaDeOperacion and is passed to the product lookup and to each line save.
    ''' </summary>
    Private pFechaDeOperacion As Date = CDate(Nothing)
    ''' <summary>
    ''' Mode code read by InicializarControl, btnAceptarClick and the grid click handler. 0 loads
    ''' and shows an order, 2 adds, 3 modifies, 4 deletes, and 7 shows an order and closes on
    ''' Aceptar. The grid's modify and delete buttons act only in modes 2 and 3.
    ''' </summary>
    Private pProcesoDeOperacion As Integer = 0
    ''' <summary>
    ''' Order header id. It is the key for the full-order query, both header saves, the header
    ''' delete and each detail delete. tbIdPedidoE is refreshed from it after every saved line.
    ''' </summary>
    Private pIdPedidoE As Integer = 0
    ''' <summary>
    ''' User name, forwarded to the product search dialog, the per-line save and both header saves.
    ''' </summary>
    Private pUsuario As String = ""
    ''' <summary>
    ''' Prefix forwarded only to the purchase-order report, both when printing and after an add-mode
    ''' save.
    ''' </summary>
    Private pPrefijo As String = ""
    'VARIABLES PARA EL SEGUIMIENTO EN LA CAPTURA DE ARTICULOS
    Private cNumeroDeRenglon As Integer = 0
    ''' <summary>
    ''' Number written into column 0 of the line being captured. ProcesaLaCapturaDelProducto
    ''' computes it, and the price step passes it to RegistrarProducto.
    ''' </summary>
    Private cNumeroDeRegistro As Integer = 0
    ''' <summary>
    ''' Detail id of the current line. The price step writes it to the grid after the line is saved,
    ''' then clears it along with the other capture fields.
    ''' </summary>
    Private cIdDetalle As Integer = 0
    ''' <summary>
    ''' This field and the c-prefixed fields below carry one line's values between capture steps.
    ''' Each Mueve...AlGrid helper receives the grid, the row and the matching field, and
    ''' RegistrarProducto receives all of them at the price step. LimpiarCamposDeCapturaPorProducto
    ''' then resets them for the next line.
    ''' </summary>
    Private cProducto As String = ""
    Private cClaveProdServ As String = ""
    Private cDescripcion As String = ""
    ''' <summary>
    ''' Assigning Nothing to a Decimal stores 0, so the quantity and every price and amount field
    ''' start at zero.
    ''' </summary>
    Private cCantidad As Decimal = Nothing
    Private cUnidad As String = ""
    Private cClaveUnidad As String = ""
    Private cPrecioPorUnidad As Decimal = Nothing
    Private cPrecioPorUnidadMN As Decimal = Nothing
    Private cImportePedido As Decimal = Nothing
    Private cImportePedidoMN As Decimal = Nothing
    ''' <summary>
    ''' Untyped line status. The product step fills it with "S" through MueveEstatusAlGrid, matching
    ''' the S/R legend shown for the status column.
    ''' </summary>
    Private cEstatus = Nothing
    Private cIdCompraE = Nothing
    Private cIdCompraD = Nothing
    Private cProductoSobrePedido As Boolean = False

    '
    Public WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            ' Like most properties here, this one is write-only: the host pushes configuration in,
            ' and the control keeps it in its p-prefixed field for later data calls.
            pServidor = value
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            pBaseDeDatos = value
        End Set
    End Property
    Public WriteOnly Property Almacen() As Integer
        Set(ByVal value As Integer)
            pAlmacen = value
        End Set
    End Property
    ''' <summary>
    ''' The DataSet is never read inside this class. It is only forwarded to the purchase-order
    ''' report, by btnImprimir_Click and by the add-mode save.
    ''' </summary>
    Public WriteOnly Property DGyCP() As DataSet
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property
    ''' <summary>
    ''' The only property the host can also read back. Its value feeds the product lookup and each
    ''' line save.
    ''' </summary>
    Public Property FechaDeOperacion() As Date
        Get
            Return pFechaDeOperacion
        End Get
        Set(ByVal value As Date)
            pFechaDeOperacion = value
        End Set
    End Property
    ''' <summary>
    ''' Besides the host, btnBorrarClick writes this property: it pins mode 4 before deleting and
    ''' drops back to 0 when the delete is refused.
    ''' </summary>
    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property
    ''' <summary>
    ''' Must be set before InicializarControl for modes 3, 4 and 7, because those modes load this
    ''' order at once through the mode-0 branch of btnAceptarClick.
    ''' </summary>
    Public WriteOnly Property IdPedidoE() As Integer
        Set(ByVal value As Integer)
            pIdPedidoE = value
        End Set
    End Property
    Public WriteOnly Property Usuario() As String
        Set(ByVal value As String)
            pUsuario = value
        End Set
    End Property
    Public WriteOnly Property Prefijo() As String
        Set(ByVal value As String)
            pPrefijo = value
        End Set
    End Property

    '----------------------------------------------------------------------
    Private Sub dgvPedidos_CellClick(sender As Object, e As Windows.Forms.DataGridViewCellEventArgs) Handles dgvPedidos.CellClick
        Dim ProcesoDeCaptura As New TextBox
        ProcesoDeCaptura.Text = 0
        ' A negative column index means the row header was clicked, and nothing happens.
        If e.ColumnIndex >= 0 Then
            'RELLENAR LAS CELDAS VACIAS O NULAS CON CADENAS NULAS
            If tbProcesoDeCaptura.Text = 0 Then
                ' The grid buttons react only while no line is being captured (step 0). The
                ' clicked row index is stored for the capture steps and helpers that follow.
                cNumeroDeRenglon = e.RowIndex
                '----------------------------------------------------------------------------------------------------
                ' MODIFICAR PRODUCTO EN GRID (dgvPedidos) DORADO: EDITABLE
                '----------------------------------------------------------------------------------------------------
                If dgvPedidos.Columns(e.ColumnIndex).Name = "dgvModificar" Then
                    ' Editing a saved line first removes it from the totals and the database.
                    ' Capture then reopens on the same row at step 5 with its product code, and
                    ' the price step saves it again.
                    If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
                        '----------------------------------------
                        'POR SI EL USUARIO DECIDE MODIFICAR EL PRODUCTO
                        ObtenerLosValoresGuardadosYRestarlos(cNumeroDeRenglon, dgvPedidos, tbArticulos, tbTotal, tbTotalMN)
                        ' The subtraction must run before the delete and before any change to the
                        ' row, because the helper reads the row's saved amounts. Column 0 holds
                        ' the detail id that keys the database delete.
                        BorrarRegistroDePedido(dgvPedidos.Item(0, cNumeroDeRenglon).Value)
                        ' Green on yellow marks the row under edit until capture finishes.
                        dgvPedidos.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Green
                        dgvPedidos.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Yellow
                        ' Step 5 is re-entry of a product code for an existing row.
                        ' ProcesaLaCapturaDelProducto then takes the row and its number from
                        ' PMRenglon and does not add a row.
                        PMRenglon = cNumeroDeRenglon
                        tbProcesoDeCaptura.Text = 5
                        ' Column 4 is the product code. Preloading it lets a bare Enter accept the
                        ' same product again.
                        tbCaptura.Text = dgvPedidos.Item(4, cNumeroDeRenglon).Value
                        tbCaptura.Enabled = True
                        tbCaptura.Visible = True
                        oProcGenerales.SeleccionaElTexto(tbCaptura)
                        tbCaptura.Focus()
                    End If
                    '----------------------------------------------------------------------------------------------------
                Else
                    ' BORRAR PRODUCTO EN GRID (dgvPedidos) ROJO
                    '----------------------------------------------------------------------------------------------------
                    If dgvPedidos.Columns(e.ColumnIndex).Name = "dgvBorrar" Then
                        If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
                            ' Column 15 is the ProductoSobrePedido check box. Such lines are tied
                            ' to a sales ticket, so the delete is refused and the row is left
                            ' untouched.
                            If Me.dgvPedidos.Item(15, e.RowIndex).Value = True Then
                                MsgBox("El producto esta declarado como [ProductoSobrePedido] no se puede borrar porque afecta el ticket de venta origen.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "BORRAR NO PERMITIDO")
                            Else
                                '---------------------------------------------------------------------------------
                                dgvPedidos.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Red
                                ' Red on yellow marks the row pending confirmation. DefaultButton2
                                ' makes Cancel the default, so pressing Enter keeps the line.
                                dgvPedidos.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Yellow
                                Dim respuesta As MsgBoxResult
                                respuesta = MsgBox("El producto: [" + dgvPedidos.Item(4, cNumeroDeRenglon).Value + "] será eliminado de la cuenta. Desea continuar?", MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, "BORRAR PRODUCTO DE LA CUENTA")
                                ' On Cancel, the row goes back to the grid's default colors.
                                If respuesta = MsgBoxResult.Cancel Then
                                    dgvPedidos.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Empty
                                    dgvPedidos.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black
                                Else
                                    ' The totals are reduced and the database line deleted while
                                    ' the row still exists, since both read its cells. Only then
                                    ' is the row removed from the grid.
                                    ObtenerLosValoresGuardadosYRestarlos(cNumeroDeRenglon, dgvPedidos, tbArticulos, tbTotal, tbTotalMN)
                                    BorrarRegistroDePedido(dgvPedidos.Item(0, cNumeroDeRenglon).Value)
                                    dgvPedidos.Rows.RemoveAt(cNumeroDeRenglon)
                                End If
                            End If
                        End If
                    Else 'AL PRESIONAR [CLIC] SOBRE DGVESTATUS
                        If dgvPedidos.Columns(e.ColumnIndex).Name = "dgvEstatus" Then
                            ' Column 14 holds S or R. Clicking it only shows this legend and
                            ' changes nothing.
                            MsgBox("El registro puede tener uno de los dos valores siguientes:" + vbCrLf + "    (S)=Solicitado." + vbCrLf + "    (R)=Recibido.", vbOKOnly + 64, "ESTATUS")
                        End If
                    End If
                    '----------------------------------------------------------------------------------------------------
                End If
            End If
        End If
    End Sub
    '----------------------------------------------------------------------
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        ' The button and an Enter on an empty capture box at step 0 share this one dispatch by
        ' mode.
        btnAceptarClick()
    End Sub
    '----------------------------------------------------------------------
    Private Sub btnCliente_Click(sender As Object, e As EventArgs) Handles btnCliente.Click
        ' The client, supplier and vendor buttons each open the same modal search form, pointed at
        ' a different table, key field and description field.
        Dim oBuscar As New frmBuscar
        With oBuscar
            .ucBuscar1.BaseDeDatos = pBaseDeDatos
            .ucBuscar1.Servidor = pServidor
            .ucBuscar1.TablaOVista = "AVI023CLI"
            .ucBuscar1.CampoLlave = "Cliente"
            .ucBuscar1.CampoDescripcion = "Nombre"
            .ucBuscar1.CampoFotografia = Nothing
            .Visible = False
            ' ShowDialog blocks until the search closes, so Registro and Descripcion are read only
            ' after the user has chosen or cancelled.
            .ShowDialog(Me)
        End With
        '
        Try
            ' Only a numeric Registro above zero fills the code and name. A zero or non-numeric
            ' result leaves both boxes as they were, and any exception while reading clears them.
            If IsNumeric(oBuscar.ucBuscar1.Registro) Then
                If oBuscar.ucBuscar1.Registro > 0 Then
                    tbCliente.Text = CStr(oBuscar.ucBuscar1.Registro)
                    tbClienteNombre.Text = oBuscar.ucBuscar1.Descripcion
                End If
            End If
        Catch ex As Exception
            tbCliente.Text = ""
            tbClienteNombre.Text = ""
        End Try
        '
        oBuscar.Dispose()
    End Sub
    '----------------------------------------------------------------------
    Private Sub btnImprimir_Click(sender As Object, e As EventArgs) Handles btnImprimir.Click
        ' The report needs a supplier. A blank, non-numeric or zero code stops printing with a
        ' warning.
        Dim ProveedorNumero As Integer = 0
        If IsNumeric(Me.tbProveedor.Text) Then
            ProveedorNumero = CInt(tbProveedor.Text)
        End If
        If ProveedorNumero > 0 Then
            Dim oReporteOC As clsMostrarOC.clsMostrarOC = New clsMostrarOC.clsMostrarOC()
            ' The report is keyed by pIdPedidoE and the supplier number. It also receives the
            ' connection data, the DGyCP DataSet and the prefix.
            oReporteOC.MostrarOrdenDeCompra(pServidor, pBaseDeDatos, pDGyCP, pIdPedidoE, ProveedorNumero, pPrefijo)
        Else
            MsgBox("Numero de proveedor no asignado. Verifique.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PROVEEDOR")
        End If
    End Sub
    '----------------------------------------------------------------------
    Private Sub btnProveedor_Click(sender As Object, e As EventArgs) Handles btnProveedor.Click
        ' Same pattern as btnCliente_Click, run against the supplier table.
        Dim oBuscar As New frmBuscar
        With oBuscar
            .ucBuscar1.BaseDeDatos = pBaseDeDatos
            .ucBuscar1.Servidor = pServidor
            .ucBuscar1.TablaOVista = "AVI010PRV"
            .ucBuscar1.CampoLlave = "Proveedor"
            .ucBuscar1.CampoDescripcion = "Nombre"
            .ucBuscar1.CampoFotografia = Nothing
            .Visible = False
            .ShowDialog(Me)
        End With
        '
        Try
            If IsNumeric(oBuscar.ucBuscar1.Registro) Then
                If oBuscar.ucBuscar1.Registro > 0 Then
                    tbProveedor.Text = CStr(oBuscar.ucBuscar1.Registro)
                    tbProveedorNombre.Text = oBuscar.ucBuscar1.Descripcion
                End If
            End If
        Catch ex As Exception
            tbProveedor.Text = ""
            tbProveedorNombre.Text = ""
        End Try
        '
        oBuscar.Dispose()
    End Sub
    '----------------------------------------------------------------------
    Private Sub btnVendedor_Click(sender As Object, e As EventArgs) Handles btnVendedor.Click
        ' Same pattern, run against the employee table, with NombreCompleto as the description
        ' shown after the pick.
        Dim oBuscar As New frmBuscar
        With oBuscar
            .ucBuscar1.BaseDeDatos = pBaseDeDatos
            .ucBuscar1.Servidor = pServidor
            .ucBuscar1.TablaOVista = "AVI085EMP"
            .ucBuscar1.CampoLlave = "Empleado"
            .ucBuscar1.CampoDescripcion = "NombreCompleto"
            .ucBuscar1.CampoFotografia = Nothing
            .Visible = False
            .ShowDialog(Me)
        End With
        '
        Try
            If IsNumeric(oBuscar.ucBuscar1.Registro) Then
                If oBuscar.ucBuscar1.Registro > 0 Then
                    tbVendedor.Text = CStr(oBuscar.ucBuscar1.Registro)
                    tbVendedorNombre.Text = oBuscar.ucBuscar1.Descripcion
                End If
            End If
        Catch ex As Exception
            tbVendedor.Text = ""
            tbVendedorNombre.Text = ""
        End Try
        '
        oBuscar.Dispose()
    End Sub
    Private Sub pbVideoTutorial_Click(sender As Object, e As EventArgs) Handles pbVideoTutorial.Click
        ' Opens the help video through clsVideoTutorial with the address given below.
        Dim oVideo As New clsVideoTutorial.clsVideoTutorial
        oVideo.Video = "https://www.youtube.com/watch?v=B_njx1GvrXE"
        oVideo.VideoTutorial()
    End Sub

    Private Sub tbCaptura_GotFocus(sender As Object, e As EventArgs) Handles tbCaptura.GotFocus, tbCliente.GotFocus, tbVendedor.GotFocus, tbVendedor.GotFocus
        ' Paints the focused code box yellow (LostFocus restores white) and selects all its text,
        ' so the next keystroke replaces it. DoEvents lets the repaint happen before input
        ' continues.
        oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow, False)
        sender.select()
        sender.selectall()
        sender.refresh()
        System.Windows.Forms.Application.DoEvents()
    End Sub
    Private Sub tbCaptura_KeyDown(sender As Object, e As KeyEventArgs) Handles tbCaptura.KeyDown
        ' F1 to F10 only flash the wait cursor. The exception is F9, which returns focus to the
        ' capture box.
        If e.KeyCode = Keys.F1 Then
            Me.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.Default
        Else
            If e.KeyCode = Keys.F2 Then
                Me.Cursor = Cursors.WaitCursor
                Me.Cursor = Cursors.Default
            Else
                If e.KeyCode = Keys.F3 Then
                    Me.Cursor = Cursors.WaitCursor
                    Me.Cursor = Cursors.Default
                Else
                    If e.KeyCode = Keys.F4 Then
                        Me.Cursor = Cursors.WaitCursor
                        Me.Cursor = Cursors.Default
                    Else
                        If e.KeyCode = Keys.F5 Then
                            Me.Cursor = Cursors.WaitCursor
                            Me.Cursor = Cursors.Default
                        Else
                            If e.KeyCode = Keys.F6 Then
                                Me.Cursor = Cursors.WaitCursor
                                Me.Cursor = Cursors.Default
                            Else
                                If e.KeyCode = Keys.F7 Then
                                    Me.Cursor = Cursors.WaitCursor
                                    Me.Cursor = Cursors.Default
                                Else
                                    If e.KeyCode = Keys.F8 Then
                                        Me.Cursor = Cursors.WaitCursor
                                        Me.Cursor = Cursors.Default
                                    Else
                                        If e.KeyCode = Keys.F9 Then
                                            Me.Cursor = Cursors.WaitCursor
                                            tbCaptura.Select()
                                            tbCaptura.Focus()
                                            Me.Cursor = Cursors.Default
                                        Else
                                            If e.KeyCode = Keys.F10 Then
                                                Me.Cursor = Cursors.WaitCursor
                                                Me.Cursor = Cursors.Default
                                            Else
                                                ' The keypad plus and minus keys hand the capture
                                                ' box to ClicEnBtnMas and ClicEnBtnMenos, then
                                                ' return focus to it.
                                                If e.KeyCode = Keys.Add Then
                                                    Me.Cursor = Cursors.WaitCursor
                                                    ClicEnBtnMas(Me.tbCaptura)
                                                    tbCaptura.Focus()
                                                    Me.Cursor = Cursors.Default
                                                Else
                                                    If e.KeyCode = Keys.Subtract Then
                                                        Me.Cursor = Cursors.WaitCursor
                                                        ClicEnBtnMenos(Me.tbCaptura)
                                                        tbCaptura.Focus()
                                                        Me.Cursor = Cursors.Default
                                                    End If
                                                End If 'MENOS
                                            End If 'F10
                                        End If 'F9
                                    End If 'F8
                                End If 'F7
                            End If 'F6
                        End If 'F5
                    End If 'F4
                End If 'F3
            End If 'F2
        End If 'F1
    End Sub
    '----------------------------------------------------------------------
    Private Sub tbCliente_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbCliente.KeyPress
        ' Asc of the upper-cased character gives its code. 13 is Enter, so the client is looked up
        ' only when Enter is pressed.
        Dim vxrKey As Short = Asc(UCase(e.KeyChar))
        If vxrKey = 13 Then
            Me.Cursor = Cursors.WaitCursor
            '---------------------------------------------
            Dim CteReader As OleDb.OleDbDataReader
            CteReader = Nothing
            Dim ClienteNumero As Integer = 0
            If IsNumeric(tbCliente.Text) Then
                ClienteNumero = CInt(tbCliente.Text)
            End If
            ' Blank or non-numeric text becomes 0 and gets the same warning as a typed zero.
            If ClienteNumero = 0 Then
                MsgBox("El numero de cliente debe ser mayor a cero. Verifique.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "CLIENTE")
            Else
                Dim oCte As New clsAVI7N.clsMantClientes
                CteReader = oCte.ConsultaDatosClientes(pBaseDeDatos, pServidor, ClienteNumero)
                ' When the reader has no rows, the name box keeps its previous text.
                If CteReader.HasRows = True Then
                    ' The old Cliente table is dropped first because Tables.Add throws on a name
                    ' that already exists.
                    If dsPCV.Tables.Contains("Cliente") = True Then
                        dsPCV.Tables.Remove("Cliente")
                    End If
                    dsPCV.Tables.Add("Cliente")
                    dsPCV.Tables("Cliente").Load(CteReader)
                    If dsPCV.Tables.Contains("Cliente") = True Then
                        If dsPCV.Tables("Cliente").Rows.Count > 0 Then
                            Me.tbClienteNombre.Text = dsPCV.Tables("Cliente").Rows(0)("Nombre").ToString
                        End If
                    End If
                End If
            End If
            '---------------------------------------------
            Me.Cursor = Cursors.Default
        End If
    End Sub
    '----------------------------------------------------------------------
    Private Sub tbCaptura_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbCaptura.KeyPress
        ' Three branches by key. Escape steps the capture back one step, Enter completes the
        ' current step, and any other key is filtered by the characters the current step allows.
        Dim vxrKey As Short = Asc(UCase(e.KeyChar))
        ' Keys.Escape equals 27, the Asc value of the escape character, so the comparison works on
        ' the character code.
        If vxrKey = Keys.Escape Then
            '---------------------------------------------------------------------------------------------------
            If tbProcesoDeCaptura.Text = 0 Then
                ' At step 0, Escape acts only when text was typed. If the last row is complete
                ' (numeric amount in column 13), the box is just cleared. Otherwise the unfinished
                ' last row is removed and the captured values are reset.
                If tbCaptura.Text.Trim > "" Then
                    If dgvPedidos.Rows.Count > 0 AndAlso IsNumeric(dgvPedidos.Item(13, dgvPedidos.Rows.Count - 1).Value) Then
                        tbCaptura.Text = ""
                        HabilitaBotonesYGrid(True)
                    Else
                        tbCaptura.Text = ""
                        LimpiarCamposDeCapturaPorProducto(cIdDetalle, cProducto, cClaveProdServ, cDescripcion, cCantidad, cClaveUnidad, cPrecioPorUnidad, cPrecioPorUnidadMN, cImportePedido, cImportePedidoMN)
                        If dgvPedidos.Rows.Count > 0 Then
                            dgvPedidos.Item(4, cNumeroDeRenglon).Value = "" 'PRODUCTO
                            dgvPedidos.Rows.RemoveAt(dgvPedidos.Rows.Count - 1)
                        End If
                        HabilitaBotonesYGrid(True)
                    End If
                End If
            Else
                ' From step 1, Escape returns to step 0. It blanks the description cell and shows
                ' the product code typed earlier, selected for retyping.
                If tbProcesoDeCaptura.Text = 1 Then
                    dgvPedidos.Item(5, cNumeroDeRenglon).Value = "" 'DESCRIPCION
                    tbProcesoDeCaptura.Text = 0
                    tbCaptura.Text = cProducto
                    oProcGenerales.SeleccionaElTexto(tbCaptura)
                Else
                    ' From step 2 back to step 1 with the stored description. Any failure while
                    ' blanking the quantity cell is ignored.
                    If tbProcesoDeCaptura.Text = 2 Then
                        '---------------------------------------------------------------------------------------------------
                        Try
                            dgvPedidos.Item(9, cNumeroDeRenglon).Value = "" 'CANTIDAD
                        Catch ex As Exception
                        End Try
                        tbProcesoDeCaptura.Text = 1
                        tbCaptura.Text = cDescripcion
                        oProcGenerales.SeleccionaElTexto(tbCaptura)
                        '---------------------------------------------------------------------------------------------------
                    Else
                        ' From step 3 back to step 2. Both amount cells are blanked and the stored
                        ' quantity is shown again.
                        If tbProcesoDeCaptura.Text = 3 Then
                            '---------------------------------------------------------------------------------------------------
                            dgvPedidos.Item(12, cNumeroDeRenglon).Value = "" 'IMPORTE DEL PEDIDO
                            dgvPedidos.Item(13, cNumeroDeRenglon).Value = "" 'IMPORTE DEL PEDIDO MONEDA NACIONAL
                            tbProcesoDeCaptura.Text = 2
                            tbCaptura.Text = cCantidad
                            oProcGenerales.SeleccionaElTexto(tbCaptura)
                            '---------------------------------------------------------------------------------------------------
                        End If
                    End If
                End If
            End If
            ' After Escape, Aceptar stays enabled unless the grid's only row has no product code.
            btnAceptar.Enabled = True
            If dgvPedidos.Rows.Count = 1 Then
                If dgvPedidos.Item(4, dgvPedidos.Rows.Count - 1).Value = "" Then
                    btnAceptar.Enabled = False
                Else
                    btnAceptar.Enabled = True
                End If
            End If
        Else
            ' With text present, Enter sends it to the current step's processor. With an empty
            ' box, step 0 acts like Aceptar and the other steps warn which value is missing.
            If vxrKey = Keys.Return Then
                '-----------------------------------------------------------------------------------------------------------------------------
                If Len(tbCaptura.Text.Trim) > 0 Then
                    If tbProcesoDeCaptura.Text = 0 Or tbProcesoDeCaptura.Text = 5 Then
                        UltimoProducto = tbCaptura.Text.Trim
                        ProcesaLaCapturaDelProducto(tbCaptura.Text.Trim)
                    ElseIf tbProcesoDeCaptura.Text = 1 Then
                        ProcesaLaCapturaDeLaDescripcion(tbCaptura.Text)
                    ElseIf tbProcesoDeCaptura.Text = 2 Then
                        ' CDec converts the typed quantity. The step-2 key filter below admits at
                        ' most one dot.
                        ProcesaLaCapturaDeLaCantidad(CDec(tbCaptura.Text))
                    ElseIf tbProcesoDeCaptura.Text = 3 Then
                        ProcesaLaCapturaDelPrecio()
                    End If
                Else
                    If tbProcesoDeCaptura.Text = 0 Then
                        btnAceptarClick()
                    ElseIf tbProcesoDeCaptura.Text = 5 Then
                        MsgBox("Debe especificar el codigo del producto", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "CODIGO DEL PRODUCTO")
                    ElseIf tbProcesoDeCaptura.Text = 1 Then
                        MsgBox("Debe especificar la descripcion del producto", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "DESCRIPCION DEL PRODUCTO")
                    ElseIf tbProcesoDeCaptura.Text = 2 Then
                        MsgBox("Debe especificar la cantidad de producto", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "CANTIDAD DE PRODUCTO")
                    ElseIf tbProcesoDeCaptura.Text = 3 Then 'demas procesos de captura
                        MsgBox("Debe especificar el precio por unidad del producto", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PRECIO POR UNIDAD DEL PRODUCTO")
                    End If
                End If
                '-----------------------------------------------------------------------------------------------------------------------------
                If dgvPedidos.Rows.Count = 1 Then
                    ' With a single row, Aceptar depends on that row having a product code. With
                    ' two or more rows it is always enabled.
                    If dgvPedidos.Item(4, cNumeroDeRenglon).Value = "" Then
                        btnAceptar.Enabled = False
                    Else
                        btnAceptar.Enabled = True
                    End If
                Else
                    btnAceptar.Enabled = True
                End If
            Else
                '-----------------------------------------------------------------------------------------------------------------------------
                If tbProcesoDeCaptura.Text = 0 Then 'PRODUCTO
                    ' Step 0 accepts a key only when SoloLetrasYNumeros returns it unchanged.
                    ' Otherwise, setting Handled drops the key.
                    If vxrKey = oProcGenerales.SoloLetrasYNumeros(vxrKey, False, True, True, False) Then
                    Else
                        e.Handled = True
                    End If
                Else
                    ' Step 1 accepts any key for the free-text description.
                    If tbProcesoDeCaptura.Text = 1 Then 'DESCRIPCION
                    Else
                        If tbProcesoDeCaptura.Text = 2 Then 'CANTIDADES CON DECIMALES
                            ' Step 2 always lets backspace (8) through. A dot (46) passes only if
                            ' the text has none yet and the number filter accepts it, so with
                            ' "1.5" typed a second dot is refused.
                            If vxrKey = 8 Then
                            Else
                                If vxrKey = 46 Then
                                    Dim TextoDigitado As String = tbCaptura.Text.Trim
                                    ' Counts the dots already in the box. During KeyPress the
                                    ' pressed key is not yet part of Text.
                                    Dim CantidadDePuntosDigitados As Integer = (From c As Char In TextoDigitado Where c = ".").Count
                                    If CantidadDePuntosDigitados > 0 Then
                                        e.Handled = True
                                    Else
                                        If vxrKey = oProcGenerales.SoloNumeros(vxrKey, True) Then
                                        Else
                                            e.Handled = True
                                        End If
                                    End If
                                Else
                                    If vxrKey = oProcGenerales.SoloNumeros(vxrKey, True) Then
                                    Else
                                        e.Handled = True
                                    End If
                                End If
                            End If
                        Else
                            ' Step 3 relies only on SoloNumeros and does not count dots.
                            If tbProcesoDeCaptura.Text = 3 Then 'PRECIOS CON DECIMALES
                                If vxrKey = oProcGenerales.SoloNumeros(vxrKey, True) Then
                                Else
                                    e.Handled = True
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            '-----------------------------------------------------------------------------------------------------------------------------
        End If
        ' Enter and Escape are always marked handled, so the TextBox does not process them
        ' further.
        If (e.KeyChar = ChrW(Keys.Return)) Or (e.KeyChar = ChrW(Keys.Escape)) Then
            e.Handled = True
        End If
    End Sub
    '----------------------------------------------------------------------
    Private Sub tbProveedor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbProveedor.KeyPress
        ' Same Enter lookup as the client box, over supplier data, filling the supplier name.
        Dim vxrKey As Short = Asc(UCase(e.KeyChar))
        If vxrKey = 13 Then
            Me.Cursor = Cursors.WaitCursor
            '---------------------------------------------
            Dim ProvReader As OleDb.OleDbDataReader
            ProvReader = Nothing
            Dim ProveedorNumero As Integer = 0
            If IsNumeric(tbProveedor.Text) Then
                ProveedorNumero = CInt(tbProveedor.Text)
            End If
            If ProveedorNumero = 0 Then
                MsgBox("El numero de proveedor debe ser mayor a cero. Verifique.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PROVEEDOR")
            Else
                Dim oProv As New clsAVI7N.clsMantProveedores
                ProvReader = oProv.ConsultaDatosProveedores(pBaseDeDatos, pServidor, ProveedorNumero)
                If ProvReader.HasRows = True Then
                    If dsPCV.Tables.Contains("Proveedor") = True Then
                        dsPCV.Tables.Remove("Proveedor")
                    End If
                    dsPCV.Tables.Add("Proveedor")
                    dsPCV.Tables("Proveedor").Load(ProvReader)
                    If dsPCV.Tables.Contains("Proveedor") = True Then
                        If dsPCV.Tables("Proveedor").Rows.Count > 0 Then
                            Me.tbProveedorNombre.Text = dsPCV.Tables("Proveedor").Rows(0)("Nombre").ToString
                        End If
                    End If
                End If
            End If
            '---------------------------------------------
            Me.Cursor = Cursors.Default
        End If
    End Sub
    '----------------------------------------------------------------------
    Private Sub tbVendedor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbVendedor.KeyPress
        ' Same Enter lookup for the vendor, but the shown name is built from three columns.
        Dim vxrKey As Short = Asc(UCase(e.KeyChar))
        If vxrKey = 13 Then
            Me.Cursor = Cursors.WaitCursor
            '---------------------------------------------
            Dim EmpReader As OleDb.OleDbDataReader
            EmpReader = Nothing
            Dim VendedorNumero As Integer = 0
            If IsNumeric(tbVendedor.Text) Then
                VendedorNumero = CInt(tbVendedor.Text)
            End If
            If VendedorNumero = 0 Then
                MsgBox("El numero de vendedor debe ser mayor a cero. Verifique.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "VENDEDOR")
            Else
                Dim oVend As New clsALVIVIO.clsMantEmpleados
                EmpReader = oVend.ConsultaDatosEmpleado(pBaseDeDatos, pServidor, VendedorNumero)
                If EmpReader.HasRows = True Then
                    If dsPCV.Tables.Contains("Vendedor") = True Then
                        dsPCV.Tables.Remove("Vendedor")
                    End If
                    dsPCV.Tables.Add("Vendedor")
                    dsPCV.Tables("Vendedor").Load(EmpReader)
                    If dsPCV.Tables.Contains("Vendedor") = True Then
                        If dsPCV.Tables("Vendedor").Rows.Count > 0 Then
                            ' Name, paternal surname and maternal surname are each trimmed and
                            ' joined with single spaces. Parts "A", "B" and "C" give "A B C".
                            Dim NombreCompleto As String = ""
                            If IsDBNull(dsPCV.Tables("Vendedor").Rows(0)("Nombre").ToString) = True Or IsNothing(dsPCV.Tables("Vendedor").Rows(0)("Nombre").ToString) = True Then
                            Else
                                NombreCompleto = dsPCV.Tables("Vendedor").Rows(0)("Nombre").ToString.Trim
                            End If
                            '
                            If IsDBNull(dsPCV.Tables("Vendedor").Rows(0)("ApellidoPaterno").ToString) = True Or IsNothing(dsPCV.Tables("Vendedor").Rows(0)("ApellidoPaterno").ToString) = True Then
                            Else
                                NombreCompleto = NombreCompleto & " " & dsPCV.Tables("Vendedor").Rows(0)("ApellidoPaterno").ToString.Trim
                            End If
                            '
                            If IsDBNull(dsPCV.Tables("Vendedor").Rows(0)("ApellidoMaterno").ToString) = True Or IsNothing(dsPCV.Tables("Vendedor").Rows(0)("ApellidoMaterno").ToString) = True Then
                            Else
                                NombreCompleto = NombreCompleto & " " & dsPCV.Tables("Vendedor").Rows(0)("ApellidoMaterno").ToString.Trim
                            End If
                            Me.tbVendedorNombre.Text = NombreCompleto
                        End If
                    End If
                End If
            End If
            '---------------------------------------------
            Me.Cursor = Cursors.Default
        End If
    End Sub
    '----------------------------------------------------------------------
    Private Sub tbCaptura_LostFocus(sender As Object, e As EventArgs) Handles tbCaptura.LostFocus, tbCliente.LostFocus, tbVendedor.LostFocus, tbProveedor.LostFocus
        ' Leaving a box repaints it white. For the three code boxes, it also repeats the Enter
        ' lookup silently: unlike the KeyPress path, a zero or non-numeric code shows no message.
        oProcGenerales.PintaFondoDelObjeto(sender, Color.White, False)
        ' sender.name is late-bound. tbCaptura matches no case and only gets its color reset.
        Select Case sender.name
            Case "tbProveedor"
                If IsNumeric(tbProveedor.Text.Trim) Then
                    Dim BProvReader As OleDb.OleDbDataReader
                    BProvReader = Nothing
                    Dim xNumeroDeProveedor As Integer = Integer.Parse(tbProveedor.Text.Trim)
                    If xNumeroDeProveedor > 0 Then
                        Dim oProv As New clsAVI7N.clsMantProveedores
                        BProvReader = oProv.ConsultaDatosProveedores(pBaseDeDatos, pServidor, xNumeroDeProveedor)
                        If BProvReader.HasRows = True Then
                            If dsPCV.Tables.Contains("Proveedor") = True Then
                                dsPCV.Tables.Remove("Proveedor")
                            End If
                            dsPCV.Tables.Add("Proveedor")
                            dsPCV.Tables("Proveedor").Load(BProvReader)
                            If dsPCV.Tables.Contains("Proveedor") = True Then
                                If dsPCV.Tables("Proveedor").Rows.Count > 0 Then
                                    Me.tbProveedorNombre.Text = dsPCV.Tables("Proveedor").Rows(0)("Nombre").ToString
                                End If
                            End If
                        End If
                    End If
                End If
            Case "tbCliente"
                If IsNumeric(tbCliente.Text.Trim) Then
                    Dim BCteReader As OleDb.OleDbDataReader
                    BCteReader = Nothing
                    Dim xNumeroDeCliente As Integer = Integer.Parse(tbCliente.Text.Trim)
                    If xNumeroDeCliente > 0 Then
                        Dim oCte As New clsAVI7N.clsMantClientes
                        BCteReader = oCte.ConsultaDatosClientes(pBaseDeDatos, pServidor, xNumeroDeCliente)
                        If BCteReader.HasRows = True Then
                            If dsPCV.Tables.Contains("Cliente") = True Then
                                dsPCV.Tables.Remove("Cliente")
                            End If
                            dsPCV.Tables.Add("Cliente")
                            dsPCV.Tables("Cliente").Load(BCteReader)
                            If dsPCV.Tables.Contains("Cliente") = True Then
                                If dsPCV.Tables("Cliente").Rows.Count > 0 Then
                                    Me.tbClienteNombre.Text = dsPCV.Tables("Cliente").Rows(0)("Nombre").ToString
                                End If
                            End If
                        End If
                    End If
                End If
            Case "tbVendedor"
                If IsNumeric(tbVendedor.Text.Trim) Then
                    Dim BEmpReader As OleDb.OleDbDataReader
                    BEmpReader = Nothing
                    Dim xNumeroDeVendedor As Integer = Integer.Parse(tbVendedor.Text.Trim)
                    If xNumeroDeVendedor > 0 Then
                        Dim oVend As New clsALVIVIO.clsMantEmpleados
                        BEmpReader = oVend.ConsultaDatosEmpleado(pBaseDeDatos, pServidor, xNumeroDeVendedor)
                        If BEmpReader.HasRows = True Then
                            If dsPCV.Tables.Contains("Vendedor") = True Then
                                dsPCV.Tables.Remove("Vendedor")
                            End If
                            dsPCV.Tables.Add("Vendedor")
                            dsPCV.Tables("Vendedor").Load(BEmpReader)
                            If dsPCV.Tables.Contains("Vendedor") = True Then
                                If dsPCV.Tables("Vendedor").Rows.Count > 0 Then
                                    Dim NombreCompleto As String = ""
                                    If IsDBNull(dsPCV.Tables("Vendedor").Rows(0)("Nombre").ToString) = True Or IsNothing(dsPCV.Tables("Vendedor").Rows(0)("Nombre").ToString) = True Then
                                    Else
                                        NombreCompleto = dsPCV.Tables("Vendedor").Rows(0)("Nombre").ToString.Trim
                                    End If
                                    '
                                    If IsDBNull(dsPCV.Tables("Vendedor").Rows(0)("ApellidoPaterno").ToString) = True Or IsNothing(dsPCV.Tables("Vendedor").Rows(0)("ApellidoPaterno").ToString) = True Then
                                    Else
                                        NombreCompleto = NombreCompleto & " " & dsPCV.Tables("Vendedor").Rows(0)("ApellidoPaterno").ToString.Trim
                                    End If
                                    '
                                    If IsDBNull(dsPCV.Tables("Vendedor").Rows(0)("ApellidoMaterno").ToString) = True Or IsNothing(dsPCV.Tables("Vendedor").Rows(0)("ApellidoMaterno").ToString) = True Then
                                    Else
                                        NombreCompleto = NombreCompleto & " " & dsPCV.Tables("Vendedor").Rows(0)("ApellidoMaterno").ToString.Trim
                                    End If
                                    Me.tbVendedorNombre.Text = NombreCompleto
                                End If
                            End If
                        End If
                    End If
                End If
        End Select
    End Sub
    '----------------------------------------------------------------------
    Private Sub dgvPedidos_RowsAdded(sender As Object, e As Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvPedidos.RowsAdded
        ' Runs for every added row, including each one MoverDatosRsAFormulario adds. The row count
        ' stays current, and the foreign-currency total is hidden again each time. Format shows
        ' 1234 rows as "1,234".
        tbRegistros.Text = Format(dgvPedidos.Rows.Count, "###,###,###,##0")
        MostrarTotalesME(False)
    End Sub
    '----------------------------------------------------------------------
    Private Sub ucMantPedido_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' Layout is recomputed from the control size. The grid takes the width less 8 and the
        ' height less 278, leaving room for the header panels above and for capture, totals and
        ' buttons below. At a height of 464, the grid is 186 pixels tall and the capture panel
        ' sits at 342.
        Me.pnlProveedor.Width = Me.Width - 8
        Me.pnlCliente.Width = Me.Width - 8
        Me.pnlVendedor.Width = Me.Width - 8
        Me.dgvPedidos.Width = Me.Width - 8
        Me.dgvPedidos.Height = Me.Height - 278
        Me.pnlCaptura.Width = Me.Width - 8
        Me.pnlCaptura.Top = Me.Height - 122
        Me.pnlTotales.Top = Me.Height - 64
        Me.pnlTotales.Left = Me.Width - 525
        btnImprimir.Top = Me.Height - 60
        btnImprimir.Left = Me.Width - 130
        btnAceptar.Top = Me.Height - 60
        btnAceptar.Left = Me.Width - 65
    End Sub
    '----------------------------------------------------------------------
    Private Sub tbCliente_TextChanged(sender As Object, e As EventArgs) Handles tbCliente.TextChanged
        ' Clearing the code also clears the shown name, so an old name never stays beside an empty
        ' code.
        If tbCliente.Text.Trim.Length = 0 Then
            tbClienteNombre.Text = ""
        End If
    End Sub
    '----------------------------------------------------------------------
    Private Sub tbProcesoDeCaptura_TextChanged(sender As Object, e As EventArgs) Handles tbProcesoDeCaptura.TextChanged
        ' Every change of step runs TextChangedEntbProcesoDeCaptura with the label and grid. Any
        ' assignment to tbProcesoDeCaptura.Text anywhere in the class triggers it, even one that
        ' restores the same step.
        Me.Cursor = Cursors.WaitCursor
        'ACTIONS TO PERFORM DEPEND IN PROCESS VALUE TO [tbProcesoDeCaptura]
        TextChangedEntbProcesoDeCaptura(Me.tbProcesoDeCaptura, Me.lblCaptura, Me.dgvPedidos)
        Me.Cursor = Cursors.Default
    End Sub
    '----------------------------------------------------------------------
    Private Sub tbProveedor_TextChanged(sender As Object, e As EventArgs) Handles tbProveedor.TextChanged
        If tbProveedor.Text.Trim.Length = 0 Then
            tbProveedorNombre.Text = ""
        End If
    End Sub
    '----------------------------------------------------------------------
    Private Sub tbVendedor_TextChanged(sender As Object, e As EventArgs) Handles tbVendedor.TextChanged
        If tbVendedor.Text.Trim.Length = 0 Then
            tbVendedorNombre.Text = ""
        End If
    End Sub
    '----------------------------------------------------------------------
    Private Function BorrarRegistro() As Integer
        ' Returns 0 only when the delete call answers with a first row whose Resultado is OK. Any
        ' other answer, or no rows at all, returns 1.
        Dim xResultado As Integer = 0
        Dim PedidosReader As OleDb.OleDbDataReader
        PedidosReader = Nothing
        PedidosReader = oMantPedidos.BorrarPedido(pBaseDeDatos, pServidor, pIdPedidoE)
        If PedidosReader.HasRows = True Then
            PedidosReader.Read()
            ' Only the first row's Resultado is read; further rows are ignored.
            If PedidosReader.Item("Resultado") = "OK" Then
                xResultado = 0
            Else
                'ERROR AL BORRAR ORDEN DE COMPRA DE LA TABLA DE ORDENES DE COMPRA
                xResultado = 1
            End If
        Else
            'ERROR AL BORRAR ORDEN DE COMPRA DE LA TABLA DE ORDENES DE COMPRA
            xResultado = 1
        End If
        Return xResultado
    End Function
    '----------------------------------------------------------------------
    Private Function GrabarRegistro() As Integer
        ' Returns 1 after a successful save and 0 otherwise. btnAceptarClick treats anything above
        ' 0 as success and only then shows the report and closes.
        Dim xRegresar As Integer = 0
        Dim PedidosReader As OleDb.OleDbDataReader
        PedidosReader = Nothing
        ' CInt on the supplier, client and vendor boxes throws if any of them is blank or
        ' non-numeric. The vendor comes from tbVendedor here, while RegrabarRegistro passes
        ' pVendedor.
        PedidosReader = oMantPedidos.ActualizarRegistroPedidoEncabezado(pBaseDeDatos, pServidor, pIdPedidoE, CInt(tbProveedor.Text),
                                                                    CInt(tbCliente.Text), pMonedaPedido, pTipoCambio, CInt(tbVendedor.Text), pUsuario, pObservaciones, CStr(pEstatus))
        If PedidosReader.HasRows = True Then
            PedidosReader.Read()
            If PedidosReader.Item("Resultado") = "OK" Then
                xRegresar = 1
                Dim align As String = "El registro se grabo con el numero " & pIdPedidoE.ToString
                MsgBox(align, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "REGISTRO GRABADO")
            Else
                MsgBox("Ha ocurrido un error al grabar el departamento. Notifique a su administrador del sistema.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "ERROR AL REGISTRAR DEPARTAMENTO")
            End If
        Else
            MsgBox("Ha ocurrido un error al grabar el departamento. Notifique a su administrador del sistema.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "ERROR AL REGISTRAR DEPARTAMENTO")
        End If
        Return xRegresar
    End Function
    '----------------------------------------------------------------------
    Private Function RegrabarRegistro()
        ' Same header update as GrabarRegistro, used in modify mode. It returns 1 on OK and 0
        ' otherwise, and its message uses the number shown in tbIdPedidoE.
        Dim xResultado As Integer = 0
        Dim PedidoReader As OleDb.OleDbDataReader
        PedidoReader = Nothing
        PedidoReader = oMantPedidos.ActualizarRegistroPedidoEncabezado(pBaseDeDatos, pServidor, pIdPedidoE, CInt(tbProveedor.Text),
                                                                  CInt(tbCliente.Text), pMonedaPedido, pTipoCambio, pVendedor, pUsuario, pObservaciones, CStr(pEstatus))
        If PedidoReader.HasRows = True Then
            PedidoReader.Read()
            If PedidoReader.Item("Resultado") = "OK" Then
                xResultado = 1
                MsgBox("El registro [" & tbIdPedidoE.Text.Trim & "] se actualizo correctamente.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "REGISTRO GRABADO")
            Else
                MsgBox("Ha ocurrido un error al actualizar el documento. Notifique a su administrador del sistema.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "ERROR AL REGISTRAR DOCUMENTO")
            End If
        Else
            MsgBox("Ha ocurrido un error al actualizar el documento. Notifique a su administrador del sistema.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "ERROR AL REGISTRAR DOCUMENTO")
        End If
        Return xResultado
    End Function
    '----------------------------------------------------------------------
    Private Function ValidarInformacionIntroducida() As Boolean
        '------------------------------------------------------------------------
        Dim xProveedor As Integer = 0
        Dim xClientePedido As Integer = 0
        ' Checks run in order and stop at the first failure, so only one message shows. The result
        ' starts True and turns False on a failed check.
        Dim xRegresa As Boolean = True
        '------------------------------------------------------------------------
        If IsNumeric(tbProveedor.Text) = True Then
            ' A numeric zero supplier is rejected. Blank or non-numeric text skips this check.
            xProveedor = CInt(tbProveedor.Text)
            '------------------------------------------------------------------------
            If xProveedor = 0 Then
                MsgBox("Debe especificar un proveedor", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PROVEEDOR")
                xRegresa = False
            End If
        End If
        '------------------------------------------------------------------------
        If xRegresa = True Then
            If IsNumeric(tbCliente.Text) = True Then
                ' The client is checked the same way, and only if the supplier passed.
                xClientePedido = CInt(tbCliente.Text)
                '------------------------------------------------------------------------
                If xClientePedido = 0 Then
                    MsgBox("Debe especificar un Cliente", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "CLIENTE")
                    xRegresa = False
                End If
            End If
        End If
        '------------------------------------------------------------------------
        If xRegresa = True Then
            ' An order with no grid rows is rejected.
            If Me.dgvPedidos.Rows.Count = 0 Then
                MsgBox("Debe contener productos la orden de compra", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PRODUCTOS")
                xRegresa = False
            End If
        End If
        Return xRegresa
    End Function
    '----------------------------------------------------------------------
    Private Sub AcumulaCantidad(Cantidad As Decimal)
        ' Adds a quantity to the running article count in tbArticulos, where a blank box counts as
        ' 0. With "2.500" shown and 1.5 added, the box becomes "4.000". A total of 1234.5 shows as
        ' "1,234.500".
        Dim TotalDeCantidad As Decimal = 0
        If IsNumeric(tbArticulos.Text) Then
            TotalDeCantidad = CDec(tbArticulos.Text)
        Else
            TotalDeCantidad = 0
        End If
        TotalDeCantidad += Cantidad
        tbArticulos.Text = Format(TotalDeCantidad, "###,###,###,##0.000")
    End Sub
    '----------------------------------------------------------------------
    Private Sub BorrarRegistroDePedido(IdPedidoD As Integer)
        ' Deletes one detail line by order id and detail id. Only an explicit NOK answer shows an
        ' error; an empty reply passes silently.
        Dim BorraPedidoDReader As OleDb.OleDbDataReader
        BorraPedidoDReader = Nothing
        BorraPedidoDReader = oMantPedidos.BorrarPedidoDetalle(pBaseDeDatos, pServidor, pIdPedidoE, IdPedidoD)
        If BorraPedidoDReader.HasRows = True Then
            BorraPedidoDReader.Read()
            If BorraPedidoDReader.Item("Resultado") = "NOK" Then
                MsgBox("Ocurrio un error al borrar el registro del pedido en la base de datos. Notifique a su Administrador de sistemas.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "ERROR AL BORRAR PRODUCTO DETALLE DE BASE DE DATOS")
            End If
        End If
    End Sub
    '----------------------------------------------------------------------
    Private Sub btnAceptarClick()
        Dim dqCmvReader As OleDb.OleDbDataReader
        dqCmvReader = Nothing
        Dim dsDocumentos As DataSet = New DataSet
        ' Mode 0 loads and shows the order. InicializarControl switches to this mode briefly to
        ' load existing orders for modify, delete and view.
        If pProcesoDeOperacion = 0 Then
            ''BUSQUEDA DE UN PEDIDO DE COMPRA SIN DEFINIR EL MODO EN ESTE CASO CONSULTA SU CONTENIDO
            If tbIdPedidoE.Text > 0 Then
                dqCmvReader = oMantPedidos.ConsultaPedidoCompleto(pBaseDeDatos, pServidor, pIdPedidoE)
                If dqCmvReader.HasRows = True Then
                    ' A new DataSet on every call means the Pedido table never exists yet, so no
                    ' removal is needed. MoverDatosRsAFormulario reads the header fields from the
                    ' first row and a grid line from every row.
                    dsDocumentos.Tables.Add("Pedido")
                    dsDocumentos.Tables("Pedido").Load(dqCmvReader)
                    If dsDocumentos.Tables.Contains("Pedido") = True Then
                        If dsDocumentos.Tables("Pedido").Rows.Count > 0 Then
                            MoverDatosRsAFormulario(dsDocumentos)
                        End If
                    End If
                Else
                    '---------------------------------------------------------------------------------------------------
                    MsgBox("El registro no existe.", MsgBoxStyle.Exclamation, "REGISTRO NO ENCONTRADO")
                End If
            Else
                MsgBox("Debe digitar un código de documento", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "CÓDIGO DE DOCUMENTO")
            End If
        Else
            ' Add mode: validate, save the header, show the purchase-order report, then raise
            ' CerrarElControl so the host can close the control. Any failed step leaves the
            ' control open.
            If pProcesoDeOperacion = 2 Then ''(2) MODO AGREGAR UN DOCPEDIDO NUEVO
                If ValidarInformacionIntroducida() = True Then
                    If GrabarRegistro() > 0 Then
                        ' GENERAR LA INSTANCIA DEL REPORTE
                        Dim oReportePedidos As New clsMostrarOC.clsMostrarOC
                        Dim ProveedorNumero As Integer = 0
                        If IsNumeric(tbProveedor.Text) Then
                            ProveedorNumero = CInt(tbProveedor.Text)
                        End If
                        oReportePedidos.MostrarOrdenDeCompra(pServidor, pBaseDeDatos, pDGyCP, pIdPedidoE, ProveedorNumero, pPrefijo)
                        RaiseEvent CerrarElControl()
                    End If
                End If
            Else
                ' Modify mode closes only after RegrabarRegistro reports success.
                If pProcesoDeOperacion = 3 Then ''(3) MODO ACTUALIZAR UN PRODUCTO CAPTURADO PARA UN DOCPEDIDO
                    If ValidarInformacionIntroducida() = True Then
                        If RegrabarRegistro() > 0 Then
                            RaiseEvent CerrarElControl()
                        End If
                    End If
                Else
                    ' Mode 7 is view-only, so Aceptar just closes.
                    If pProcesoDeOperacion = 7 Then
                        RaiseEvent CerrarElControl()
                    Else
                        If pProcesoDeOperacion = 4 Then ''(4) MODO BORRAR UN PEDIDO
                            ' Mode 4 asks for confirmation in btnBorrarClick before anything is
                            ' deleted.
                            btnBorrarClick()
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    '----------------------------------------------------------------------
    Private Sub btnBorrarClick()
        ' DefaultButton2 makes No the default, so pressing Enter does not delete.
        Dim Borrar As String = MsgBox("El registro será eliminado de la base de datos" & vbCrLf & vbCrLf & _
                                      "Esto podría llevarse algo de tiempo" & vbCrLf & _
                                      "desea continuar con la operación...?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "BORRAR REGISTRO")
        If Borrar = vbYes Then
            Dim pResultado As Long
            Me.ProcesoDeOperacion = 4
            pResultado = BorrarRegistro()
            ' Result 0 means BorrarRegistro saw OK, and the control closes. Any unmatched result
            ' shows the generic error and leaves the control open.
            Select Case pResultado
                Case -2147217900 'CODIGO DE ERROR QUE INDICA RELACION CON OTRAS TABLAS
                    MsgBox("El registro tiene relacion con otras tablas." & vbCrLf & "Debe borrar primero los registros relacionados", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "BORRAR REGISTRO")
                    ControlesEnOperacion()
                    Me.ProcesoDeOperacion = 0
                Case 0
                    MsgBox("El registro ha sido borrado", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "REGISTRO BORRADO")
                    RaiseEvent CerrarElControl()
                Case Else
                    MsgBox("Ha ocurrido un error al borrar el registro. Notifique al administrador del sistema.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "BORRAR REGISTRO")
            End Select
        End If
    End Sub
    '----------------------------------------------------------------------
    Private Sub ProcesaLaCapturaDelProducto(Producto As String)
        ' Looks up the typed code and falls back to an interactive search when the code is
        ' unknown. It then requires a ClaveProdServ, prepares a grid row and moves to the
        ' description step.
        dsInformacion = Nothing
        Dim xIdCompraE As Integer = 0
        Dim xIdCompraD As Integer = 0
        Dim xTablaDeDatos As String = Nothing
        Dim xCliente As Integer = 0
        Me.Cursor = Cursors.WaitCursor
        ' A missing or non-numeric client is passed to the lookup as 0.
        If IsNumeric(tbCliente.Text) = True Then xCliente = CInt(tbCliente.Text) Else xCliente = 0
        dsInformacion = BuscarElProductoEspecificado(pBaseDeDatos, pServidor, Producto, pMonedaPedido, pTipoCambio, pAlmacen, xCliente, pFechaDeOperacion)
        ' If the lookup returns no Producto table at all, xTablaDeDatos stays Nothing. The method
        ' then only resizes columns and restores the cursor.
        If dsInformacion.Tables.Contains("Producto") Then
            ' When the code has no match, the search form opens with the typed text already
            ' searched, so the user picks from its results.
            If dsInformacion.Tables("Producto").Rows.Count = 0 Then
                xTablaDeDatos = Nothing
                Dim FBusqXP As New frmBuscarPorProducto
                With FBusqXP
                    .UcBuscarXP1.Servidor = pServidor
                    .UcBuscarXP1.BaseDeDatos = pBaseDeDatos
                    .UcBuscarXP1.Almacen = pAlmacen
                    .UcBuscarXP1.CadenaDeBusqueda = tbCaptura.Text.Trim
                    .UcBuscarXP1.NombreDeUsuario = pUsuario
                    .UcBuscarXP1.BuscarRegistros(tbCaptura.Text.Trim)
                End With
                '-----------------------------------------------------------------------
                FBusqXP.StartPosition = FormStartPosition.CenterScreen
                FBusqXP.ShowDialog(Me)
                '-----------------------------------------------------------------------
                'ACTIONS TO COMPLETE THE SEARCH PROCESS
                Try
                    ' A picked product replaces the typed code and is looked up again by its
                    ' IdCompraE and IdCompraD through the other overload. An empty or cancelled
                    ' pick clears the box and adds nothing.
                    If IsNothing(FBusqXP.UcBuscarXP1.Producto) = False Then
                        If FBusqXP.UcBuscarXP1.Producto.Trim.Length = 0 Then
                            tbCaptura.Text = ""
                        Else
                            tbCaptura.Text = Trim(FBusqXP.UcBuscarXP1.Producto.Trim)
                            Producto = tbCaptura.Text.Trim
                            xIdCompraE = FBusqXP.UcBuscarXP1.IdCompraE
                            xIdCompraD = FBusqXP.UcBuscarXP1.IdCompraD
                            dsInformacion = BuscarElProductoEspecificado(pBaseDeDatos, pServidor, xIdCompraE, xIdCompraD, pMonedaPedido, pTipoCambio, pAlmacen, xCliente, pFechaDeOperacion)
                            If dsInformacion.Tables("Producto").Rows.Count > 0 Then
                                xTablaDeDatos = "Producto"
                            Else
                                xTablaDeDatos = Nothing
                            End If
                        End If
                    Else 'IF NO ES NOTHING
                        tbCaptura.Text = ""
                    End If
                Catch ex As Exception
                    ' Any error while reading the pick leaves the text selected for retyping.
                    oProcGenerales.SeleccionaElTexto(tbCaptura)
                End Try
                '-----------------------------------------------------------------------
                FBusqXP.Dispose()
            Else
                xTablaDeDatos = "Producto"
            End If
        End If
        '-----------------------------------------------------------------------
        If xTablaDeDatos <> Nothing Then
            'ACTIONS TO NEW PRODUCT RECORD
            'NO SE PUEDE REGISTRAR EL PRODUCTO CUANDO NO ESTA DEFINIDA LA CLAVEPRODSERV
            If dsInformacion.Tables(xTablaDeDatos).Rows(0)("ClaveProdServ").ToString.Trim = "" Then
                ' A product without a ClaveProdServ cannot be added. The method stops here with
                ' focus in the box, before any grid row is added or changed.
                MsgBox("El producto aun no cuenta con una [Clave de Producto o Servicio] del catalogo [SATClaveProdServ]. Verifique la información en el catálogo de productos del sistema AVI7 e intentelo de nuevo.", vbOKOnly + vbCritical, "CLAVE DE PRODUCTO O SERVICIO NO ASIGNADO DESDE EL CATALOGO DEL SAT.")
                tbCaptura.Focus()
                Exit Sub
            End If
            '-----------------------------------------------------------------------
            If tbProcesoDeCaptura.Text = 0 Then
                ' A row is added only when the grid is empty or its last row is complete (product
                ' in column 4 and amount in column 13). Otherwise the unfinished last row is
                ' reused.
                If dgvPedidos.Rows.Count = 0 Then
                    dgvPedidos.Rows.Add()
                Else
                    If dgvPedidos.Item(4, dgvPedidos.Rows.Count - 1).Value > "" And dgvPedidos.Item(13, dgvPedidos.Rows.Count - 1).Value > "" Then
                        dgvPedidos.Rows.Add()
                    End If
                End If
                MostrarElUltimoRegistroCapturado()
                ' The line being captured is always the last row at step 0.
                cNumeroDeRenglon = dgvPedidos.Rows.Count - 1
                If dgvPedidos.Rows.Count = 1 Then
                    cNumeroDeRenglon = dgvPedidos.Rows.Count - 1
                Else
                    ' The new number continues from the previous row. If that row's id equals its
                    ' own index, the new id is the new row's index; otherwise it is the previous
                    ' id plus one. With ids 0, 1, 2 the fourth row gets 3; after loaded ids 15 and
                    ' 22 the next row gets 23.
                    If IsNumeric(dgvPedidos.Item(0, dgvPedidos.Rows.Count - 2).Value) = True Then
                        If dgvPedidos.Item(0, dgvPedidos.Rows.Count - 2).Value = dgvPedidos.Rows.Count - 2 Then
                            cNumeroDeRegistro = dgvPedidos.Rows.Count - 1
                        Else
                            cNumeroDeRegistro = dgvPedidos.Item(0, dgvPedidos.Rows.Count - 2).Value + 1
                        End If
                    Else
                        cNumeroDeRegistro = dgvPedidos.Rows.Count - 1
                    End If
                End If
                dgvPedidos.Item(0, dgvPedidos.Rows.Count - 1).Value = cNumeroDeRegistro
            Else
                ' Step 5 re-enters a product on an existing row, so no row is added. PMRenglon
                ' gives the row, and its column 0 gives the number.
                If tbProcesoDeCaptura.Text = 5 Then
                    cNumeroDeRegistro = dgvPedidos.Item(0, PMRenglon).Value
                    cNumeroDeRenglon = PMRenglon
                End If
            End If
            '===========================================================================
            UltimoProducto = Trim(tbCaptura.Text)
            ' The code, ClaveProdServ, ClaveUnidad and status S go into the current row. Step 1
            ' then opens with the catalog description preloaded for editing.
            MueveElCampoProductoAlGrid(Producto, cNumeroDeRenglon, dgvPedidos, cProducto)
            MueveClaveProdServAlGrid(dsInformacion.Tables(xTablaDeDatos).Rows(0)("ClaveProdServ").ToString.Trim, cNumeroDeRenglon, dgvPedidos, cClaveProdServ)
            MueveClaveUnidadAlGrid(dsInformacion.Tables(xTablaDeDatos).Rows(0)("ClaveUnidad").ToString.Trim, cNumeroDeRenglon, dgvPedidos, cClaveUnidad)
            MueveEstatusAlGrid("S", cNumeroDeRenglon, dgvPedidos, cEstatus)
            tbProcesoDeCaptura.Text = 1
            tbCaptura.Text = dsInformacion.Tables(xTablaDeDatos).Rows(0)("Descripcion").ToString.Trim
            oProcGenerales.SeleccionaElTexto(tbCaptura)
            tbCaptura.Select()
            tbCaptura.Focus()
        End If
        dgvPedidos.AutoResizeColumns()
        Me.Cursor = Cursors.Default
    End Sub
    '----------------------------------------------------------------------
    Private Sub ProcesaLaCapturaDeLaDescripcion(Descripcion As String)
        ' A blank description is ignored and capture stays at step 1. Otherwise the description
        ' goes to the grid and step 2 opens with a default quantity of 1.000.
        If Len(Descripcion.ToString.Trim) > 0 Then
            MueveLaDescripcionAlGrid(Descripcion, cNumeroDeRenglon, dgvPedidos, cDescripcion)
            tbProcesoDeCaptura.Text = 2
            tbCaptura.Text = "1.000"
            tbCaptura.Visible = True
            tbCaptura.Enabled = True
            oProcGenerales.SeleccionaElTexto(tbCaptura)
            tbCaptura.Select()
            tbCaptura.Focus()
        End If
    End Sub
    '----------------------------------------------------------------------
    Private Sub ProcesaLaCapturaDeLaCantidad(Cantidad As Decimal)
        ' Zero or negative quantities are ignored. An accepted quantity is added to the article
        ' count at once, before any price is entered.
        If Cantidad > 0 Then
            MueveCantidadAlGrid(Cantidad, cNumeroDeRenglon, dgvPedidos, cCantidad)
            AcumulaCantidad(Cantidad)
            tbProcesoDeCaptura.Text = 3
            ' Format(0, ...) gives "0.00" as the starting price text.
            tbCaptura.Text = Format(0, "###,###,###,##0.00####")
            tbCaptura.Visible = True
            tbCaptura.Enabled = True
            oProcGenerales.SeleccionaElTexto(tbCaptura)
            tbCaptura.Select()
            tbCaptura.Focus()
        End If
    End Sub
    '----------------------------------------------------------------------

    Private Sub ProcesaLaCapturaDelPrecio()
        ' Completes a line. It multiplies the numeric value in column 9 of the current row (the
        ' quantity cell filled at step 2) by the number typed, writes the amounts, adds them to
        ' the totals, saves the line and returns to step 0.
        Dim PrecioFinal As Decimal = 0
        Dim PrecioFinalMN As Decimal = 0
        Dim PrecioDeVenta As Decimal = 0
        Dim PrecioDeVentaMN As Decimal = 0
        Dim Cantidad As Decimal = 0
        If IsNumeric(dgvPedidos.Item(9, cNumeroDeRenglon).Value) Then
            PrecioDeVenta = CDec(dgvPedidos.Item(9, cNumeroDeRenglon).Value)
        End If
        If IsNumeric(tbCaptura.Text) Then
            Cantidad = CDec(tbCaptura.Text)
        End If
        ' Values outside the range above 0 up to 9,999,999.99 are ignored, and capture stays at
        ' step 3. With 3.000 in column 9 and 12.5 typed, PrecioFinal and PrecioFinalMN are both
        ' 37.5.
        If Cantidad > 0 And Cantidad <= 9999999.99 Then
            PrecioFinal = (PrecioDeVenta * Cantidad)
            PrecioFinalMN = (PrecioDeVenta * Cantidad)
            ' The unit price saved with the line is the number typed (held in Cantidad here).
            MuevePrecioPorUnidadAlGrid(Cantidad, cNumeroDeRenglon, dgvPedidos, cPrecioPorUnidad)
            MuevePrecioPorUnidadMNAlGrid(Cantidad, cNumeroDeRenglon, dgvPedidos, cPrecioPorUnidadMN)
            MuevePrecioFinalAlGrid(PrecioFinal, cNumeroDeRenglon, dgvPedidos, cImportePedido)
            MuevePrecioFinalMNAlGrid(PrecioFinalMN, cNumeroDeRenglon, dgvPedidos, cImportePedidoMN)
            AcumulaImportesEnTotales(pMonedaPedido, pTipoCambio, PrecioFinal, PrecioFinalMN, tbTotal, tbTotalMN)
            ' RegistrarProducto receives the connection data, the order id and its box, the three
            ' code boxes and every captured field of the line. Its result, the line's detail id,
            ' goes into column 0 below, the key a later change or delete of the line uses.
            cIdDetalle = RegistrarProducto(pBaseDeDatos, pServidor, pMonedaPedido, pTipoCambio, pFechaDeOperacion, pAlmacen, pUsuario, cNumeroDeRegistro, tbIdPedidoE, pIdPedidoE, tbProveedor,
                                                         tbCliente, tbVendedor, cProducto, cClaveProdServ, cDescripcion, cCantidad, cClaveUnidad, cPrecioPorUnidad, cPrecioPorUnidadMN, cImportePedido, cImportePedidoMN)
            ' tbIdPedidoE is refreshed from pIdPedidoE after each saved line.
            tbIdPedidoE.Text = pIdPedidoE
            tbProcesoDeCaptura.Text = 0
            tbCaptura.Text = ""
            tbCaptura.Visible = True
            tbCaptura.Enabled = True
            dgvPedidos.AutoResizeColumns()
            '---
            MueveIdDetalleAlGrid(cIdDetalle, cNumeroDeRenglon, dgvPedidos, cIdDetalle)
            LimpiarCamposDeCapturaPorProducto(cIdDetalle, cProducto, cClaveProdServ, cDescripcion, cCantidad, cClaveUnidad, cPrecioPorUnidad, cPrecioPorUnidadMN, cImportePedido, cImportePedidoMN)
            tbCaptura.Select()
            tbCaptura.Focus()
        End If
    End Sub

    '----------------------------------------------------------------------
    Private Sub ControlesAgrega()
        ' Add mode opens every input except the client fields while a ProductoSobrePedido line is
        ' loaded. Printing stays off.
        btnProveedor.Enabled = True
        tbProveedor.Enabled = True
        If pProductoSP = True Then
            btnCliente.Enabled = False
            tbCliente.Enabled = False
        Else
            btnCliente.Enabled = True
            tbCliente.Enabled = True
        End If
        btnVendedor.Enabled = True
        tbVendedor.Enabled = True
        tbCaptura.Enabled = True
        btnImprimir.Enabled = False
        btnAceptar.Enabled = True
    End Sub
    '----------------------------------------------------------------------
    Private Sub ControlesModifica()
        ' Modify mode is like add mode, but the vendor box and button stay locked.
        btnProveedor.Enabled = True
        tbProveedor.Enabled = True
        If pProductoSP = True Then
            btnCliente.Enabled = False
            tbCliente.Enabled = False
        Else
            btnCliente.Enabled = True
            tbCliente.Enabled = True
        End If
        btnVendedor.Enabled = False
        tbVendedor.Enabled = False
        tbCaptura.Enabled = True
        btnImprimir.Enabled = False
        btnAceptar.Enabled = True
    End Sub
    '----------------------------------------------------------------------
    Private Sub ControlesConsultarBorrar()
        ' Delete and view modes lock every input; only Imprimir and Aceptar work.
        btnProveedor.Enabled = False
        btnCliente.Enabled = False
        btnVendedor.Enabled = False
        tbProveedor.Enabled = False
        tbCliente.Enabled = False
        tbVendedor.Enabled = False
        tbCaptura.Enabled = False
        btnImprimir.Enabled = True
        btnAceptar.Enabled = True
    End Sub
    '----------------------------------------------------------------------
    Private Sub ControlesInicioOperacion()
        ' Resets every header box, counter and total to its empty state. InicializarControl calls
        ' it first, for all modes.
        tbIdPedidoE.Text = ""
        tbFechaPedido.Text = ""
        tbHoraPedido.Text = ""
        tbProveedor.Text = ""
        tbProveedorNombre.Text = ""
        tbCliente.Text = ""
        tbClienteNombre.Text = ""
        tbVendedor.Text = ""
        tbVendedorNombre.Text = ""
        tbCaptura.Text = ""
        tbArticulos.Text = ""
        tbRegistros.Text = ""
        tbTotal.Text = "0.00"
        tbTotalMN.Text = "0.00"
        btnImprimir.Enabled = False
        btnAceptar.Enabled = True
    End Sub
    '----------------------------------------------------------------------
    Private Sub ControlesEnOperacion()
        ' Called when a delete is refused, so Aceptar cannot repeat it.
        btnAceptar.Enabled = False
    End Sub
    '----------------------------------------------------------------------
    Private Sub HabilitaBotonesYGrid(ByVal Habilitar As Boolean)
        dgvPedidos.Enabled = Habilitar
        btnAceptar.Enabled = Habilitar
        btnImprimir.Enabled = Habilitar
    End Sub
    '----------------------------------------------------------------------
    Public Sub InicializarControl()
        ' Public entry point, called after the host sets the properties. Modes 3, 4 and 7 switch
        ' to 0 so btnAceptarClick loads the order, apply their own control layout, then restore
        ' their mode so the next Aceptar performs the real action.
        ControlesInicioOperacion()
        If pProcesoDeOperacion = 0 Then
            '...sin canceladores...sin limpiadores...no aplica
        Else
            If pProcesoDeOperacion = 2 Then
                ControlesAgrega()
                ' A new order starts with status S, empty observations and 0 shown as its number.
                pEstatus = "S"
                pObservaciones = ""
                tbIdPedidoE.Text = 0
            Else
                If pProcesoDeOperacion = 3 Then
                    tbIdPedidoE.Text = pIdPedidoE
                    Me.pProcesoDeOperacion = 0
                    btnAceptarClick()
                    ControlesModifica()
                    Me.pProcesoDeOperacion = 3
                Else
                    If pProcesoDeOperacion = 4 Then
                        tbIdPedidoE.Text = pIdPedidoE
                        Me.pProcesoDeOperacion = 0
                        btnAceptarClick()
                        ControlesConsultarBorrar()
                        Me.pProcesoDeOperacion = 4
                    Else
                        If pProcesoDeOperacion = 7 Then
                            tbIdPedidoE.Text = pIdPedidoE
                            Me.pProcesoDeOperacion = 0
                            btnAceptarClick()
                            ControlesConsultarBorrar()
                            Me.pProcesoDeOperacion = 7
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    '----------------------------------------------------------------------
    Private Sub MostrarTotalesME(ByVal Mostrar As Boolean)
        ' The foreign-currency total, its label and column 12 are shown or hidden together. The
        ' RowsAdded handler hides them again for every new row.
        lblME.Visible = Mostrar
        tbTotal.Visible = Mostrar
        dgvPedidos.Columns(12).Visible = Mostrar
    End Sub
    '----------------------------------------------------------------------
    Private Sub MostrarElUltimoRegistroCapturado()
        ' Scrolls so the last row is the first one visible, keeping the line under capture on
        ' screen.
        dgvPedidos.FirstDisplayedScrollingRowIndex = dgvPedidos.Rows.Count - 1
    End Sub
    '----------------------------------------------------------------------
    Private Sub MoverDatosRsAFormulario(ByVal dsDocumentos As DataSet)
        '--
        Dim esPrimera As Boolean = True
        ' The header boxes are filled from the first row only. Every row, the first included,
        ' becomes a grid line and adds its amounts to both totals.
        Dim Importe As Decimal = 0.0
        Dim ImporteMN As Decimal = 0.0
        '--
        Dim v(20) As Object
        '--
        For Each q As DataRow In dsDocumentos.Tables("Pedido").Rows
            If esPrimera = True Then
                tbIdPedidoE.Text = pIdPedidoE
                tbFechaPedido.Text = q.Item("FechaPedido")
                tbProveedor.Text = q.Item("Proveedor")
                tbProveedorNombre.Text = q.Item("ProveedorNombre")
                tbCliente.Text = q.Item("Cliente")
                tbClienteNombre.Text = q.Item("ClienteNombre").ToString
                pMonedaPedido = q.Item("MonedaD").ToString
                ' Currency and exchange rate come from the line-level MonedaD and TipoCambioD of
                ' the first row and then apply to the whole order.
                pTipoCambio = CDec(q.Item("TipoCambioD"))
                pEstatus = q.Item("Estatus").ToString
                esPrimera = False
            End If
            '---------------------------------------
            'ARCHIVO DE CAMPOS SIGLIST="Pedido","IdPedidoD","Pedido","IdPedidoD","AlmacenCompra","AlmacenCompra","AlmacenNombreCompra","AlmacenNombreCompra","ClaveProdServ","ClaveProdServ","Producto","Producto","Descripcion","Descripcion","ClaveUnidad","ClaveUnidad","MonedaD","Moneda","TipoCambioD","TipoCambio","Cantidad","Cantidad","PrecioUnitarioD","PrecioUnitario","PrecioUnitarioMND","PrecioUnitarioMN","ImportePedido","ImportePedido","ImportePedidoMN","ImportePedidoMN","Estatus","Estatus","IdVentaE","IdVentaE","IdVentaD","IdVentaD"
            dgvPedidos.Rows.Add(v)
            dgvPedidos.Item(0, dgvPedidos.Rows.Count - 1).Value = q.Item("IdPedidoD")
            dgvPedidos.Item(1, dgvPedidos.Rows.Count - 1).Value = q.Item("AlmacenCompra")
            dgvPedidos.Item(2, dgvPedidos.Rows.Count - 1).Value = q.Item("AlmacenNombreCompra").ToString.Trim
            dgvPedidos.Item(3, dgvPedidos.Rows.Count - 1).Value = q.Item("ClaveProdServ").ToString.Trim
            dgvPedidos.Item(4, dgvPedidos.Rows.Count - 1).Value = q.Item("Producto").ToString.Trim
            dgvPedidos.Item(5, dgvPedidos.Rows.Count - 1).Value = q.Item("Descripcion").ToString.Trim
            dgvPedidos.Item(6, dgvPedidos.Rows.Count - 1).Value = q.Item("ClaveUnidad").ToString.Trim
            dgvPedidos.Item(7, dgvPedidos.Rows.Count - 1).Value = q.Item("MonedaD")
            dgvPedidos.Item(8, dgvPedidos.Rows.Count - 1).Value = q.Item("TipoCambioD")
            ' Quantities show three decimals; prices and amounts show two to six. So 2 shows as
            ' "2.000", 12.5 as "12.50" and 12.345678 as "12.345678".
            dgvPedidos.Item(9, dgvPedidos.Rows.Count - 1).Value = Format(Decimal.Parse(q.Item("Cantidad")), "###,###,###,##0.000")
            dgvPedidos.Item(10, dgvPedidos.Rows.Count - 1).Value = Format(Decimal.Parse(q.Item("PrecioUnitarioD")), "###,###,###,##0.00####")
            dgvPedidos.Item(11, dgvPedidos.Rows.Count - 1).Value = Format(Decimal.Parse(q.Item("PrecioUnitarioMND")), "###,###,###,##0.00####")
            dgvPedidos.Item(12, dgvPedidos.Rows.Count - 1).Value = Format(Decimal.Parse(q.Item("ImportePedido")), "###,###,###,##0.00####")
            dgvPedidos.Item(13, dgvPedidos.Rows.Count - 1).Value = Format(Decimal.Parse(q.Item("ImportePedidoMN")), "###,###,###,##0.00####")
            dgvPedidos.Item(14, dgvPedidos.Rows.Count - 1).Value = q.Item("Estatus")
            dgvPedidos.Item(15, dgvPedidos.Rows.Count - 1).Value = q.Item("ProductoSobrePedido")
            ' One flagged line is enough to lock the client fields in the later control layout.
            If CBool(q.Item("ProductoSobrePedido")) = True Then
                pProductoSP = True
            End If
            dgvPedidos.Item(16, dgvPedidos.Rows.Count - 1).Value = q.Item("IdVentaE")
            dgvPedidos.Item(17, dgvPedidos.Rows.Count - 1).Value = q.Item("IdVentaD")
            ' Totals add the raw amounts, not the formatted cells. With lines of 100 and 50.5, the
            ' total shows "150.50".
            Importe = CDec(Importe + q.Item("ImportePedido"))
            ImporteMN = CDec(ImporteMN + q.Item("ImportePedidoMN"))
            tbTotal.Text = Format(Importe, "###,###,###,##0.00####")
            tbTotalMN.Text = Format(ImporteMN, "###,###,###,##0.00####")
        Next
        ' After loading, only the national-currency unit price and amount columns (11 and 13) stay
        ' visible.
        dgvPedidos.Columns(10).Visible = False
        dgvPedidos.Columns(12).Visible = False
        '
    End Sub
End Class

''' <summary>
''' A user control that lists a warehouse's orders (pedidos) in dgvPedidos, filtered by supplier,
''' state and an optional date range, and opens frmPedido to add, modify, consult or delete one. The
''' host assigns the write-only properties and then calls InicializarControl. btnProcesar runs
''' ValidarInformacion, then ObtenerInformacion, which asks oMantPedidos.ConsultaPedidos for a data
''' reader, then MoverInformacionAPantalla, which copies each record into the grid. RowEnter records
''' the current row in pRenglon, and the row buttons read the order id and state from that row. Each
''' action button copies the same context into frmPedido.UcPedido1 with its own ProcesoDeOperacion
''' value: 2 from Agregar, 3 from Modificar, 4 from Eliminar and 7 from Consultar.
''' </summary>
Public Class ucPedidos
    ''' <summary>
    ''' Starts True and is cleared by InicializarControl, which sets it True only while it resets
    ''' cmbEstado to its first item.
    ''' </summary>
    Private pCargando As Boolean = True
    Private pServidor As String = Nothing
    Private pBaseDeDatos As String = Nothing
    ''' <summary>
    ''' Never read here; it is passed on unchanged to every frmPedido this control opens.
    ''' </summary>
    Private pDGyCP As DataSet = Nothing
    Private pAlmacen As Integer = 0
    Private pAlmacenNombre As String = Nothing
    Private pUsuario As String = Nothing
    ''' <summary>
    ''' RFC, RegimenFiscal and PersonaFoM are handed to each BuscarNombreDelProveedor call; nothing
    ''' else in this control reads them.
    ''' </summary>
    Private RFC As String = Nothing
    Private RegimenFiscal As Integer = 0
    Private PersonaFoM As String = Nothing
    ''' <summary>
    ''' Both are overwritten on every RowEnter; pRenglon is the grid row that Modificar, Consultar
    ''' and Eliminar act on.
    ''' </summary>
    Private pColumna As Integer = 0
    Private pRenglon As Integer = 0
    ''' <summary>
    ''' Column indexes into dgvPedidos, 0 to 13, in the order MoverInformacionAPantalla fills them;
    ''' they must match the grid's designed column order.
    ''' </summary>
    Private Const rc_IdPedidoE As Integer = 0
    Private Const rc_Proveedor As Integer = 1
    Private Const rc_ProveedorNombre As Integer = 2
    Private Const rc_Fecha As Integer = 3
    Private Const rc_OrdenDeCompra As Integer = 4
    Private Const rc_FechaPedido As Integer = 5
    Private Const rc_TotalPedido As Integer = 6
    Private Const rc_TotalCostoMN As Integer = 7
    Private Const rc_Moneda As Integer = 8
    Private Const rc_TipoCambio As Integer = 9
    Private Const rc_PiezasTSolicitadas As Integer = 10
    Private Const rc_TotalFinalMN As Integer = 11
    Private Const rc_TotalFinalME As Integer = 12
    Private Const rc_Situacion As Integer = 13
    ''' <summary>
    ''' Used as the upper bound of the row array, so Dim xR(14) gives 15 elements, indexes 0 to 14.
    ''' </summary>
    Private Const rc_Columnas As Integer = 14
    ''' <summary>
    ''' The context properties have setters only, so values flow into this control and on to
    ''' frmPedido but are never read back by the host.
    ''' </summary>
    Public WriteOnly Property Servidor As String
        Set(value As String)
            pServidor = value
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos As String
        Set(value As String)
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
    Public WriteOnly Property AlmacenNombre As String
        Set(value As String)
            pAlmacenNombre = value
        End Set
    End Property
    Public WriteOnly Property Usuario As String
        Set(value As String)
            pUsuario = value
        End Set
    End Property
    Private Sub btnBuscarProveedor_Click(sender As Object, e As EventArgs) Handles btnBuscarProveedor.Click
        Dim IdProveedor = Nothing
        Dim NombreProveedor = Nothing
        ' IdProveedor and NombreProveedor both start as Nothing and are read after BuscarProveedor
        ' returns.
        BuscarProveedor(pBaseDeDatos, pServidor, IdProveedor, NombreProveedor)
        ' The supplier box changes only when the returned id is non-blank after trimming, and the
        ' name box only when a name came back too.
        If IdProveedor.ToString.Trim.Length > 0 Then
            tbProveedor.Text = IdProveedor.ToString.Trim
            If Not IsNothing(NombreProveedor) Then
                tbNombreProveedor.Text = NombreProveedor.ToString.Trim
            End If
        End If
    End Sub
    Private Sub btnImprimir_Click(sender As Object, e As EventArgs) Handles btnImprimir.Click
        Call btnImprimirClick()
    End Sub
    Private Sub btnProcesar_Click(sender As Object, e As EventArgs) Handles btnProcesar.Click
        Call btnProcesarClick()
    End Sub
    ''' <summary>
    ''' Opens a modal frmPedido for a new order: IdPedidoE is 0 and the supplier typed here, if any,
    ''' is passed in.
    ''' </summary>
    Private Sub btnAgregar_Click(sender As Object, e As EventArgs) Handles btnAgregar.Click
        ' Instancia el nuevo diálogo
        Dim VentanaM As New frmPedido
        ' Define la propiedad del usercontrol
        VentanaM.UcPedido1.Servidor = pServidor
        VentanaM.UcPedido1.BaseDeDatos = pBaseDeDatos
        VentanaM.UcPedido1.DGyCP = pDGyCP
        VentanaM.UcPedido1.AlmacenCompra = pAlmacen
        VentanaM.UcPedido1.AlmacenNombre = pAlmacenNombre
        VentanaM.UcPedido1.ProcesoDeOperacion = 2
        VentanaM.UcPedido1.IdPedidoE = 0
        ' A numeric box such as "12" passes 12 with the current name; anything else, including an
        ' empty box, passes 0 and an empty name.
        If IsNumeric(tbProveedor.Text) Then
            VentanaM.UcPedido1.Proveedor = CInt(tbProveedor.Text)
            VentanaM.UcPedido1.NombreProveedor = tbNombreProveedor.Text
        Else
            VentanaM.UcPedido1.Proveedor = 0
            VentanaM.UcPedido1.NombreProveedor = ""
        End If
        VentanaM.UcPedido1.NombreDeUsuario = pUsuario
        ' Every button assigns all the context properties before calling InicializarControl on the
        ' dialog's control.
        VentanaM.UcPedido1.InicializarControl()
        VentanaM.StartPosition = FormStartPosition.CenterScreen
        ' Muestra el diálogo como ventana modal
        VentanaM.ShowDialog()
        ' Libera recursos del diálogo de ventana
        VentanaM.Dispose()
        VentanaM = Nothing
    End Sub
    ''' <summary>
    ''' Modifies the selected order only when its state is "S"; state "R" is refused with a message,
    ''' and any other state returns without showing anything.
    ''' </summary>
    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        Dim pPedido As Integer = 0
        Dim pSituacion As String = Nothing
        If dgvPedidos.Rows.Count = 0 Then
            MsgBox("No hay ningun documento registrado para modificar.", MsgBoxStyle.Information, "SIN DOCUMENTOS REGISTRADOS")
            Exit Sub
        End If
        ' Reads the id and the state from the row last entered, through pRenglon.
        pPedido = dgvPedidos.Item(rc_IdPedidoE, pRenglon).Value
        pSituacion = dgvPedidos.Item(rc_Situacion, pRenglon).Value
        If pSituacion = "S" Or pSituacion = "R" Then
            If pSituacion = "R" Then
                'MOSTRAR AVISO QUE NO SE PUEDE MODIFICAR EL DOCUMENTO PORQUE YA ETS RECIBIDO
                MsgBox("No se permite modificar un pedido ya recibido. Proceso cancelado.", MsgBoxStyle.Exclamation, "PEDIDO YA RECIBIDO")
                Exit Sub
            End If
            ' Instancia el nuevo diálogo
            Dim VentanaM As New frmPedido
            ' Define la propiedad del usercontrol
            VentanaM.UcPedido1.Servidor = pServidor
            VentanaM.UcPedido1.BaseDeDatos = pBaseDeDatos
            VentanaM.UcPedido1.DGyCP = pDGyCP
            VentanaM.UcPedido1.AlmacenCompra = pAlmacen
            VentanaM.UcPedido1.AlmacenNombre = pAlmacenNombre
            ' The dialog gets value 3 together with the selected order's id.
            VentanaM.UcPedido1.ProcesoDeOperacion = 3
            VentanaM.UcPedido1.IdPedidoE = pPedido
            If IsNumeric(tbProveedor.Text) Then
                VentanaM.UcPedido1.Proveedor = CInt(tbProveedor.Text)
                VentanaM.UcPedido1.NombreProveedor = tbNombreProveedor.Text
            Else
                VentanaM.UcPedido1.Proveedor = 0
                VentanaM.UcPedido1.NombreProveedor = ""
            End If
            VentanaM.UcPedido1.NombreDeUsuario = pUsuario
            VentanaM.UcPedido1.InicializarControl()
            VentanaM.StartPosition = FormStartPosition.CenterScreen
            ' Muestra el diálogo como ventana modal
            VentanaM.ShowDialog()
            ' Libera recursos del diálogo de ventana
            VentanaM.Dispose()
            VentanaM = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Consults the selected order in a modal dialog with value 7; unlike Modificar it does not
    ''' check the state.
    ''' </summary>
    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        Dim pPedido As Integer = 0
        If dgvPedidos.Rows.Count = 0 Then
            MsgBox("No hay ningun documumento registrado para consultar.", MsgBoxStyle.Information, "SIN DOCUMENTOS REGISTRADOS")
            Exit Sub
        End If
        pPedido = dgvPedidos.Item(rc_IdPedidoE, pRenglon).Value
        Dim VentanaM As New frmPedido
        ' Define la propiedad del usercontrol
        VentanaM.UcPedido1.Servidor = pServidor
        VentanaM.UcPedido1.BaseDeDatos = pBaseDeDatos
        VentanaM.UcPedido1.DGyCP = pDGyCP
        VentanaM.UcPedido1.AlmacenCompra = pAlmacen
        VentanaM.UcPedido1.AlmacenNombre = pAlmacenNombre
        VentanaM.UcPedido1.ProcesoDeOperacion = 7
        VentanaM.UcPedido1.IdPedidoE = pPedido
        If IsNumeric(tbProveedor.Text) Then
            VentanaM.UcPedido1.Proveedor = CInt(tbProveedor.Text)
            VentanaM.UcPedido1.NombreProveedor = tbNombreProveedor.Text
        Else
            VentanaM.UcPedido1.Proveedor = 0
            VentanaM.UcPedido1.NombreProveedor = ""
        End If
        VentanaM.UcPedido1.NombreDeUsuario = pUsuario
        VentanaM.UcPedido1.InicializarControl()
        VentanaM.StartPosition = FormStartPosition.CenterScreen
        ' Muestra el diálogo como ventana modal
        VentanaM.ShowDialog()
        ' Libera recursos del diálogo de ventana
        VentanaM.Dispose()
        VentanaM = Nothing
    End Sub
    ''' <summary>
    ''' Deletion goes through the same dialog with value 4; this control only decides whether the
    ''' dialog may be opened.
    ''' </summary>
    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        ' Valida si hay algo para eliminar
        If dgvPedidos.Rows.Count = 0 Then
            MsgBox("No hay ningun documumento registrado para eliminar.", MsgBoxStyle.Information, "SIN DOCUMENTOS REGISTRADOS")
            Exit Sub
        End If
        ' Orders in state "R" are already received and are kept for history, so the dialog is
        ' never opened for them.
        If dgvPedidos(rc_Situacion, pRenglon).Value = "R" Then
            ' ya no se permite eliminar porque ya tiene documento de compra
            MsgBox("El documento ya ha sido recibido como compra. No se permite eliminar para conservar el historial y la integridad de la información.", MsgBoxStyle.Information, "DOCUMENTO RECIBIDO")
            Exit Sub
        End If
        Dim UltimoPedido = 0
        ' Column 0 is the same column as rc_IdPedidoE; a non-numeric cell leaves the id at 0.
        If IsNumeric(dgvPedidos(0, pRenglon).Value) Then
            UltimoPedido = dgvPedidos(0, pRenglon).Value
        End If
        ' Instancia el nuevo diálogo
        Dim VentanaM As New frmPedido
        ' Define la propiedad del usercontrol
        VentanaM.UcPedido1.Servidor = pServidor
        VentanaM.UcPedido1.BaseDeDatos = pBaseDeDatos
        VentanaM.UcPedido1.DGyCP = pDGyCP
        VentanaM.UcPedido1.AlmacenCompra = pAlmacen
        VentanaM.UcPedido1.AlmacenNombre = pAlmacenNombre
        VentanaM.UcPedido1.ProcesoDeOperacion = 4
        VentanaM.UcPedido1.IdPedidoE = UltimoPedido
        If IsNumeric(tbProveedor.Text) Then
            VentanaM.UcPedido1.Proveedor = CInt(tbProveedor.Text)
            VentanaM.UcPedido1.NombreProveedor = tbNombreProveedor.Text
        Else
            VentanaM.UcPedido1.Proveedor = 0
            VentanaM.UcPedido1.NombreProveedor = ""
        End If
        VentanaM.UcPedido1.NombreDeUsuario = pUsuario
        VentanaM.UcPedido1.InicializarControl()
        VentanaM.StartPosition = FormStartPosition.CenterScreen
        ' Muestra el diálogo como ventana modal
        VentanaM.ShowDialog()
        ' Libera recursos del diálogo de ventana
        VentanaM.Dispose()
        VentanaM = Nothing
    End Sub
    Private Sub btnInicio_Click(sender As Object, e As EventArgs) Handles btnInicio.Click

    End Sub
    Private Sub btnAtras_Click(sender As Object, e As EventArgs) Handles btnAtras.Click

    End Sub
    Private Sub btnAdelante_Click(sender As Object, e As EventArgs) Handles btnAdelante.Click

    End Sub
    Private Sub btnFinal_Click(sender As Object, e As EventArgs) Handles btnFinal.Click

    End Sub
    ''' <summary>
    ''' Highlights the supplier box and selects its text so a new code replaces the old one.
    ''' LostFocus restores the colour.
    ''' </summary>
    Private Sub tbProveedor_GotFocus(sender As Object, e As EventArgs) Handles tbProveedor.GotFocus
        Try
            tbProveedor.BackColor = Color.Yellow
            tbProveedor.SelectAll()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Enter (13) looks up the supplier name for a positive numeric code, for example "25" gives
    ''' 25. Every other key goes through oProcGenerales.SoloNumeros, and a returned 0 discards the
    ''' keystroke.
    ''' </summary>
    Private Sub tbProveedor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbProveedor.KeyPress
        ' The character is upper-cased before Asc, so letters reach the filter as capitals.
        Dim KeyAscii As Short = Asc(UCase(e.KeyChar))
        If KeyAscii = 13 Then
            Dim pProveedor As Integer = 0
            If IsNumeric(tbProveedor.Text) Then
                pProveedor = CInt(tbProveedor.Text)
            End If
            If pProveedor > 0 Then
                tbNombreProveedor.Text = BuscarNombreDelProveedor(pBaseDeDatos, pServidor, pProveedor, RFC, RegimenFiscal, PersonaFoM)
            End If
        Else
            KeyAscii = oProcGenerales.SoloNumeros(KeyAscii, True)
            If KeyAscii = 0 Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Starts with the first state item selected, the date filter unchecked and its panel disabled,
    ''' and the cursor in the supplier box.
    ''' </summary>
    Private Sub ucCompras_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' INICIALIZACION
            cmbEstado.SelectedIndex = 0
            chbPorFecha.Checked = False
            pnlFechas.Enabled = False
            tbProveedor.Select()
            tbProveedor.Focus()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub tbProveedor_LostFocus(sender As Object, e As EventArgs) Handles tbProveedor.LostFocus
        Try
            tbProveedor.BackColor = SystemColors.Control
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Keeps the indexes of the row being entered so the row buttons know which order is selected.
    ''' </summary>
    Private Sub dgvCompras_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPedidos.RowEnter
        pColumna = e.ColumnIndex
        pRenglon = e.RowIndex
    End Sub
    ''' <summary>
    ''' Fills the name only when the box is numeric and the name box is empty, so a name set by the
    ''' search button is not replaced. It never sets e.Cancel, so focus can always leave the box.
    ''' </summary>
    Private Sub tbProveedor_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbProveedor.Validating
        Dim pProveedor As Integer = 0
        If IsNumeric(tbProveedor.Text) Then
            If IsNumeric(tbProveedor.Text) Then
                pProveedor = CInt(tbProveedor.Text)
            End If
            If tbNombreProveedor.Text.Trim.Length = 0 Then
                If pProveedor > 0 Then
                    tbNombreProveedor.Text = BuscarNombreDelProveedor(pBaseDeDatos, pServidor, pProveedor, RFC, RegimenFiscal, PersonaFoM)
                End If
            End If
        End If
    End Sub
    Private Function BuscarProducto()
        Dim pProducto = ""
        Return pProducto
    End Function
    ''' <summary>
    ''' Reads the supplier and state but returns pResultado unchanged, so the result is True and
    ''' btnProcesarClick continues.
    ''' </summary>
    Private Function ValidarInformacion() As Boolean
        Dim pResultado As Boolean = True
        Dim pProveedor As Integer = 0
        Dim pEstado As Integer = 0
        If IsNumeric(tbProveedor.Text) Then
            pProveedor = CInt(tbProveedor.Text)
        End If
        If cmbEstado.SelectedIndex >= 0 Then
            pEstado = CInt(cmbEstado.SelectedValue)
        End If
        Return pResultado
    End Function
    ''' <summary>
    ''' Builds the filters for ConsultaPedidos. A non-numeric supplier becomes 0, and the state text
    ''' becomes a code.
    ''' </summary>
    Private Function ObtenerInformacion() As OleDb.OleDbDataReader
        Dim pProveedor As Integer = 0
        Dim pEstado As String = ""
        Dim pFechaDesde = Nothing
        Dim pFechaHasta = Nothing
        If IsNumeric(tbProveedor.Text) Then
            pProveedor = CInt(tbProveedor.Text)
        End If
        If cmbEstado.SelectedIndex >= 0 Then
            Select Case cmbEstado.Text
                Case "Todos"
                    pEstado = ""
                Case "Solicitados"
                    pEstado = "S"
                Case "Recibidos"
                    pEstado = "R"
            End Select
        End If
        If chbPorFecha.Checked Then
            pFechaDesde = dtpFechaDesde.Value
            pFechaHasta = dtpFechaHasta.Value
        Else
            pFechaDesde = DBNull.Value
            pFechaHasta = DBNull.Value
        End If
        ' Returns an open reader; btnProcesarClick closes it after the grid is filled.
        Return oMantPedidos.ConsultaPedidos(pBaseDeDatos, pServidor, pAlmacen, pProveedor, pEstado, pFechaDesde, pFechaHasta)
    End Function
    ''' <summary>
    ''' Opens the selected order with value 7 in a maximized, non-modal frmPedido. It passes no
    ''' supplier, and it does not dispose the form because Show returns at once.
    ''' </summary>
    Private Sub btnConsultarClick()
        If dgvPedidos.Rows.Count = 0 Then
            MsgBox("No hay ningun documumento registrado para consultar.", MsgBoxStyle.Information, "SIN DOCUMENTOS REGISTRADOS")
            Exit Sub
        End If
        Dim UltimoPedido = 0
        ' Uses the same column-0 rule as Eliminar: a non-numeric cell gives id 0.
        If IsNumeric(dgvPedidos(0, pRenglon).Value) Then
            UltimoPedido = dgvPedidos(0, pRenglon).Value
        End If
        Dim xFrm As New frmPedido
        xFrm.UcPedido1.BaseDeDatos = pBaseDeDatos
        xFrm.UcPedido1.Servidor = pServidor
        xFrm.UcPedido1.AlmacenCompra = pAlmacen
        xFrm.UcPedido1.AlmacenNombre = pAlmacenNombre.Trim
        xFrm.UcPedido1.DGyCP = pDGyCP
        xFrm.UcPedido1.ProcesoDeOperacion = 7
        xFrm.UcPedido1.IdPedidoE = UltimoPedido
        xFrm.UcPedido1.NombreDeUsuario = pUsuario
        ' ajusta valores
        xFrm.UcPedido1.InicializarControl()
        xFrm.WindowState = FormWindowState.Maximized
        ' agrega el formulario para su proceso
        xFrm.Show()
    End Sub
    Private Sub btnImprimirClick()

    End Sub
    ''' <summary>
    ''' Runs validate, query and display in that order. The reader is closed only after
    ''' MoverInformacionAPantalla has read every row.
    ''' </summary>
    Private Sub btnProcesarClick()
        Dim rsData As OleDb.OleDbDataReader = Nothing
        ' VALIDAR INFORMACION
        If ValidarInformacion() Then
            ' OBTENER INFORMACION
            rsData = ObtenerInformacion()
            ' MOVER INFORMACION A LA PANTALLA
            MoverInformacionAPantalla(rsData)
            rsData.Close()
        End If
    End Sub
    ''' <summary>
    ''' Shows the warehouse name. It resets the state filter to its first item while pCargando is
    ''' True and clears the flag afterwards.
    ''' </summary>
    Public Sub InicializarControl()
        ' INICIALIZAR EL ALMACEN
        tbAlmacenNombre.Text = pAlmacenNombre.Trim
        pCargando = True
        cmbEstado.SelectedIndex = 0
        pCargando = False
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from the reader. It clears the existing rows and any DataSource, then adds
    ''' one row per record.
    ''' </summary>
    Private Sub MoverInformacionAPantalla(ByVal rsData As OleDb.OleDbDataReader)
        ' limpiar
        dgvPedidos.Rows.Clear()
        dgvPedidos.DataSource = Nothing
        ' recorre los datos y llena el grid
        Do While rsData.Read
            ' The 15-element array of Nothing only creates a blank row; each cell is then set by
            ' its rc_ index on the last row, RowCount - 1.
            Dim xR(rc_Columnas) As Object
            dgvPedidos.Rows.Add(xR)
            dgvPedidos(rc_IdPedidoE, dgvPedidos.RowCount - 1).Value = rsData("IdPedidoE")
            dgvPedidos(rc_Proveedor, dgvPedidos.RowCount - 1).Value = rsData("Proveedor")
            dgvPedidos(rc_ProveedorNombre, dgvPedidos.RowCount - 1).Value = rsData("ProveedorNombre")
            dgvPedidos(rc_Fecha, dgvPedidos.RowCount - 1).Value = rsData("Fecha")
            dgvPedidos(rc_OrdenDeCompra, dgvPedidos.RowCount - 1).Value = rsData("OrdenDeCompra")
            dgvPedidos(rc_FechaPedido, dgvPedidos.RowCount - 1).Value = rsData("FechaPedido")
            dgvPedidos(rc_TotalPedido, dgvPedidos.RowCount - 1).Value = rsData("TotalPedido")
            dgvPedidos(rc_TotalCostoMN, dgvPedidos.RowCount - 1).Value = rsData("TotalCostoMN")
            dgvPedidos(rc_Moneda, dgvPedidos.RowCount - 1).Value = rsData("Moneda")
            dgvPedidos(rc_TipoCambio, dgvPedidos.RowCount - 1).Value = rsData("TipoCambio")
            dgvPedidos(rc_PiezasTSolicitadas, dgvPedidos.RowCount - 1).Value = rsData("PiezasTSolicitadas")
            dgvPedidos(rc_TotalFinalMN, dgvPedidos.RowCount - 1).Value = rsData("TotalFinalMN")
            dgvPedidos(rc_TotalFinalME, dgvPedidos.RowCount - 1).Value = rsData("TotalFinalME")
            dgvPedidos(rc_Situacion, dgvPedidos.RowCount - 1).Value = rsData("Situacion")
            ' Colours the row by state: "S" is gold, "R" is light green, and any other value keeps
            ' the default colour.
            If rsData("Situacion") = "S" Then
                dgvPedidos.Rows.Item(dgvPedidos.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Gold
            ElseIf rsData("Situacion") = "R" Then
                dgvPedidos.Rows.Item(dgvPedidos.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGreen
            End If
        Loop
        ' Column widths are fitted once, after all rows have been loaded.
        dgvPedidos.AutoResizeColumns()
    End Sub

End Class

Imports System.IO
''' <summary>
''' Lists one warehouse's supplier orders in a grid, fifty per page, filtered by supplier, status
''' and an optional date range, and opens the order, supplier, client, ticket and purchase order
''' views for the selected row. The host sets the write-only connection, warehouse, user and date
''' properties and calls InicializarControl, and Load then resets the filters and fetches page one.
''' Each paging routine rebuilds the same filter from the controls, asks oMantPedidos.PaginarPedidos
''' for one page and hands the "Pedidos" table to MoverInformacionAPantalla, which fills the grid by
''' column index. Every row action reads pRenglon, kept by RowEnter, while tbPagina and tbPaginas
''' carry the paging state between calls.
''' </summary>
Public Class ucPedidos
    ''' <summary>
    ''' pCargando is raised while InicializarControl resets the status combo and lowered right
    ''' after.
    ''' </summary>
    Private pCargando As Boolean = True
    Private pServidor As String = Nothing
    Private pBaseDeDatos As String = Nothing
    ''' <summary>
    ''' Until the host sets FechaDeOperacion this holds the moment the control was created; it
    ''' appears in the order window titles and is passed to the order and client windows.
    ''' </summary>
    Private pFechaDeOperacion As Date = Date.Now
    Private pDGyCP As DataSet = Nothing

    Private pAlmacen As Integer = 0
    Private pAlmacenNombre As String = Nothing
    Private pMonedaNacional As String = Nothing
    Private pUsuario As String = Nothing
    ''' <summary>
    ''' Declared without a type, so it is an Object; it is forwarded to every order window and to
    ''' the purchase order printer, and btnConsultarIdVentaE turns Nothing into an empty string
    ''' before using it as the ticket file name prefix.
    ''' </summary>
    Private pPrefijo = Nothing

    ''' <summary>
    ''' pColumna records the column of the last RowEnter; the row actions in this class read only
    ''' pRenglon.
    ''' </summary>
    Private pColumna As Integer = 0
    ''' <summary>
    ''' These write-only properties only store values; they must be set before InicializarControl
    ''' and before the control loads, since every query and child window reads the fields directly.
    ''' </summary>
    Public WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            pServidor = value
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            pBaseDeDatos = value
        End Set
    End Property
    Public WriteOnly Property FechaDeOperacion() As Date
        Set(ByVal value As Date)
            pFechaDeOperacion = value
        End Set
    End Property
    Public WriteOnly Property DGyCP() As DataSet
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property
    Public WriteOnly Property Almacen() As Integer
        Set(ByVal value As Integer)
            pAlmacen = value
        End Set
    End Property
    Public WriteOnly Property AlmacenNombre() As String
        Set(ByVal value As String)
            pAlmacenNombre = value
        End Set
    End Property
    Public WriteOnly Property Usuario() As String
        Set(ByVal value As String)
            pUsuario = value
        End Set
    End Property
    ''' <summary>
    ''' Grid index of the current row, updated by RowEnter and read by every row action; it starts
    ''' at 0, so actions guarded only by a row-count check use the first row until the user moves.
    ''' </summary>
    Private pRenglon As Integer = 0

    ''' <summary>
    ''' Actions are chosen by column Name, not position. Only the column is checked, so a click on a
    ''' column header also runs that column's action for the row in pRenglon.
    ''' </summary>
    Private Sub dgvPedidos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPedidos.CellClick
        ' A negative ColumnIndex is the row header column, which has no action.
        If e.ColumnIndex >= 0 Then
            If dgvPedidos.Columns(e.ColumnIndex).Name = "dgvIdPedidoE" Then
                btnConsultarClick()
            ElseIf dgvPedidos.Columns(e.ColumnIndex).Name = "dgvProveedor" Then
                btnConsultarProveedor()
            ElseIf dgvPedidos.Columns(e.ColumnIndex).Name = "dgvCliente" Then
                btnConsultarCliente()
            ElseIf dgvPedidos.Columns(e.ColumnIndex).Name = "dgvEstatus" Then
                btnConsultarEstatus()
            ElseIf dgvPedidos.Columns(e.ColumnIndex).Name = "dgvIdVentaE" Then
                btnConsultarIdVentaE()
            End If
        End If
    End Sub

    ''' <summary>
    ''' BuscarProveedor is expected to fill lNumero and lNombre; when a number comes back it
    ''' replaces the supplier filter, and the name box changes only if a name came back as well.
    ''' </summary>
    Private Sub btnBuscarProveedor_Click(sender As Object, e As EventArgs) Handles btnBuscarProveedor.Click
        Dim lNumero = Nothing
        Dim lNombre = Nothing
        BuscarProveedor(pBaseDeDatos, pServidor, lNumero, lNombre)
        If lNumero.ToString.Trim.Length > 0 Then
            tbProveedor.Text = lNumero.ToString.Trim
            If IsNothing(lNombre) = False Then
                tbNombreProveedor.Text = lNombre.ToString.Trim
            End If
        End If
    End Sub
    Private Sub btnImprimir_Click(sender As Object, e As EventArgs) Handles btnImprimir.Click
        btnImprimirClick()
    End Sub
    Private Sub btnProcesar_Click(sender As Object, e As EventArgs) Handles btnProcesar.Click
        btnProcesarClick()
    End Sub
    ''' <summary>
    ''' Opens the order window for a new order with IdPedidoE 0 and ProcesoDeOperacion 2; ShowDialog
    ''' blocks until it closes, and only then does AccionTeclaInicio reload from page one so the new
    ''' order can show under the current filters.
    ''' </summary>
    Private Sub btnAgregar_Click(sender As Object, e As EventArgs) Handles btnAgregar.Click
        Dim ofrmPedido As New frmPedido

        ofrmPedido.UcPedido1.Servidor = pServidor
        ofrmPedido.UcPedido1.BaseDeDatos = pBaseDeDatos
        ofrmPedido.UcPedido1.DGyCP = pDGyCP
        ofrmPedido.UcPedido1.FechaDeOperacion = pFechaDeOperacion
        ofrmPedido.UcPedido1.Almacen = pAlmacen
        ofrmPedido.UcPedido1.ProcesoDeOperacion = 2
        ofrmPedido.UcPedido1.IdPedidoE = 0
        ofrmPedido.UcPedido1.Usuario = pUsuario
        ofrmPedido.UcPedido1.Prefijo = pPrefijo
        ofrmPedido.UcPedido1.InicializarControl()
        ' pUsuario must be set before this runs, since the title calls ToUpper on it; the
        ' operation date is shown as year-month-day.
        ofrmPedido.Text = "PEDIDOS  USUARIO:[" & pUsuario.ToUpper.Trim & "] FECHA DE OPERACION.[" & Format(pFechaDeOperacion, "yyyy-MM-dd") & "]"
        ofrmPedido.WindowState = FormWindowState.Maximized
        ofrmPedido.ShowDialog()
        ofrmPedido.Dispose()
        ofrmPedido = Nothing
        AccionTeclaInicio()
    End Sub
    ''' <summary>
    ''' Only orders whose status cell is exactly "S" open for editing, with ProcesoDeOperacion 3;
    ''' "R" shows a refusal, and any other value, such as "C" or blank, falls through the Select
    ''' Case with no message.
    ''' </summary>
    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        If dgvPedidos.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim lIdPedidoE As Integer = 0
        Dim lEstatus As String = Nothing
        ' Column 0 holds IdPedidoE and column 14 the status, following the column order in
        ' InitializeComponent; Item uses the column Index, which the user's drag reordering does
        ' not change.
        lIdPedidoE = CType(dgvPedidos.Item(0, pRenglon).Value, Integer)
        lEstatus = CType(dgvPedidos.Item(14, pRenglon).Value, String)
        Select Case lEstatus
            Case "S"
                Dim ofrmPedido As New frmPedido

                ofrmPedido.UcPedido1.Servidor = pServidor
                ofrmPedido.UcPedido1.BaseDeDatos = pBaseDeDatos
                ofrmPedido.UcPedido1.DGyCP = pDGyCP
                ofrmPedido.UcPedido1.FechaDeOperacion = pFechaDeOperacion
                ofrmPedido.UcPedido1.Almacen = pAlmacen
                ofrmPedido.UcPedido1.ProcesoDeOperacion = 3
                ofrmPedido.UcPedido1.IdPedidoE = lIdPedidoE
                ofrmPedido.UcPedido1.Usuario = pUsuario
                ofrmPedido.UcPedido1.Prefijo = pPrefijo
                ofrmPedido.UcPedido1.InicializarControl()
                ofrmPedido.Text = "PEDIDOS  USUARIO:[" & pUsuario.ToUpper.Trim & "] FECHA DE OPERACION.[" & Format(pFechaDeOperacion, "yyyy-MM-dd") & "]"
                ofrmPedido.WindowState = FormWindowState.Maximized
                ofrmPedido.ShowDialog()
                ofrmPedido.Dispose()
                ofrmPedido = Nothing
                ' AccionPaginaEspecifica reloads the page number still in tbPagina, so the user
                ' stays on the same page after editing.
                AccionPaginaEspecifica()
            Case "R"
                MsgBox("No se permite modificar un pedido ya recibido. Proceso cancelado.",
                       MsgBoxStyle.Exclamation,
                       "PEDIDO YA RECIBIDO"
                       )
        End Select
    End Sub
    ''' <summary>
    ''' Opens the order with ProcesoDeOperacion 7 through Show, which is modeless and returns at
    ''' once, so the reload that follows runs while the window is still open and reflects nothing
    ''' done in it.
    ''' </summary>
    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        Dim lIdPedidoE As Integer = 0
        If dgvPedidos.Rows.Count > 0 Then
            lIdPedidoE = CType(dgvPedidos.Item(0, pRenglon).Value, Integer)
            Dim ofrmPedido As New frmPedido

            ofrmPedido.UcPedido1.Servidor = pServidor
            ofrmPedido.UcPedido1.BaseDeDatos = pBaseDeDatos
            ofrmPedido.UcPedido1.DGyCP = pDGyCP
            ofrmPedido.UcPedido1.FechaDeOperacion = pFechaDeOperacion
            ofrmPedido.UcPedido1.ProcesoDeOperacion = 7
            ofrmPedido.UcPedido1.IdPedidoE = lIdPedidoE
            ofrmPedido.UcPedido1.Usuario = pUsuario
            ofrmPedido.UcPedido1.Prefijo = pPrefijo
            ofrmPedido.UcPedido1.InicializarControl()
            ofrmPedido.Text = "PEDIDO  USUARIO:[" & pUsuario.ToUpper.Trim & "] FECHA DE OPERACION.[" & Format(pFechaDeOperacion, "yyyy-MM-dd") & "]"
            ofrmPedido.WindowState = FormWindowState.Maximized
            ofrmPedido.Show()
            ofrmPedido = Nothing
            AccionPaginaEspecifica()
        End If
    End Sub
    ''' <summary>
    ''' Deletion is refused on an empty grid and for status "R"; any other status, including "C",
    ''' opens the order window with ProcesoDeOperacion 4.
    ''' </summary>
    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        If dgvPedidos.Rows.Count = 0 Then
            MsgBox("No hay ningun documumento registrado para eliminar.",
                   MsgBoxStyle.Information,
                   "SIN DOCUMENTOS REGISTRADOS")
            Exit Sub
        End If
        If dgvPedidos.Item(14, pRenglon).Value = "R" Then
            MsgBox(
                   "El documento ya ha sido procesado. No se permite eliminar para conservar el historial y la integridad de la información.",
                   MsgBoxStyle.Information,
                   "DOCUMENTO RECIBIDO")
            Exit Sub
        End If

        ' A non-numeric id leaves lIdPedidoE at 0, and the window is still opened with that value.
        Dim lIdPedidoE As Integer = 0
        If IsNumeric(dgvPedidos.Item(0, pRenglon).Value) Then
            lIdPedidoE = CType(dgvPedidos.Item(0, pRenglon).Value, Integer)
        End If
        Dim ofrmPedido As New frmPedido

        ofrmPedido.UcPedido1.Servidor = pServidor
        ofrmPedido.UcPedido1.BaseDeDatos = pBaseDeDatos
        ofrmPedido.UcPedido1.DGyCP = pDGyCP
        ofrmPedido.UcPedido1.FechaDeOperacion = pFechaDeOperacion
        ofrmPedido.UcPedido1.Almacen = pAlmacen
        ofrmPedido.UcPedido1.ProcesoDeOperacion = 4
        ofrmPedido.UcPedido1.IdPedidoE = lIdPedidoE
        ofrmPedido.UcPedido1.Usuario = pUsuario
        ofrmPedido.UcPedido1.Prefijo = pPrefijo
        ofrmPedido.UcPedido1.InicializarControl()
        ofrmPedido.Text = "PEDIDOS  USUARIO:[" & pUsuario.ToUpper.Trim & "] FECHA DE OPERACION.[" & Format(pFechaDeOperacion, "yyyy-MM-dd") & "]"
        ofrmPedido.WindowState = FormWindowState.Maximized
        ofrmPedido.ShowDialog()
        ofrmPedido.Dispose()
        ofrmPedido = Nothing
        ' The current page is reloaded after the dialog closes so the list reflects what the
        ' window did.
        AccionPaginaEspecifica()
    End Sub
    ''' <summary>
    ''' The four navigation buttons only delegate: first page, previous page, next page and last
    ''' page.
    ''' </summary>
    Private Sub btnInicio_Click(sender As Object, e As EventArgs) Handles btnInicio.Click
        AccionTeclaInicio()
    End Sub
    Private Sub btnAtras_Click(sender As Object, e As EventArgs) Handles btnAtras.Click
        AccionFlechaIzquierda()
    End Sub
    Private Sub btnAdelante_Click(sender As Object, e As EventArgs) Handles btnAdelante.Click
        AccionFlechaDerecha()
    End Sub
    Private Sub btnFinal_Click(sender As Object, e As EventArgs) Handles btnFinal.Click
        AccionTeclaFin()
    End Sub
    ''' <summary>
    ''' Highlights the supplier box while it has focus and selects its text so a typed number
    ''' replaces the old one; LostFocus restores the Control color.
    ''' </summary>
    Private Sub tbProveedor_GotFocus(sender As Object, e As EventArgs) Handles tbProveedor.GotFocus
        Try
            tbProveedor.BackColor = Color.Yellow
            tbProveedor.SelectAll()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Enter looks up the supplier name for a positive number; zero, blank or non-numeric text
    ''' leaves the name box untouched. Every other key goes through oProcGenerales.SoloNumeros, and
    ''' a 0 result marks the key handled so it never reaches the box.
    ''' </summary>
    Private Sub tbProveedor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbProveedor.KeyPress
        Dim xKey As Short
        ' Asc of the upper-cased character gives the code compared below; Enter gives 13.
        xKey = Asc(UCase(e.KeyChar))
        If xKey = 13 Then
            Dim lNumero As Integer = 0
            Dim lNombre = Nothing
            Dim lSalario = Nothing
            Dim lFechaBaja = Nothing
            If IsNumeric(tbProveedor.Text) Then
                lNumero = CType(tbProveedor.Text, Integer)
            End If
            If lNumero > 0 Then
                ' The name box takes the function's return value; the three locals passed along
                ' are not read afterwards.
                tbNombreProveedor.Text = BuscarNombreDelProveedor(pBaseDeDatos, pServidor, lNumero, lNombre,
                    lSalario, lFechaBaja)

            End If
        Else
            xKey = oProcGenerales.SoloNumeros(xKey, True)
            If xKey = 0 Then
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub ucCompras_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            cmbEstado.SelectedIndex = 0
            chbPorFecha.Checked = False
            pnlFechas.Enabled = False

            AccionTeclaInicio()
            tbProveedor.Select()
            tbProveedor.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "PEDIDOS")
        End Try
    End Sub
    Private Sub tbProveedor_LostFocus(sender As Object, e As EventArgs) Handles tbProveedor.LostFocus
        Try
            tbProveedor.BackColor = SystemColors.Control
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Keeps pRenglon on the row that has just become current, which is the row the click and
    ''' button actions read.
    ''' </summary>
    Private Sub dgvCompras_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPedidos.RowEnter
        pColumna = e.ColumnIndex
        pRenglon = e.RowIndex
    End Sub

    ''' <summary>
    ''' Leaving the box fills the name only while the name box is still empty; once a name is shown,
    ''' a changed number is looked up again only through Enter.
    ''' </summary>
    Private Sub tbProveedor_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbProveedor.Validating

        If IsNumeric(tbProveedor.Text) Then
            Dim lNumero As Integer = 0
            If IsNumeric(tbProveedor.Text) Then
                lNumero = CType(tbProveedor.Text, Integer)
            End If
            If tbNombreProveedor.Text.Trim.Length = 0 Then
                If lNumero > 0 Then
                    Dim lNombre = Nothing
                    Dim lSalario = Nothing
                    Dim lFechaBaja = Nothing
                    tbNombreProveedor.Text = BuscarNombreDelProveedor(pBaseDeDatos, pServidor, lNumero, lNombre,
                        lSalario, lFechaBaja)
                End If
            End If
        End If
    End Sub
    Private Function BuscarProducto()
        Return ""
    End Function
    ''' <summary>
    ''' lRet starts True and no path changes it, so btnProcesarClick always goes on to reload.
    ''' </summary>
    Private Function ValidarInformacion() As Boolean

        Dim lRet As Boolean = True

        If IsNumeric(tbProveedor.Text) Then
            Dim lProveedor As Integer = 0
            lProveedor = CType(tbProveedor.Text, Integer)
        End If

        If cmbEstado.SelectedIndex >= 0 Then
            Dim lEstatus As Integer = 0
            lEstatus = CType(cmbEstado.SelectedValue, Integer)
        End If


        Return lRet

    End Function
    ''' <summary>
    ''' Builds the same filter as the paging routines but asks oMantPedidos.ConsultaPedidos for an
    ''' unpaged reader; its argument order starts with the database name, whereas PaginarPedidos
    ''' takes the server first.
    ''' </summary>
    Private Function ObtenerInformacion() As OleDb.OleDbDataReader
        Dim lNumeroDeProveedor As Integer = 0
        Dim lIndicadorDeEstatus As String = ""
        Dim lFechaDesde = Nothing
        Dim lFechaHasta = Nothing
        If IsNumeric(tbProveedor.Text) Then
            lNumeroDeProveedor = CType(tbProveedor.Text, Integer)
        End If


        If cmbEstado.SelectedIndex >= 0 Then
            Select Case cmbEstado.Text
                Case "Todos"
                    lIndicadorDeEstatus = ""
                Case "Solicitados"
                    lIndicadorDeEstatus = "S"
                Case "Recibidos"
                    lIndicadorDeEstatus = "R"
                Case "Cancelados"
                    lIndicadorDeEstatus = "C"
            End Select
        End If
        ' Without the date toggle both bounds are sent as DBNull.Value, which is why the two
        ' locals are untyped and can hold either a Date or DBNull.
        If chbPorFecha.Checked = True Then
            lFechaDesde = dtpFechaDesde.Value
            lFechaHasta = dtpFechaHasta.Value
        Else
            lFechaDesde = DBNull.Value
            lFechaHasta = DBNull.Value
        End If
        Return oMantPedidos.ConsultaPedidos(pBaseDeDatos, pServidor, pAlmacen, lNumeroDeProveedor, lIndicadorDeEstatus,
                                            lFechaDesde, lFechaHasta)

    End Function
    ''' <summary>
    ''' Runs from the IdPedido cell; it makes the same ProcesoDeOperacion 7 call as
    ''' btnConsultar_Click but modeless, with no title and no reload, and a blank or non-numeric id
    ''' is sent as 0.
    ''' </summary>
    Private Sub btnConsultarClick()
        If dgvPedidos.Rows.Count = 0 Then
            MsgBox("No hay ningun documumento registrado para consultar.",
                   MsgBoxStyle.Information,
                   "SIN DOCUMENTOS REGISTRADOS")
            Exit Sub
        End If

        Dim lIdPedidoE As Integer = 0
        If IsNumeric(dgvPedidos.Item(0, pRenglon).Value) Then
            lIdPedidoE = CType(dgvPedidos.Item(0, pRenglon).Value, Integer)
        End If
        Dim ofrmPedido As New frmPedido
        With ofrmPedido.UcPedido1
            .BaseDeDatos = pBaseDeDatos
            .Servidor = pServidor
            .DGyCP = pDGyCP
            .FechaDeOperacion = pFechaDeOperacion
            .ProcesoDeOperacion = 7
            .IdPedidoE = lIdPedidoE
            .Usuario = pUsuario
            .Prefijo = pPrefijo
            .InicializarControl()
        End With
        ofrmPedido.WindowState = FormWindowState.Maximized
        ofrmPedido.Show()
    End Sub
    ''' <summary>
    ''' Opens the supplier view for column 1 of the current row, modal over this control and
    ''' centered; a non-numeric value is sent as supplier 0, and Me.Tag is copied to the dialog.
    ''' </summary>
    Private Sub btnConsultarProveedor()
        If dgvPedidos.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim lNumeroDeProveedor As Integer = 0
        If IsNumeric(dgvPedidos.Item(1, pRenglon).Value) Then
            lNumeroDeProveedor = CType(dgvPedidos.Item(1, pRenglon).Value, Integer)
        End If
        Dim ofrmConsultaProveedor As New frmConsultaProveedor
        With ofrmConsultaProveedor
            .Text = "PROVEEDORES"
            .UcConsultaInformacion1.Servidor = pServidor
            .UcConsultaInformacion1.BaseDeDatos = pBaseDeDatos
            .UcConsultaInformacion1.Proveedor = lNumeroDeProveedor

            .StartPosition = FormStartPosition.CenterScreen
            .WindowState = FormWindowState.Normal
            .Tag = Me.Tag
            .ShowDialog(Me)
            .Dispose()

        End With
    End Sub
    ''' <summary>
    ''' Same pattern as the supplier view, for the client number in column 9, also passing the
    ''' operation date.
    ''' </summary>
    Private Sub btnConsultarCliente()
        If dgvPedidos.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim lNumeroDeCliente As Integer = 0
        If IsNumeric(dgvPedidos.Item(9, pRenglon).Value) Then
            lNumeroDeCliente = CType(dgvPedidos.Item(9, pRenglon).Value, Integer)
        End If
        Dim ofrmConsultaCliente As New frmInformacionCliente
        With ofrmConsultaCliente
            .Text = "CLIENTES"
            .UcConsultaInformacion1.Servidor = pServidor
            .UcConsultaInformacion1.BaseDeDatos = pBaseDeDatos
            .UcConsultaInformacion1.FechaDeOperacion = pFechaDeOperacion
            .UcConsultaInformacion1.Cliente = lNumeroDeCliente

            .StartPosition = FormStartPosition.CenterScreen
            .WindowState = FormWindowState.Normal
            .Tag = Me.Tag
            .ShowDialog(Me)
            .Dispose()

        End With
    End Sub
    ''' <summary>
    ''' The Estatus cell only explains the letters used in the grid; it performs no action.
    ''' </summary>
    Private Sub btnConsultarEstatus()
        MsgBox("El estado del pedido, puede tener uno de los siguientes valores [S]=Solicitado y [R]= Recibido",
               MsgBoxStyle.Information,
               "ESTATUS O ESTADO")
    End Sub
    ''' <summary>
    ''' Shows the sale ticket linked to the order in column 17. A blank cell, which
    ''' MoverInformacionAPantalla writes when IdVentaE is null, leaves lIdVentaE at 0, and the
    ''' ticket data is still requested for that id.
    ''' </summary>
    Private Sub btnConsultarIdVentaE()
        If dgvPedidos.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim lRutaYNombreArchivoTicket As String = ""
        Dim lArchivoTicket As String = "rptTicket80.rpt"
        Dim oRSTicketDS As New clsAVI7N.clsRSTicketDS
        Dim lIdVentaE As Integer = 0
        Dim lCopias As Integer = 1
        Dim lImpresoraPredeterminada As String = ""

        If IsNumeric(dgvPedidos.Item(17, pRenglon).Value) Then
            lIdVentaE = dgvPedidos.Item(17, pRenglon).Value
        End If

        'Obtenemos la impresora predeterminada
        Dim printerSettings = New System.Drawing.Printing.PrinterSettings()
        Dim origName As String = printerSettings.PrinterName
        printerSettings = Nothing

        If IsNothing(pPrefijo) Then
            pPrefijo = ""
        End If

        ' The report file is looked up beside the executable with the prefix placed before the
        ' name; with an empty prefix the path ends in rptTicket80.rpt, and if that file does not
        ' exist the method stops here with a message.
        lRutaYNombreArchivoTicket = Path.Combine(Application.StartupPath, pPrefijo.ToString.Trim & lArchivoTicket)
        If File.Exists(lRutaYNombreArchivoTicket) = False Then
            MsgBox("No se encuentra el archivo " & lRutaYNombreArchivoTicket & " necesario para generar el reporte.",
                   MsgBoxStyle.Critical,
                   "ARCHIVO NO ENCONTRADO")

            Exit Sub
        End If

        ' RSTicketDS must return tables named Membrete, Detalle, Impuestos, Leyenda and
        ' Calendario; the main report gets Detalle and each named subreport its own table, so the
        ' subreport names here must match those inside the .rpt file.
        Dim lDataSet As New DataSet
        lDataSet = oRSTicketDS.RSTicketDS(pBaseDeDatos, pServidor, lIdVentaE)
        Dim oRepDocSubReporte As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        oRepDocSubReporte.Load(lRutaYNombreArchivoTicket)


        oRepDocSubReporte.Subreports("rptEncabezadoTkt80.rpt").SetDataSource(lDataSet.Tables("Membrete"))
        oRepDocSubReporte.SetDataSource(lDataSet.Tables("Detalle"))
        oRepDocSubReporte.Subreports("siImpuestos").SetDataSource(lDataSet.Tables("Impuestos"))
        oRepDocSubReporte.Subreports("rptLeyendaTkt80.rpt").SetDataSource(lDataSet.Tables("Leyenda"))
        oRepDocSubReporte.Subreports("siCalendario").SetDataSource(lDataSet.Tables("Calendario"))

        ' The viewer form is shown modally and disposed as soon as it closes.
        Dim ofrmVentaOriginal As New frmVentaOriginal
        ofrmVentaOriginal.CrystalReportViewer1.ReportSource = oRepDocSubReporte
        ofrmVentaOriginal.CrystalReportViewer1.Show()
        ofrmVentaOriginal.CrystalReportViewer1.Visible = True
        ofrmVentaOriginal.StartPosition = FormStartPosition.CenterScreen
        ofrmVentaOriginal.ShowDialog()
        ofrmVentaOriginal.Dispose()

    End Sub
    ''' <summary>
    ''' Prints the purchase order for the current row through clsMostrarOC, passing the document
    ''' number from column 0 and the supplier from column 1. A document number of 0, from a blank or
    ''' non-numeric cell, shows a message instead; the supplier number is not checked and goes
    ''' through as 0 when absent.
    ''' </summary>
    Private Sub btnImprimirClick()
        Dim lNumeroDeDocumento As Integer = 0
        Dim lNumeroDeProveedor As Integer = 0

        If dgvPedidos.Rows.Count = 0 Then
            Exit Sub
        End If
        If IsNumeric(dgvPedidos.Item(0, pRenglon).Value) Then
            lNumeroDeDocumento = CType(dgvPedidos.Item(0, pRenglon).Value, Integer)
        End If
        If IsNumeric(dgvPedidos.Item(1, pRenglon).Value) Then
            lNumeroDeProveedor = CType(dgvPedidos.Item(1, pRenglon).Value, Integer)
        End If
        If lNumeroDeDocumento > 0 Then
            Dim oclsMostrarOC As New clsMostrarOC.clsMostrarOC
            oclsMostrarOC.MostrarOrdenDeCompra(pServidor, pBaseDeDatos, pDGyCP, lNumeroDeDocumento, lNumeroDeProveedor,
                                               pPrefijo)
        Else
            MsgBox("Numero de proveedor no asignado. Verifique.", MsgBoxStyle.Exclamation, "PROVEEDOR")
        End If
    End Sub

    ''' <summary>
    ''' ValidarInformacion is the gate; only on True is the list reloaded from page one with the
    ''' filters now on screen.
    ''' </summary>
    Private Sub btnProcesarClick()
        If ValidarInformacion() = True Then
            AccionTeclaInicio()
        End If
    End Sub
    Public Sub InicializarControl()
        tbAlmacenNombre.Text = pAlmacenNombre.Trim
        pCargando = True
        cmbEstado.SelectedIndex = 0
        pCargando = False
    End Sub
    ''' <summary>
    ''' Fills the grid from a data reader exactly as the DataSet overload below does; it reads until
    ''' Read returns False and does not close the reader, so the caller owns closing it.
    ''' </summary>
    Private Sub MoverInformacionAPantalla(ByVal rsData As OleDb.OleDbDataReader)

        dgvPedidos.Rows.Clear()
        dgvPedidos.DataSource = Nothing
        Do While rsData.Read

            Dim row As [Object]() = New [Object](18) {}
            dgvPedidos.Rows.Add(row)

            dgvPedidos.Item(0, dgvPedidos.Rows.Count - 1).Value = rsData.Item("IdPedidoE")
            dgvPedidos.Item(1, dgvPedidos.Rows.Count - 1).Value = rsData.Item("Proveedor")
            dgvPedidos.Item(2, dgvPedidos.Rows.Count - 1).Value = rsData.Item("ProveedorNombre").ToString
            dgvPedidos.Item(3, dgvPedidos.Rows.Count - 1).Value = rsData.Item("AlmacenCompra")
            dgvPedidos.Item(4, dgvPedidos.Rows.Count - 1).Value = rsData.Item("AlmacenNombreCompra").ToString
            dgvPedidos.Item(5, dgvPedidos.Rows.Count - 1).Value = rsData.Item("FechaPedido")
            dgvPedidos.Item(6, dgvPedidos.Rows.Count - 1).Value = rsData.Item("HoraPedido")
            dgvPedidos.Item(7, dgvPedidos.Rows.Count - 1).Value = rsData.Item("Moneda").ToString
            dgvPedidos.Item(8, dgvPedidos.Rows.Count - 1).Value = Format(rsData.Item("TipoCambio"), "###,###,###,##0.00##")
            dgvPedidos.Item(9, dgvPedidos.Rows.Count - 1).Value = rsData.Item("Cliente")
            dgvPedidos.Item(10, dgvPedidos.Rows.Count - 1).Value = rsData.Item("ClienteNombre").ToString
            dgvPedidos.Item(11, dgvPedidos.Rows.Count - 1).Value = Format(rsData.Item("Cantidad"), "###,###,###,##0.000")
            dgvPedidos.Item(12, dgvPedidos.Rows.Count - 1).Value = Format(rsData.Item("ImportePedido"), "###,###,###,##0.00####")
            dgvPedidos.Item(13, dgvPedidos.Rows.Count - 1).Value = Format(rsData.Item("ImportePedidoMN"), "###,###,###,##0.00####")
            dgvPedidos.Item(14, dgvPedidos.Rows.Count - 1).Value = rsData.Item("Estatus").ToString
            dgvPedidos.Item(15, dgvPedidos.Rows.Count - 1).Value = rsData.Item("Operacion cancelada").ToString
            dgvPedidos.Item(16, dgvPedidos.Rows.Count - 1).Value = rsData.Item("ProductoSobrePedido").ToString
            If IsDBNull(rsData.Item("IdVentaE")) Or IsNothing(rsData.Item("IdVentaE")) Then
                dgvPedidos.Item(17, dgvPedidos.Rows.Count - 1).Value = ""
            Else
                dgvPedidos.Item(17, dgvPedidos.Rows.Count - 1).Value = rsData.Item("IdVentaE")
            End If

            If rsData.Item("Estatus").ToString = "S" Then
                dgvPedidos.Rows(dgvPedidos.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Gold
            ElseIf rsData.Item("Estatus").ToString = "R" Then
                dgvPedidos.Rows(dgvPedidos.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGreen
            End If

        Loop
        dgvPedidos.Columns(3).Visible = False
        dgvPedidos.Columns(4).Visible = False
        dgvPedidos.AutoResizeColumns()

    End Sub
    ''' <summary>
    ''' Clears the grid and rebuilds it from the "Pedidos" table, one grid row per record, writing
    ''' each field into a fixed column index that must match the column order in
    ''' InitializeComponent.
    ''' </summary>
    Private Sub MoverInformacionAPantalla(ByVal dsData As DataSet)

        dgvPedidos.Rows.Clear()
        dgvPedidos.DataSource = Nothing
        For Each row As DataRow In dsData.Tables("Pedidos").Rows

            ' Each row is added empty and then filled cell by cell at Rows.Count - 1, which is the
            ' new row because AllowUserToAddRows is False and no placeholder row sits at the end.
            Dim rows As [Object]() = New [Object](18) {}
            dgvPedidos.Rows.Add(rows)

            dgvPedidos.Item(0, dgvPedidos.Rows.Count - 1).Value = row("IdPedidoE")
            dgvPedidos.Item(1, dgvPedidos.Rows.Count - 1).Value = row("Proveedor")
            dgvPedidos.Item(2, dgvPedidos.Rows.Count - 1).Value = row("ProveedorNombre").ToString
            dgvPedidos.Item(3, dgvPedidos.Rows.Count - 1).Value = row("AlmacenCompra")
            dgvPedidos.Item(4, dgvPedidos.Rows.Count - 1).Value = row("AlmacenNombreCompra").ToString
            dgvPedidos.Item(5, dgvPedidos.Rows.Count - 1).Value = row("FechaPedido")
            dgvPedidos.Item(6, dgvPedidos.Rows.Count - 1).Value = row("HoraPedido")
            dgvPedidos.Item(7, dgvPedidos.Rows.Count - 1).Value = row("Moneda").ToString
            ' Numeric columns are stored as formatted strings. TipoCambio shows two to four
            ' decimals, so 17.5 becomes "17.50" and 17.12345 becomes "17.1235"; Cantidad always
            ' shows three, 12 becoming "12.000"; the amounts show two to six, 1234.5 becoming
            ' "1,234.50".
            dgvPedidos.Item(8, dgvPedidos.Rows.Count - 1).Value = Format(row("TipoCambio"), "###,###,###,##0.00##")
            dgvPedidos.Item(9, dgvPedidos.Rows.Count - 1).Value = row("Cliente")
            dgvPedidos.Item(10, dgvPedidos.Rows.Count - 1).Value = row("ClienteNombre").ToString
            dgvPedidos.Item(11, dgvPedidos.Rows.Count - 1).Value = Format(row("Cantidad"), "###,###,###,##0.000")
            dgvPedidos.Item(12, dgvPedidos.Rows.Count - 1).Value = Format(row("ImportePedido"), "###,###,###,##0.00####")
            dgvPedidos.Item(13, dgvPedidos.Rows.Count - 1).Value = Format(row("ImportePedidoMN"), "###,###,###,##0.00####")
            dgvPedidos.Item(14, dgvPedidos.Rows.Count - 1).Value = row("Estatus").ToString
            dgvPedidos.Item(15, dgvPedidos.Rows.Count - 1).Value = row("Operacion cancelada").ToString
            dgvPedidos.Item(16, dgvPedidos.Rows.Count - 1).Value = row("ProductoSobrePedido").ToString
            ' A null IdVentaE becomes an empty string, which btnConsultarIdVentaE reads back as 0
            ' through its IsNumeric check.
            If IsDBNull(row("IdVentaE")) Or IsNothing(row("IdVentaE")) Then
                dgvPedidos.Item(17, dgvPedidos.Rows.Count - 1).Value = ""
            Else
                dgvPedidos.Item(17, dgvPedidos.Rows.Count - 1).Value = row("IdVentaE")
            End If

            ' "S" rows are painted Gold and "R" rows LightGreen, the same colors as the two
            ' status-strip labels that act as a legend; other statuses keep the default and
            ' alternating row colors.
            If row("Estatus").ToString = "S" Then
                dgvPedidos.Rows(dgvPedidos.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Gold
            ElseIf row("Estatus").ToString = "R" Then
                dgvPedidos.Rows(dgvPedidos.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGreen
            End If

        Next
        ' Columns 3 and 4, the warehouse number and name, are hidden after every load, and
        ' AutoResizeColumns then fits the remaining columns to the new content.
        dgvPedidos.Columns(3).Visible = False
        dgvPedidos.Columns(4).Visible = False
        dgvPedidos.AutoResizeColumns()

    End Sub

    ''' <summary>
    ''' lTamañoDePagina fixes every PaginarPedidos call at 50 rows per page; the current page number
    ''' lives in tbPagina and the total in tbPaginas.
    ''' </summary>
    Private lPagina As Integer = 1
    Private lTamañoDePagina As Integer = 50
    ''' <summary>
    ''' Reloads the page number typed in tbPagina without clamping; text that is not numeric becomes
    ''' page 0. Whatever PaginarPedidos leaves in lTotalDePaginas is written to tbPaginas, and
    ''' tbPagina is rewritten with the page actually requested.
    ''' </summary>
    Private Sub AccionPaginaEspecifica()
        Me.Cursor = Cursors.WaitCursor
        ' DoEvents lets the wait cursor paint before the query blocks the UI thread.
        Application.DoEvents()

        Dim lPaginaAIr As Integer = 0
        Dim lTotalDePaginas As Integer = 0

        'Convertir la pagina a un valor numerico
        If IsNumeric(tbPagina.Text) Then
            lPaginaAIr = CType(tbPagina.Text.Trim, Integer)
        End If

        Dim lDsData As New DataSet

        Dim lNumeroDeProveedor As Integer = 0
        Dim lIndicadorDeEstatus As String = ""
        Dim lFechaDesde = Nothing
        Dim lFechaHasta = Nothing
        ' This filter block is repeated in ObtenerInformacion and in each paging routine; a change
        ' to the filter has to be made in every copy or pages will disagree with each other.
        If IsNumeric(tbProveedor.Text) Then
            lNumeroDeProveedor = CType(tbProveedor.Text, Integer)
        End If

        If cmbEstado.SelectedIndex >= 0 Then
            Select Case cmbEstado.Text
                Case "Todos"
                    lIndicadorDeEstatus = ""
                Case "Solicitados"
                    lIndicadorDeEstatus = "S"
                Case "Recibidos"
                    lIndicadorDeEstatus = "R"
                Case "Cancelados"
                    lIndicadorDeEstatus = "C"
            End Select
        End If

        If chbPorFecha.Checked = True Then
            lFechaDesde = dtpFechaDesde.Value
            lFechaHasta = dtpFechaHasta.Value
        Else
            lFechaDesde = DBNull.Value
            lFechaHasta = DBNull.Value
        End If
        lDsData = oMantPedidos.PaginarPedidos(pServidor, pBaseDeDatos, pAlmacen, lNumeroDeProveedor,
                                              lIndicadorDeEstatus, lFechaDesde, lFechaHasta, lPaginaAIr,
                                              lTamañoDePagina, lTotalDePaginas)


        ' When the table is absent or empty the grid is cleared, so no rows from the previous
        ' query stay visible; the page boxes are updated either way.
        dgvPedidos.Rows.Clear()
        If lDsData.Tables.Contains("Pedidos") = True Then
            If lDsData.Tables("Pedidos").Rows.Count > 0 Then
                MoverInformacionAPantalla(lDsData)
            End If
        End If

        tbPagina.Text = lPaginaAIr
        tbPaginas.Text = lTotalDePaginas

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Always requests page 1 with the current filters; it runs on load, after Buscar and after
    ''' adding an order, so a new filter never starts on an old page number.
    ''' </summary>
    Private Sub AccionTeclaInicio()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim lPaginaAIr As Integer = 1
        Dim lTotalDePaginas As Integer = 0
        Dim lDsData As New DataSet
        Dim lNumeroDeProveedor As Integer = 0
        Dim lIndicadorDeEstatus As String = ""
        Dim lFechaDesde = Nothing
        Dim lFechaHasta = Nothing
        If IsNumeric(tbProveedor.Text) Then
            lNumeroDeProveedor = CType(tbProveedor.Text, Integer)
        End If

        If cmbEstado.SelectedIndex >= 0 Then
            Select Case cmbEstado.Text
                Case "Todos"
                    lIndicadorDeEstatus = ""
                Case "Solicitados"
                    lIndicadorDeEstatus = "S"
                Case "Recibidos"
                    lIndicadorDeEstatus = "R"
                Case "Cancelados"
                    lIndicadorDeEstatus = "C"
            End Select
        End If
        ' A DateTimePicker Value carries a time of day along with the date, and both bounds are
        ' sent as they stand.
        If chbPorFecha.Checked = True Then
            lFechaDesde = dtpFechaDesde.Value
            lFechaHasta = dtpFechaHasta.Value
        Else
            lFechaDesde = DBNull.Value
            lFechaHasta = DBNull.Value
        End If

        lDsData = oMantPedidos.PaginarPedidos(pServidor, pBaseDeDatos, pAlmacen, lNumeroDeProveedor,
                                              lIndicadorDeEstatus, lFechaDesde, lFechaHasta, lPaginaAIr,
                                              lTamañoDePagina, lTotalDePaginas)


        dgvPedidos.Rows.Clear()
        If lDsData.Tables.Contains("Pedidos") = True Then
            If lDsData.Tables("Pedidos").Rows.Count > 0 Then
                MoverInformacionAPantalla(lDsData)
            End If
        End If

        tbPagina.Text = lPaginaAIr
        tbPaginas.Text = lTotalDePaginas

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Targets the last page using the total left in tbPaginas by the previous query; with "7"
    ''' there, page 7 is requested and the total is then refreshed from the new result.
    ''' </summary>
    Private Sub AccionTeclaFin()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim lPaginaAIr As Integer = 0
        Dim lTotalDePaginas As Integer = 0
        Dim lDsData As New DataSet

        If IsNumeric(tbPaginas.Text) Then
            Integer.TryParse(tbPaginas.Text, lPaginaAIr)
        End If

        If lPaginaAIr > CType(tbPaginas.Text.Trim, Integer) Then
            lPaginaAIr = CType(tbPaginas.Text.Trim, Integer)
        End If
        Dim lNumeroDeProveedor As Integer = 0
        Dim lIndicadorDeEstatus As String = ""
        Dim lFechaDesde = Nothing
        Dim lFechaHasta = Nothing
        If IsNumeric(tbProveedor.Text) Then
            lNumeroDeProveedor = CType(tbProveedor.Text, Integer)
        End If

        If cmbEstado.SelectedIndex >= 0 Then
            Select Case cmbEstado.Text
                Case "Todos"
                    lIndicadorDeEstatus = ""
                Case "Solicitados"
                    lIndicadorDeEstatus = "S"
                Case "Recibidos"
                    lIndicadorDeEstatus = "R"
                Case "Cancelados"
                    lIndicadorDeEstatus = "C"
            End Select
        End If

        If chbPorFecha.Checked = True Then
            lFechaDesde = dtpFechaDesde.Value
            lFechaHasta = dtpFechaHasta.Value
        Else
            lFechaDesde = DBNull.Value
            lFechaHasta = DBNull.Value
        End If
        lDsData = oMantPedidos.PaginarPedidos(pServidor, pBaseDeDatos, pAlmacen, lNumeroDeProveedor,
                                              lIndicadorDeEstatus, lFechaDesde, lFechaHasta, lPaginaAIr,
                                              lTamañoDePagina, lTotalDePaginas)


        dgvPedidos.Rows.Clear()
        If lDsData.Tables.Contains("Pedidos") = True Then
            If lDsData.Tables("Pedidos").Rows.Count > 0 Then
                MoverInformacionAPantalla(lDsData)
            End If
        End If

        tbPagina.Text = lPaginaAIr
        tbPaginas.Text = lTotalDePaginas

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Steps back one page, clamped at 1: from page 3 it requests 2, and from page 1 it computes 0
    ''' and asks for page 1 again.
    ''' </summary>
    Private Sub AccionFlechaIzquierda()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim lPaginaAIr As Integer = 0
        Dim lTotalDePaginas As Integer = 0
        Dim lDsData As New DataSet

        If IsNumeric(tbPagina.Text) Then
            Integer.TryParse(tbPagina.Text, lPaginaAIr)
        End If
        lPaginaAIr = lPaginaAIr - 1
        If lPaginaAIr < 1 Then
            lPaginaAIr = 1
        End If

        Dim lNumeroDeProveedor As Integer = 0
        Dim lIndicadorDeEstatus As String = ""
        Dim lFechaDesde = Nothing
        Dim lFechaHasta = Nothing
        If IsNumeric(tbProveedor.Text) Then
            lNumeroDeProveedor = CType(tbProveedor.Text, Integer)
        End If

        If cmbEstado.SelectedIndex >= 0 Then
            Select Case cmbEstado.Text
                Case "Todos"
                    lIndicadorDeEstatus = ""
                Case "Solicitados"
                    lIndicadorDeEstatus = "S"
                Case "Recibidos"
                    lIndicadorDeEstatus = "R"
                Case "Cancelados"
                    lIndicadorDeEstatus = "C"
            End Select
        End If
        If chbPorFecha.Checked = True Then
            lFechaDesde = dtpFechaDesde.Value
            lFechaHasta = dtpFechaHasta.Value
        Else
            lFechaDesde = DBNull.Value
            lFechaHasta = DBNull.Value
        End If
        lDsData = oMantPedidos.PaginarPedidos(pServidor, pBaseDeDatos, pAlmacen, lNumeroDeProveedor,
                                              lIndicadorDeEstatus, lFechaDesde, lFechaHasta, lPaginaAIr,
                                              lTamañoDePagina, lTotalDePaginas)
        dgvPedidos.Rows.Clear()
        If lDsData.Tables.Contains("Pedidos") = True Then
            If lDsData.Tables("Pedidos").Rows.Count > 0 Then
                MoverInformacionAPantalla(lDsData)
            End If
        End If

        tbPagina.Text = lPaginaAIr
        tbPaginas.Text = lTotalDePaginas

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Steps forward one page, clamped to the last known total: with tbPagina "3" and tbPaginas "5"
    ''' it requests 4, and with "5" of "5" it requests 5 again. When the total is 0, as after an
    ''' empty result, the target drops to 0.
    ''' </summary>
    Private Sub AccionFlechaDerecha()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim lPaginaAIr As Integer = 0
        Dim lTotalDePaginas As Integer = 0
        Dim lDsData As New DataSet

        If IsNumeric(tbPagina.Text) Then
            Integer.TryParse(tbPagina.Text, lPaginaAIr)
        End If
        lPaginaAIr = lPaginaAIr + 1

        If IsNumeric(tbPaginas.Text) Then
            Integer.TryParse(tbPaginas.Text, lTotalDePaginas)
        End If

        If lPaginaAIr > lTotalDePaginas Then
            lPaginaAIr = lTotalDePaginas
        End If

        Dim lNumeroDeProveedor As Integer = 0
        Dim lIndicadorDeEstatus As String = ""
        Dim lFechaDesde = Nothing
        Dim lFechaHasta = Nothing
        If IsNumeric(tbProveedor.Text) Then
            lNumeroDeProveedor = CType(tbProveedor.Text, Integer)
        End If

        If cmbEstado.SelectedIndex >= 0 Then
            Select Case cmbEstado.Text
                Case "Todos"
                    lIndicadorDeEstatus = ""
                Case "Solicitados"
                    lIndicadorDeEstatus = "S"
                Case "Recibidos"
                    lIndicadorDeEstatus = "R"
                Case "Cancelados"
                    lIndicadorDeEstatus = "C"
            End Select
        End If
        If chbPorFecha.Checked = True Then
            lFechaDesde = dtpFechaDesde.Value
            lFechaHasta = dtpFechaHasta.Value
        Else
            lFechaDesde = DBNull.Value
            lFechaHasta = DBNull.Value
        End If
        lDsData = oMantPedidos.PaginarPedidos(pServidor, pBaseDeDatos, pAlmacen, lNumeroDeProveedor,
                                              lIndicadorDeEstatus, lFechaDesde, lFechaHasta, lPaginaAIr,
                                              lTamañoDePagina, lTotalDePaginas)
        dgvPedidos.Rows.Clear()
        If lDsData.Tables.Contains("Pedidos") = True Then
            If lDsData.Tables("Pedidos").Rows.Count > 0 Then
                MoverInformacionAPantalla(lDsData)
            End If
        End If

        tbPagina.Text = lPaginaAIr
        tbPaginas.Text = lTotalDePaginas

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    Private Sub AccionTeclaIntro(ByVal Esconder As Boolean)

    End Sub

End Class

Imports garveVex.clsBuscarP
Partial Public Class ucCompras
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The properties must be set before the user acts, because every handler forwards these values
    ''' to the forms it opens.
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
    ''' <summary>
    ''' The only readable property here; add and delete pass this value to the purchase form, while
    ''' the order viewer gets mdlDefinicionesGlobales.pDGyCP instead.
    ''' </summary>
    Public Property DGyCP() As System.Data.DataSet
        Get
            Return pDGyCP
        End Get
        Set(value As System.Data.DataSet)
            pDGyCP = value
        End Set
    End Property
    Public WriteOnly Property FechaDeOperacion() As Date
        Set(ByVal value As Date)
            pFechaDeOperacion = value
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
    Public WriteOnly Property Grupo() As Integer
        Set(ByVal value As Integer)
            pGrupo = value
        End Set
    End Property
    Public WriteOnly Property PFIJO()
        Set(value)
            pPFIJO = value
        End Set
    End Property


    ''' <summary>
    ''' The date panel follows the checkbox, and the darker color marks the date filter as active.
    ''' </summary>
    Private Sub chbPorFecha_CheckedChanged(sender As Object, e As EventArgs) Handles chbPorFecha.CheckedChanged
        If chbPorFecha.Checked = True Then
            chbPorFecha.BackColor = Color.DarkOrange
            pnlFechas.Enabled = True
        Else
            chbPorFecha.BackColor = Color.Orange
            pnlFechas.Enabled = False
        End If
    End Sub

    Private Sub dgvCompras_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCompras.CellClick
        ' Row-header clicks report a column index of -1 and are ignored here.
        If e.ColumnIndex >= 0 Then
            If dgvCompras.Columns.Item(e.ColumnIndex).Name = "dgvIdCompra" Then

                ' Clicking the id column runs the same query as the Consultar button.
                btnConsultarClick()

            ElseIf dgvCompras.Columns.Item(e.ColumnIndex).Name = "dgvSituacion" Then
                ' Only explains the C/I codes shown in the situation column; nothing in the grid
                ' changes.
                Dim mensaje As String = "Especifica la situacion del registro de compra." + vbCrLf +
                "    C) Capturado." + vbCrLf +
                "    I) Ingresado."
                MsgBox(mensaje, MsgBoxStyle.Information, "SITUACIÓN DE LA COMPRA")
            ElseIf dgvCompras.Columns.Item(e.ColumnIndex).Name = "dgvOrdenDeCompra" Then

                Dim pIdPedidoE As Integer = 0
                ' With an empty grid there is no row to read an order id from, so nothing opens.
                If dgvCompras.Rows.Count > 0 Then
                    ' The order id comes from column rc_OrdenDeCompra of the row in pRenglon.
                    pIdPedidoE = CInt(dgvCompras.Item(rc_OrdenDeCompra, pRenglon).Value)
                    Dim consultar As frmConsultarPedido = New frmConsultarPedido
                    With consultar.UcConsultarPedido1
                        .Servidor = pServidor
                        .BaseDeDatos = pBaseDeDatos
                        .DGyCP = mdlDefinicionesGlobales.pDGyCP
                        .FechaDeOperacion = pFechaDeOperacion
                        .ProcesoDeOperacion = 7
                        .IdPedidoE = pIdPedidoE
                        .Usuario = pUsuario
                        .Prefijo = pPFIJO
                    End With
                    ' InicializarControl runs only after every property above has been assigned.
                    consultar.UcConsultarPedido1.InicializarControl()
                    consultar.WindowState = FormWindowState.Normal
                    ' Show is non-modal, so the purchase list stays usable while the order is
                    ' open.
                    consultar.Show()
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Each paging button only delegates to its matching Accion routine, where the paging work
    ''' happens.
    ''' </summary>
    Private Sub btnInicio_Click(sender As Object, e As EventArgs) Handles btnInicio.Click
        AccionTeclaInicio() ' Voy al inicio de las compras.
    End Sub

    Private Sub btnAtras_Click(sender As Object, e As EventArgs) Handles btnAtras.Click
        AccionFlechaIzquierda() ' Retrocedo en el PageControl
    End Sub

    Private Sub btnAdelante_Click(sender As Object, e As EventArgs) Handles btnAdelante.Click
        AccionFlechaDerecha() ' Avanzo en el PageControl
    End Sub
    Private Sub btnFinal_Click(sender As Object, e As EventArgs) Handles btnFinal.Click
        AccionTeclaFin()    ' Voy al final de las compras
    End Sub

    Private Sub btnAgregar_Click(sender As Object, e As EventArgs) Handles btnAgregar.Click
        ' The same purchase form is used for adding and deleting; this path passes
        ' ProcesoDeOperacion 2, the delete path passes 4.
        Dim proveedor As Integer = 0
        Dim compraIndividual As frmCompraIndividual = New frmCompraIndividual()
        compraIndividual.UcCompraIndividual1.BaseDeDatos = pBaseDeDatos
        compraIndividual.UcCompraIndividual1.Servidor = pServidor
        compraIndividual.UcCompraIndividual1.AlmacenCompra = pAlmacen
        compraIndividual.UcCompraIndividual1.AlmacenNombre = pAlmacenNombre
        compraIndividual.UcCompraIndividual1.DGyCP = pDGyCP
        compraIndividual.UcCompraIndividual1.ProcesoDeOperacion = 2
        compraIndividual.UcCompraIndividual1.NombreDeUsuario = pUsuario
        ' Prefills the supplier only when the filter box holds a positive number: "  15 " trims to
        ' non-empty, is numeric and gives 15, so 15 and the name box are passed; "abc", "0" or
        ' "-3" all end as supplier 0 with a blank name.
        If tbProveedor.Text.Trim().Length > 0 Then
            If IsNumeric(tbProveedor.Text) Then
                proveedor = CInt(tbProveedor.Text)
            Else
                proveedor = 0
            End If
            If proveedor > 0 Then
                compraIndividual.UcCompraIndividual1.Proveedor = proveedor
                compraIndividual.UcCompraIndividual1.NombreProveedor = tbNombreProveedor.Text.Trim()
            Else
                compraIndividual.UcCompraIndividual1.Proveedor = 0
                compraIndividual.UcCompraIndividual1.NombreProveedor = ""
            End If
        Else
            compraIndividual.UcCompraIndividual1.Proveedor = 0
            compraIndividual.UcCompraIndividual1.NombreProveedor = ""
        End If

        compraIndividual.UcCompraIndividual1.InicializarControl()
        compraIndividual.WindowState = FormWindowState.Maximized
        ' ShowDialog blocks, so the list reload below runs only after the purchase form closes.
        compraIndividual.ShowDialog()
        ' After adding, the list is reloaded from its first page through AccionTeclaInicio.
        AccionTeclaInicio()
        compraIndividual.Dispose()
        compraIndividual = Nothing
    End Sub

    Private Sub btnBorrarDocumento_Click(sender As Object, e As EventArgs) Handles btnBorrarDocumento.Click
        ' Setting the index to -1 leaves no document type selected, clearing that filter.
        cmbTipoDeDocumento.SelectedIndex = -1
    End Sub

    Private Sub btnBuscarProveedor_Click(sender As Object, e As EventArgs) Handles btnBuscarProveedor.Click
        ' These literals name the source and the key and name fields for the supplier search; its
        ' results are read back from pCampoDevuelto and pCampoDevueltoM after the call.
        Dim pBD = "AVI010PRV"
        Dim pCampo = "Proveedor"
        Dim pCampoM = "Nombre"
        Dim pCampoDevuelto As Object = Nothing
        Dim pCampoDevueltoM As Object = Nothing

        Dim buscarP As clsBuscarProveedor.clsBuscarProveedor = New clsBuscarProveedor.clsBuscarProveedor()
        buscarP.BuscarProveedor(pServidor, pBaseDeDatos, pBD, pCampo, pCampoM, pCampoDevuelto, pCampoDevueltoM)

        ' The text boxes change only when a non-blank key comes back; if the name comes back as
        ' Nothing, the name box keeps its previous text.
        If Not IsNothing(pCampoDevuelto) Then
            If pCampoDevuelto.ToString.Trim.Length > 0 Then
                tbProveedor.Text = pCampoDevuelto.ToString.Trim
                If Not IsNothing(pCampoDevueltoM) Then
                    tbNombreProveedor.Text = pCampoDevueltoM.ToString.Trim
                End If
            End If
        End If

    End Sub
    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        btnConsultarClick()
    End Sub

    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click

        Dim pIdCompraE As Integer = 0
        Dim pPassUsatkn As Object = Nothing

        ' Guards the cell reads below, which need at least one row.
        If dgvCompras.Rows.Count = 0 Then
            MsgBox("No hay ningun documumento registrado para eliminar.", MsgBoxStyle.Information, "SIN DOCUMENTOS REGISTRADOS")
            Return
        End If

        ' A non-numeric id cell leaves pIdCompraE at 0, and the purchase form is still opened with
        ' that value.
        If IsNumeric(dgvCompras.Item(0, pRenglon).Value) Then
            pIdCompraE = dgvCompras.Item(0, pRenglon).Value
        End If
        'Voy a validar si el documento ya puede eliminarse
        If dgvCompras.Item(6, pRenglon).Value = "I" Then
            ' Column 6 holds the situation code; a value of "I" means the goods are already in
            ' stock, so the user must give an authorization token before continuing.
            Dim mensaje As String = "El documento ya ha sido ingresado a existencia. Solo se permite eliminar mediante autorización. Desea ingresar clave?"
            ' The default button is No, so pressing Enter cancels the delete.
            If MsgBox(mensaje, MsgBoxStyle.YesNo Or MsgBoxStyle.Information Or MsgBoxStyle.DefaultButton2, "INGRESAR CLAVE") <> MsgBoxResult.Yes Then
                Return
            End If
            Dim usatkn As clsCrearUsaTKN.clsUsaTKN
            usatkn = New clsCrearUsaTKN.clsUsaTKN()

            ' The token check gets the group, user and purchase id, and its verdict is read from
            ' pPassUsatkn rather than from the returned integer.
            Dim resultado As Integer = usatkn.UsarToken(pServidor, pBaseDeDatos, pGrupo, pUsuario, pIdCompraE, pPassUsatkn)

            ' Only the exact value "NOK" stops the delete; any other value lets it continue to the
            ' purchase form.
            If pPassUsatkn = "NOK" Then
                Return
            End If

        End If

        Dim frmCompraIndividual As frmCompraIndividual = New frmCompraIndividual()
        With frmCompraIndividual.UcCompraIndividual1
            .BaseDeDatos = pBaseDeDatos
            .Servidor = pServidor
            .AlmacenCompra = pAlmacen
            .AlmacenNombre = pAlmacenNombre
            .DGyCP = pDGyCP
            ' The deletion itself is handled by the purchase form, opened with process 4 and the
            ' chosen purchase id.
            .ProcesoDeOperacion = 4
            .IdCompraE = pIdCompraE
            .NombreDeUsuario = pUsuario
        End With
        frmCompraIndividual.UcCompraIndividual1.InicializarControl()
        frmCompraIndividual.WindowState = FormWindowState.Maximized
        frmCompraIndividual.ShowDialog()
        frmCompraIndividual.Dispose()
        ' After the form closes, AccionPaginaEspecifica is called instead of going back to the
        ' first page as the add path does.
        AccionPaginaEspecifica()
    End Sub


End Class

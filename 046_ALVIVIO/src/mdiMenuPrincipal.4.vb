Partial Public Class mdiMenuPrincipal
    Inherits System.Windows.Forms.Form


#Region "Almacén"

    ''' <summary>
    ''' Opens the purchases report as a maximized child. The paired DoEvents calls let the cursor
    ''' changes paint before and after the form is built.
    ''' </summary>
    Private Sub AlmRepComCompras_Click(sender As Object, e As EventArgs) Handles AlmRepComCompras.Click
        Me.Cursor = Cursors.WaitCursor
        ' Processes pending window messages so the wait cursor set just above is drawn before the
        ' slower form construction starts.
        Application.DoEvents()
        Dim frmR As New frmReporteCompras
        With frmR.UcRepAlamacenCompras1
            .BDD = gBaseDeDatos
            .SRV = gServer
            .DGyCP = dsDGyCP
            .Almacen = gAlmacen
            .AlmacenNombre = gAlmacenNombre
            ' NombreDeUsuario receives gNombre here, whereas the offers, general purchases and
            ' cash-flow screens receive gUsuario in a property of the same name.
            .NombreDeUsuario = gNombre
        End With
        frmR.UcRepAlamacenCompras1.InicializarControl()
        frmR.MdiParent = Me
        frmR.WindowState = FormWindowState.Maximized
        frmR.Show()
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub 'AlmRepComCompras_Click

    Private Sub AlmRepVentas_Click(sender As Object, e As EventArgs) Handles AlmRepVentas.Click
    End Sub 'AlmRepVentas_Click

    Private Sub AlmEstCompras_Click(sender As Object, e As EventArgs) Handles AlmEstCompras.Click
    End Sub 'AlmEstCompras_Click

    Private Sub AlmEstVentas_Click(sender As Object, e As EventArgs) Handles AlmEstVentas.Click
    End Sub 'AlmEstVentas_Click


#End Region

#Region "Compras"

    ''' <summary>
    ''' Opens the purchases screen as a maximized child. Besides the usual session values, it passes
    ''' the user group gGrupo, which no other screen in this file receives.
    ''' </summary>
    Private Sub ComCompras_Click(sender As Object, e As EventArgs) Handles ComCompras.Click
        Me.Cursor = Cursors.WaitCursor
        Dim frmN As New frmCompras
        With frmN.UcCompras1
            .Servidor = gServer
            .BaseDeDatos = gBaseDeDatos
            .DGyCP = dsDGyCP
            .Almacen = gAlmacen
            .AlmacenNombre = gAlmacenNombre
            ' Trim strips leading and trailing spaces from the user name. Calling Trim on a
            ' Nothing gUsuario would raise a NullReferenceException before the form is shown.
            .Usuario = gUsuario.Trim
            .Grupo = gGrupo
        End With
        frmN.UcCompras1.InicializarControl()
        frmN.MdiParent = Me
        frmN.WindowState = FormWindowState.Maximized
        frmN.Show()
        Me.Cursor = Cursors.Default
    End Sub 'ComCompras_Click

    ''' <summary>
    ''' Opens purchase orders as a maximized child. This control takes the prefix through a property
    ''' spelled PFIJO and also receives the national currency, unlike the plain purchases screen.
    ''' </summary>
    Private Sub ComOrdenesDeCompra_Click(sender As Object, e As EventArgs) Handles ComOrdenesDeCompra.Click
        Me.Cursor = Cursors.WaitCursor
        Dim frmN As New frmOrdenesDeCompra
        With frmN.UcOrdenesDeCompra1
            .Servidor = gServer
            .BaseDeDatos = gBaseDeDatos
            .DGyCP = dsDGyCP
            .Almacen = gAlmacen
            .AlmacenNombre = gAlmacenNombre
            .Usuario = gUsuario.Trim
            .PFIJO = Prefijo
            .MonedaNacional = gMonedaNacional
        End With
        frmN.UcOrdenesDeCompra1.InicializarControl()
        frmN.MdiParent = Me
        frmN.WindowState = FormWindowState.Maximized
        frmN.Show()
        Me.Cursor = Cursors.Default
    End Sub 'ComOrdenesDeCompra_Click

    ''' <summary>
    ''' Opens the product subdivision screen as a maximized child. It is the only screen here that
    ''' gets both the national currency code and its name.
    ''' </summary>
    Private Sub ComSubDivisionDeProducto_Click(sender As Object, e As EventArgs) Handles ComSubDivisionDeProducto.Click
        Me.Cursor = Cursors.WaitCursor
        Dim frmC As New frmSDProductos
        With frmC.UcSDProductos1
            .Servidor = gServer
            .BaseDeDatos = gBaseDeDatos
            .DGyCP = dsDGyCP
            .Almacen = gAlmacen
            .AlmacenNombre = gAlmacenNombre
            .MonedaNacional = gMonedaNacional
            .MonedaNacionalNombre = gMonedaNacionalNombre
            .Usuario = gUsuario.Trim
        End With
        frmC.UcSDProductos1.InicializarControl()
        frmC.MdiParent = Me
        frmC.WindowState = FormWindowState.Maximized
        frmC.Show()
        Me.Cursor = Cursors.Default
    End Sub 'ComSubDivisionDeProducto_Click

    ''' <summary>
    ''' Opens product transfers as a maximized child. Unlike most screens here, no
    ''' InicializarControl call follows the property block; the form is shown with only SRV, BDD,
    ''' DGyCP, warehouse and trimmed user set.
    ''' </summary>
    Private Sub ComTransferenciaDeProducto_Click(sender As Object, e As EventArgs) Handles ComTransferenciaDeProducto.Click
        Me.Cursor = Cursors.WaitCursor
        Dim frmC As New frmTransferencias
        With frmC.UcTransferencias1
            .SRV = gServer
            .BDD = gBaseDeDatos
            .DGyCP = dsDGyCP
            .Almacen = gAlmacen
            .AlmacenNombre = gAlmacenNombre
            .Usuario = gUsuario.Trim
        End With
        frmC.MdiParent = Me
        frmC.WindowState = FormWindowState.Maximized
        frmC.Show()
        Me.Cursor = Cursors.Default
    End Sub 'ComTransferenciaDeProducto_Click


    ''' <summary>
    ''' Opens unit-of-measure conversions as a maximized child. As with transfers, the form is shown
    ''' without an InicializarControl call.
    ''' </summary>
    Private Sub ComConversionUDM_Click(sender As Object, e As EventArgs) Handles ComConversionUDM.Click
        Me.Cursor = Cursors.WaitCursor
        Dim frmC As New frmConversiones
        With frmC.UcConversiones1
            .Servidor = gServer
            .BaseDeDatos = gBaseDeDatos
            .DGyCP = dsDGyCP
            .Almacen = gAlmacen
            .AlmacenNombre = gAlmacenNombre
            .Usuario = gUsuario.Trim
        End With
        frmC.MdiParent = Me
        frmC.WindowState = FormWindowState.Maximized
        frmC.Show()
        Me.Cursor = Cursors.Default
    End Sub 'ComConversionUDM_Click



    ''' <summary>
    ''' Opens product kits as a maximized child. Its control gets the national currency and is
    ''' initialized only after all properties are assigned.
    ''' </summary>
    Private Sub ComKitDeProductos_Click(sender As Object, e As EventArgs) Handles ComKitDeProductos.Click
        Me.Cursor = Cursors.WaitCursor
        Dim frmN As New frmKitDeProductos
        With frmN.UcKits1
            .Servidor = gServer
            .BaseDeDatos = gBaseDeDatos
            .DGyCP = dsDGyCP
            .Almacen = gAlmacen
            .AlmacenNombre = gAlmacenNombre
            .MonedaNacional = gMonedaNacional
            .Usuario = gUsuario
        End With
        frmN.UcKits1.InicializarControl()
        frmN.MdiParent = Me
        frmN.WindowState = FormWindowState.Maximized
        frmN.Show()
        Me.Cursor = Cursors.Default
    End Sub 'ComKitDeProductos_Click

    Private Sub ComReportes_Click(sender As Object, e As EventArgs) Handles ComReportes.Click
    End Sub 'ComReportes_Click


    Private Sub ComEstadisticas_Click(sender As Object, e As EventArgs) Handles ComEstadisticas.Click
    End Sub 'ComEstadisticas_Click


#End Region

#Region "Productos"

    ''' <summary>
    ''' Opens the product catalogue as a maximized child. Its control reads from the view
    ''' vw_ComprasCompleto and receives the full set of web store, folder and FTP settings held in
    ''' the session globals.
    ''' </summary>
    Private Sub ProProCatalogo_Click(sender As Object, e As EventArgs) Handles ProProCatalogo.Click
        Me.Cursor = Cursors.WaitCursor
        Dim frmP As New frmCatalogoProductos
        With frmP.UcProductos1
            .SRV = gServer
            .BDD = gBaseDeDatos
            .Almacen = gAlmacen
            .DGyCP = dsDGyCP
            .Tabla = "vw_ComprasCompleto"
            .UtilizarMargenDeUtilidad = gUtilizarMargenDeUtilidad
            .PermitirSeleccionarAlmacen = gPermitirSeleccionarAlmacen
            .MostrarBotones = "0111"
            ' MostrarBotonCYM is turned off here and in every marcas, presentaciones, SAT units,
            ' colores and tallas catalogue. The generic catalogues for percentages and taxes leave
            ' it unset.
            .MostrarBotonCYM = False
            .ServicioPaginaWeb = gServicioPaginaWeb
            .FechaDeInicioWeb = gFechaDeInicioWeb
            .PuertoTiendaWeb = gPuertoTiendaWeb
            .ServicioWebSuspendido = gServicioWebSuspendido
            .MotivoSuspencionWeb = gMotivoSuspencionWeb
            .FechaSuspencionWeb = gFechaSuspencionWeb
            .CarpetaImagenesWeb = gCarpetaImagenesWeb
            .CarpetaInstructivosPDFWeb = gCarpetaInstructivosPDFWeb
            .CarpetaInformacionTecnicaPDFWeb = gCarpetaInformacionTecnicaPDFWeb
            .CarpetaDeVideoWeb = gCarpetaDeVideoWeb
            .PuertoFTPWeb = gPuertoFTPWeb
            .UsuarioFTPWeb = gUsuarioFTPWeb
            .PasswordFTPWeb = gPasswordFTPWeb
            .NombreDeUsuario = gNombre
            ' GrabarDatos is False and no InicializarControl call is made before Show, so the
            ' control is shown with only the properties from this block.
            .GrabarDatos = False
        End With
        frmP.MdiParent = Me
        frmP.WindowState = FormWindowState.Maximized
        frmP.Show()
        Me.Cursor = Cursors.Default
    End Sub 'ProProCatalogo_Click




    Private Sub ProRepDesplazamiento_Click(sender As Object, e As EventArgs) Handles ProRepDesplazamiento.Click
    End Sub 'ProRepDesplazamiento_Click

    Private Sub ProRepKardex_Click(sender As Object, e As EventArgs) Handles ProRepKardex.Click
    End Sub 'ProRepKardex_Click

    Private Sub ProRepExistencias_Click(sender As Object, e As EventArgs) Handles ProRepExistencias.Click
        ' Opens stock by warehouse as a top-level window, centered and in normal size. This
        ' handler sets no MdiParent and does not change the cursor, unlike most handlers in this
        ' file.
        Dim frm As New frmConsultaExistenciasPorAlmacen
        With frm.UcExistenciasPorAlmacen1
            .Servidor = gServer
            .BaseDeDatos = gBaseDeDatos
            .DGyCP = dsDGyCP
            .Almacen = gAlmacen
            .AlmacenNombre = gAlmacenNombre
            .Usuario = gUsuario
            .Prefijo = Prefijo
        End With
        frm.StartPosition = FormStartPosition.CenterScreen
        frm.WindowState = FormWindowState.Normal
        frm.Show()
    End Sub 'ProRepExistencias_Click

    ''' <summary>
    ''' Opens the apply-inventory screen as a maximized child, following the same order: properties
    ''' first, then InicializarControl, then MdiParent and Show.
    ''' </summary>
    Private Sub ProInvAplicarInventario_Click(sender As Object, e As EventArgs) Handles ProInvAplicarInventario.Click
        Me.Cursor = Cursors.WaitCursor
        Dim frmC As New frmAplicarInventarios
        With frmC.UcAplicarInventarios1
            .Servidor = gServer
            .BaseDeDatos = gBaseDeDatos
            .DGyCP = dsDGyCP
            .Almacen = gAlmacen
            .AlmacenNombre = gAlmacenNombre
            .Usuario = gUsuario
        End With
        frmC.UcAplicarInventarios1.InicializarControl()
        frmC.MdiParent = Me
        frmC.WindowState = FormWindowState.Maximized
        frmC.Show()
        Me.Cursor = Cursors.Default
    End Sub 'ProInvAplicarInventario_Click

    ''' <summary>
    ''' Opens inventory movements as a maximized child, using the same sequence of property setup,
    ''' InicializarControl, MdiParent and Show.
    ''' </summary>
    Private Sub ProInvMovimientos_Click(sender As Object, e As EventArgs) Handles ProInvMovimientos.Click
        Me.Cursor = Cursors.WaitCursor
        Dim frmC As New frmMovimientosInventario
        With frmC.UcMovimientos1
            .Servidor = gServer
            .BaseDeDatos = gBaseDeDatos
            .DGyCP = dsDGyCP
            .Almacen = gAlmacen
            .AlmacenNombre = gAlmacenNombre
            .Usuario = gUsuario
        End With
        frmC.UcMovimientos1.InicializarControl()
        frmC.MdiParent = Me
        frmC.WindowState = FormWindowState.Maximized
        frmC.Show()
        Me.Cursor = Cursors.Default
    End Sub 'ProInvMovimientos_Click

    Private Sub ProInvResultado_Click(sender As Object, e As EventArgs) Handles ProInvResultado.Click
    End Sub 'ProInvResultado_Click

    ''' <summary>
    ''' Has no Handles clause, so no menu click reaches it through this file.
    ''' </summary>
    Private Sub ProInvExistencias_Click(sender As Object, e As EventArgs)
    End Sub 'ProInvExistencias_Click

    Private Sub ProEstadisticas_Click(sender As Object, e As EventArgs) Handles ProEstadisticas.Click
    End Sub 'ProEstadisticas_Click

#End Region

End Class 'mdiMenuPrincipal

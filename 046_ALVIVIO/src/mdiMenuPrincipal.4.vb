Partial Public Class mdiMenuPrincipal
    Inherits System.Windows.Forms.Form


#Region "Almacén"

    Private Sub AlmRepVentas_Click(sender As Object, e As EventArgs) Handles AlmRepVentas.Click
    End Sub 'AlmRepVentas_Click

    Private Sub AlmEstCompras_Click(sender As Object, e As EventArgs) Handles AlmEstCompras.Click
    End Sub 'AlmEstCompras_Click

    Private Sub AlmEstVentas_Click(sender As Object, e As EventArgs) Handles AlmEstVentas.Click
    End Sub 'AlmEstVentas_Click


#End Region

#Region "Compras"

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





    Private Sub ComReportes_Click(sender As Object, e As EventArgs) Handles ComReportes.Click
    End Sub 'ComReportes_Click


    Private Sub ComEstadisticas_Click(sender As Object, e As EventArgs) Handles ComEstadisticas.Click
    End Sub 'ComEstadisticas_Click


#End Region

#Region "Productos"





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

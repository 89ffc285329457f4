Imports clsAVI7N
Imports clsProcGenerales
Imports clsConfiguraEntorno

Imports System
Imports System.Data
Imports System.Array
Imports System.Math
Imports System.IO
Imports System.IO.Path
Imports System.Drawing.Color
Imports System.Drawing.Printing
Imports System.Threading

Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class mdiMenuPrincipal
    Inherits System.Windows.Forms.Form

#Region "Procedimientos para el manejo de los catalogos"
    Private Sub AlmConAlmacenes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmConAlmacenes.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmAlmacenes
        With mNvaFrm
            .Text = "Catálogo de Almacenes"
            .UcAlmacenes1.SRV = gServer
            .UcAlmacenes1.BDD = gBaseDeDatos
            .UcAlmacenes1.DGyCP = dsDGyCP
            .UcAlmacenes1.MostrarBotones = CStr(1110)
            .UcAlmacenes1.Usuario = gUsuario.Trim
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmConNaves_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmConNaves.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmNaves
        With mNvaFrm
            .UcNaves1.SRV = gServer
            .UcNaves1.BDD = gBaseDeDatos
            .UcNaves1.DGyCP = dsDGyCP
            .UcNaves1.Almacen = gAlmacen
            .UcNaves1.AlmacenNombre = gAlmacenNombre
            .UcNaves1.MostrarBotones = CStr(1111)
            .UcNaves1.NombreDeUsuario = gNombre
            .UcNaves1.InicializarControl()
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmConZonas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmConZonas.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmZonas
        With mNvaFrm
            .UcZonas1.SRV = gServer
            .UcZonas1.BDD = gBaseDeDatos
            .UcZonas1.DGyCP = dsDGyCP
            .UcZonas1.Almacen = gAlmacen
            .UcZonas1.AlmacenNombre = gAlmacenNombre
            .UcZonas1.MostrarBotones = CStr(1111)
            .UcZonas1.NombreDeUsuario = gNombre
            .UcZonas1.InicializarControl()
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmConAnaqueles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmConAnaqueles.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmAnaqueles
        With mNvaFrm
            .UcAnaqueles1.SRV = gServer
            .UcAnaqueles1.BDD = gBaseDeDatos
            .UcAnaqueles1.DGyCP = dsDGyCP
            .UcAnaqueles1.Almacen = gAlmacen
            .UcAnaqueles1.AlmacenNombre = gAlmacenNombre
            .UcAnaqueles1.MostrarBotones = CStr(1111)
            .UcAnaqueles1.NombreDeUsuario = gNombre
            .UcAnaqueles1.InicializarControl()
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmConTiposDeDocumento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmConTiposDeDocumento.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmCatalogoGenerico
        With mNvaFrm
            .Text = "Catálogo de Tipos de Documento"
            .SRV = gServer
            .BDD = gBaseDeDatos
            .Tabla = "AVI003TDD"
            .UtilizarMargenDeUtilidad = gUtilizarMargenDeUtilidad
            .PermitirSeleccionarAlmacen = gPermitirSeleccionarAlmacen
            .MostrarBotones = "0000"
            .MostrarBotonCYM = CStr(False)
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmCatMarcas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmCatMarcas.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmCatalogoGenerico
        With mNvaFrm
            .Text = "Catálogo de Marcas"
            .SRV = gServer
            .BDD = gBaseDeDatos
            .Tabla = "AVI013MAR"
            .MostrarBotones = CStr(1111)
            .MostrarBotonCYM = CStr(False)
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmCatDepartamentos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmCatDepartamentos.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmCatalogoGenerico
        With mNvaFrm
            .Text = "Catálogo de Departamentos"
            .SRV = gServer
            .BDD = gBaseDeDatos
            .Tabla = "AVI007DEP"
            .MostrarBotones = CStr(1111)
            .MostrarBotonCYM = CStr(False)
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmCatFamilias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmCatFamilias.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmCatalogoGenerico1
        With mNvaFrm
            .Text = "Catálogo de Familias"
            .SRV = gServer
            .BDD = gBaseDeDatos
            .Nivel1 = "Departamento"
            .TablaN1 = "AVI007DEP"
            .Tabla = "AVI008FAM"
            .MostrarBotones = CStr(True)
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmCatPresentaciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmCatPresentaciones.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmCatalogoGenerico
        With mNvaFrm
            .Text = "Catálogo de Presentaciones"
            .SRV = gServer
            .BDD = gBaseDeDatos
            .Tabla = "AVI009PRE"
            .MostrarBotones = CStr(1111)
            .MostrarBotonCYM = CStr(False)
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmCatTiposDeMerma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmCatTiposDeMerma.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmCatalogoGenerico
        With mNvaFrm
            .Text = "Catálogo de Mermas"
            .SRV = gServer
            .BDD = gBaseDeDatos
            .Tabla = "AVI018TDM"
            .MostrarBotones = CStr(1111)
            .MostrarBotonCYM = CStr(False)
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
#End Region
#Region "Procedimientos para el manejo de CFDi"
    Private Sub AlmCajMembretes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmCajMembretes.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmCatalogoGenerico
        With mNvaFrm
            .Text = "Catálogo de Membretes"
            .SRV = gServer
            .BDD = gBaseDeDatos
            .Tabla = "AVI020MEM"
            .MostrarBotones = CStr(1111)
            .MostrarBotonCYM = CStr(False)
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmCajLeyendas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmCajLeyendas.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmCatalogoGenerico
        With mNvaFrm
            .Text = "Catálogo de Leyendas"
            .SRV = gServer
            .BDD = gBaseDeDatos
            .Tabla = "AVI021LEY"
            .MostrarBotones = CStr(1111)
            .MostrarBotonCYM = CStr(False)
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmCajCotizadores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmCajCotizadores.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmCatalogoGenerico2
        With mNvaFrm
            .Text = "Catálogo de cotizadores"
            .SRV = gServer
            .BDD = gBaseDeDatos
            .Almacen = gAlmacen
            .AlmacenNombre = gAlmacenNombre
            .Tabla = "vw_AVI024COT"

            .MostrarBotones = CStr(True)
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmCajPoliticas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmCajPoliticas.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmPoliticasDeDevolucion
        With mNvaFrm
            .UcPoliticas1.SRV = gServer
            .UcPoliticas1.BDD = gBaseDeDatos
            .UcPoliticas1.MostrarBotones = CStr(1111)
            .UcPoliticas1.NombreDeUsuario = gUsuario
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmCajCajas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmCajCajas.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmCatalogoGenerico2
        With mNvaFrm
            .Text = "Catálogo de Cajas"
            .SRV = gServer
            .BDD = gBaseDeDatos
            .Almacen = gAlmacen
            .AlmacenNombre = gAlmacenNombre
            .Tabla = "vw_AVI022CAJ"

            .MostrarBotones = CStr(True)
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
#End Region
#Region "Procedimientos para el manejo de productos y servicios"
    Private Sub AlmSerCategorias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmSerCategorias.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmCategoriasPYS
        With mNvaFrm
            .UcCategoriasPYS1.Servidor = gServer
            .UcCategoriasPYS1.BaseDeDatos = gBaseDeDatos
            .UcCategoriasPYS1.Usuario = gUsuario
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmSerSubCategorias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmSerSubCategorias.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmSubCategoriasPYS
        With mNvaFrm
            .UcSubCategorias1.SRV = gServer
            .UcSubCategorias1.BDD = gBaseDeDatos
            .UcSubCategorias1.Usuario = gUsuario
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmSerProductosYServicios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmSerProductosYServicios.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmProductosYServicios
        With mNvaFrm
            .UcProductosYServicios1.SRV = gServer
            .UcProductosYServicios1.BDD = gBaseDeDatos
            .UcProductosYServicios1.Usuario = gUsuario
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
#End Region

End Class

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
#End Region
#Region "Procedimientos para el manejo de CFDi"
#End Region
#Region "Procedimientos para el manejo de productos y servicios"
#End Region

End Class

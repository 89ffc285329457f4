Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class mdiMenuPrincipal
    Inherits System.Windows.Forms.Form


#Region "NOTAS DE CREDITO AL CLIENTE"
    Private Sub NotasDeCreditoCliente()
        Dim USP As New frmNotasDeCredito
        With USP
            .UcNotasDeCredito1.SRV = gServer
            .UcNotasDeCredito1.BDD = gBaseDeDatos
            .UcNotasDeCredito1.MostrarBotones = "1111"
            .UcNotasDeCredito1.DGyCP = dsDGyCP
            .UcNotasDeCredito1.Almacen = gAlmacen
            .UcNotasDeCredito1.NombreDeUsuario = gUsuario
            .UcNotasDeCredito1.VersionFactura = VersionFactura
            .UcNotasDeCredito1.MonedaNacional = gMonedaNacional
            .WindowState = FormWindowState.Maximized
            .MdiParent = Me
            .Show()
        End With
    End Sub
#End Region


#Region "VISTAS PARA REPORTES DE COMPRAS"



#End Region

End Class

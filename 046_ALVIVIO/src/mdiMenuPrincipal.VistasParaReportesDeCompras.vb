Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class mdiMenuPrincipal
    Inherits System.Windows.Forms.Form





#Region "VISTAS PARA REPORTES DE COMPRAS"



#End Region

End Class

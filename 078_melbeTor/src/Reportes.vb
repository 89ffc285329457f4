' The report classes the Crystal Reports wrappers (Cached*.vb) create: compiled from report files that
' are not in the repository, they are plain report documents of the stand-in here, known by the name
' of their report file.
Imports CrystalDecisions.CrystalReports.Engine

Public MustInherit Class ReporteDeCotizacion
    Inherits ReportClass

    Public Overrides Property ResourceName As String
        Get
            Return Me.GetType().Name & ".rpt"
        End Get
        Set(value As String)
        End Set
    End Property
End Class

Public Class rptCotizacionH : Inherits ReporteDeCotizacion : End Class
Public Class rptCotizacion48 : Inherits ReporteDeCotizacion : End Class
Public Class rptCotizacion58 : Inherits ReporteDeCotizacion : End Class
Public Class rptCotizacion80 : Inherits ReporteDeCotizacion : End Class
Public Class rptEncabezadoCot48 : Inherits ReporteDeCotizacion : End Class
Public Class rptEncabezadoCot58 : Inherits ReporteDeCotizacion : End Class
Public Class rptEncabezadoCot80 : Inherits ReporteDeCotizacion : End Class
Public Class rptLeyendaCot48 : Inherits ReporteDeCotizacion : End Class
Public Class rptLeyendaCot58 : Inherits ReporteDeCotizacion : End Class
Public Class rptLeyendaCot80 : Inherits ReporteDeCotizacion : End Class
Public Class rptLogotipoCot48 : Inherits ReporteDeCotizacion : End Class
Public Class rptLogotipoCot58 : Inherits ReporteDeCotizacion : End Class

' The report classes the Crystal Reports wrappers (Cached*.vb) create: compiled from report files
' that are not in the repository, they are plain report documents of the stand-in here, known by
' the name of their report file.
Imports CrystalDecisions.CrystalReports.Engine

Public Class rptConfiguracion
    Inherits ReportClass
    Public Overrides Property ResourceName As String
        Get
            Return "rptConfiguracion.rpt"
        End Get
        Set(value As String)
        End Set
    End Property
End Class

Public Class rptConfiguracion48
    Inherits rptConfiguracion
    Public Overrides Property ResourceName As String
        Get
            Return "rptConfiguracion48.rpt"
        End Get
        Set(value As String)
        End Set
    End Property
End Class

Public Class rptConfiguracion58
    Inherits rptConfiguracion
    Public Overrides Property ResourceName As String
        Get
            Return "rptConfiguracion58.rpt"
        End Get
        Set(value As String)
        End Set
    End Property
End Class

Public Class rptConfiguracion80
    Inherits rptConfiguracion
    Public Overrides Property ResourceName As String
        Get
            Return "rptConfiguracion80.rpt"
        End Get
        Set(value As String)
        End Set
    End Property
End Class

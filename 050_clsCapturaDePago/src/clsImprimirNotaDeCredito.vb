Namespace Global.clsImprimirNotaDeCredito
    ''' <summary>
    ''' The credit-note printer the capture's module creates (ImpNDC); nothing in this part calls a
    ''' member of it yet.
    ''' </summary>
    Public Class clsImprimirNotaDeCredito
    End Class
End Namespace

''' <summary>
''' Confirms the value a line is restored to: shows ucRestaurarValor in a dialog and hands back
''' what the control returns (Salir and ValorEstablecido). Finalizar releases the dialog.
''' </summary>
Public Class clsRestauraValor
    ''' <summary>
    ''' Declared WithEvents so that UcRestaurarValor1_SalirDelControl can handle the control's
    ''' SalirDelControl event. The control lives as long as this object and keeps the values set
    ''' through the properties.
    ''' </summary>
    Private WithEvents UcRestaurarValor1 As New ucRestaurarValor
    ''' <summary>
    ''' Nothing until RestaurarValor builds the dialog, which is why Finalizar tests it before
    ''' disposing.
    ''' </summary>
    Private frmRestaura As Form

    Public WriteOnly Property SeleccionDeIngreso() As String
        Set(ByVal value As String)
            UcRestaurarValor1.SeleccionDeIngreso = value
        End Set
    End Property
    Public Property ValorEstablecido() As Object
        Get
            Return UcRestaurarValor1.ValorEstablecido
        End Get
        Set(ByVal value As Object)
            UcRestaurarValor1.ValorEstablecido = value
        End Set
    End Property
    Public WriteOnly Property ValorMinimo() As Object
        Set(ByVal value As Object)
            UcRestaurarValor1.ValorMinimo = value
        End Set
    End Property
    Public WriteOnly Property ValorMaximo() As Object
        Set(ByVal value As Object)
            UcRestaurarValor1.ValorMaximo = value
        End Set
    End Property
    Public ReadOnly Property Salir() As String
        Get
            Return UcRestaurarValor1.Salir
        End Get
    End Property

    Public Sub RestaurarValor()
        frmRestaura = clsCapturaValor.CrearDialogo(UcRestaurarValor1, "Restaurar valor")
        ' Blocks the caller until SalirDelControl hides the dialog; only then can Salir and
        ' ValorEstablecido be read.
        frmRestaura.ShowDialog()
    End Sub

    Private Sub UcRestaurarValor1_SalirDelControl() Handles UcRestaurarValor1.SalirDelControl
        ' Hiding ends the modal ShowDialog without closing the form, so the dialog stays alive
        ' until the caller runs Finalizar.
        frmRestaura.Hide()
    End Sub

    Public Sub Finalizar()
        If frmRestaura IsNot Nothing Then frmRestaura.Dispose()
    End Sub
End Class

''' <summary>
''' Asks for a value between limits: shows ucCapturarValor in a dialog and hands back what the
''' control returns (Salir "A" accepted or "S" cancelled, and ValorEstablecido). Finalizar
''' releases the dialog once the caller has read the result.
''' </summary>
Public Class clsCapturaValor
    Private WithEvents UcCapturarValor1 As New ucCapturarValor
    Private frmCaptura As Form

    Public WriteOnly Property SeleccionDeIngreso() As String
        Set(ByVal value As String)
            UcCapturarValor1.SeleccionDeIngreso = value
        End Set
    End Property
    Public Property ValorEstablecido() As Object
        Get
            Return UcCapturarValor1.ValorEstablecido
        End Get
        Set(ByVal value As Object)
            UcCapturarValor1.ValorEstablecido = value
        End Set
    End Property
    Public WriteOnly Property ValorMinimo() As Object
        Set(ByVal value As Object)
            UcCapturarValor1.ValorMinimo = value
        End Set
    End Property
    Public WriteOnly Property ValorMaximo() As Object
        Set(ByVal value As Object)
            UcCapturarValor1.ValorMaximo = value
        End Set
    End Property
    Public ReadOnly Property Salir() As String
        Get
            Return UcCapturarValor1.Salir
        End Get
    End Property

    Public Sub CapturarValor()
        frmCaptura = CrearDialogo(UcCapturarValor1, "Capturar valor")
        frmCaptura.ShowDialog()
    End Sub

    Private Sub UcCapturarValor1_SalirDelControl() Handles UcCapturarValor1.SalirDelControl
        ' Closed after hiding, so Mono gives input back to the screen that asked for the value.
        frmCaptura.Hide()
        frmCaptura.Close()
    End Sub

    Public Sub Finalizar()
        If frmCaptura IsNot Nothing Then frmCaptura.Dispose()
    End Sub

    ''' <summary>
    ''' Fixed dialog sized to the control, centred on the screen.
    ''' </summary>
    Friend Shared Function CrearDialogo(ByVal Control As UserControl, ByVal Titulo As String) As Form
        Dim Dialogo As New Form
        Dialogo.Text = Titulo
        Dialogo.FormBorderStyle = FormBorderStyle.FixedDialog
        Dialogo.MaximizeBox = False
        Dialogo.MinimizeBox = False
        Dialogo.ShowInTaskbar = False
        Dialogo.StartPosition = FormStartPosition.CenterScreen
        Dialogo.ClientSize = Control.Size
        Dialogo.Controls.Add(Control)
        Return Dialogo
    End Function
End Class

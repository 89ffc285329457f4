''' <summary>
''' Splits a quantity: shows ucDispersarValor in a dialog and hands back what the control returns
''' (Salir "A" accepted or "S" cancelled, the quantity in ValorEstablecido and the parts each unit
''' splits into in ValorDispersion). Finalizar releases the dialog once the caller has read them.
''' </summary>
Public Class clsDispersarValor
    Private WithEvents UcDispersarValor1 As New ucDispersarValor
    Private frmDispersar As Form

    Public WriteOnly Property SeleccionDeIngreso() As String
        Set(ByVal value As String)
            UcDispersarValor1.SeleccionDeIngreso = value
        End Set
    End Property
    Public Property ValorEstablecido() As Object
        Get
            Return UcDispersarValor1.ValorEstablecido
        End Get
        Set(ByVal value As Object)
            UcDispersarValor1.ValorEstablecido = value
        End Set
    End Property
    Public WriteOnly Property ValorMinimo() As Object
        Set(ByVal value As Object)
            UcDispersarValor1.ValorMinimo = value
        End Set
    End Property
    Public WriteOnly Property ValorMaximo() As Object
        Set(ByVal value As Object)
            UcDispersarValor1.ValorMaximo = value
        End Set
    End Property
    Public Property ValorDispersion() As Object
        Get
            Return UcDispersarValor1.ValorDispersion
        End Get
        Set(ByVal value As Object)
            UcDispersarValor1.ValorDispersion = value
        End Set
    End Property
    Public ReadOnly Property Salir() As String
        Get
            Return UcDispersarValor1.Salir
        End Get
    End Property

    Public Sub DispersarValor()
        frmDispersar = New Form
        frmDispersar.Text = "Dispersar valor"
        frmDispersar.FormBorderStyle = FormBorderStyle.FixedDialog
        frmDispersar.MaximizeBox = False
        frmDispersar.MinimizeBox = False
        frmDispersar.ShowInTaskbar = False
        frmDispersar.StartPosition = FormStartPosition.CenterScreen
        frmDispersar.ClientSize = UcDispersarValor1.Size
        frmDispersar.Controls.Add(UcDispersarValor1)
        frmDispersar.ShowDialog()
    End Sub

    Private Sub UcDispersarValor1_SalirDelControl() Handles UcDispersarValor1.SalirDelControl
        ' Closed after hiding, so Mono gives input back to the screen that asked.
        frmDispersar.Hide()
        frmDispersar.Close()
    End Sub

    Public Sub Finalizar()
        If frmDispersar IsNot Nothing Then frmDispersar.Dispose()
    End Sub
End Class

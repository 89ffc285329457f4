''' <summary>
''' Takes the VAT out of a sale price: CapturarInformacion shows frmDesgloseDelIVA and waits;
''' PrecioDesglosado then holds the net price if the dialog was accepted ("A" in tbSalir),
''' or 0 if it was closed without accepting.
''' </summary>
Public Class clsDesgloseDelIVA
    Private pPrecioDesglosado As Decimal = 0

    Public ReadOnly Property PrecioDesglosado() As Decimal
        Get
            Return pPrecioDesglosado
        End Get
    End Property

    Public Sub CapturarInformacion()
        pPrecioDesglosado = 0
        Using Formulario As New frmDesgloseDelIVA
            Formulario.ShowDialog()
            If Formulario.tbSalir.Text = "A" AndAlso IsNumeric(Formulario.tbPrecioDesglosado.Text) Then
                pPrecioDesglosado = CDec(Formulario.tbPrecioDesglosado.Text)
            End If
        End Using
    End Sub
End Class

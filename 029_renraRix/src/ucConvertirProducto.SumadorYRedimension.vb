Partial Public Class ucConvertirProducto
    Inherits System.Windows.Forms.UserControl

#Region "    Declaraciones"
    Public Delegate Sub CerrarElControlEventHandler()

#End Region

#Region " Eventos"

    ''' <summary>
    ''' Running totals live only in the three text boxes: each is parsed back, increased by the
    ''' arguments and rewritten formatted, so calls accumulate; for example, "1,234" plus 5 articles
    ''' becomes "1,239".
    ''' </summary>
    Private Sub SumarValoresDispersos(ByVal NArticulos As Integer,
                                      ByVal NCantidad As Decimal,
                                      ByVal NImporte As Decimal)
        Dim NUnid As Integer = 0
        Dim NCant As Decimal = 0D
        Dim NImpo As Decimal = 0D

        ' Empty or non-numeric text counts as zero, so the first call starts the totals from 0.
        If IsNumeric(Me.tbArticulosConvertidos.Text) Then
            NUnid = CInt(Me.tbArticulosConvertidos.Text)
        End If
        If IsNumeric(Me.tbCantidadConvertida.Text) Then
            NCant = CDec(Me.tbCantidadConvertida.Text)
        End If
        If IsNumeric(Me.tbImporteConvertido.Text) Then
            NImpo = CDec(Me.tbImporteConvertido.Text)
        End If

        NUnid += NArticulos
        NCant += NCantidad
        NImpo += NImporte

        ' These masks equal MascaraCantidad0D, MascaraCantidad and MascaraMoneda6D; the amount
        ' keeps two to six decimals, so 12.5 shows "12.50" and 1.234567 shows "1.234567".
        Me.tbArticulosConvertidos.Text = Format(NUnid, "###,###,###,##0")
        Me.tbCantidadConvertida.Text = Format(NCant, "###,###,###,##0.000")
        Me.tbImporteConvertido.Text = Format(NImpo, "###,###,###,##0.00####")


    End Sub


#End Region


    ''' <summary>
    ''' Both bottom panels sit 72 pixels above the control's bottom edge and follow the grids'
    ''' positions and widths.
    ''' </summary>
    Private Sub ucConvertirProducto_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        pnlConvertir.Left = dgvProductosPE.Left + 6
        pnlConvertir.Width = dgvProductosPE.Width
        pnlConvertir.Top = Me.Height - 72

        ' This panel starts 14 pixels right of the splitter distance (400 gives 414) and is 78
        ' pixels narrower than dgvProductosSEL.
        pnlConvertidos.Left = SplitContainer2.SplitterDistance + 14
        pnlConvertidos.Width = dgvProductosSEL.Width - 78
        pnlConvertidos.Top = Me.Height - 72

    End Sub

End Class

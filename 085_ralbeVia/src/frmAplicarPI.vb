''' <summary>
''' The adjustment of one purchase line to a counted product, which ucAplicarInventario opens through the
''' default instance: it shows the document, the quantity counted and the product's stock in the warehouse
''' that the count was taken against, and proposes their difference as an entry (E, counted above stock) or
''' an exit (S); Aceptar hands back the movement type, the
''' quantity and the reason, and Cancelar no movement. Written from that call.
''' </summary>
Public Class frmAplicarPI
    Inherits System.Windows.Forms.Form

    Public CantidadInventario As Decimal = 0
    Public CantidadExistencia As Decimal = 0
    Public TipoDeDocumento As String = ""
    Public NumeroDeDocumento As String = ""
    Public TipoDeMovimiento As String = ""
    Public CantidadAjuste As Decimal = 0
    Public Motivo As String = ""

    Friend WithEvents tbDocumento As New TextBox With {.Name = "tbDocumento", .ReadOnly = True, .Location = New Point(150, 10), .Width = 200}
    Friend WithEvents tbCantidadInventario As New TextBox With {.Name = "tbCantidadInventario", .ReadOnly = True, .Location = New Point(150, 40), .Width = 120}
    Friend WithEvents tbCantidadExistencia As New TextBox With {.Name = "tbCantidadExistencia", .ReadOnly = True, .Location = New Point(150, 70), .Width = 120}
    Friend WithEvents rbEntrada As New RadioButton With {.Name = "rbEntrada", .Text = "Entrada", .Location = New Point(150, 100), .Width = 90}
    Friend WithEvents rbSalida As New RadioButton With {.Name = "rbSalida", .Text = "Salida", .Location = New Point(250, 100), .Width = 90}
    Friend WithEvents tbCantidadAjuste As New TextBox With {.Name = "tbCantidadAjuste", .Location = New Point(150, 130), .Width = 120}
    Friend WithEvents tbMotivo As New TextBox With {.Name = "tbMotivo", .Location = New Point(150, 160), .Width = 200}
    Friend WithEvents btnAceptar As New Button With {.Name = "btnAceptar", .Text = "Aceptar", .Location = New Point(150, 195)}
    Friend WithEvents btnCancelar As New Button With {.Name = "btnCancelar", .Text = "Cancelar", .Location = New Point(250, 195)}

    Public Sub New()
        Dim lEtiquetas As String() = {"Documento", "Cantidad inventario", "Existencia", "Movimiento", "Cantidad ajuste", "Motivo"}
        For i As Integer = 0 To lEtiquetas.Length - 1
            Controls.Add(New Label With {.Text = lEtiquetas(i), .Location = New Point(10, 13 + 30 * i), .Width = 135})
        Next
        Controls.AddRange({tbDocumento, tbCantidadInventario, tbCantidadExistencia, rbEntrada, rbSalida, tbCantidadAjuste, tbMotivo, btnAceptar, btnCancelar})
        ClientSize = New Size(370, 235)
        FormBorderStyle = FormBorderStyle.FixedDialog
        Name = "frmAplicarPI"
        Text = "Aplicar inventario"
    End Sub

    Public Sub InicializarControl()
        Dim lDiferencia As Decimal = CantidadInventario - CantidadExistencia
        tbDocumento.Text = TipoDeDocumento & " " & NumeroDeDocumento
        tbCantidadInventario.Text = Format(CantidadInventario, MascaraCantidad)
        tbCantidadExistencia.Text = Format(CantidadExistencia, MascaraCantidad)
        rbEntrada.Checked = lDiferencia >= 0
        rbSalida.Checked = lDiferencia < 0
        tbCantidadAjuste.Text = Format(Math.Abs(lDiferencia), MascaraCantidad)
        tbMotivo.Text = ""
        TipoDeMovimiento = ""
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        TipoDeMovimiento = If(rbEntrada.Checked, "E", "S")
        CantidadAjuste = oProcGenerales.ConvierteADouble(tbCantidadAjuste.Text)
        Motivo = tbMotivo.Text.Trim
        Me.Hide()
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        TipoDeMovimiento = ""
        Me.Hide()
        Me.Close()
    End Sub
End Class

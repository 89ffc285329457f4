''' <summary>
''' Host of the quick stock lookup (ucConsExistencias), shown as a dialog by 089's order screens
''' (ClicEnBtnF4) after they set UcConsExistencias1's properties and call its InicializarControl.
''' </summary>
Public Class frmConsultarExistencias
    Inherits System.Windows.Forms.Form

    Public WithEvents UcConsExistencias1 As ucConsExistencias

    Public Sub New()
        UcConsExistencias1 = New ucConsExistencias With {.Name = "UcConsExistencias1", .Dock = DockStyle.Fill}
        ClientSize = New Size(820, 560)
        Controls.Add(UcConsExistencias1)
        Name = "frmConsultarExistencias"
        Text = "Consultar existencias"
    End Sub
End Class

''' <summary>
''' Host of 079's supplier information view, which 089's order list opens (btnConsultarProveedor);
''' written from that caller, as 089's frmInformacionCliente hosts 096's customer view.
''' </summary>
Public Class frmConsultaProveedor
    Inherits System.Windows.Forms.Form
    Friend WithEvents UcConsultaInformacion1 As New aviProveedores.ucConsultaInformacion

    Public Sub New()
        UcConsultaInformacion1.Location = New System.Drawing.Point(2, 2)
        ClientSize = New System.Drawing.Size(UcConsultaInformacion1.Width + 4, UcConsultaInformacion1.Height + 4)
        Controls.Add(UcConsultaInformacion1)
        KeyPreview = True
        MaximizeBox = False
        MinimizeBox = False
        Name = "frmConsultaProveedor"
    End Sub
End Class

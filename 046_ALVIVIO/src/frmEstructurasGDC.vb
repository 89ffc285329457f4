''' <summary>
''' When a structure is picked, stores it in gEstructuraGDC and writes it with SaveSetting.
''' </summary>
Public Class frmEstructurasGDC

    Private Sub UcEstructuras1_EstructuraSeleccionada() Handles UcEstructuras1.EstructuraSeleccionada
        gEstructuraGDC = UcEstructuras1.NEstructura
        SaveSetting("AVI7", "CNFG", "EGDC", gEstructuraGDC)
    End Sub

End Class

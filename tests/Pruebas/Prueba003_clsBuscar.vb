Imports Xunit

''' <summary>
''' 003_clsBuscar: the generic search dialog as the supplier search (111 clsBuscarProveedor) opens
''' it. Accepting a row hands the row's key and description back to the caller (no database: the
''' row is put in the grid the way a search would leave it).
''' </summary>
Public Class Prueba003_clsBuscar

    <Fact>
    Public Sub AceptarDevuelveLlaveYDescripcion()
        ' The dialog repeats the user's last search of the table when one was saved; this test starts without one.
        SaveSetting("AVI7", "AVI010PRV", "REG", "0")
        SaveSetting("AVI7", "AVI010PRV", "BSQ", "")
        Dim Reloj As New Timer With {.Interval = 200}
        AddHandler Reloj.Tick,
            Sub()
                Dim Forma = Application.OpenForms.OfType(Of clsBuscar.frmBuscar)().FirstOrDefault()
                If Forma Is Nothing Then Return
                Reloj.Stop()
                Dim Grid = CType(Forma.Controls.Find("dgvRegistros", True)(0), DataGridView)
                Grid.Rows.Add("12", "ACEROS DEL NORTE")
                Grid.Rows.Add("7", "ACME")
                Grid.CurrentCell = Grid.Item(0, 1)
                CType(Forma.Controls.Find("btnAceptar", True)(0), Button).PerformClick()
            End Sub
        Reloj.Start()

        Dim Llave As Object = Nothing, Nombre As Object = Nothing
        Dim Busqueda As New clsBuscarProveedor.clsBuscarProveedor
        Busqueda.BuscarProveedor("localhost", Sesion.Base, "AVI010PRV", "Proveedor", "Nombre", Llave, Nombre)

        Assert.Equal("7", Llave)
        Assert.Equal("ACME", Nombre)
        Reloj.Dispose()
    End Sub

End Class

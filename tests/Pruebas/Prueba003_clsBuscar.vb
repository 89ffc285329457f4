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

    ''' <summary>
    ''' Compras > Reportes > Existencias por compra, its supplier search: a name that nothing has is
    ''' said so, Aceptar on the empty list leaves the search open (no error), and Esc gives the
    ''' screen back with its supplier as it was.
    ''' </summary>
    <Fact>
    Public Sub AceptarSinResultadosNoFalla()
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Sesion.Iniciar()
            SaveSetting("AVI7", "CEXC", "PRO", "0")
            Dim f = PruebaReportes.AbrirReporte(mdi, "ComRepExistenciasPorCompra", "frmConsultaExistenciasPorCompra")
            Dim Fallo As Exception = Nothing, Abierta As Boolean = False
            Dim Proveedor = Prueba046Catalogos.Caja(f, "tbProveedor").Text
            Prueba046Catalogos.CuandoAbra("frmBuscar",
                Sub(b)
                    Try
                        Sesion.Escribir(Prueba046Catalogos.Caja(b, "tbCadena"), "SIN PROVEEDOR " & Now.Ticks, ChrW(13))
                        CType(Prueba046Catalogos.Caja(b, "btnAceptar"), Button).PerformClick()
                        Abierta = b.Visible
                    Catch ex As Exception
                        Fallo = ex
                    Finally
                        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(b, {New KeyPressEventArgs(ChrW(27))})
                    End Try
                End Sub)
            CType(Prueba046Catalogos.Caja(f, "btnBuscarProveedor"), Button).PerformClick()
            Assert.Null(Fallo)
            Assert.True(Abierta)
            Assert.StartsWith("No existen registros", contestador.Mensajes.Single())
            Assert.Equal(Proveedor, Prueba046Catalogos.Caja(f, "tbProveedor").Text)
            f.Close()
            mdi.Dispose()
        End Using
    End Sub

End Class

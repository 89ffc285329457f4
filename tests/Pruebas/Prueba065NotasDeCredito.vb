Imports Xunit

''' <summary>
''' 065's customer credit notes from the main window's menu (Ventas > Notas de crédito and its twin
''' under Terceros > Clientes > Devoluciones).
''' </summary>
Public Class Prueba065NotasDeCredito

    Private Shared Function Caja(f As Control, nombre As String) As Control
        Return Prueba046Catalogos.Caja(f, nombre)
    End Function

    ''' <summary>
    ''' Membrete y leyenda: the letterhead and legend picked for the branch's credit notes (their
    ''' lines shown) are saved, and the twin menu item opens with them chosen; with no letterhead
    ''' chosen nothing is saved.
    ''' </summary>
    <Fact>
    Public Sub MembreteYLeyendaSeGrabanYSeLeen()
        Using contestador As New ContestadorDeMensajes
            Dim marca As String = Now.Ticks.ToString()
            Prueba046Catalogos.Consulta("INSERT INTO AVI020MEM (Descripcion) VALUES (@v)", "MEMBRETE NDC " & marca)
            Dim membrete = CInt(Prueba046Catalogos.Consulta("SELECT Membrete FROM AVI020MEM WHERE Descripcion = @v", "MEMBRETE NDC " & marca)(0))
            Prueba046Catalogos.Consulta("INSERT INTO AVI020MEMD (Membrete, Renglon, Descripcion) VALUES (@v, 1, 'MI TIENDA')", membrete)
            Prueba046Catalogos.Consulta("INSERT INTO AVI021LEY (Descripcion) VALUES (@v)", "LEYENDA NDC " & marca)
            Dim leyenda = CInt(Prueba046Catalogos.Consulta("SELECT Leyenda FROM AVI021LEY WHERE Descripcion = @v", "LEYENDA NDC " & marca)(0))
            Prueba046Catalogos.Consulta("INSERT INTO AVI021LEYD (Leyenda, Renglon, Descripcion) VALUES (@v, 1, 'SIN CAMBIOS')", leyenda)
            Prueba046Catalogos.Consulta("DELETE FROM ConfiguracionNDC WHERE Almacen = 1")
            Dim mdi = Prueba046Catalogos.MenuPrincipal()

            Dim f As Form = Prueba046Catalogos.Abrir(mdi, "VenNDCMembreteYLeyenda")
            Dim cboMembrete = CType(Caja(f, "cboMembreteT"), ComboBox)
            Dim cboLeyenda = CType(Caja(f, "cboLeyendaT"), ComboBox)
            cboMembrete.SelectedIndex = -1
            CType(Caja(f, "btnAceptar"), Button).PerformClick()
            Assert.Contains("Debe Seleccionar un membrete", contestador.Mensajes.Last())
            Assert.Null(Prueba046Catalogos.Consulta("SELECT Almacen FROM ConfiguracionNDC WHERE Almacen = 1"))

            cboMembrete.SelectedValue = membrete
            cboLeyenda.SelectedValue = leyenda
            Application.DoEvents()
            Assert.Equal("MI TIENDA", CStr(CType(Caja(f, "dgvMembreteT"), DataGridView).Rows(0).Cells(1).Value))
            Assert.Equal("SIN CAMBIOS", CStr(CType(Caja(f, "dgvLeyendaT"), DataGridView).Rows(0).Cells(1).Value))
            CType(Caja(f, "btnAceptar"), Button).PerformClick()
            Application.DoEvents()
            Assert.Contains("se actualizo correctamente", contestador.Mensajes.Last())
            Assert.Equal({CObj(membrete), leyenda, "CAJERO1"}, Prueba046Catalogos.Consulta("SELECT IdMembreteNDC, IdLeyendaNDC, Usuario FROM ConfiguracionNDC WHERE Almacen = 1"))
            Assert.False(f.Visible)

            Dim g As Form = Prueba046Catalogos.Abrir(mdi, "TerCliMembreteYLeyenda")
            Assert.Equal("MEMBRETE NDC " & marca, Caja(g, "cboMembreteT").Text)
            Assert.Equal("LEYENDA NDC " & marca, Caja(g, "cboLeyendaT").Text)
            mdi.Dispose()
        End Using
    End Sub
End Class

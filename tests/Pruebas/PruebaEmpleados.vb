Imports Xunit

''' <summary>
''' Personal > Catálogos > Empleados (issue 12, 063) on the MariaDB of BaseDeDatos/iniciar.sh, from
''' the menu item of the main window behind the licence gate, with the general data set of the
''' customer tests (countries, states, municipalities) and the warehouses.
''' </summary>
Public Class PruebaEmpleados

    Private Shared Function Caja(f As Control, nombre As String) As Control
        Return Prueba046Catalogos.Caja(f, nombre)
    End Function

    <Fact>
    Public Sub EmpleadoDesdeElMenu()
        Using contestador As New ContestadorDeMensajes
            Dim marca As String = CStr(Now.Ticks Mod 100000000)
            PruebaPersonal.Consulta("INSERT INTO AVI085EMP (Nombre, ApellidoPaterno, Activo) VALUES (@v0, 'LISTA', 1)", "EMPLEADO " & marca)
            If PruebaPersonal.Consulta("SELECT Plaza FROM AVI084PLA WHERE Almacen = 1") Is Nothing Then PruebaPersonal.Consulta("INSERT INTO AVI084PLA (Almacen, Descripcion, Grupo, TipoEmpleado) VALUES (1, 'CAJERO', 1, 1)")
            Dim mdi = Prueba096Clientes.MenuPrincipal()
            Dim almacenes = CType(GetType(ALVIVIO.mdiMenuPrincipal).Assembly.GetType("ALVIVIO.mdlDefinicionesGlobales").GetField("dsDGyCP").GetValue(Nothing), DataSet).Tables.Add("Almacenes")
            almacenes.Columns.Add("Almacen", GetType(Integer)) : almacenes.Columns.Add("Nombre")
            almacenes.Rows.Add(1, "MATRIZ")
            Dim lista As Form = Prueba046Catalogos.Abrir(mdi, "PerCatEmpleados")
            Dim dgv = CType(Caja(lista, "dgvEmpleados"), DataGridView)
            Assert.Contains(dgv.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(1).Value) = "EMPLEADO " & marca & " LISTA")

            Prueba046Catalogos.CuandoAbra("frmEmpleado", Sub(f)
                                                             Caja(f, "tbNombre").Text = "NUEVO " & marca
                                                             Caja(f, "tbApPaterno").Text = "PEREZ"
                                                             Caja(f, "tbCalle").Text = "JUAREZ"
                                                             CType(Caja(f, "cmbAlmacen"), ComboBox).SelectedIndex = -1
                                                             CType(Caja(f, "cmbAlmacen"), ComboBox).SelectedValue = 1
                                                             CType(Caja(f, "btnAceptar"), Button).PerformClick()
                                                             If f.Visible Then f.Close()
                                                         End Sub)
            CType(Caja(lista, "btnNuevo"), Button).PerformClick()
            Dim fila = PruebaPersonal.Consulta("SELECT Empleado, NombreCompleto, Calle, Pais, Estado, Municipio, Almacen, Activo FROM AVI085EMP WHERE Nombre = @v0", "NUEVO " & marca)
            Assert.Equal({"NUEVO " & marca & " PEREZ", "JUAREZ", "MEX", "JAL", "039", "1", "True"}, fila.Skip(1).Select(Function(c) CStr(c)))
            Assert.Contains("El registro se grabo con el numero " & CStr(fila(0)), contestador.Mensajes.Last())
            mdi.Close()
        End Using
    End Sub
End Class

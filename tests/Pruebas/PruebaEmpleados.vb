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
            Dim mdi = Prueba096Clientes.MenuPrincipal()
            Dim almacenes = CType(GetType(ALVIVIO.mdiMenuPrincipal).Assembly.GetType("ALVIVIO.mdlDefinicionesGlobales").GetField("dsDGyCP").GetValue(Nothing), DataSet).Tables.Add("Almacenes")
            almacenes.Columns.Add("Almacen", GetType(Integer)) : almacenes.Columns.Add("Nombre")
            almacenes.Rows.Add(1, "MATRIZ")
            Dim lista As Form = Prueba046Catalogos.Abrir(mdi, "PerCatEmpleados")
            Dim dgv = CType(Caja(lista, "dgvEmpleados"), DataGridView)
            Assert.Contains(dgv.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(1).Value) = "EMPLEADO " & marca & " LISTA")
            mdi.Close()
        End Using
    End Sub
End Class

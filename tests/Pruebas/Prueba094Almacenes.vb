' Drives the warehouse catalogue through its real forms, from the menu to the editor and back.
' Each editor a button opens is handled by a callback registered with CuandoAbra just before that
' button is clicked, and what the callback captures is read right after the click returns. The
' single test adds, modifies and deletes one warehouse. Each step is checked against the AVI002ALM
' row read again through Consulta and against the list's grid. Generales is emptied before and
' after, so the mail settings saved from Parámetros generales are what that table holds when it is
' read.
Imports Xunit
Imports Pruebas.Prueba046Catalogos

''' <summary>
''' Almacenes > Configurar > Almacenes (094): the warehouses list opens the editor, which adds a
''' warehouse with the data of its tabs, brings it back and modifies it, and deletes it, on the
''' MariaDB of BaseDeDatos/iniciar.sh.
''' </summary>
Public Class Prueba094Almacenes

    ''' <summary>
    ''' Pumps pending window messages after the click so the editor's handlers, and any message it
    ''' shows, finish before the next step.
    ''' </summary>
    Private Sub Aceptar(f As Form)
        CType(Caja(f, "btnAceptar"), Button).PerformClick()
        Application.DoEvents()
    End Sub

    Private Sub Seleccionar(rejilla As DataGridView, numero As Integer)
        ' First throws when no row has that number in its first cell, so selecting a warehouse
        ' that the list does not show fails here.
        Dim fila = rejilla.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(0).Value) = numero)
        ' Making the row current is what tells the list's Modificar and Borrar buttons which
        ' warehouse to act on.
        rejilla.CurrentCell = fila.Cells(0)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' A warehouse without its name is refused with the editor's message; typed with its name,
    ''' street, RFC, series, currency, tax, price list and a social link it is saved with the next
    ''' number and listed; Modificar brings its street and saves the new one, and its Parámetros
    ''' generales keep the store's first outgoing mail settings typed; Borrar deletes it.
    ''' </summary>
    <Fact>
    Public Sub AlmacenDesdeElMenu()
        Using contestador As New ContestadorDeMensajes
            ' Five digits of the clock's ticks keep the name apart from the names of earlier runs.
            Dim nombre = "SUCURSAL " & (Now.Ticks Mod 100000)
            Consulta("DELETE FROM Generales")
            Dim mdi = MenuPrincipal()
            Dim lista As Form = Abrir(mdi, "AlmConAlmacenes")
            Dim dgv = CType(Caja(lista, "dgvAlmacenes"), DataGridView)

            Dim rechazo As String = Nothing
            ' Registered before Nuevo is clicked, so by the time PerformClick returns this
            ' callback has run and rechazo holds the refusal.
            CuandoAbra("frmAlmacen", Sub(f)
                                         ' The first Aceptar has an empty name, so it must be
                                         ' refused; the data is typed only afterwards.
                                         Aceptar(f)
                                         rechazo = contestador.Mensajes.LastOrDefault()
                                         Caja(f, "tbNombre").Text = nombre
                                         Caja(f, "tbCalle").Text = "AV. JUAREZ"
                                         Caja(f, "tbRFC").Text = "AAA010101AAA"
                                         Caja(f, "tbSerieFacturas").Text = "F"
                                         Caja(f, "tbFacebook").Text = "fb.com/sucursal"
                                         CType(Caja(f, "cmbMonedaNacional"), ComboBox).SelectedValue = "MXN"
                                         ' Index 0 of the tax combo is the zone that the row check
                                         ' below reads back as 16.00.
                                         CType(Caja(f, "cmbImpuestoZona"), ComboBox).SelectedIndex = 0
                                         CType(Caja(f, "cmbLDPAsignada"), ComboBox).SelectedValue = 2
                                         Aceptar(f)
                                     End Sub)
            CType(Caja(lista, "btnNuevo"), Button).PerformClick()
            Assert.Contains("Debe especificar el nombre del almacen", rechazo)
            ' The saved message carries "numero N", and N is the new warehouse's number that every
            ' later query and selection uses.
            Dim almacen As Integer = CInt(Text.RegularExpressions.Regex.Match(contestador.Mensajes.Last(), "numero (\d+)").Groups(1).Value)
            ' A function rather than a value, so each call reads the row as it is at that moment;
            ' CONCAT turns the tax decimal into the text "16.00".
            Dim Fila = Function() Consulta("SELECT Nombre, Calle, RFC, LetraDeFacturas, Facebook, MonedaNacional, CONCAT(IVADeLaZona), ListaDePreciosAsignada FROM AVI002ALM WHERE Almacen = @v", almacen)
            ' CObj makes the literal an Object array so it compares item by item with the row
            ' Consulta returns.
            Assert.Equal({CObj(nombre), "AV. JUAREZ", "AAA010101AAA", "F", "fb.com/sucursal", "MXN", "16.00", 2}, Fila())
            Assert.Contains(dgv.Rows.Cast(Of DataGridViewRow), Function(r) CInt(r.Cells(0).Value) = almacen)

            Seleccionar(dgv, almacen)
            Dim traida As String = Nothing
            CuandoAbra("frmAlmacen", Sub(f)
                                         ' Captured before the street is changed, so it shows what
                                         ' Modificar loaded from the database, not what the test
                                         ' typed.
                                         traida = Caja(f, "tbCalle").Text & "|" & Caja(f, "tbFacebook").Text & "|" & CType(Caja(f, "cmbLDPAsignada"), ComboBox).SelectedValue
                                         Caja(f, "tbCalle").Text = "AV. HIDALGO"
                                         CuandoAbra("frmParametrosGenerales", Sub(g)
                                                                                  Sesion.Escribir(Caja(g, "tbServidorSMTP"), "smtp.tienda.mx")
                                                                                  Sesion.Escribir(Caja(g, "tbUsuarioSMTP"), "ventas@tienda.mx")
                                                                                  Sesion.Escribir(Caja(g, "tbPuertoSMTP"), "587")
                                                                                  Sesion.Escribir(Caja(g, "tbPasswordSMTP"), "CLAVE1")
                                                                                  ' The confirmation differs from the password on
                                                                                  ' purpose; the Aceptar after it must be refused, and
                                                                                  ' rechazo keeps that message.
                                                                                  Sesion.Escribir(Caja(g, "tbConfirmaPassword"), "CLAVE2")
                                                                                  Aceptar(g)
                                                                                  rechazo = contestador.Mensajes.LastOrDefault()
                                                                                  ' Only after the matching confirmation is typed does
                                                                                  ' the second Aceptar save the settings.
                                                                                  Sesion.Escribir(Caja(g, "tbConfirmaPassword"), "CLAVE1")
                                                                                  Aceptar(g)
                                                                                  g.Close()
                                                                              End Sub)
                                         ' The Configuración tab is brought to the front before
                                         ' its Parámetros generales button is clicked.
                                         CType(Caja(f, "TabAlmacen"), TabControl).SelectedTab = CType(Caja(f, "TabConfiguracion"), TabPage)
                                         CType(Caja(f, "btnParametrosGenerales"), Button).PerformClick()
                                         Aceptar(f)
                                     End Sub)
            CType(Caja(lista, "btnModificar"), Button).PerformClick()
            Assert.Equal("AV. JUAREZ|fb.com/sucursal|2", traida)
            Assert.Equal("AV. HIDALGO", Fila()(1))
            Assert.Equal(nombre, Fila()(0))
            ' A confirmation that differs from the password is refused; the matching one is saved.
            Assert.Contains("no coincide", rechazo)
            ' The port comes back as the number 587, not as the text typed into the box.
            Assert.Equal({CObj("smtp.tienda.mx"), "ventas@tienda.mx", 587, "CLAVE1"}, Consulta("SELECT ServidorDeCorreoSMTP, UsuarioDeCorreoSMTP, PuertoDeCorreoSMTP, PasswordDeCorreoSMTP FROM Generales"))
            Consulta("DELETE FROM Generales")

            Seleccionar(dgv, almacen)
            ' For Borrar the editor opens again and its Aceptar confirms the deletion.
            CuandoAbra("frmAlmacen", Sub(f) Aceptar(f))
            CType(Caja(lista, "btnBorrar"), Button).PerformClick()
            ' Consulta gives Nothing when the select finds no row, so Null means the warehouse row
            ' is gone.
            Assert.Null(Fila())
            Assert.DoesNotContain(dgv.Rows.Cast(Of DataGridViewRow), Function(r) CInt(r.Cells(0).Value) = almacen)
            mdi.Dispose()
        End Using
    End Sub

End Class

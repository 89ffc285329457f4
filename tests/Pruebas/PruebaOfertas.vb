' Drives the offers configuration window and the offers calendar from the main menu, checking both
' the screens and the store's rows. Two products, each priced 100 on list 1, are inserted first. A
' handler registered with CuandoAbra fills the percentage editor before Nuevo opens it, while
' ContestadorDeMensajes records the message texts so they can be checked in order. The saved
' offer's number is read from the last message, and every later query and grid lookup uses it.
Imports Xunit

''' <summary>
''' Almacenes > Ofertas on the MariaDB of BaseDeDatos/iniciar.sh, from the menu items of
''' the main window after the program's start-up (Prueba046Catalogos.MenuPrincipal).
''' </summary>
Public Class PruebaOfertas

    ''' <summary>
    ''' Finds controls by name through Prueba046Catalogos.Caja, so these tests name controls the
    ''' same way the other tests do.
    ''' </summary>
    Private Shared Function Caja(f As Control, nombre As String) As Control
        Return Prueba046Catalogos.Caja(f, nombre)
    End Function

    Private Shared Sub Pulsar(f As Control, boton As String)
        ' DoEvents after the click lets queued window messages run, such as forms shown or grids
        ' refreshed by the click, before the test reads the screen.
        CType(Caja(f, boton), Button).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Configuración: Nuevo opens the percentage offer over the products; accepted with none checked
    ''' it is refused, with two checked it is saved with them, their price lists take the discount and
    ''' its validity, and the list shows it. The calendar on its first day shows it on its days.
    ''' </summary>
    <Fact>
    Public Sub UnaOfertaConfiguradaSaleEnSuDiaDelCalendario()
        Using contestador As New ContestadorDeMensajes
            ' Now.Ticks Mod 100000000 keeps at most eight digits, so keys stay short but differ
            ' between runs; ticks ending in 12345678 give "OF12345678" and the products
            ' "OF12345678A" and "OF12345678B".
            Dim marca As String = "OF" & (Now.Ticks Mod 100000000)
            Dim productos = {marca & "A", marca & "B"}
            For Each p In productos
                Prueba046Catalogos.Consulta("INSERT INTO AVI015PRO (Producto, Descripcion) VALUES (@v, 'MARTILLO')", p)
                Prueba046Catalogos.Consulta("INSERT INTO AVI015PLP (Producto, Lista, Precio) VALUES (@v, 1, 100)", p)
            Next
            ' A fixed start day lets the calendar's column names be built from it; the offer
            ' covers three days, from inicio to inicio plus 2.
            Dim inicio As New Date(2033, 5, 10)
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim lista As Form = Prueba046Catalogos.Abrir(mdi, "AlmOfeConfiguracion")

            ' The handler presses Aceptar twice. The first press has no product checked and
            ' produces the first message. Before the second press, each row whose column 1 holds
            ' one of the two products gets its column 0 box checked, and the second Aceptar saves.
            Prueba046Catalogos.CuandoAbra("frmOfertaPorcentual",
                Sub(f)
                    Caja(f, "tbDescripcion").Text = "REMATE " & marca
                    Caja(f, "tbPorcDescuento").Text = "15"
                    CType(Caja(f, "dtpFechaInicia"), DateTimePicker).Value = inicio
                    CType(Caja(f, "dtpFechaTermina"), DateTimePicker).Value = inicio.AddDays(2)
                    Pulsar(f, "btnAceptar")
                    Dim rejilla = CType(Caja(f, "dgvOfertas"), DataGridView)
                    For Each fila As DataGridViewRow In rejilla.Rows
                        If productos.Contains(CStr(fila.Cells(1).Value)) Then fila.Cells(0).Value = True
                    Next
                    Pulsar(f, "btnAceptar")
                End Sub)
            ' Nuevo opens the editor, and the handler registered above does all its typing before
            ' the assertions below read the messages.
            Pulsar(lista, "btnNuevo")
            Assert.Contains("Seleccione al menos un producto", contestador.Mensajes(0))
            ' The offer's key comes from "número [n]" in the last message; a message ending in
            ' "número [57]" gives 57.
            Dim numero As Integer = CInt(Text.RegularExpressions.Regex.Match(contestador.Mensajes.Last(), "número \[(\d+)\]").Groups(1).Value)
            Dim oferta = Prueba046Catalogos.Consulta("SELECT Descripcion, Almacen, TipoDeOferta, Porcentaje, FechaIniciar, FechaTerminar, Usuario FROM OfertasE WHERE IdOfertaE = @v", numero)
            Assert.Equal("REMATE " & marca, oferta(0))
            ' Almacen and TipoDeOferta are both expected to be 1.
            Assert.Equal({1, 1}, {CInt(oferta(1)), CInt(oferta(2))})
            Assert.Equal(15D, CDec(oferta(3)))
            Assert.Equal({inicio, inicio.AddDays(2)}, {CDate(oferta(4)).Date, CDate(oferta(5)).Date})
            Assert.Equal(Sesion.Usuario, oferta(6))
            Assert.Equal(2L, CLng(Prueba046Catalogos.Consulta("SELECT COUNT(*) FROM OfertasD WHERE IdOfertaE = @v", numero)(0)))
            ' Only the second product's price row is read; it must carry the 15 percent discount
            ' and the offer's last day as its validity.
            Dim precio = Prueba046Catalogos.Consulta("SELECT Descuento, VigenciaHasta FROM AVI015PLP WHERE Producto = @v", productos(1))
            Assert.Equal({15D, inicio.AddDays(2)}, {CDec(precio(0)), CDate(precio(1)).Date})
            Dim dgv = CType(Caja(lista, "dgvOfertas"), DataGridView)
            ' The list's grid must already hold a row for the new offer, so it is refreshed
            ' without reopening the window.
            Assert.Contains(dgv.Rows.Cast(Of DataGridViewRow), Function(r) CInt(r.Cells(0).Value) = numero)

            Dim calendario As Form = Prueba046Catalogos.Abrir(mdi, "AlmOfeCalendarioDeOfertas")
            ' The calendar names its day columns "btn_" plus the day as yyyyMMdd. Each of the
            ' offer's three days must show ".", and no column may exist for the day before the
            ' chosen date.
            CType(Caja(calendario, "dtpFecha"), DateTimePicker).Value = inicio
            Pulsar(calendario, "btnEjecutar")
            Dim dias = CType(Caja(calendario, "dgvResultados"), DataGridView)
            ' Single fails if the offer appears in no row or in more than one; the key is compared
            ' as text because the cell's type is not fixed here.
            Dim renglon = dias.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(0).Value) = CStr(numero))
            Assert.Equal("REMATE " & marca, renglon.Cells("dgvDescripcion").Value)
            Assert.Equal({".", ".", "."}, {0, 1, 2}.Select(Function(d) CStr(renglon.Cells("btn_" & inicio.AddDays(d).ToString("yyyyMMdd")).Value)))
            Assert.False(dias.Columns.Contains("btn_" & inicio.AddDays(-1).ToString("yyyyMMdd")))
            ' Disposing the main window closes it together with the windows it holds before the
            ' next test starts.
            mdi.Dispose()
        End Using
    End Sub
End Class

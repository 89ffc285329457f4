Imports Xunit
Imports Pruebas.Prueba046Catalogos

''' <summary>
''' Opening a till (102): frmAbrirCaja with ucPuntoDeVentaConfiguracion, then frmFondoDeCaja with
''' ucFondoDeCaja, set up and shown as Ventas > Operar caja does (its handler joins with 056's
''' ucCaja, which frmCaja hosts), on the MariaDB of BaseDeDatos/iniciar.sh.
''' </summary>
Public Class Prueba102AbrirCaja

    ''' <summary>
    ''' Shows frmAbrirCaja as the menu does, picks the till and accepts it; given impresoras, its
    ''' Seleccionar impresoras is opened first, set with it and registered.
    ''' </summary>
    Private Function ElegirCaja(numero As Integer, Optional impresoras As Action(Of Form) = Nothing) As teldeTec.ucPuntoDeVentaConfiguracion
        ' The printers' test page is printed once a day; today's is taken as printed.
        SaveSetting("AVI7", "AJUSTES", "CFGPRT", Format(Now, "yyyy-MM-dd"))
        Dim f As New ALVIVIO.frmAbrirCaja
        Dim uc = CType(Caja(f, "UcPuntoDeVentaConfiguracion1"), teldeTec.ucPuntoDeVentaConfiguracion)
        uc.SVR = "SERVIDOR\INSTANCIA,1433"
        uc.BDD = If(String.IsNullOrEmpty(Environ("AVI_BASEDEDATOS")), "AVI7PRUEBAS", Environ("AVI_BASEDEDATOS"))
        uc.DGyCP = New DataSet
        uc.FechaDeOperacion = Now
        uc.Almacen = 1
        uc.Programa = "OC"
        uc.Grupo = 1
        uc.IniciarControl()
        CuandoAbra("frmAbrirCaja", Sub(d)
                                       Dim dgv = CType(Caja(d, "dgvCajas"), DataGridView)
                                       Dim fila = dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(1).Value) = numero)
                                       ' Entering the row as a click does, also when it is already the current one (the only till).
                                       dgv.CurrentCell = Nothing
                                       dgv.CurrentCell = fila.Cells(0)
                                       Application.DoEvents()
                                       If impresoras IsNot Nothing Then
                                           CuandoAbra("frmSeleccionarImpresora", Sub(s)
                                                                                      impresoras(s)
                                                                                      CType(Caja(s, "btnRegistrar"), Button).PerformClick()
                                                                                      If s.Visible Then s.Close()
                                                                                  End Sub)
                                           CType(Caja(d, "btnSeleccionarImpresoras"), Button).PerformClick()
                                           Application.DoEvents()
                                       End If
                                       CType(Caja(d, "btnAbrirCaja"), Button).PerformClick()
                                   End Sub)
        f.ShowDialog()
        Return uc
    End Function

    ''' <summary>Shows frmFondoDeCaja for the till as the menu does, types the float and accepts it.</summary>
    Private Function Fondo(numero As Integer, fecha As Date, importe As String, ByRef mostrado As String,
                           Optional incremento As String = Nothing) As Decimal
        Dim f As New ALVIVIO.frmFondoDeCaja
        Dim uc = CType(Caja(f, "UcFondoDeCaja1"), teldeTec.ucFondoDeCaja)
        uc.Almacen = 1
        uc.Caja = numero
        uc.FechaDeOperacion = fecha
        uc.Servidor = "SERVIDOR\INSTANCIA,1433"
        uc.BaseDeDatos = If(String.IsNullOrEmpty(Environ("AVI_BASEDEDATOS")), "AVI7PRUEBAS", Environ("AVI_BASEDEDATOS"))
        uc.IniciarControl()
        Dim visto As String = Nothing
        CuandoAbra("frmFondoDeCaja", Sub(d)
                                         visto = Caja(d, "tbEfectivoAlIniciarElDia").Text
                                         If importe IsNot Nothing Then Caja(d, "tbEfectivoAlIniciarElDia").Text = importe
                                         If incremento IsNot Nothing Then
                                             Caja(d, "tbIncremento1").Text = incremento
                                             Caja(d, "tbHoraIncremento1").Text = "10:30:00"
                                         End If
                                         Application.DoEvents()
                                         CType(Caja(d, "btnAbrir"), Button).PerformClick()
                                         Application.DoEvents()
                                         If d.Visible Then d.Close()
                                     End Sub)
        f.ShowDialog()
        mostrado = visto
        Dim total = uc.TotalEfectivo
        f.Dispose()
        Return total
    End Function

    Private Function NuevaCaja(Optional bascula As Boolean = False) As Integer
        Dim numero As Integer = CInt(Now.Ticks Mod 800) + 100
        Consulta("DELETE FROM AVI022CAJ WHERE Almacen = 1 AND Caja = @v", numero)
        Consulta("DELETE FROM AperturasDeCaja WHERE Almacen = 1 AND Caja = @v", numero)
        Consulta("INSERT INTO AVI022CAJ (Almacen, Caja, Descripcion, ImpresoraTickets1, ITT58, UsarBascula) VALUES (1, @v, 'CAJA DE PRUEBA', 'TICKETS', 1, " & If(bascula, 1, 0) & ")", numero)
        Consulta("UPDATE AVI022CAJ SET Puerto = 'COM9' WHERE Almacen = 1 AND Caja = @v", numero)
        Return numero
    End Function

    ''' <summary>
    ''' The till picked in frmAbrirCaja is opened in frmFondoDeCaja with the float typed: the
    ''' opening is recorded with that float; the till opened again that day shows it, keeps one
    ''' opening and records the increment typed; opened once more, its total counts that increment.
    ''' </summary>
    <Fact>
    Public Sub UnaCajaSeAbreConSuFondo()
        Using contestador As New ContestadorDeMensajes
            contestador.Respuesta = DialogResult.Yes
            Dim numero = NuevaCaja()
            Dim uc = ElegirCaja(numero)
            Assert.Equal("A", uc.Salir)
            Assert.Equal(numero, uc.CajaSeleccionada)
            Assert.Equal("TICKETS", uc.ImpresoraT1)
            Assert.True(uc.ITT58)

            Dim visto As String = Nothing
            Assert.Equal(750.5D, Fondo(numero, uc.FechaDeOperacion, "750.50", visto))
            Assert.Contains(contestador.Mensajes, Function(m) m.Contains("Caja abierta a las"))
            Assert.Equal({CObj(750.5D), CObj(Today)}, Consulta("SELECT EfectivoAlIniciarElDia, FechaDeOperacion FROM AperturasDeCaja WHERE Almacen = 1 AND Caja = @v", numero))

            Assert.Equal(750.5D, Fondo(numero, uc.FechaDeOperacion, Nothing, visto, "200"))
            Assert.Equal(Format(750.5, "###,###,###,##0.00"), visto)
            Assert.Contains(contestador.Mensajes, Function(m) m.Contains("Fondo de caja modificado"))
            Assert.Equal({CObj(1L), CObj(200D), CObj(New TimeSpan(10, 30, 0))}, Consulta("SELECT COUNT(*), MAX(ImporteDeIncremento1), MAX(HoraDeIncremento1) FROM AperturasDeCaja WHERE Almacen = 1 AND Caja = @v", numero))
            Assert.Equal(950.5D, Fondo(numero, uc.FechaDeOperacion, Nothing, visto))
        End Using
    End Sub

    ''' <summary>
    ''' Seleccionar impresoras records the printers and scale chosen for the till (no printer, a
    ''' scale at 9600 bauds), and the till is then accepted with them.
    ''' </summary>
    <Fact>
    Public Sub LasImpresorasElegidasQuedanEnLaCaja()
        Using contestador As New ContestadorDeMensajes
            contestador.Respuesta = DialogResult.No
            Dim numero = NuevaCaja()
            Dim uc = ElegirCaja(numero, Sub(s)
                                            CType(Caja(s, "cmbImpresoraT1"), ComboBox).Text = "Ninguna"
                                            CType(Caja(s, "chbUsarBascula"), CheckBox).Checked = True
                                            CType(Caja(s, "cmbBaudRate"), ComboBox).SelectedIndex = 3
                                        End Sub)
            Assert.Equal({CObj(DBNull.Value), CObj(True), CObj(9600)}, Consulta("SELECT ImpresoraTickets1, UsarBascula, BaudRate FROM AVI022CAJ WHERE Almacen = 1 AND Caja = @v", numero))
            Assert.Equal("", uc.ImpresoraT1)
            Assert.True(uc.UsarBascula)
            Assert.Equal(9600, uc.BaudRate)
        End Using
    End Sub

    ''' <summary>
    ''' A till set to use a scale on a port this machine lacks is not accepted, with its message;
    ''' with its scale unticked in Seleccionar impresoras, as the message advises, it is accepted.
    ''' </summary>
    <Fact>
    Public Sub UnaBasculaSinPuertoNoAbreLaCaja()
        Using contestador As New ContestadorDeMensajes
            Dim numero = NuevaCaja(bascula:=True)
            Dim uc = ElegirCaja(numero)
            Assert.Equal("S", uc.Salir)
            Assert.Contains(contestador.Mensajes, Function(m) m.Contains("El puerto asignado [COM9]. No esta disponible."))

            uc = ElegirCaja(numero, Sub(s) CType(Caja(s, "chbUsarBascula"), CheckBox).Checked = False)
            Assert.Equal("A", uc.Salir)
            Assert.False(uc.UsarBascula)
        End Using
    End Sub

    ''' <summary>A float of zero is refused with its message, and the till is not opened.</summary>
    <Fact>
    Public Sub UnFondoEnCeroNoAbreLaCaja()
        Using contestador As New ContestadorDeMensajes
            contestador.Respuesta = DialogResult.Yes
            Dim numero = NuevaCaja()
            Dim visto As String = Nothing
            Assert.Equal(0D, Fondo(numero, Now, "0", visto))
            Assert.Contains(contestador.Mensajes, Function(m) m.Contains("Su fondo de caja es menor o igual a cero"))
            Assert.Null(Consulta("SELECT 1 FROM AperturasDeCaja WHERE Almacen = 1 AND Caja = @v", numero))
        End Using
    End Sub
End Class

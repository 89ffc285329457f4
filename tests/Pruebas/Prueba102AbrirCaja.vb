Imports Xunit
Imports Pruebas.Prueba046Catalogos

''' <summary>
''' Opening a till (102): frmAbrirCaja with ucPuntoDeVentaConfiguracion, then frmFondoDeCaja with
''' ucFondoDeCaja, set up and shown as Ventas > Operar caja does (its handler joins with 056's
''' ucCaja, which frmCaja hosts), on the MariaDB of BaseDeDatos/iniciar.sh.
''' </summary>
Public Class Prueba102AbrirCaja

    ''' <summary>Shows frmAbrirCaja as the menu does, picks the till and accepts it.</summary>
    Private Function ElegirCaja(numero As Integer) As teldeTec.ucPuntoDeVentaConfiguracion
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
                                       dgv.CurrentCell = fila.Cells(0)
                                       Application.DoEvents()
                                       CType(Caja(d, "btnAbrirCaja"), Button).PerformClick()
                                   End Sub)
        f.ShowDialog()
        Return uc
    End Function

    ''' <summary>Shows frmFondoDeCaja for the till as the menu does, types the float and accepts it.</summary>
    Private Function Fondo(numero As Integer, fecha As Date, importe As String, ByRef mostrado As String) As Decimal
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

    Private Function NuevaCaja() As Integer
        Dim numero As Integer = CInt(Now.Ticks Mod 800) + 100
        Consulta("DELETE FROM AVI022CAJ WHERE Almacen = 1 AND Caja = @v", numero)
        Consulta("DELETE FROM AperturasDeCaja WHERE Almacen = 1 AND Caja = @v", numero)
        Consulta("INSERT INTO AVI022CAJ (Almacen, Caja, Descripcion, ImpresoraTickets1, ITT58, UsarBascula) VALUES (1, @v, 'CAJA DE PRUEBA', 'TICKETS', 1, 0)", numero)
        Return numero
    End Function

    ''' <summary>
    ''' The till picked in frmAbrirCaja is opened in frmFondoDeCaja with the float typed: the
    ''' opening is recorded with that float, and the till opened again that day shows it and keeps
    ''' one opening.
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

            Assert.Equal(750.5D, Fondo(numero, uc.FechaDeOperacion, Nothing, visto))
            Assert.Equal(Format(750.5, "###,###,###,##0.00"), visto)
            Assert.Equal(1L, CLng(Consulta("SELECT COUNT(*) FROM AperturasDeCaja WHERE Almacen = 1 AND Caja = @v", numero)(0)))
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

Imports Xunit
Imports Pruebas.Prueba046Catalogos

''' <summary>
''' Opening a quoting station (081): frmAbrirCotizador with ucCotizacionConfiguracion, set up and
''' shown as Ventas > Cotizar does (its handler joins with 056's ucCotizador, which frmCotizador
''' hosts), on the MariaDB of BaseDeDatos/iniciar.sh.
''' </summary>
Public Class Prueba081AbrirCotizador

    Private Function Abrir(accion As Action(Of Form)) As weldeRen.ucCotizacionConfiguracion
        ' The printers' test page is printed once a day; today's is taken as printed.
        SaveSetting("GARLERA7", "AJUSTES", "CFGPRT", Format(Now, "yyyy-MM-dd"))
        Dim f As New ALVIVIO.frmAbrirCotizador
        Dim uc = CType(Caja(f, "UcCotizacionConfiguracion1"), weldeRen.ucCotizacionConfiguracion)
        uc.SVR = "SERVIDOR\INSTANCIA,1433"
        uc.BDD = If(String.IsNullOrEmpty(Environ("AVI_BASEDEDATOS")), "AVI7PRUEBAS", Environ("AVI_BASEDEDATOS"))
        uc.DGyCP = New DataSet
        uc.Almacen = 1
        uc.Programa = "OC"
        uc.Grupo = 1
        uc.IniciarControl()
        CuandoAbra("frmAbrirCotizador", Sub(d)
                                            accion(d)
                                            Application.DoEvents()
                                            If d.Visible Then d.Close()
                                        End Sub)
        f.ShowDialog()
        Return uc
    End Function

    ''' <summary>
    ''' The station picked in the grid is accepted with the printers and scale its record holds;
    ''' with none picked, the control asks for one and nothing is accepted.
    ''' </summary>
    <Fact>
    Public Sub UnCotizadorSeAbreConSusImpresoras()
        Using contestador As New ContestadorDeMensajes
            Dim numero As Integer = CInt(Now.Ticks Mod 800) + 100
            Consulta("DELETE FROM AVI024COT WHERE Almacen = 1 AND Cotizador = @v", numero)
            Consulta("INSERT INTO AVI024COT (Almacen, Cotizador, Descripcion, ImpresoraTickets1, TipoDeImpresoraTT, ITT58, ImpresoraDocumentos, UsarBascula) VALUES (1, @v, 'COTIZADOR DE PRUEBA', 'TICKETS', 'E', 1, 'HOJAS', 0)", numero)

            Dim uc = Abrir(Sub(d)
                               Dim dgv = CType(Caja(d, "dgvCotizadores"), DataGridView)
                               Dim fila = dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(1).Value) = numero)
                               dgv.CurrentCell = fila.Cells(1)
                               Application.DoEvents()
                               CType(Caja(d, "btnAbrirCotizador"), Button).PerformClick()
                           End Sub)
            Assert.Equal("A", uc.Salir)
            Assert.Equal(numero, uc.CotizadorSeleccionado)
            Assert.Equal({"TICKETS", "E", "HOJAS"}, {uc.ImpresoraT1, uc.TipoDeImpresoraTT, uc.ImpresoraD})
            Assert.True(uc.ITT58)
            Assert.False(uc.UsarBascula)

            uc = Abrir(Sub(d)
                           Caja(d, "tbCotizadorSeleccionado").Text = ""
                           CType(Caja(d, "btnAbrirCotizador"), Button).PerformClick()
                       End Sub)
            Assert.NotEqual("A", uc.Salir)
            Assert.Contains(contestador.Mensajes, Function(m) m.Contains("Seleccione un cotizador a utilizar"))
        End Using
    End Sub

    ''' <summary>
    ''' Seleccionar impresoras records the station's scale with its ids and stop bits; the dialog
    ''' opens again with the scale on and, saved as it is, keeps them; turned off, it is recorded off.
    ''' </summary>
    <Fact>
    Public Sub LaBasculaDelCotizadorSeGuardaYSeQuita()
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.No}
            Dim numero As Integer = CInt(Now.Ticks Mod 800) + 100
            Consulta("DELETE FROM AVI024COT WHERE Almacen = 1 AND Cotizador = @v", numero)
            Consulta("INSERT INTO AVI024COT (Almacen, Cotizador, Descripcion, UsarBascula) VALUES (1, @v, 'COTIZADOR DE PRUEBA', 0)", numero)
            For Each paso In {"marcar", "dejar", "quitar"}
                Dim marcada As Boolean
                Abrir(Sub(d)
                          Dim dgv = CType(Caja(d, "dgvCotizadores"), DataGridView)
                          dgv.CurrentCell = dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(1).Value) = numero).Cells(1)
                          Application.DoEvents()
                          CuandoAbra("frmSeleccionarImpresora", Sub(s)
                                                                    Dim bascula = CType(Caja(s, "chbUsarBascula"), CheckBox)
                                                                    marcada = bascula.Checked
                                                                    bascula.Checked = paso <> "quitar"
                                                                    If paso = "marcar" Then
                                                                        Sesion.Escribir(Caja(s, "tbVendorId"), "1234")
                                                                        Sesion.Escribir(Caja(s, "tbProductId"), "5678")
                                                                        CType(Caja(s, "cmbStopBits"), ComboBox).SelectedIndex = 1
                                                                    End If
                                                                    CType(Caja(s, "btnRegistrar"), Button).PerformClick()
                                                                    If s.Visible Then s.Close()
                                                                End Sub)
                          CType(Caja(d, "btnSeleccionarImpresoras"), Button).PerformClick()
                          Application.DoEvents()
                      End Sub)
                Assert.Equal(paso <> "marcar", marcada)
                Assert.Equal(If(paso = "quitar", "0", "1") & "|1234|2", String.Join("|", Consulta("SELECT UsarBascula + 0, VendorId, StopBits FROM AVI024COT WHERE Almacen = 1 AND Cotizador = @v", numero)))
            Next
        End Using
    End Sub
End Class

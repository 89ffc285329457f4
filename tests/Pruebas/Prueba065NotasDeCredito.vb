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
    ''' <summary>
    ''' A sale of two products to a customer, and the screens that return part of it: the notes list
    ''' opened from menu item opcion with the customer typed, its Nuevo editor, and in that the
    ''' products picker with the sale's lines, where one piece of the first line (P1 at 50) is
    ''' chosen; enEditor then acts on the editor, which holds the picker's lines. Returns the list.
    ''' </summary>
    Friend Shared Function Devolver(mdi As Form, opcion As String, ByRef Cliente As Integer, ByRef IdVentaE As Integer, enEditor As Action(Of Form)) As Form
        Cliente = Prueba044CancelarFacturas.Receptor("ABARROTES LA DEVOLUCION")
        IdVentaE = PruebaVentas.Venta(3, {"P1", 2D, 50D, "P2", 1D, 150D}, {"01", 250D})
        PruebaVentas.Consulta("UPDATE VentasE SET Cliente = @v WHERE IdVentaE = " & IdVentaE, Cliente)
        Prueba044CancelarFacturas.DatosGenerales()
        Dim f = Prueba046Catalogos.Abrir(mdi, opcion)
        Caja(f, "tbCliente").Text = CStr(Cliente)
        Caja(f, "tbClienteNombre").Text = "ABARROTES LA DEVOLUCION"
        Dim Venta = IdVentaE
        Prueba046Catalogos.CuandoAbra("frmNotaDeCredito",
            Sub(d)
                Caja(d, "tbNDCDescripcion").Text = "DEVOLUCION DE UN P1"
                Prueba046Catalogos.CuandoAbra("frmSeleccionarProductos",
                    Sub(p)
                        CType(Caja(p, "btnLimpiarCaja"), Button).PerformClick()
                        CType(Caja(p, "btnBuscar"), Button).PerformClick()
                        Dim ventas = CType(Caja(p, "dgvVentas"), DataGridView)
                        Prueba044CancelarFacturas.ClicEnCelda(ventas, 0, ventas.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(0).Value) = Venta).Index)
                        Dim productos = CType(Caja(p, "dgvProductos"), DataGridView)
                        Assert.Equal({"P1", "P2"}, productos.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(3).Value)).ToArray())
                        Dim Captura As New System.Windows.Forms.Timer With {.Interval = 100}
                        AddHandler Captura.Tick, Sub()
                                                     Dim c = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Text = "Capturar valor" AndAlso x.Visible)
                                                     If c Is Nothing Then Exit Sub
                                                     Captura.Dispose()
                                                     CType(Caja(c, "btnAceptar"), Button).PerformClick()
                                                 End Sub
                        Captura.Start()
                        Prueba044CancelarFacturas.ClicEnCelda(productos, 6, 0)
                        CType(Caja(p, "btnAceptar"), Button).PerformClick()
                    End Sub)
                CType(Caja(d, "btnAgregarProducto"), Button).PerformClick()
                Application.DoEvents()
                enEditor(d)
            End Sub)
        CType(Caja(f, "btnNuevo"), Button).PerformClick()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' Devolución (Ventas > Notas de crédito, and its twin under Terceros > Clientes): one of two P1
    ''' of a customer's sale is returned; the note is written with its line and value, printed,
    ''' listed, and offered as the customer's credit when paying (it lowers what the customer owes);
    ''' the sale's line shows the piece returned. A note with no products is refused.
    ''' </summary>
    <Theory>
    <InlineData("VenNDCDevolucion")>
    <InlineData("TerCliDevDevolucion")>
    Public Sub UnaDevolucionSeGrabaComoNotaDeCreditoDelCliente(opcion As String)
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim Cliente As Integer, IdVentaE As Integer
            Dim Impreso As String() = Nothing
            Dim f = Devolver(mdi, opcion, Cliente, IdVentaE,
                Sub(d)
                    Dim renglones = CType(Caja(d, "dgvProductos"), DataGridView)
                    Assert.Equal(1, renglones.Rows.Count)
                    Assert.Equal({CStr(IdVentaE), "P1", "1.000"}, {1, 4, 7}.Select(Function(c) CStr(renglones(c, 0).Value)).ToArray())
                    Assert.Equal("50.00", Caja(d, "tbImporteDeLaNota").Text)
                    Prueba046Catalogos.CuandoAbra("frmReporteNotaDeCredito",
                        Sub(v)
                            Impreso = PruebaReportes.Mostrado(v, "NotaDeCredito")
                            v.Close()
                        End Sub)
                    CType(Caja(d, "btnNDCSimple"), Button).PerformClick()
                End Sub)
            Dim Nota = Prueba046Catalogos.Consulta("SELECT IdNDCE, Descripcion, ImporteDevolucion, Usuario FROM NotasDeCreditoE WHERE Cliente = @v", Cliente)
            Assert.Equal({"DEVOLUCION DE UN P1", "50", "CAJERO1"}, {CStr(Nota(1)), CDec(Nota(2)).ToString("0.##"), CStr(Nota(3))})
            Assert.Equal({CStr(IdVentaE), "1"}, Prueba046Catalogos.Consulta("SELECT IdVentaE, CantidadDevuelta + 0 FROM NotasDeCreditoD WHERE IdNDCE = @v", Nota(0)).Select(Function(x) CDec(x).ToString("0.##")).ToArray())
            Assert.Single(Impreso)
            Assert.StartsWith($"{Nota(0)}|DEVOLUCION DE UN P1|", Impreso(0))
            Assert.False(Application.OpenForms.Cast(Of Form).Any(Function(x) x.Name = "frmNotaDeCredito"))
            ' The list shows it, 050's capture offers it as the customer's credit, the sale's line has a piece back.
            Dim notas = CType(Caja(f, "dgvNotasDeCredito"), DataGridView)
            Assert.Equal({CStr(Nota(0)), "ABARROTES LA DEVOLUCION", "50.00"}, {0, 6, 11}.Select(Function(c) CStr(notas(c, 0).Value)).ToArray())
            Using dr = New clsAVI7N.clsMantNotasDeCredito().NDCVigentesPorCliente(PruebaVentas.Base, "SERVIDOR", Cliente)
                Assert.True(dr.Read())
                Assert.Equal(50D, CDec(dr("ImporteDevolucion")) - CDec(dr("ValorAplicado")))
            End Using
            Using dr = New clsAVI7N.clsMantOpCaja().DatosVentaDetalle(PruebaVentas.Base, "SERVIDOR", IdVentaE)
                dr.Read()
                Assert.Equal(1D, CDec(dr("PiezasDCliente")))
            End Using

            ' Generating with no products chosen is refused and writes nothing.
            Prueba046Catalogos.CuandoAbra("frmNotaDeCredito",
                Sub(d)
                    CType(Caja(d, "btnNDCSimple"), Button).PerformClick()
                    d.Close()
                End Sub)
            CType(Caja(f, "btnNuevo"), Button).PerformClick()
            Assert.Contains(contestador.Mensajes, Function(m) m.Contains("Debe seleccionar productos de una venta"))
            Assert.Equal(1, CInt(Prueba046Catalogos.Consulta("SELECT COUNT(*) FROM NotasDeCreditoE WHERE Cliente = @v", Cliente)(0)))
            mdi.Dispose()
        End Using
    End Sub
End Class

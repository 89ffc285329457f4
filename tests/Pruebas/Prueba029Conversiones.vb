' Works the unit conversion screen end to end against the database. Each test first inserts a
' supplier, a branch, a purchase and its line, using names made unique by the clock. The main test
' drives frmConvertirProducto, and a polling timer answers the two modal dialogs it opens,
' splitting 4 boxes into 12 pieces each. It then checks the CR and CA documents in the list, in
' frmConvertirMBC, in the stock-per-purchase report and in the stock view. Assertions made inside
' form callbacks are caught into a list and checked after the forms return. The other tests cover
' saving with nothing selected and the Borrar button.
Imports Xunit

''' <summary>
''' Compras > Conversión de unidad de medida (029's ucConversiones in 046's frmConversiones): Nuevo
''' opens the capture (ucConvertirProducto in frmConvertirProducto), where units of a purchased line
''' are split into pieces and saved as a CR (out) and a CA (in) document; Consultar opens one in
''' frmConvertirMBC.
''' </summary>
Public Class Prueba029Conversiones
    ''' <summary>
    ''' Delegates to the shared query helper; its result is the first row's values.
    ''' </summary>
    Private Shared Function Consulta(sql As String, ParamArray valores() As Object) As Object()
        Return Prueba096Clientes.Consulta(sql, valores)
    End Function

    Private Shared Function Caja(f As Control, nombre As String) As Control
        Return Prueba046Catalogos.Caja(f, nombre)
    End Function

    ''' <summary>
    ''' Makes the row current as a click does, so its RowEnter and CellEnter run.
    ''' </summary>
    Private Shared Sub Entrar(grid As DataGridView, renglon As Integer, columna As Integer)
        ' Assigning the cell that is already current raises no enter events, so the grid is
        ' cleared first to force RowEnter and CellEnter even on row 0.
        grid.CurrentCell = Nothing
        grid.CurrentCell = grid(columna, renglon)
    End Sub

    ''' <summary>
    ''' 4 of the 10 boxes (cost 60) of a purchase of the supplier are split into 12 pieces each: the
    ''' box leaves stock by 4 and 48 pieces at 5 enter it; the list shows the CR with -4 and the CA
    ''' with 48 pieces, both of the supplier typed, and the CA is consulted with its pieces.
    ''' </summary>
    <Fact>
    Public Sub CuatroCajasSeConviertenEnPiezas()
        Consulta("REPLACE INTO AVI010PRV (Proveedor, Nombre) VALUES (929, 'PROVEEDOR CONVERSION')")
        ' Product and branch come from the clock, so reruns do not collide on existing rows; Ticks
        ' mod 100000 = 12345 gives branch 892345.
        Dim jabon = "K" & (Now.Ticks Mod 100000000L)
        Dim almacen As Integer = 880000 + CInt(Now.Ticks Mod 100000)
        PruebaExistencias.Sucursal(almacen, "SUCURSAL ABARROTES")
        ' TotalSurtido 600 matches the line below: 10 boxes at cost 60.
        Consulta("INSERT INTO AVI014COM (Almacen, Proveedor, TipoDeDocumento, Fecha, Remision, TotalSurtido) VALUES (@v0, 929, 'R', NOW(), 'R-029', 600)", almacen)
        Dim compra = Consulta("SELECT MAX(IdCompraE) FROM AVI014COM")(0)
        Consulta("INSERT INTO AVI014COMD (IdCompraE, Producto, Descripcion, Contenido, ClaveUnidad, Almacen, Cantidad, Costo, Importe) " &
                 "VALUES (@v0, @v1, 'JABON CAJA', 1, 'H87', 1, 10, 60, 600)", compra, jabon)
        Consulta("REPLACE INTO AVI015PRO (Producto, Descripcion) VALUES (@v0, 'JABON CAJA')", jabon)

        ' The conversion dialogs are modal and block the OnCellClick call that opens them; a
        ' WinForms timer still ticks inside a modal loop, so it polls every 100 ms to answer them.
        Dim Dialogos As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler Dialogos.Tick,
            Sub()
                Dim Eleccion = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Text = "Dispersar o concentrar" AndAlso x.Visible)
                If Eleccion IsNot Nothing Then
                    ' The first dialog asks whether to split or join; choosing Dispersar leads to
                    ' the value dialog.
                    Eleccion.Controls.Cast(Of Control).OfType(Of Button).First(Function(b) b.Text = "&Dispersar").PerformClick()
                    Exit Sub
                End If
                Dim d = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Text = "Dispersar valor" AndAlso x.Visible)
                If d Is Nothing Then Exit Sub
                ' Stopped before answering so a later tick cannot fill a second dialog; 4 boxes
                ' times 12 gives the 48 pieces asserted later, and cost 60 / 12 gives 5.
                Dialogos.Stop()
                Caja(d, "tbValor").Text = "4"
                Caja(d, "tbDispersarEn").Text = "12"
                CType(Caja(d, "btnAceptar"), Button).PerformClick()
            End Sub

        ' Exceptions raised inside callbacks are collected here and asserted once the form
        ' returns, keeping their stack traces; entrada lives outside the Using because the final
        ' checks read it.
        Dim errores As New List(Of String)
        Dim consultados As New List(Of Object)
        Dim entrada As Object
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Sesion.Iniciar(almacen)
            Dim f = Prueba046Catalogos.Abrir(mdi, "ComConversionUDM")
            Prueba046Catalogos.CuandoAbra("frmConvertirProducto",
                Sub(p)
                    Try
                        ' The supplier typed and Enter: its name shows; a letter is refused.
                        Dim proveedor = Caja(p, "tbProveedor")
                        Dim Tecla = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                        Dim letra As New KeyPressEventArgs("A"c)
                        Tecla.Invoke(proveedor, {letra})
                        ' Handled set to True means the key press of a letter was discarded by the
                        ' supplier box.
                        Assert.True(letra.Handled)
                        Sesion.Escribir(proveedor, "929", ChrW(13))
                        Assert.Equal("PROVEEDOR CONVERSION", Caja(p, "tbNombreProveedor").Text)
                        CType(Caja(p, "btnProcesar"), Button).PerformClick()
                        Dim compras = CType(Caja(p, "dgvCompras"), DataGridView)
                        Assert.Equal(CInt(compra), CInt(compras(0, 0).Value))
                        Entrar(compras, 0, 1)
                        Dim productos = CType(Caja(p, "dgvProductosPE"), DataGridView)
                        Assert.Equal(jabon, CStr(productos(4, 0).Value))
                        ' Started only now, right before the click that opens the dialogs, so it
                        ' cannot act on anything earlier.
                        Dialogos.Start()
                        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                            Invoke(productos, {New DataGridViewCellEventArgs(productos.Columns("dgvCantidad").Index, 0)})
                        CType(Caja(p, "btnAceptar"), Button).PerformClick()
                    Catch ex As Exception
                        errores.Add(ex.ToString())
                    End Try
                    ' Closing here lets btnNuevo return even when a step above failed.
                    If p.Visible Then p.Close()
                End Sub)
            CType(Caja(f, "btnNuevo"), Button).PerformClick()
            Dialogos.Dispose()
            Assert.Empty(errores)
            ' Exactly one message: the success notice, with no error boxes before it.
            Assert.Equal(1, contestador.Mensajes.Count)
            Assert.StartsWith("Conversión generada.", contestador.Mensajes(0))

            Dim salida = Consulta("SELECT MAX(IdCompraE) FROM AVI014COM WHERE TipoDeDocumento = 'CR'")(0)
            entrada = Consulta("SELECT MAX(IdCompraE) FROM AVI014COM WHERE TipoDeDocumento = 'CA'")(0)
            Dim lista = CType(Caja(f, "dgvRegistros"), DataGridView)
            ' Each entry is document Id, expected type in column 5 and expected quantity in column
            ' 15: the CR takes out -4 boxes and the CA brings in 48 pieces.
            For Each documento In {New Object() {salida, "CR", -4D}, New Object() {entrada, "CA", 48D}}
                Caja(f, "tbBuscar").Text = CStr(documento(0))
                CType(Caja(f, "btnBuscar"), Button).PerformClick()
                Assert.Equal(1, lista.Rows.Count)
                Assert.Equal(CStr(documento(1)), CStr(lista(5, 0).Value))
                Assert.Equal(CDec(documento(2)), CDec(lista(15, 0).Value))
                ' Both documents must carry supplier 929, the one typed in the capture.
                Assert.Equal(929, CInt(Consulta("SELECT Proveedor FROM AVI014COM WHERE IdCompraE = @v0", documento(0))(0)))
            Next

            Prueba046Catalogos.CuandoAbra("frmConvertirMBC",
                Sub(c)
                    Try
                        Dim convertidos = CType(Caja(c, "dgvProductosSEL"), DataGridView)
                        ' Values are stored rather than asserted here, because this runs inside
                        ' the form; they are compared at the end.
                        consultados.Add(CType(Caja(c, "dgvCompras"), DataGridView)(0, 0).Value)
                        consultados.Add(convertidos.Rows.Count)
                        consultados.Add(convertidos(3, 0).Value)
                        consultados.Add(convertidos(4, 0).Value)
                        consultados.Add(Caja(c, "btnProcesar").Enabled)
                    Catch ex As Exception
                        errores.Add(ex.ToString())
                    End Try
                    c.Close()
                End Sub)
            Entrar(lista, 0, 1)
            CType(Caja(f, "btnConsultar"), Button).PerformClick()

            ' Compras > Reportes > Existencias por compra, for the supplier: the boxes converted are
            ' under the conversions sent, not the transfers, and 6 are left.
            Dim existencias = PruebaReportes.AbrirReporte(mdi, "ComRepExistenciasPorCompra", "frmConsultaExistenciasPorCompra")
            CType(Caja(existencias, "rbtnTodos"), RadioButton).PerformClick()
            CType(Caja(existencias, "rbtnLocal"), RadioButton).PerformClick()
            CType(Caja(existencias, "chbUsarFechas"), CheckBox).Checked = False
            Sesion.Escribir(Caja(existencias, "tbProveedor"), "929", ChrW(13))
            CType(Caja(existencias, "btnBuscar"), Button).PerformClick()
            ' The row is the purchase line itself: empty first cell and the IdCompraD of the line.
            Dim renglon = CType(Caja(existencias, "dgvCompras"), DataGridView).Rows.Cast(Of DataGridViewRow).
                Single(Function(r) CStr(r.Cells(0).Value) = "" AndAlso CInt(r.Cells(3).Value) = CInt(Consulta("SELECT IdCompraD FROM AVI014COMD WHERE IdCompraE = @v0", compra)(0)))
            ' Bought 10, none transferred, 4 converted, leaving 10 - 4 = 6.
            Assert.Equal({10D, 0D, 4D, 6D}, {CDec(renglon.Cells(14).Value), CDec(renglon.Cells(17).Value), CDec(renglon.Cells(19).Value), CDec(renglon.Cells(25).Value)})
            existencias.Close()
            mdi.Dispose()
        End Using
        Assert.Empty(errores)
        ' The consulted conversion is the CA with one line of 48 pieces of the product, and
        ' btnProcesar is disabled while consulting.
        Assert.Equal(New Object() {CInt(entrada), 1, 48D, jabon, False},
                     {CInt(consultados(0)), consultados(1), CDec(consultados(2)), consultados(3), consultados(4)})
        Dim existencia = Consulta("SELECT PiezasExistencia FROM vw_ExistenciasPorProductoPorAlmacen WHERE Almacen = @v0 AND Producto = @v1", almacen, jabon)
        ' Remaining stock in pieces: 6 boxes of content 1 plus 48 pieces gives 54.
        Assert.Equal(54D, CDec(existencia(0)))
        ' The pieces entered at 60 / 12 = 5 each.
        Assert.Equal(5D, CDec(Consulta("SELECT Costo FROM AVI014COMD WHERE IdCompraE = @v0", entrada)(0)))
    End Sub

    ''' <summary>
    ''' Aceptar with no line split is refused with its message and writes no document.
    ''' </summary>
    <Fact>
    Public Sub SinProductosNoSeGraba()
        ' Counted before and after: a refused Aceptar must leave the number of CR and CA documents
        ' unchanged.
        Dim antes = Consulta("SELECT COUNT(*) FROM AVI014COM WHERE TipoDeDocumento IN ('CR', 'CA')")(0)
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim f = Prueba046Catalogos.Abrir(mdi, "ComConversionUDM")
            Prueba046Catalogos.CuandoAbra("frmConvertirProducto",
                Sub(p)
                    ' Aceptar is pressed with no supplier or line chosen, which raises the refusal
                    ' message asserted below.
                    CType(Caja(p, "btnAceptar"), Button).PerformClick()
                    p.Close()
                End Sub)
            CType(Caja(f, "btnNuevo"), Button).PerformClick()
            mdi.Dispose()
            Assert.Equal(1, contestador.Mensajes.Count)
            Assert.StartsWith("Debe seleccionar productos para la conversión.", contestador.Mensajes(0))
        End Using
        Assert.Equal(CLng(antes), CLng(Consulta("SELECT COUNT(*) FROM AVI014COM WHERE TipoDeDocumento IN ('CR', 'CA')")(0)))
    End Sub

    ''' <summary>
    ''' Borrar on a listed conversion opens frmConvertirMBC on that conversion.
    ''' </summary>
    <Fact>
    Public Sub BorrarAbreLaConversionDelRenglon()
        ' A bare CA header is enough for it to be listed and found by its Id.
        Consulta("INSERT INTO AVI014COM (Almacen, Proveedor, TipoDeDocumento, Fecha, Remision) VALUES (1, 929, 'CA', NOW(), 'R-029B')")
        Dim folio = CStr(Consulta("SELECT MAX(IdCompraE) FROM AVI014COM")(0))
        Dim abierta As String = Nothing
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            Dim f = Prueba046Catalogos.Abrir(mdi, "ComConversionUDM")
            Dim lista = CType(Caja(f, "dgvRegistros"), DataGridView)
            Caja(f, "tbBuscar").Text = folio
            CType(Caja(f, "btnBuscar"), Button).PerformClick()
            Prueba046Catalogos.CuandoAbra("frmConvertirMBC",
                Sub(c)
                    ' The Id shown in the opened form proves Borrar opened the selected
                    ' conversion.
                    abierta = Caja(c, "tbIdConversionE").Text
                    c.Close()
                End Sub)
            Entrar(lista, 0, 1)
            CType(Caja(f, "btnBorrar"), Button).PerformClick()
            mdi.Dispose()
        End Using
        Assert.Equal(folio, abierta)
    End Sub
End Class

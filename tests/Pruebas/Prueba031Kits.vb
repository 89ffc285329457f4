Imports Xunit

''' <summary>
''' Compras > Kit de productos (031's kit list ucKits and editor ucArmaKits) on the MariaDB of
''' BaseDeDatos/iniciar.sh: a kit is made of two bought products.
''' </summary>
Public Class Prueba031Kits
    Private Shared Function Consulta(sql As String, ParamArray valores() As Object) As Object()
        Return Prueba096Clientes.Consulta(sql, valores)
    End Function

    Private Shared Function Caja(f As Control, nombre As String) As Control
        Return Prueba046Catalogos.Caja(f, nombre)
    End Function

    ''' <summary>Types into a box and leaves it, so its Validating runs as when the user tabs out.</summary>
    Private Shared Sub Teclear(caja As Control, texto As String)
        caja.Text = texto
        GetType(Control).GetMethod("OnValidating", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(caja, {New ComponentModel.CancelEventArgs()})
        Application.DoEvents()
    End Sub

    ''' <summary>Brings up the editor's tab that holds the kit's products.</summary>
    Private Shared Sub PestañaDeProductos(f As Control)
        Dim pagina As Control = Caja(f, "btnAgregarProducto")
        While Not TypeOf pagina Is TabPage
            pagina = pagina.Parent
        End While
        CType(pagina.Parent, TabControl).SelectedTab = CType(pagina, TabPage)
        Application.DoEvents()
    End Sub

    Private Shared Sub Elegir(f As Control, nombre As String)
        Dim combo = CType(Caja(f, nombre), ComboBox)
        If combo.Items.Count > 0 Then combo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Aceptar with no code shows the code's message (its box answered with its button) and saves
    ''' nothing; then the kit's code, description and place are typed, two bought products are added
    ''' (the first picked in the product search, the second typed by its
    ''' alternate code, which brings its own code), their quantities typed, and
    ''' Calcular gives the kits their stock makes; Aceptar saves the kit's line
    ''' and its two products, the list shows it, Modificar brings it back and the Borrar of one of its
    ''' products takes that one off the kit.
    ''' </summary>
    <Fact>
    Public Sub UnKitDeDosProductos()
        Dim tornillo = Prueba004Productos.ProductoComprado("TORNILLO KIT")
        Dim tuerca = Prueba004Productos.ProductoComprado("TUERCA KIT")
        ' Their product records, which their stock is counted by; the nut is typed by its alternate code.
        Consulta("REPLACE INTO AVI015PRO (Producto, Descripcion) VALUES (@v0, 'TORNILLO KIT'), (@v1, 'TUERCA KIT')", tornillo, tuerca)
        Consulta("UPDATE AVI014COMD SET CodigoAlterno = CONCAT('A', @v0) WHERE Producto = @v0", tuerca)
        Dim kit As String = "K" & CStr(Now.Ticks Mod 1000000000L)
        ' The editor's brand combo starts on its first brand.
        Consulta("INSERT INTO AVI013MAR (Descripcion, Usuario) VALUES ('TRUPER', 'CAJERO1')")
        Using contestador As New ContestadorDeMensajes
            ' A new product is priced on the lists offered as price options (list 1 here).
            Consulta("UPDATE AVI014PLP SET `Mostrar como opcion de precio` = 1 WHERE Lista = 1")
            Dim lista = Prueba046Catalogos.Abrir(Prueba004Productos.SesionConListas(), "ComKitDeProductos")
            Dim mensajes As New List(Of String)
            Dim total As String = Nothing, vacio As String = Nothing
            Prueba046Catalogos.CuandoAbra("frmArmaKit",
                Sub(f)
                    Try
                        ' Aceptar with no code yet: the box says so, nothing is written, the editor stays open.
                        Dim lineas = Consulta("SELECT COUNT(*) FROM AVI014COMD")(0)
                        CType(Caja(f, "btnAceptar"), Button).PerformClick()
                        vacio = contestador.Mensajes.FirstOrDefault() & "|" & f.Visible & "|" & Consulta("SELECT COUNT(*) FROM AVI014COMD")(0).Equals(lineas)
                        contestador.Mensajes.Clear()
                        Teclear(Caja(f, "tbProducto"), kit)
                        Caja(f, "tbDescripcion").Text = "KIT DE TORNILLO Y TUERCA"
                        Caja(f, "tbCantidad").Text = "1"
                        Caja(f, "tbClaveSAT").Text = "31161500"
                        Caja(f, "tbDescripcionSAT").Text = "TORNILLOS"
                        Caja(f, "tbContenido").Text = "1"
                        For Each c In {"cmbPresentacion", "cmbUnidadDeMedida", "cmbAlmacen", "cmbNave", "cmbZona", "cmbAnaquel"}
                            Elegir(f, c)
                        Next
                        ' The department with the bought products' family; choosing it fills the families.
                        CType(Caja(f, "cmbDepartamento"), ComboBox).SelectedValue = CInt(Consulta("SELECT MAX(Departamento) FROM AVI008FAM")(0))
                        Elegir(f, "cmbFamilia")
                        ' The products of the kit are on their own tab, brought up first.
                        PestañaDeProductos(f)
                        ' The screw is found by its description in 074's search, the nut typed by its alternate code.
                        Prueba046Catalogos.CuandoAbra("frmBuscarProducto",
                            Sub(d)
                                Sesion.Escribir(Caja(d, "tbCadena"), "TORNILLO KIT", ChrW(13))
                                Dim dgv = CType(Caja(d, "dgvProductos"), DataGridView)
                                Dim Fila = Function() dgv.Rows.Cast(Of DataGridViewRow).FirstOrDefault(Function(r) r.Cells.Cast(Of DataGridViewCell).Any(Function(c) Convert.ToString(c.Value) = tornillo))
                                Prueba004Productos.Esperar(Function() Fila() IsNot Nothing)
                                dgv.CurrentCell = Nothing
                                dgv.CurrentCell = Fila().Cells(1)
                                ' The kit editor hands the search no warehouse, so it shows no stock and asks whether to go on.
                                contestador.Respuesta = DialogResult.Yes
                                CType(Caja(d, "btnAceptar"), Button).PerformClick()
                            End Sub)
                        CType(Caja(f, "btnSubProductoKit"), Button).PerformClick()
                        contestador.Respuesta = DialogResult.OK
                        Assert.Contains("[" & tornillo & "] no cuenta con existencia", contestador.Mensajes.Single())
                        contestador.Mensajes.Clear()
                        For Each p In {"", "2", "A" & tuerca, "3"}.Select(Function(x, i) New With {x, i}).GroupBy(Function(a) a.i \ 2)
                            If p(0).x <> "" Then Teclear(Caja(f, "tbProductoKit"), p(0).x)
                            Sesion.Escribir(Caja(f, "tbCantidadKit"), p(1).x)
                            CType(Caja(f, "btnAgregarProducto"), Button).PerformClick()
                        Next
                        ' The kit's price for list 1 and the transferred tax of the first rate (095's capture).
                        Dim listas = CType(Caja(f, "dgvListasDePrecios"), DataGridView)
                        listas(1, listas.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(0).Value) = 1).Index).Value = 550D
                        CType(Caja(f, "dgvImpTra"), DataGridView)(2, 0).Value = True
                        ' Calcular: 5 of each in stock, 5 / 2 and 5 / 3 in whole kits.
                        CType(Caja(f, "btnCalcularTK"), Button).PerformClick()
                        total = Caja(f, "tbTotalKits").Text & "|" & Caja(f, "btnCalcularTK").Enabled
                        mensajes.AddRange(contestador.Mensajes)
                        CType(Caja(f, "btnAceptar"), Button).PerformClick()
                    Finally
                        If f.Visible Then f.Close()
                    End Try
                End Sub)
            CType(Caja(lista, "btnAgregar"), Button).PerformClick()
            Assert.Equal("Debe especificar un código de producto OK CÓDIGO DE PRODUCTO|True|True", vacio)
            Assert.Empty(mensajes)
            Assert.Empty(contestador.Mensajes)
            ' The kit's line is written in the background (004's frmGrabaEnSP).
            Dim LeerLinea = Function() Consulta("SELECT IdCompraE, IdCompraD, Descripcion, KitArmado + 0 FROM AVI014COMD WHERE Producto = @v0", kit)
            Dim limite = Now.AddSeconds(20)
            While LeerLinea() IsNot Nothing AndAlso CStr(LeerLinea()(2)) = "" AndAlso Now < limite
                Application.DoEvents()
                Threading.Thread.Sleep(50)
            End While
            Dim linea = LeerLinea()
            Assert.Equal("KIT DE TORNILLO Y TUERCA|1", CStr(linea(2)) & "|" & CStr(linea(3)))
            Assert.Equal(tornillo & " 2.000000|" & tuerca & " 3.000000", CStr(Consulta("SELECT GROUP_CONCAT(CONCAT(Producto, ' ', Cantidad) ORDER BY IdKitD SEPARATOR '|') FROM AVI014COMDSP WHERE IdCompraD = @v0", linea(1))(0)))
            ' The list shows the kit; Modificar brings it back with its products.
            Dim kits = CType(Caja(lista, "dgvKits"), DataGridView)
            kits.CurrentCell = kits(0, kits.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("Producto").Value) = kit).Index)
            ' There the nut's Borrar takes it off the kit; the screw stays.
            Dim traido As String = Nothing
            Prueba046Catalogos.CuandoAbra("frmArmaKit",
                Sub(f)
                    Try
                        Dim productos = CType(Caja(f, "dgvProductos"), DataGridView)
                        traido = Caja(f, "tbDescripcion").Text & "|" & String.Join("|", productos.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(2).Value & " " & CInt(r.Cells(4).Value)))
                        Prueba002_aviPoliticas.Evento(productos, "OnCellClick", New DataGridViewCellEventArgs(productos.Columns("dgvBorrar").Index, 1))
                        ' The kit's tax is ticked again, as the price capture asks on saving.
                        CType(Caja(f, "dgvImpTra"), DataGridView)(2, 0).Value = True
                        CType(Caja(f, "btnAceptar"), Button).PerformClick()
                    Finally
                        If f.Visible Then f.Close()
                    End Try
                End Sub)
            CType(Caja(lista, "btnModificar"), Button).PerformClick()
            Assert.Equal("KIT DE TORNILLO Y TUERCA|" & tornillo & " 2|" & tuerca & " 3", traido)
            Assert.Equal("1|True", total)
            Assert.Contains(contestador.Mensajes, Function(m) m.StartsWith("El producto: [" & tuerca & "] será eliminado del kit"))
            Dim Integrantes = Function() Convert.ToString(Consulta("SELECT GROUP_CONCAT(CONCAT(Producto, ' ', Cantidad) ORDER BY IdKitD SEPARATOR '|') FROM AVI014COMDSP WHERE IdCompraD = @v0", linea(1))(0))
            limite = Now.AddSeconds(20)
            While Integrantes() <> tornillo & " 2.000000" AndAlso Now < limite
                Application.DoEvents()
                Threading.Thread.Sleep(50)
            End While
            Assert.Equal(tornillo & " 2.000000", Integrantes())
        End Using
    End Sub

    ''' <summary>
    ''' Two bought products typed by their codes into a new kit, then Borrar todo (answered Yes):
    ''' the kit's list is left empty.
    ''' </summary>
    <Fact>
    Public Sub BorrarTodoVaciaElKit()
        Dim tornillo = Prueba004Productos.ProductoComprado("TORNILLO BORRAR")
        Dim tuerca = Prueba004Productos.ProductoComprado("TUERCA BORRAR")
        ' The editor's brand combo starts on its first brand.
        Consulta("INSERT INTO AVI013MAR (Descripcion, Usuario) VALUES ('TRUPER', 'CAJERO1')")
        Dim errores As New List(Of String)
        Dim renglones As String = Nothing
        Using contestador As New ContestadorDeMensajes
            Dim lista = Prueba046Catalogos.Abrir(Prueba004Productos.SesionConListas(), "ComKitDeProductos")
            Prueba046Catalogos.CuandoAbra("frmArmaKit",
                Sub(f)
                    Try
                        PestañaDeProductos(f)
                        Dim productos = CType(Caja(f, "dgvProductos"), DataGridView)
                        For Each producto In {tornillo, tuerca}
                            Teclear(Caja(f, "tbProductoKit"), producto)
                            Sesion.Escribir(Caja(f, "tbCantidadKit"), "1")
                            CType(Caja(f, "btnAgregarProducto"), Button).PerformClick()
                        Next
                        renglones = CStr(productos.Rows.Count)
                        contestador.Respuesta = DialogResult.Yes
                        CType(Caja(f, "btnBorraTodo"), Button).PerformClick()
                        renglones &= "|" & productos.Rows.Count
                    Catch ex As Exception
                        errores.Add(ex.ToString())
                    Finally
                        If f.Visible Then f.Close()
                    End Try
                End Sub)
            CType(Caja(lista, "btnAgregar"), Button).PerformClick()
        End Using
        Assert.Empty(errores)
        Assert.Equal("2|0", renglones)
    End Sub
End Class

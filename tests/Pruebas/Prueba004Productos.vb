Imports Xunit

''' <summary>
''' Productos > Productos > Catálogo (004's ucProductos, its editor ucProducto in frmProducto and
''' 095's price capture in frmListasDePrecios) on the MariaDB of BaseDeDatos/iniciar.sh. A product
''' enters the store through a purchase line; the catalogue finds it, changes and prices it.
''' </summary>
Public Class Prueba004Productos
    Private Shared Function Consulta(sql As String, ParamArray valores() As Object) As Object()
        Return Prueba096Clientes.Consulta(sql, valores)
    End Function

    Private Shared Function Caja(f As Control, nombre As String) As Control
        Return Prueba046Catalogos.Caja(f, nombre)
    End Function

    ''' <summary>Waits, pumping messages, until the condition holds (the writers run in the background).</summary>
    Friend Shared Sub Esperar(condicion As Func(Of Boolean))
        Dim limite = Now.AddSeconds(20)
        While Not condicion() AndAlso Now < limite
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
    End Sub

    ''' <summary>A purchase of the store's warehouse with one line of a new product; its code.</summary>
    Friend Shared Function ProductoComprado(descripcion As String) As String
        Dim producto As String = CStr(Now.Ticks Mod 100000000000L)
        ' The warehouse with the place (nave, zona, anaquel) where the line is stored.
        Consulta("INSERT IGNORE INTO AVI002ALM (Almacen, Nombre, RFC, ClaveRegimenFiscal, MonedaNacional) VALUES (1, 'MATRIZ', 'EKU9003173C9', 601, 'MXN')")
        Consulta("INSERT IGNORE INTO AVI002NAV (Almacen, IdNave, Descripcion) VALUES (1, 1, 'NAVE 1')")
        Consulta("INSERT IGNORE INTO AVI002ZNA (Almacen, IdNave, IdZona, Descripcion) VALUES (1, 1, 1, 'ZONA 1')")
        Consulta("INSERT IGNORE INTO AVI002ANA (Almacen, IdNave, IdZona, IdAnaquel, Descripcion) VALUES (1, 1, 1, 1, 'ANAQUEL 1')")
        ' The line's presentation, department and family.
        Consulta("INSERT INTO AVI009PRE (Descripcion, Usuario) VALUES ('CAJA', 'CAJERO1')")
        Consulta("INSERT INTO AVI007DEP (Descripcion, Usuario) VALUES ('FERRETERIA', 'CAJERO1')")
        Consulta("INSERT INTO AVI008FAM (Departamento, Descripcion, Usuario) SELECT MAX(Departamento), 'TORNILLERIA', 'CAJERO1' FROM AVI007DEP")
        Consulta("INSERT INTO AVI014COM (Almacen, Proveedor, TipoDeDocumento, Fecha) VALUES (1, 1, 'F', NOW())")
        Consulta("INSERT INTO AVI014COMD (IdCompraE, Producto, Descripcion, ClaveProdServ, Presentacion, Contenido, ClaveUnidad, Departamento, Familia, Almacen, Nave, Zona, Anaquel, Cantidad, Costo) " &
                 "SELECT (SELECT MAX(IdCompraE) FROM AVI014COM), @v0, @v1, '31161500', (SELECT MAX(Presentacion) FROM AVI009PRE), 1, 'H87', f.Departamento, f.Familia, 1, 1, 1, 1, 5, 80 " &
                 "FROM AVI008FAM f ORDER BY f.Familia DESC LIMIT 1", producto, descripcion)
        Return producto
    End Function

    ''' <summary>
    ''' The main window after the start-up (Sesion.Iniciar), with the catalogue rows the test
    ''' recorded brought to its lists as the user brings them: Herramientas > Actualizar XMLs.
    ''' </summary>
    Friend Shared Function SesionConListas() As ALVIVIO.mdiMenuPrincipal
        ' The local store the program's start creates, where the editor keeps the products' descriptions.
        Call New clsAVI7NL.clsSQLite().CreaBaseDeDatosSqlLite()
        Dim mdi = Sesion.Iniciar()
        CType(mdi.GetType().GetProperty("HerrActualizarXMLs", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(mdi), ToolStripMenuItem).PerformClick()
        Application.DoEvents()
        Return mdi
    End Function

    ''' <summary>Clicks a grid's cell as the user does: its tabs brought up, the mouse pressed and released on it.</summary>
    Friend Shared Sub Clic(rejilla As DataGridView, columna As Integer, fila As Integer)
        Dim pagina As Control = rejilla
        While pagina IsNot Nothing
            If TypeOf pagina Is TabPage Then CType(pagina.Parent, TabControl).SelectedTab = CType(pagina, TabPage)
            pagina = pagina.Parent
        End While
        Application.DoEvents()
        Dim celda = rejilla.GetCellDisplayRectangle(columna, fila, False)
        Dim raton As New MouseEventArgs(MouseButtons.Left, 1, celda.X + celda.Width \ 2, celda.Y + celda.Height \ 2, 0)
        For Each evento In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
            Prueba002_aviPoliticas.Evento(rejilla, evento, raton)
        Next
        Application.DoEvents()
    End Sub

    Private Shared Function Catalogo() As Form
        Return Prueba046Catalogos.Abrir(SesionConListas(), "ProProCatalogo")
    End Function

    Private Shared Function Buscar(f As Form, texto As String) As DataGridView
        Caja(f, "tbBuscar").Text = texto
        CType(Caja(f, "btnBuscar"), Button).PerformClick()
        Application.DoEvents()
        Return CType(Caja(f, "dgvRegistros"), DataGridView)
    End Function

    ''' <summary>
    ''' The catalogue finds the bought product by its code; Modificar opens it in the editor (its SAT
    ''' key shown with its name), where
    ''' the new description and the price typed for list 1 (095's capture) are saved on its purchase
    ''' line, product and price list, the line keeping its unit cost (5 pieces at 80.00); the
    ''' catalogue then finds it by part of its new description.
    ''' </summary>
    <Fact>
    Public Sub UnProductoCompradoSeModificaSePreciaYSeEncuentra()
        Using contestador As New ContestadorDeMensajes
            Dim nueva As String = "TORNILLO " & Now.Ticks
            Dim producto = ProductoComprado("TORNILO")
            Dim f = Catalogo()
            Dim rejilla = Buscar(f, producto)
            Assert.Equal(1, rejilla.Rows.Count)
            Assert.Equal("TORNILO", CStr(rejilla(1, 0).Value))

            Dim leido As String = Nothing
            Prueba046Catalogos.CuandoAbra("frmProducto",
                Sub(editor)
                    leido = Caja(editor, "tbProducto").Text & "|" & Caja(editor, "tbCosto").Text & "|" & Caja(editor, "tbCostoTotal").Text & "|" & Caja(editor, "tbDescripcionSAT").Text
                    Caja(editor, "tbDescripcion").Text = nueva
                    ' The price of list 1 and the transferred tax of the first rate, in the price capture.
                    Dim listas = CType(Caja(editor, "dgvListasDePrecios"), DataGridView)
                    listas(1, listas.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(0).Value) = 1).Index).Value = 120D
                    CType(Caja(editor, "dgvImpTra"), DataGridView)(2, 0).Value = True
                    CType(Caja(editor, "btnAceptar"), Button).PerformClick()
                    If editor.Visible Then editor.Close()
                End Sub)
            rejilla.CurrentCell = rejilla(0, 0)
            CType(Caja(f, "btnModificar"), Button).PerformClick()
            Assert.Equal(producto & "|80.00|400.00|Tornillos", leido)
            Assert.Empty(contestador.Mensajes)
            Esperar(Function() Consulta("SELECT Precio FROM AVI015PLP WHERE Producto = @v0 AND Lista = 1", producto) IsNot Nothing)
            Assert.Equal({nueva, "5", "80"}, Consulta("SELECT Descripcion, Cantidad, Costo FROM AVI014COMD WHERE Producto = @v0", producto).Select(Function(c) If(TypeOf c Is Decimal, CDec(c).ToString("0.##"), CStr(c))))
            Assert.Equal(nueva, CStr(Consulta("SELECT Descripcion FROM AVI015PRO WHERE Producto = @v0", producto)(0)))
            Assert.Equal(120D, CDec(Consulta("SELECT Precio FROM AVI015PLP WHERE Producto = @v0 AND Lista = 1", producto)(0)))

            rejilla = Buscar(f, nueva.Substring(3))
            Assert.Equal(producto, CStr(rejilla(0, 0).Value))
            Assert.Empty(contestador.Mensajes)
        End Using
    End Sub

    ''' <summary>
    ''' Modificar: IVA ticked with a click on its cell in the price capture's transferred taxes is
    ''' taken: the price typed for list 1 (116) shows its VAT (16.00); Aceptar saves the tax for the
    ''' price lists and the line's amount (5 pieces at 80.00, the 400.00 shown as its total cost);
    ''' the editor opened again shows the list's VAT and IVA ticked.
    ''' </summary>
    <Fact>
    Public Sub ElIVAMarcadoConUnClicSeGrabaYSeVuelveAVer()
        Using contestador As New ContestadorDeMensajes
            Dim producto = ProductoComprado("TUERCA")
            Dim f = Catalogo()
            Dim rejilla = Buscar(f, producto)
            Dim vistos As New List(Of String)
            For Each vez In {1, 2}
                Prueba046Catalogos.CuandoAbra("frmProducto",
                    Sub(editor)
                        Dim impuestos = CType(Caja(editor, "dgvImpTra"), DataGridView)
                        Dim iva = impuestos.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "002" AndAlso CStr(r.Cells(1).Value) = "16").Index
                        If vez = 1 Then
                            Clic(impuestos, 2, iva)
                            ' The price of list 1 typed in its cell; the list shows its VAT.
                            Dim listas = CType(Caja(editor, "dgvListasDePrecios"), DataGridView)
                            listas.CurrentCell = listas(1, listas.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(0).Value) = 1).Index)
                            listas.BeginEdit(True)
                            listas.EditingControl.Text = "116"
                            listas.EndEdit()
                            vistos.Add(Caja(editor, "tbCostoTotal").Text & " " & CStr(listas(8, listas.CurrentCell.RowIndex).Value))
                            CType(Caja(editor, "btnAceptar"), Button).PerformClick()
                        Else
                            Dim listas = CType(Caja(editor, "dgvListasDePrecios"), DataGridView)
                            vistos.Add(CStr(listas(8, listas.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(0).Value) = 1).Index).Value))
                        End If
                        vistos.Add(CStr(impuestos(2, iva).Value))
                        If editor.Visible Then editor.Close()
                    End Sub)
                rejilla.CurrentCell = rejilla(0, 0)
                CType(Caja(f, "btnModificar"), Button).PerformClick()
                ' The line and its taxes are written in the background.
                Esperar(Function() Consulta("SELECT i.Porcentaje FROM AVI014COMD d JOIN AVI014COMDI i USING (IdCompraE, IdCompraD) WHERE d.Producto = @v0 AND d.Importe > 0 AND i.Lista = 1 AND i.TipoDeImpuesto = 'T'", producto) IsNot Nothing)
            Next
            Assert.Equal({"400.00 16.00", "True", "16.00", "True"}, vistos.ToArray())
            Assert.Empty(contestador.Mensajes)
            Assert.Equal(400D, CDec(Consulta("SELECT Importe FROM AVI014COMD WHERE Producto = @v0", producto)(0)))
            Assert.Equal(16D, CDec(Consulta("SELECT Porcentaje FROM AVI014COMDI i JOIN AVI014COMD d USING (IdCompraE, IdCompraD) WHERE d.Producto = @v0 AND i.Lista = 1 AND i.TipoDeImpuesto = 'T'", producto)(0)))
        End Using
    End Sub

    ''' <summary>
    ''' Modificar: IVA at 0 % (one of the SAT's rates, beside 8 and 16 % and the IEPS at 0 %) ticked with a
    ''' click is saved with the price typed for list 1, as the lists' tax at 0; the editor opened again
    ''' shows it, and it alone, ticked.
    ''' </summary>
    <Fact>
    Public Sub ElIVAAlCeroSeGrabaYSeVuelveAVer()
        Using contestador As New ContestadorDeMensajes
            Dim producto = ProductoComprado("SEMILLA")
            Dim f = Catalogo()
            Dim rejilla = Buscar(f, producto)
            Dim marcados As New List(Of String)
            Dim LeerImpuesto = Function() Consulta("SELECT i.Porcentaje FROM AVI014COMD d JOIN AVI014COMDI i USING (IdCompraE, IdCompraD) WHERE d.Producto = @v0 AND i.Lista = 1 AND i.TipoDeImpuesto = 'T'", producto)
            For Each vez In {1, 2}
                Prueba046Catalogos.CuandoAbra("frmProducto",
                    Sub(editor)
                        Try
                            Dim impuestos = CType(Caja(editor, "dgvImpTra"), DataGridView)
                            If vez = 1 Then
                                Clic(impuestos, 2, impuestos.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "002" AndAlso CStr(r.Cells(1).Value) = "0").Index)
                                Dim listas = CType(Caja(editor, "dgvListasDePrecios"), DataGridView)
                                listas.CurrentCell = listas(1, listas.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(0).Value) = 1).Index)
                                listas.BeginEdit(True)
                                listas.EditingControl.Text = "100"
                                listas.EndEdit()
                                CType(Caja(editor, "btnAceptar"), Button).PerformClick()
                            Else
                                marcados.AddRange(impuestos.Rows.Cast(Of DataGridViewRow).Where(Function(r) CBool(r.Cells(2).Value)).Select(Function(r) CStr(r.Cells(3).Value) & " " & CStr(r.Cells(1).Value)))
                            End If
                        Finally
                            If editor.Visible Then editor.Close()
                        End Try
                    End Sub)
                rejilla.CurrentCell = rejilla(0, 0)
                CType(Caja(f, "btnModificar"), Button).PerformClick()
                Esperar(Function() LeerImpuesto() IsNot Nothing)
            Next
            Assert.Equal({"IVA 0"}, marcados.ToArray())
            Assert.Empty(contestador.Mensajes)
            Assert.Equal(0D, CDec(LeerImpuesto()(0)))
        End Using
    End Sub

    ''' <summary>
    ''' Modificar: IVA 16 %, IEPS 26.5 % and then the IVA withholding ticked with clicks; the price typed for
    ''' list 1 (146.74) shows 16 % of it withheld and its IVA and IEPS (20.24 + 26.50) transferred.
    ''' </summary>
    <Fact>
    Public Sub LaRetencionYElIEPSFraccionarioSeCalculanSobreElPrecio()
        Using contestador As New ContestadorDeMensajes
            Dim producto = ProductoComprado("CERVEZA")
            Dim f = Catalogo()
            Dim rejilla = Buscar(f, producto)
            Dim visto As String = Nothing
            Prueba046Catalogos.CuandoAbra("frmProducto",
                Sub(editor)
                    Try
                        Dim trasladados = CType(Caja(editor, "dgvImpTra"), DataGridView)
                        For Each tasa In {16D, 26.5D}
                            Clic(trasladados, 2, trasladados.Rows.Cast(Of DataGridViewRow).First(Function(r) CDec(r.Cells(6).Value) = tasa).Index)
                        Next
                        Dim retenidos = CType(Caja(editor, "dgvImpRet"), DataGridView)
                        Clic(retenidos, 2, retenidos.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "002").Index)
                        Dim listas = CType(Caja(editor, "dgvListasDePrecios"), DataGridView)
                        listas.CurrentCell = listas(1, listas.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(0).Value) = 1).Index)
                        listas.BeginEdit(True)
                        listas.EditingControl.Text = "146.74"
                        listas.EndEdit()
                        visto = CStr(listas(7, listas.CurrentCell.RowIndex).Value) & " " & CStr(listas(8, listas.CurrentCell.RowIndex).Value)
                    Finally
                        editor.Close()
                    End Try
                End Sub)
            rejilla.CurrentCell = rejilla(0, 0)
            CType(Caja(f, "btnModificar"), Button).PerformClick()
            Assert.Equal("23.4784 46.74", visto)
        End Using
    End Sub

    ''' <summary>
    ''' Consultar opens the product to be deleted: its Aceptar, answered Yes, deletes its purchase
    ''' line; a product already sold keeps its line.
    ''' </summary>
    <Fact>
    Public Sub ConsultarYAceptarBorraElProductoSinVentas()
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            Dim libre = ProductoComprado("ARANDELA")
            Dim vendido = ProductoComprado("RONDANA")
            Consulta("INSERT INTO VentasD (IdVentaE, IdCompraE, IdCompraD, Producto, Descripcion, Cantidad, Precio, Importe) SELECT 0, IdCompraE, IdCompraD, Producto, Descripcion, 1, 100, 100 FROM AVI014COMD WHERE Producto = @v0", vendido)
            Dim f = Catalogo()
            For Each producto In {libre, vendido}
                Dim rejilla = Buscar(f, producto)
                Prueba046Catalogos.CuandoAbra("frmProducto",
                    Sub(editor)
                        CType(Caja(editor, "btnAceptar"), Button).PerformClick()
                        If editor.Visible Then editor.Close()
                    End Sub)
                rejilla.CurrentCell = rejilla(0, 0)
                CType(Caja(f, "btnConsultar"), Button).PerformClick()
            Next
            Assert.Contains(contestador.Mensajes, Function(m) m.Contains("intentará borrar el registro"))
            Assert.Null(Consulta("SELECT IdCompraD FROM AVI014COMD WHERE Producto = @v0", libre))
            Assert.NotNull(Consulta("SELECT IdCompraD FROM AVI014COMD WHERE Producto = @v0", vendido))
            Consulta("DELETE FROM VentasD WHERE Producto = @v0", vendido)
        End Using
    End Sub

    ''' <summary>
    ''' The editor keeps a product without its SAT product key from being saved: it says so, stays
    ''' open, and the purchase line keeps its description.
    ''' </summary>
    <Fact>
    Public Sub SinClaveDeProductoSATNoSeGraba()
        Using contestador As New ContestadorDeMensajes
            Dim producto = ProductoComprado("ARANDELA")
            Dim f = Catalogo()
            Dim rejilla = Buscar(f, producto)
            Dim abierto As Boolean = False
            Prueba046Catalogos.CuandoAbra("frmProducto",
                Sub(editor)
                    Caja(editor, "tbDescripcion").Text = "ARANDELA PLANA"
                    Caja(editor, "tbClaveSAT").Text = ""
                    Caja(editor, "tbDescripcionSAT").Text = ""
                    CType(Caja(editor, "btnAceptar"), Button).PerformClick()
                    abierto = editor.Visible
                    editor.Close()
                End Sub)
            rejilla.CurrentCell = rejilla(0, 0)
            CType(Caja(f, "btnModificar"), Button).PerformClick()
            Assert.True(abierto)
            Assert.Contains(contestador.Mensajes, Function(m) m.StartsWith("Debe especificar la clave de producto SAT"))
            Threading.Thread.Sleep(500)
            Application.DoEvents()
            Assert.Equal("ARANDELA", CStr(Consulta("SELECT Descripcion FROM AVI014COMD WHERE Producto = @v0", producto)(0)))
        End Using
    End Sub

    ''' <summary>
    ''' The editor's layout import (Excel stand-in over ClosedXML): the workbook picked in the file
    ''' dialog gives one series row per sheet row from row 5 until column A is empty, the serial
    ''' from column B and the consecutive number from the row.
    ''' </summary>
    <Fact>
    Public Sub ElLayoutDeExcelLlenaLasSeries()
        Dim libro As String = IO.Path.Combine(IO.Path.GetTempPath(), "layout" & Now.Ticks & ".xlsm")
        Using xl As New ClosedXML.Excel.XLWorkbook()
            Dim hoja = xl.AddWorksheet("LAYOUT")
            hoja.Cell(5, 1).Value = 1 : hoja.Cell(5, 2).Value = "SERIE-A1"
            hoja.Cell(6, 1).Value = 2 : hoja.Cell(6, 2).Value = "SERIE-B2"
            hoja.Cell(8, 1).Value = 4 : hoja.Cell(8, 2).Value = "NO SE LEE"
            xl.SaveAs(libro)
        End Using
        Using contestador As New ContestadorDeMensajes
            Dim producto = ProductoComprado("BROCA")
            Dim f = Catalogo()
            Dim rejilla = Buscar(f, producto)
            Dim series As New List(Of String)
            Dim reloj As New System.Windows.Forms.Timer With {.Interval = 100}
            AddHandler reloj.Tick,
                Sub()
                    Dim dialogo = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.GetType().Name = "DialogForm" AndAlso x.Visible)
                    If dialogo Is Nothing Then Exit Sub
                    reloj.Stop()
                    Dim controles As New List(Of Control) From {dialogo}
                    Dim i As Integer = 0
                    While i < controles.Count
                        controles.AddRange(controles(i).Controls.Cast(Of Control))
                        i += 1
                    End While
                    controles.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown AndAlso c.GetType() Is GetType(ComboBox)).Text = libro
                    CType(dialogo.AcceptButton, Button).PerformClick()
                End Sub
            Prueba046Catalogos.CuandoAbra("frmProducto",
                Sub(editor)
                    reloj.Start()
                    ' The import button is on the series tab, which is brought up first.
                    Dim boton = CType(Caja(editor, "btnLeerXL"), Button)
                    Dim pagina As Control = boton
                    While Not TypeOf pagina Is TabPage
                        pagina = pagina.Parent
                    End While
                    CType(pagina.Parent, TabControl).SelectedTab = CType(pagina, TabPage)
                    Application.DoEvents()
                    boton.PerformClick()
                    For Each r As DataGridViewRow In CType(Caja(editor, "dgvSeries"), DataGridView).Rows
                        If Not r.IsNewRow Then series.Add(r.Cells(2).Value & "|" & r.Cells(3).Value)
                    Next
                    editor.Close()
                End Sub)
            rejilla.CurrentCell = rejilla(0, 0)
            CType(Caja(f, "btnModificar"), Button).PerformClick()
            reloj.Dispose()
            Assert.Equal({"1|SERIE-A1", "2|SERIE-B2"}, series.ToArray())
            Assert.Empty(contestador.Mensajes)
        End Using
    End Sub

    ''' <summary>
    ''' The editor opened for a new product (as the catalogue's ClickEnBotonNuevo opens it, with the
    ''' currency its other paths set): its code button opens 083's generator, and the code accepted
    ''' there becomes the product's code.
    ''' </summary>
    <Fact>
    Public Sub ElGeneradorDeCodigosDaElCodigoDelProductoNuevo()
        Consulta("INSERT INTO AVI015CNF (Descripcion, Uso, TipoDeCaracteresN1, CantidadDeCaracteresN1, DescripcionN1, UsarTablaN1, UltimoNivelN2, TipoDeCaracteresN2, CantidadDeCaracteresN2, DescripcionN2) " &
                 "VALUES ('EDITOR', 'P', 'A', 2, 'LINEA', 'AVI015CNFN1', 1, 'N', 4, 'CONSECUTIVO')")
        Dim id = CInt(Consulta("SELECT MAX(Id) FROM AVI015CNF")(0))
        Consulta("INSERT INTO AVI015CNFN1 (IdEstructura, Codigo, Descripcion) VALUES (@v0, 'HE', 'HERRAMIENTA')", id)
        ' The editor's combos start on their first brand, department and place.
        ProductoComprado("MARTILLO")
        Consulta("INSERT INTO AVI013MAR (Descripcion, Usuario) VALUES ('TRUPER', 'CAJERO1')")
        Using contestador As New ContestadorDeMensajes
            Call New clsAVI7NL.clsSQLite().CreaBaseDeDatosSqlLite()
            Dim f As New garveVex.frmProducto
            With f.Controls.OfType(Of garveVex.ucProducto)().Single()
                .ProcesoDeOperacion = 2
                .SRV = "SERVIDOR"
                .BDD = Sesion.Base
                .DGyCP = New clsALVIVIO.clsMantGenerales().DSDatosGeneralesYCombosDeProductos(Sesion.Base, "SERVIDOR")
                .AlmacenCompra = 1
                .FormaDeIngreso = "D"
                .Moneda = "MXN"
                .NombreDeUsuario = "CAJERO1"
                .InicializarControl()
                .Producto = ""
            End With
            Dim codigo As String = Nothing
            Prueba046Catalogos.CuandoAbra("frmProducto",
                Sub(editor)
                    Prueba046Catalogos.CuandoAbra("frmGeneradorDeCodigos",
                        Sub(g)
                            CType(Caja(g, "cmbEstructura"), ComboBox).SelectedValue = id
                            CType(Caja(g, "cmbNivel1"), ComboBox).SelectedItem = "HE"
                            Caja(g, "cmbNivel2").Text = "0042"
                            CType(Caja(g, "btnAceptar"), Button).PerformClick()
                        End Sub)
                    CType(Caja(editor, "btnProducto"), Button).PerformClick()
                    codigo = Caja(editor, "tbProducto").Text
                    editor.Close()
                End Sub)
            f.ShowDialog()
            f.Dispose()
            Assert.Equal("HE0042", codigo)
            Assert.Empty(contestador.Mensajes)
        End Using
    End Sub

    ''' <summary>
    ''' Modificar in the catalogue: in the editor the SAT product key typed with Enter brings its name
    ''' from the SAT catalogue (an unknown key says so), the presentation and family buttons bring
    ''' those recorded after the start-up, the order line typed with Enter is checked against the
    ''' quantity (a different one is asked about); Aceptar saves the key, presentation and family on
    ''' the product's purchase line.
    ''' </summary>
    <Fact>
    Public Sub ElEditorTraeLaClaveSATLasListasYElPedido()
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            Dim producto = ProductoComprado("TORNILLO MADERA")
            Dim f = Catalogo()
            ' Recorded once the session's lists were made: a presentation, a family of the product's
            ' department and an order line of 7 pieces of it.
            Dim marca As String = CStr(Now.Ticks)
            Consulta("INSERT INTO AVI009PRE (Descripcion, Usuario) VALUES (@v0, 'CAJERO1')", "BOLSA " & marca)
            Dim presentacion = CInt(Consulta("SELECT MAX(Presentacion) FROM AVI009PRE")(0))
            Consulta("INSERT INTO AVI008FAM (Departamento, Descripcion, Usuario) SELECT Departamento, @v1, 'CAJERO1' FROM AVI014COMD WHERE Producto = @v0", producto, "PIJAS " & marca)
            Dim familia = CInt(Consulta("SELECT MAX(Familia) FROM AVI008FAM")(0))
            Consulta("INSERT INTO PedidosE (Almacen, Proveedor, FechaPedido) VALUES (1, 1, NOW())")
            Dim pedido = CInt(Consulta("SELECT MAX(IdPedidoE) FROM PedidosE")(0))
            Consulta("INSERT INTO PedidosD (IdPedidoE, IdPedidoD, Producto, Descripcion, Cantidad) VALUES (@v0, 1, @v1, 'TORNILLO MADERA', 7)", pedido, producto)
            Dim vistos As New List(Of String)
            Prueba046Catalogos.CuandoAbra("frmProducto",
                Sub(editor)
                    Try
                        Prueba002_aviPoliticas.Capturar(Caja(editor, "tbClaveSAT"), "31161599", ChrW(13))
                        vistos.Add(Caja(editor, "tbDescripcionSAT").Text)
                        Prueba002_aviPoliticas.Capturar(Caja(editor, "tbClaveSAT"), "31161502", ChrW(13))
                        vistos.Add(Caja(editor, "tbDescripcionSAT").Text)
                        CType(Caja(editor, "btnPresentacion"), Button).PerformClick()
                        CType(Caja(editor, "cmbPresentacion"), ComboBox).SelectedValue = presentacion
                        CType(Caja(editor, "btnFamilia"), Button).PerformClick()
                        CType(Caja(editor, "cmbFamilia"), ComboBox).SelectedValue = familia
                        vistos.Add(Caja(editor, "cmbPresentacion").Text & "|" & Caja(editor, "cmbFamilia").Text)
                        Prueba002_aviPoliticas.Capturar(Caja(editor, "tbIdPedidoD"), "1", ChrW(13))
                        Dim listas = CType(Caja(editor, "dgvListasDePrecios"), DataGridView)
                        listas(1, listas.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(0).Value) = 1).Index).Value = 95D
                        CType(Caja(editor, "dgvImpTra"), DataGridView)(2, 0).Value = True
                        CType(Caja(editor, "btnAceptar"), Button).PerformClick()
                    Finally
                        If editor.Visible Then editor.Close()
                    End Try
                End Sub)
            Dim rejilla = Buscar(f, producto)
            rejilla.CurrentCell = rejilla(0, 0)
            CType(Caja(f, "btnModificar"), Button).PerformClick()
            Assert.Equal({"", "Tornillos para madera", "BOLSA " & marca & "|PIJAS " & marca}, vistos.ToArray())
            Assert.Contains(contestador.Mensajes, Function(m) m.StartsWith("No se encontro el producto en el catalogo del SAT"))
            Assert.Contains(contestador.Mensajes, Function(m) m.StartsWith("La cantidad del pedido especificado es diferente") AndAlso m.Contains("[7"))
            ' The order was only read: it goes, so the orders' own tests do not list it.
            Consulta("DELETE FROM PedidosD WHERE IdPedidoE = @v0", pedido)
            Consulta("DELETE FROM PedidosE WHERE IdPedidoE = @v0", pedido)
            Esperar(Function() CStr(Consulta("SELECT ClaveProdServ FROM AVI014COMD WHERE Producto = @v0", producto)(0)) = "31161502")
            Assert.Equal($"31161502|{presentacion}|{familia}", String.Join("|", Consulta("SELECT ClaveProdServ, Presentacion, Familia FROM AVI014COMD WHERE Producto = @v0", producto)))
        End Using
    End Sub


    ''' <summary>
    ''' The editor's SAT key button opens 021's search (ucBuscarCodProdSAT): words typed with Enter
    ''' list the keys whose name has them (none found is said), and Aceptar on the key picked brings
    ''' it and its name back to the editor, which saves it on the product's purchase line.
    ''' </summary>
    <Fact>
    Public Sub LaClaveSATSeBuscaPorPalabras()
        Using contestador As New ContestadorDeMensajes
            Dim producto = ProductoComprado("PIJA PARA MADERA")
            Dim f = Catalogo()
            Dim vistos As New List(Of String)
            Prueba046Catalogos.CuandoAbra("frmProducto",
                Sub(editor)
                    Try
                        Prueba046Catalogos.CuandoAbra("frmBuscarClaveProductoSAT",
                            Sub(b)
                                Prueba002_aviPoliticas.Capturar(Caja(b, "tbCadena"), "ALICATES", ChrW(13))
                                Prueba002_aviPoliticas.Capturar(Caja(b, "tbCadena"), "tornillos madera", ChrW(13))
                                Dim claves = CType(Caja(b, "dgvProductos"), DataGridView)
                                vistos.Add(String.Join("|", claves.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value & " " & r.Cells(5).Value)))
                                claves.CurrentCell = claves(5, 0)
                                Application.DoEvents()
                                CType(Caja(b, "btnAceptar"), Button).PerformClick()
                                If b.Visible Then b.Close()
                            End Sub)
                        CType(Caja(editor, "btnBuscarClaveProdSAT"), Button).PerformClick()
                        vistos.Add(Caja(editor, "tbClaveSAT").Text & " " & Caja(editor, "tbDescripcionSAT").Text)
                        Dim listas = CType(Caja(editor, "dgvListasDePrecios"), DataGridView)
                        listas(1, listas.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(0).Value) = 1).Index).Value = 3D
                        CType(Caja(editor, "dgvImpTra"), DataGridView)(2, 0).Value = True
                        CType(Caja(editor, "btnAceptar"), Button).PerformClick()
                    Finally
                        If editor.Visible Then editor.Close()
                    End Try
                End Sub)
            Dim rejilla = Buscar(f, producto)
            rejilla.CurrentCell = rejilla(0, 0)
            CType(Caja(f, "btnModificar"), Button).PerformClick()
            Assert.Equal({"31161502 Tornillos para madera", "31161502 Tornillos para madera"}, vistos.ToArray())
            Assert.Equal({"No se encontro información con las palabras solicitadas."}, contestador.Mensajes.Select(Function(m) m.Substring(0, m.IndexOf("."c) + 1)).ToArray())
            Esperar(Function() CStr(Consulta("SELECT ClaveProdServ FROM AVI014COMD WHERE Producto = @v0", producto)(0)) = "31161502")
        End Using
    End Sub

    ''' <summary>
    ''' Consultar on a product bought twice opens the choice of its purchase lines, the newest first
    ''' with each line's cost; the older one clicked and Aceptar open the editor on it (80.00), and
    ''' once the editor is closed the main window is enabled again.
    ''' </summary>
    <Fact>
    Public Sub DeUnProductoCompradoDosVecesSeEligeLaPartida()
        Using contestador As New ContestadorDeMensajes
            Dim producto = ProductoComprado("TAQUETE")
            Consulta("INSERT INTO AVI014COM (Almacen, Proveedor, TipoDeDocumento, Fecha) VALUES (1, 1, 'F', NOW())")
            Consulta("INSERT INTO AVI014COMD (IdCompraE, Producto, Descripcion, ClaveProdServ, Presentacion, Contenido, ClaveUnidad, Departamento, Familia, Almacen, Nave, Zona, Anaquel, Cantidad, Costo) " &
                     "SELECT (SELECT MAX(IdCompraE) FROM AVI014COM), Producto, Descripcion, ClaveProdServ, Presentacion, Contenido, ClaveUnidad, Departamento, Familia, Almacen, Nave, Zona, Anaquel, 3, 95 FROM AVI014COMD WHERE Producto = @v0", producto)
            Dim f = Catalogo()
            Dim rejilla = Buscar(f, producto)
            Dim vistos As New List(Of String)
            Dim limite = Now.AddSeconds(20)
            Dim Elegir As Action(Of Form) = Nothing
            Elegir =
                Sub(lista)
                    Dim lineas = CType(Caja(lista, "dgvRegistros"), DataGridView)
                    ' The dialog is visible while its Load still lets its wait cursor paint, before it shows its lines.
                    If lineas.Rows.Count = 0 AndAlso Now < limite Then
                        Prueba046Catalogos.CuandoAbra("frmListaDeProductos", Elegir)
                        Exit Sub
                    End If
                    Dim cerrada As Boolean = False
                    AddHandler lista.FormClosed, Sub() cerrada = True
                    Try
                        vistos.Add(String.Join("|", lineas.Rows.Cast(Of DataGridViewRow).Select(Function(r) CDec(r.Cells(15).Value).ToString("0.00"))))
                        Clic(lineas, 3, 1)
                        CType(Caja(lista, "btnAceptar"), Button).PerformClick()
                    Catch ex As Exception
                        vistos.Add(ex.GetType().Name)
                    End Try
                    ' Left open (only hidden, its ShowDialog never ends) it is closed here, so the test goes on.
                    If Not cerrada Then vistos.Add("abierta") : lista.Close()
                End Sub
            Prueba046Catalogos.CuandoAbra("frmListaDeProductos", Elegir)
            Prueba046Catalogos.CuandoAbra("frmProducto",
                Sub(editor)
                    vistos.Add(Caja(editor, "tbCosto").Text)
                    editor.Close()
                End Sub)
            rejilla.CurrentCell = rejilla(0, 0)
            CType(Caja(f, "btnConsultar"), Button).PerformClick()
            Assert.Equal({"95.00|80.00", "80.00"}, vistos.ToArray())
            Assert.True(f.MdiParent.Enabled)
            Assert.Empty(contestador.Mensajes)
        End Using
    End Sub

    ''' <summary>
    ''' Modificar on a product whose purchase line was saved with no place chosen (no warehouse, nave,
    ''' zona or anaquel) opens the editor on it.
    ''' </summary>
    <Fact>
    Public Sub UnaPartidaSinAlmacenSeAbreEnElEditor()
        Using contestador As New ContestadorDeMensajes
            Dim producto = ProductoComprado("GRAPA")
            Consulta("UPDATE AVI014COMD SET Almacen = NULL, Nave = NULL, Zona = NULL, Anaquel = NULL WHERE Producto = @v0", producto)
            Dim f = Catalogo()
            Dim rejilla = Buscar(f, producto)
            Dim leido As String = Nothing
            Prueba046Catalogos.CuandoAbra("frmProducto",
                Sub(editor)
                    leido = Caja(editor, "tbProducto").Text & "|" & Caja(editor, "tbDescripcion").Text
                    editor.Close()
                End Sub)
            rejilla.CurrentCell = rejilla(0, 0)
            CType(Caja(f, "btnModificar"), Button).PerformClick()
            Assert.Equal(producto & "|GRAPA", leido)
            Assert.Empty(contestador.Mensajes)
        End Using
    End Sub

    ''' <summary>
    ''' Modificar: the family button brings the department's families again and keeps the product's
    ''' family chosen; Aceptar saves the line with that family.
    ''' </summary>
    <Fact>
    Public Sub ElBotonDeFamiliasConservaLaFamiliaDelProducto()
        Using contestador As New ContestadorDeMensajes
            Dim producto = ProductoComprado("CLAVO")
            ' A second family of its department; the line has the one whose key is not the department's.
            Consulta("INSERT INTO AVI008FAM (Departamento, Descripcion, Usuario) SELECT Departamento, 'CLAVOS', 'CAJERO1' FROM AVI014COMD WHERE Producto = @v0", producto)
            Consulta("UPDATE AVI014COMD d SET Familia = (SELECT MAX(f.Familia) FROM AVI008FAM f WHERE f.Departamento = d.Departamento AND f.Familia <> d.Departamento) WHERE Producto = @v0", producto)
            Dim familia = CInt(Consulta("SELECT Familia FROM AVI014COMD WHERE Producto = @v0", producto)(0))
            Dim f = Catalogo()
            Prueba046Catalogos.CuandoAbra("frmProducto",
                Sub(editor)
                    Try
                        Caja(editor, "tbDescripcion").Text = "CLAVO DE ACERO"
                        CType(Caja(editor, "btnFamilia"), Button).PerformClick()
                        Dim listas = CType(Caja(editor, "dgvListasDePrecios"), DataGridView)
                        listas(1, listas.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(0).Value) = 1).Index).Value = 50D
                        CType(Caja(editor, "dgvImpTra"), DataGridView)(2, 0).Value = True
                        CType(Caja(editor, "btnAceptar"), Button).PerformClick()
                    Finally
                        If editor.Visible Then editor.Close()
                    End Try
                End Sub)
            Dim rejilla = Buscar(f, producto)
            rejilla.CurrentCell = rejilla(0, 0)
            CType(Caja(f, "btnModificar"), Button).PerformClick()
            Esperar(Function() CStr(Consulta("SELECT Descripcion FROM AVI014COMD WHERE Producto = @v0", producto)(0)) = "CLAVO DE ACERO")
            Assert.Equal(familia, CInt(Consulta("SELECT Familia FROM AVI014COMD WHERE Producto = @v0", producto)(0)))
            Assert.Empty(contestador.Mensajes)
        End Using
    End Sub
End Class

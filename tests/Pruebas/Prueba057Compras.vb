Imports Xunit

''' <summary>
''' Compras > Compras (057's ucCompras in 046's frmCompras): a purchase captured in
''' frmCompraIndividual, its lines through 004's product editor in frmCapturarProducto, saved with
''' its payment terms in frmFormaDePago.
''' </summary>
Public Class Prueba057Compras
    Private Shared Function Consulta(sql As String, ParamArray valores() As Object) As Object()
        Return Prueba096Clientes.Consulta(sql, valores)
    End Function

    Private Shared Function Caja(f As Control, nombre As String) As Control
        Return Prueba046Catalogos.Caja(f, nombre)
    End Function

    Private Shared Sub Teclear(caja As Control, texto As String)
        caja.Text = texto
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(caja, {New KeyPressEventArgs(ChrW(13))})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Nuevo: a remission from a supplier accepted with no products is refused with the capture's
    ''' own message, and no purchase of that supplier is saved.
    ''' </summary>
    <Fact>
    Public Sub UnaCompraSinProductosNoSeGraba()
        Consulta("REPLACE INTO AVI003TDD (TipoDeDocumento, Descripcion, MostrarEnCompras, PermitirCapturaDirecta) VALUES ('F', 'FACTURA', 1, 1), ('R', 'REMISION', 1, 1)")
        Dim proveedor = CInt(PruebaReportes.Ejecutar("INSERT INTO AVI010PRV (Nombre) VALUES ('PROVEEDOR SIN PRODUCTOS'); SELECT LAST_INSERT_ID()"))
        Dim nombre As String = Nothing
        Dim errores As New List(Of String)
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Prueba046Catalogos.MenuPrincipal()
            ' The catalogues the start-up reads (document types, currencies, taxes).
            Dim datos = New clsALVIVIO.clsMantGenerales().DSDatosGeneralesYCombosDeProductos(PruebaVentas.Base, "SERVIDOR")
            GetType(ALVIVIO.mdiMenuPrincipal).Assembly.GetType("ALVIVIO.mdlDefinicionesGlobales").GetField("dsDGyCP").SetValue(Nothing, datos)
            Dim f = Prueba046Catalogos.Abrir(mdi, "ComCompras")
            Assert.Equal("frmCompras", f.Name)
            Prueba046Catalogos.CuandoAbra("frmCompraIndividual",
                Sub(c)
                    Try
                        CType(Caja(c, "cmbTipoDeDocumento"), ComboBox).SelectedValue = "R"
                        Teclear(Caja(c, "tbProveedor"), CStr(proveedor))
                        nombre = Caja(c, "tbNombreProveedor").Text
                        Caja(c, "tbRemision").Text = "R-200"
                        Caja(c, "tbTotalSurtido").Text = "73.00"
                        CType(Caja(c, "btnAceptar"), Button).PerformClick()
                    Catch ex As Exception
                        errores.Add(ex.ToString())
                    End Try
                    If c.Visible Then c.Close()
                End Sub)
            CType(Caja(f, "btnAgregar"), Button).PerformClick()
            Assert.Empty(errores)
            Assert.Equal("PROVEEDOR SIN PRODUCTOS", nombre)
            Assert.Single(contestador.Mensajes)
            Assert.StartsWith("Debe agregar los productos del documento", contestador.Mensajes(0))
            Assert.Equal(0L, CLng(Consulta("SELECT COUNT(*) FROM AVI014COM WHERE Proveedor = @v0", proveedor)(0)))
            mdi.Dispose()
        End Using
    End Sub
End Class

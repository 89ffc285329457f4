Imports Xunit
Imports Pruebas.Prueba046Catalogos

''' <summary>
''' The price check (022 ucConsultaPrecio), which the till and the quoter open: a code typed with
''' Enter shows the product and its prices, on the MariaDB of BaseDeDatos/iniciar.sh.
''' </summary>
Public Class Prueba022ConsultaPrecio

    Private Shared Sub Teclear(caja As Control, texto As String)
        caja.Text = texto
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(caja, {New KeyPressEventArgs(ChrW(13))})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The bar code of a product's last purchase line shows its description, its base price and its
    ''' price in every list; a code no product has is answered with its message and shows nothing.
    ''' </summary>
    <Fact>
    Public Sub UnCodigoMuestraElProductoYSusPrecios()
        Dim producto As String = "CP" & (Now.Ticks Mod 100000000)
        Consulta("INSERT INTO AVI014COMD (IdCompraE, Producto, Descripcion, CodigoAlterno) VALUES (0, @v, 'TALADRO', CONCAT('75', @v))", producto)
        Consulta("INSERT INTO AVI015PLP (Producto, Lista, Precio) VALUES (@v, 0, 1234.5), (@v, 2, 1500)", producto)
        Using contestador As New ContestadorDeMensajes, f As New Form
            Dim uc As New syleRix.ucConsultaPrecio
            f.Controls.Add(uc)
            uc.Servidor = "SERVIDOR\INSTANCIA,1433"
            uc.BaseDeDatos = If(String.IsNullOrEmpty(Environ("AVI_BASEDEDATOS")), "AVI7PRUEBAS", Environ("AVI_BASEDEDATOS"))
            uc.Almacen = 1
            uc.HabilitarTimer = False
            f.Show()
            uc.InicializarControl()

            Teclear(Caja(f, "tbCodigo"), "75" & producto)
            Assert.Equal("TALADRO", Caja(f, "tbDescripcion").Text)
            Assert.Equal("$1,234.50", Caja(f, "tbPrecio").Text)
            Dim precios = CType(Caja(f, "dgvPrecios"), DataGridView)
            Dim lista2 = precios.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("Lista").Value) = 2)
            Assert.Equal(1500D, CDec(lista2.Cells("Precio de venta").Value))
            Assert.Empty(contestador.Mensajes)

            Teclear(Caja(f, "tbCodigo"), "NO" & producto)
            Assert.Contains(contestador.Mensajes, Function(m) m.Contains("El producto no se tiene registrado"))
        End Using
    End Sub
End Class

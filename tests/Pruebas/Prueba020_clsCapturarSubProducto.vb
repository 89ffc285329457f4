Imports Xunit

''' <summary>
''' 020_clsCapturarSubProducto: the kit's sub-product quantities are accepted only when every line
''' has one; then the control hands them back in SProductos (product, description, quantity per
''' line) and raises SeleccionTerminada, which closes its host (070 frmCapturarSubProducto). Typed
''' by hand: no scale, no database.
''' </summary>
Public Class Prueba020_clsCapturarSubProducto

    <Fact>
    Public Sub SoloSeAceptaConCantidadEnCadaSubProducto()
        Dim ds As New DataSet
        Dim t = ds.Tables.Add("SubProductos")
        t.Columns.Add("Producto")
        t.Columns.Add("Descripcion")
        t.Columns.Add("CantidadDeProducto")
        t.Rows.Add("P1", "TORNILLO", "0")
        t.Rows.Add("P2", "TUERCA", "0")

        Using f As New clsCapturarProducto.frmCapturarSubProducto
            Dim uc = f.UcCapturarSubProducto1
            uc.SubProductos = ds
            uc.UsarBascula = False
            Dim Terminadas As Integer = 0
            AddHandler uc.SeleccionTerminada, Sub() Terminadas += 1
            f.Show()
            Application.DoEvents()

            Dim dgv = CType(uc.Controls.Find("dgvProductos", True)(0), DataGridView)
            Dim btnAceptar = CType(uc.Controls.Find("btnAceptar", True)(0), Button)
            Assert.Equal(2, dgv.Rows.Count)
            dgv.Item(2, 0).Value = "1.5"

            Using Contestador As New ContestadorDeMensajes
                btnAceptar.PerformClick()
                Assert.Single(Contestador.Mensajes)
                Assert.Contains("Debe indicar la cantidad de producto para [P2 TUERCA]", Contestador.Mensajes(0))
            End Using
            Assert.Equal(0, Terminadas)

            dgv.Item(2, 1).Value = "4"
            btnAceptar.PerformClick()

            Assert.Equal(1, Terminadas)
            Assert.False(f.Visible)
            Dim SProductos(,) As Object = uc.SProductos
            Assert.Equal("P1", SProductos(0, 0))
            Assert.Equal("TUERCA", SProductos(1, 1))
            Assert.Equal(1.5D, SProductos(2, 0))
            Assert.Equal(4D, SProductos(2, 1))
        End Using
    End Sub

End Class

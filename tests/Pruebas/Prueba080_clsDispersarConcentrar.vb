Imports Xunit

''' <summary>
''' 080_clsDispersarConcentrar: the split dialog that the product conversion screen (029) opens
''' through clsDispersarValor shows the resulting pieces as they are typed, refuses a split into
''' fewer than two parts and hands back quantity and parts once accepted (no database).
''' </summary>
Public Class Prueba080_clsDispersarConcentrar

    <Fact>
    Public Sub LaDispersionPideDosPartesOMasYEntregaCantidadYPartes()
        Dim Resultado As String = ""
        Dim Reloj As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler Reloj.Tick,
            Sub()
                Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Text = "Dispersar valor" AndAlso x.Visible)
                If f Is Nothing Then Exit Sub
                Reloj.Stop()
                Dim tbValor = f.Controls.Find("tbValor", True)(0)
                Dim tbDispersarEn = f.Controls.Find("tbDispersarEn", True)(0)
                Dim btnAceptar = CType(f.Controls.Find("btnAceptar", True)(0), Button)
                tbValor.Text = "4"
                tbDispersarEn.Text = "1"
                btnAceptar.PerformClick()
                tbDispersarEn.Text = "12"
                Resultado = f.Controls.Find("tbResultado", True)(0).Text
                btnAceptar.PerformClick()
            End Sub

        Dim oclsDispersar As New clsDispersarConcentrar.clsDispersarValor
        oclsDispersar.SeleccionDeIngreso = "X"
        oclsDispersar.ValorEstablecido = 10
        oclsDispersar.ValorMinimo = 1
        oclsDispersar.ValorMaximo = 10
        oclsDispersar.ValorDispersion = 0
        Using Contestador As New ContestadorDeMensajes
            Reloj.Start()
            oclsDispersar.DispersarValor()
            Reloj.Dispose()
            Assert.Single(Contestador.Mensajes)
            Assert.Contains("No puede ingresar un valor de dispersión menor a [2]", Contestador.Mensajes(0))
        End Using

        ' 4 units split in 12 parts each give 48 pieces.
        Assert.Equal("48", Resultado)
        Assert.Equal("A", oclsDispersar.Salir)
        Assert.Equal(4D, CDec(oclsDispersar.ValorEstablecido))
        Assert.Equal(12D, CDec(oclsDispersar.ValorDispersion))
        oclsDispersar.Finalizar()
    End Sub

    ''' <summary>
    ''' The screen that opens it: 029's conversion capture ucConvertirProducto, in its host
    ''' frmConvertirProducto. A click on a product's quantity button asks whether to split or merge,
    ''' and a split asks how many units and in how many parts: the line goes to the converted products
    ''' with the pieces it gives and their unit cost. The rows are put in the grids as the control's
    ''' own loading puts them; the host is not shown, since showing it makes the purchase row current,
    ''' which loads its products from the database.
    ''' </summary>
    <Fact>
    Public Sub LaConversionDispersaElProductoElegido()
        Dim Reloj As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler Reloj.Tick,
            Sub()
                Dim Eleccion = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Text = "Dispersar o concentrar" AndAlso x.Visible)
                If Eleccion IsNot Nothing Then
                    Eleccion.Controls.Cast(Of Control).OfType(Of Button).First(Function(b) b.Text = "&Dispersar").PerformClick()
                    Exit Sub
                End If
                Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Text = "Dispersar valor" AndAlso x.Visible)
                If f Is Nothing Then Exit Sub
                Reloj.Stop()
                f.Controls.Find("tbValor", True)(0).Text = "4"
                f.Controls.Find("tbDispersarEn", True)(0).Text = "12"
                CType(f.Controls.Find("btnAceptar", True)(0), Button).PerformClick()
            End Sub

        Using Anfitrion As New renraRix.frmConvertirProducto
            Dim Grid = Function(nombre As String) CType(Anfitrion.Controls.Find(nombre, True)(0), DataGridView)
            Grid("dgvCompras").Rows.Add()
            Dim Productos = Grid("dgvProductosPE")
            Productos.Rows.Add()
            Productos.Rows(0).Cells(3).Value = 10D
            Productos.Rows(0).Cells(4).Value = "P-1"
            Productos.Rows(0).Cells(10).Value = 50D
            Reloj.Start()
            Dim Clic = GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Clic.Invoke(Productos, {New DataGridViewCellEventArgs(Productos.Columns("dgvCantidad").Index, 0)})
            Reloj.Dispose()

            ' 4 units of 50 split in 12 parts each: 48 pieces at 50 / 12 each.
            Dim Convertidos = Grid("dgvProductosSEL")
            Assert.Equal(1, Convertidos.Rows.Count)
            Assert.Equal("P-1", Convertidos.Rows(0).Cells(6).Value)
            Assert.Equal(4D, CDec(Convertidos.Rows(0).Cells(5).Value))
            Assert.Equal("48.000", Convertidos.Rows(0).Cells(17).Value)
            Assert.Equal("4.166667", Convertidos.Rows(0).Cells(18).Value)
        End Using
    End Sub

End Class

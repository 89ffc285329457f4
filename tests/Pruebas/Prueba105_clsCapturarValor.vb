Imports Xunit

''' <summary>
''' 105_clsCapturarValor: the quantity dialog that the shrinkage and transfer screens (058, 093)
''' open through clsCapturaValor refuses a value above the maximum, puts the limit back in the
''' box, and accepts it as a whole quantity (no database).
''' </summary>
Public Class Prueba105_clsCapturarValor

    <Fact>
    Public Sub UnaCantidadMayorAlMaximoSeRechazaYSeAceptaElLimiteEntero()
        Dim Mostrado As String = "", Corregido As String = ""
        Dim Reloj As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler Reloj.Tick,
            Sub()
                Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Text = "Capturar valor" AndAlso x.Visible)
                If f Is Nothing Then Exit Sub
                Reloj.Stop()
                Dim tbValor = f.Controls.Find("tbValor", True)(0)
                Dim btnAceptar = CType(f.Controls.Find("btnAceptar", True)(0), Button)
                Mostrado = tbValor.Text
                tbValor.Text = "3"
                btnAceptar.PerformClick()
                Corregido = tbValor.Text
                btnAceptar.PerformClick()
            End Sub

        Dim oCapturaValor As New clsCapturarValor.clsCapturaValor
        oCapturaValor.SeleccionDeIngreso = "C"
        oCapturaValor.ValorEstablecido = 2
        oCapturaValor.ValorMinimo = 0.001
        oCapturaValor.ValorMaximo = 2.5
        Using Contestador As New ContestadorDeMensajes
            Reloj.Start()
            oCapturaValor.CapturarValor()
            Reloj.Dispose()
            Assert.Single(Contestador.Mensajes)
            Assert.Contains("No puede ingresar un valor mayor a [2.500]", Contestador.Mensajes(0))
        End Using

        Assert.Equal("2.000", Mostrado)
        Assert.Equal("2.500", Corregido)
        ' Quantities are whole: 2.5 is accepted as 2 (ties go to the even number).
        Assert.Equal("A", oCapturaValor.Salir)
        Assert.Equal(2D, CDec(oCapturaValor.ValorEstablecido))
        oCapturaValor.Finalizar()
    End Sub

    ''' <summary>
    ''' The screen that opens it: 093's transfer capture ucTransferenciaMBC, in its host
    ''' frmTransferenciaMBC. A click on a product's quantity button asks for the quantity to move (at
    ''' most the stock) and adds the line, at unit price times that quantity, to the selected products.
    ''' The purchase and product rows are put in the grids as the control's own loading puts them; the
    ''' host is not shown, since showing it makes the purchase row current, which loads its products
    ''' from the database.
    ''' </summary>
    <Fact>
    Public Sub LaTransferenciaPideLaCantidadYAgregaElRenglon()
        Dim Mostrado As String = ""
        Dim Reloj As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler Reloj.Tick,
            Sub()
                Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Text = "Capturar valor" AndAlso x.Visible)
                If f Is Nothing Then Exit Sub
                Reloj.Stop()
                Dim tbValor = f.Controls.Find("tbValor", True)(0)
                Mostrado = tbValor.Text
                tbValor.Text = "3"
                CType(f.Controls.Find("btnAceptar", True)(0), Button).PerformClick()
            End Sub

        Using Anfitrion As New aviTransferenciaDeProducto.frmTransferenciaMBC
            Dim Grid = Function(nombre As String) CType(Anfitrion.Controls.Find(nombre, True)(0), DataGridView)
            Grid("dgvCompras").Rows.Add()
            Dim Productos = Grid("dgvProductosPE")
            Productos.Rows.Add()
            Productos.Rows(0).Cells("dgvCantidad").Value = 5.5D
            Productos.Rows(0).Cells("dgvProducto").Value = "P-1"
            Productos.Rows(0).Cells("dgvPrecioUnitario").Value = 25.5D
            Reloj.Start()
            Dim Clic = GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Clic.Invoke(Productos, {New DataGridViewCellEventArgs(Productos.Columns("dgvCantidad").Index, 0)})
            Reloj.Dispose()

            ' A stock of 5.5 is offered as 6 (whole, ties to even); 3 is taken at 25.50 each.
            Assert.Equal("6.000", Mostrado)
            Dim Seleccion = Grid("dgvProductosSEL")
            Assert.Equal(1, Seleccion.Rows.Count)
            Assert.Equal("P-1", Seleccion.Rows(0).Cells(4).Value)
            Assert.Equal(76.5D, CDec(Seleccion.Rows(0).Cells(14).Value))
            Assert.Equal("76.50", Anfitrion.Controls.Find("tbImporteSeleccionado", True)(0).Text)
        End Using
    End Sub

End Class

Imports Xunit

''' <summary>
''' 106_clsDesgloseDelIVA: the VAT is taken out of a sale price as it is typed, and the wrapper
''' hands back the net price once the dialog is accepted (no database).
''' </summary>
Public Class Prueba106_clsDesgloseDelIVA

    Private Function Texto(f As Control, nombre As String) As Control
        Return f.Controls.Find(nombre, True)(0)
    End Function

    <Fact>
    Public Sub ElPrecioSeDesglosaAlTeclearYSeEntregaAlAceptar()
        Dim Desglosado As String = "", IVA As String = ""
        Dim Reloj As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler Reloj.Tick,
            Sub()
                Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Name = "frmDesgloseDelIVA" AndAlso x.Visible)
                If f Is Nothing Then Exit Sub
                Reloj.Stop()
                Texto(f, "tbPorcentajeDeIVA").Text = "16"
                Texto(f, "tbPrecioDeVenta").Text = "116"
                Desglosado = Texto(f, "tbPrecioDesglosado").Text
                IVA = Texto(f, "tbIVA").Text
                CType(Texto(f, "btnAceptar"), Button).PerformClick()
            End Sub
        Reloj.Start()

        Dim oDesgloseDelIVA As New clsDesgloseDelIVA.clsDesgloseDelIVA
        oDesgloseDelIVA.CapturarInformacion()
        Reloj.Dispose()

        ' 116 at 16 % is 100.00 net and 16.00 of VAT.
        Assert.Equal(100D, CDec(Desglosado))
        Assert.Equal(16D, CDec(IVA))
        Assert.Equal(100D, oDesgloseDelIVA.PrecioDesglosado)
    End Sub

    ''' <summary>
    ''' A price with no percentage is refused with its message; the dialog then closed is not
    ''' accepted, so no net price is handed back.
    ''' </summary>
    <Fact>
    Public Sub SinPorcentajeSeAvisaYAlCerrarNoSeEntregaElPrecio()
        Dim Reloj As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler Reloj.Tick,
            Sub()
                Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Name = "frmDesgloseDelIVA" AndAlso x.Visible)
                If f Is Nothing Then Exit Sub
                Reloj.Stop()
                Texto(f, "tbPorcentajeDeIVA").Text = "0"
                Texto(f, "tbPrecioDeVenta").Text = "116"
                CType(Texto(f, "btnAceptar"), Button).PerformClick()
                f.Close()
            End Sub

        Dim oDesgloseDelIVA As New clsDesgloseDelIVA.clsDesgloseDelIVA
        Using Contestador As New ContestadorDeMensajes
            Reloj.Start()
            oDesgloseDelIVA.CapturarInformacion()
            Reloj.Dispose()
            Assert.Contains("Debe especificar un porcentaje de IVA", Assert.Single(Contestador.Mensajes))
        End Using
        Assert.Equal(0D, oDesgloseDelIVA.PrecioDesglosado)
    End Sub

    ''' <summary>
    ''' The screen that opens it: 056's ucCalculaProductoLibre, in its host frmCalculaProductoLibre,
    ''' takes the net price out of the dialog through DesglosaIVADelPrecioDeVenta. No line of the
    ''' first commit calls that Private method, so the test calls it as the control would.
    ''' </summary>
    <Fact>
    Public Sub ElProductoLibreRecibeElPrecioDesglosado()
        Dim Reloj As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler Reloj.Tick,
            Sub()
                Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Name = "frmDesgloseDelIVA" AndAlso x.Visible)
                If f Is Nothing Then Exit Sub
                Reloj.Stop()
                Texto(f, "tbPorcentajeDeIVA").Text = "16"
                Texto(f, "tbPrecioDeVenta").Text = "58"
                CType(Texto(f, "btnAceptar"), Button).PerformClick()
            End Sub

        Using Anfitrion As New lorroTro.frmCalculaProductoLibre
            Anfitrion.Show()
            Dim Control = Texto(Anfitrion, "UcCalculaProductoLibre1")
            Dim Argumentos As Object() = {0D}
            Reloj.Start()
            Control.GetType().GetMethod("DesglosaIVADelPrecioDeVenta", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Control, Argumentos)
            Reloj.Dispose()
            ' 58 at 16 % is 50.00 net.
            Assert.Equal(50D, CDec(Argumentos(0)))
        End Using
    End Sub

End Class

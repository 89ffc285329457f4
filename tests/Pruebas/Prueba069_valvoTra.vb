Imports Xunit

''' <summary>
''' 069_valvoTra: the cashier's print choice. Ticket answers at once; an invoice waits for btnIr,
''' which refuses the use P01 (Por definir) under CFDI 4.0 and lets another use through (no
''' database: the catalogue tables come in DGyPC).
''' </summary>
Public Class Prueba069_valvoTra
    Private Salidas As Integer = 0

    Private Function Abrir(Optional VentaOAbono As String = "V", Optional Regimen As Integer = 601) As valvoTra.ucSeleccionDeImpresion
        Dim Catalogos As New DataSet
        Dim Relacion = Catalogos.Tables.Add("TdeRSAT")
        Relacion.Columns.Add("TipoDeRelacion") : Relacion.Columns.Add("Descripcion")
        Relacion.Rows.Add("04", "SUSTITUCION")
        Dim Uso = Catalogos.Tables.Add("UsoCFDISAT")
        Uso.Columns.Add("UsoCFDI") : Uso.Columns.Add("Descripcion")
        Uso.Rows.Add("G03", "GASTOS EN GENERAL")
        Uso.Rows.Add("P01", "POR DEFINIR")

        Dim uc As New valvoTra.ucSeleccionDeImpresion
        uc.DGyPC = Catalogos
        uc.VentaOAbono = VentaOAbono
        uc.RegimenFiscal = Regimen
        uc.VersionCFDI = "4.0"
        AddHandler uc.SalirDeSeleccionDeImpresion, Sub() Salidas += 1
        Dim Forma As New Form
        Forma.Controls.Add(uc)
        Forma.Show()
        Application.DoEvents()
        Return uc
    End Function

    Private Function Boton(uc As Control, nombre As String) As Button
        Return CType(uc.Controls.Find(nombre, True)(0), Button)
    End Function

    <Fact>
    Public Sub TicketContestaUnoYSale()
        Dim uc = Abrir()
        Boton(uc, "btnTicket").PerformClick()
        Assert.Equal(1, uc.Respuesta)
        Assert.Equal(1, Salidas)
        uc.FindForm().Dispose()
    End Sub

    ''' <summary>
    ''' The choices the host allows before Load stay so once shown: under 4.0 a sale without tax
    ''' regime cannot be invoiced, and a payment can only be invoiced.
    ''' </summary>
    <Fact>
    Public Sub LosBotonesSiguenLoQueElAnfitrionPermite()
        Dim Botones = {"btnNada", "btnTicket", "btnNota", "btnFactura"}
        Dim uc = Abrir("V", 0)
        Assert.Equal({True, True, True, False}, Botones.Select(Function(b) Boton(uc, b).Enabled))
        uc.FindForm().Dispose()
        uc = Abrir("A")
        Assert.Equal({False, False, False, True}, Botones.Select(Function(b) Boton(uc, b).Enabled))
        uc.FindForm().Dispose()
    End Sub

    <Fact>
    Public Sub FacturaCuatroCeroNoAceptaUsoPorDefinir()
        Dim uc = Abrir()
        Dim Uso = CType(uc.Controls.Find("cmbUsoCFDI", True)(0), ComboBox)

        Boton(uc, "btnFactura").PerformClick()
        Assert.Equal(3, uc.Respuesta)
        Uso.SelectedValue = "P01"
        Assert.Equal("P01", Uso.SelectedValue)
        Using Contestador As New ContestadorDeMensajes
            Boton(uc, "btnIr").PerformClick()
            Assert.Equal(1, Contestador.Mensajes.Count)
            Assert.Contains("USO DEL CFDI", Contestador.Mensajes(0))
        End Using
        Assert.Equal(0, Salidas)
        uc.FindForm().Dispose()

        Salidas = 0
        uc = Abrir()
        Uso = CType(uc.Controls.Find("cmbUsoCFDI", True)(0), ComboBox)
        Boton(uc, "btnFactura").PerformClick()
        Uso.SelectedValue = "G03"
        Boton(uc, "btnIr").PerformClick()
        Assert.Equal(1, Salidas)
        Assert.Equal("G03", uc.UsoCFDI)
        uc.FindForm().Dispose()
    End Sub

End Class

' The host fills connection, warehouse, DataSet, currency and user through write-only properties
' that just store private fields, which the search and payment code reads later. Load and every
' tab change, navigation button, supplier search and page-number entry end in one of the paging
' actions. The pCargando flag mutes tab events until Load has shown the first page. An account
' click stores its row and id, which PagarAbono needs, so a payment always follows an account
' click.
Imports System.Data.OleDb

''' <summary>
''' The members of ucCXPagar that 046 sets (connection, warehouse, currency and user) and the
''' wiring of its buttons, tabs and grids to the paging subs beside them; choosing an account lists
''' its instalments, and the Pagar button of an instalment pays it through 050's capture of abonos.
''' </summary>
Partial Public Class ucCXPagar

#Region "Propiedades"
    Public WriteOnly Property SRV As String
        Set(value As String)
            pSRV = value
        End Set
    End Property
    Public WriteOnly Property BDD As String
        Set(value As String)
            pBDD = value
        End Set
    End Property
    Public WriteOnly Property DGyCP As DataSet
        Set(value As DataSet)
            pDGyCP = value
        End Set
    End Property
    Public WriteOnly Property Almacen As Integer
        Set(value As Integer)
            pAlmacen = value
        End Set
    End Property
    Public WriteOnly Property AlmacenNombre As String
        Set(value As String)
            pAlmacenNombre = value
        End Set
    End Property
    Public WriteOnly Property MonedaNacional As Object
        Set(value As Object)
            pMonedaNacional = value
        End Set
    End Property
    Public WriteOnly Property Usuario As String
        Set(value As String)
            pUsuario = value
        End Set
    End Property
#End Region

#Region "Eventos"
    Private Sub ucCXPagar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' pCargando is still True here, so tab events raised before this point do nothing; it is
        ' cleared only after the first page is loaded.
        tabSeleccionado = tp_FPP
        MoverTotalesSegunElTabSeleccionado(tabSeleccionado)
        AccionTeclaInicio()
        pCargando = False
    End Sub

    Private Sub TabFacturas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabFacturas.SelectedIndexChanged
        ' Skips tab changes while the control is still loading, that is, before Load has finished.
        If pCargando Then Exit Sub
        tabSeleccionado = TabFacturas.SelectedIndex
        MoverTotalesSegunElTabSeleccionado(tabSeleccionado)
        AccionTeclaInicio()
    End Sub

    Private Sub btnInicio_Click(sender As Object, e As EventArgs) Handles btnInicio.Click
        AccionTeclaInicio()
    End Sub

    Private Sub btnAtras_Click(sender As Object, e As EventArgs) Handles btnAtras.Click
        AccionFlechaIzquierda()
    End Sub

    Private Sub btnAdelante_Click(sender As Object, e As EventArgs) Handles btnAdelante.Click
        AccionFlechaDerecha()
    End Sub

    Private Sub btnFinal_Click(sender As Object, e As EventArgs) Handles btnFinal.Click
        AccionTeclaFin()
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        AccionTeclaInicio()
    End Sub

    Private Sub btnBuscarProveedor_Click(sender As Object, e As EventArgs) Handles btnBuscarProveedor.Click
        ' Both start empty, so if the search leaves Llave blank the check below keeps the current
        ' supplier and does not reload.
        Dim Llave As Object = "", Descripcion As Object = ""
        Dim oBuscar As New clsBuscarProveedor.clsBuscarProveedor
        oBuscar.BuscarProveedor(pSRV, pBDD, "AVI010PRV", "Proveedor", "Nombre", Llave, Descripcion)
        If Llave.ToString.Trim.Length > 0 Then
            tbProveedor.Text = Llave.ToString.Trim
            tbNombreDelProveedor.Text = Descripcion.ToString.Trim
            AccionTeclaInicio()
        End If
    End Sub

    Private Sub tbPagina_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbPagina.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            Select Case tabSeleccionado
                ' Only the selected tab's page variable changes. TryParse writes 0 when the text
                ' is not a number (for example "abc" sets PaginaFPP to 0), and
                ' AccionPaginaEspecifica still runs with that value.
                Case tp_FPP : Integer.TryParse(tbPagina.Text, PaginaFPP)
                Case tp_FP : Integer.TryParse(tbPagina.Text, PaginaFP)
                Case tp_FSP : Integer.TryParse(tbPagina.Text, PaginaFSP)
            End Select
            AccionPaginaEspecifica()
        End If
    End Sub

    Private Sub Cuentas_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCuentasPorPagar.CellClick, dgvCuentasPagadas.CellClick, dgvCuentasSobrePagadas.CellClick, dgvCuentasCanceladas.CellClick
        ' Header clicks arrive with RowIndex -1 and are ignored.
        If e.RowIndex < 0 Then Exit Sub
        ' The whole row is kept so PagarAbono can read the currency, exchange rate and supplier of
        ' the same account.
        pRenglonCuenta = CType(sender, DataGridView).Rows(e.RowIndex)
        pCuenta = pRenglonCuenta.Cells(cxp_IdCompraE).Value
        LlenarGridDePagos(pCuenta)
    End Sub

    Private Sub dgvPagosCXP_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPagosCXP.CellContentClick
        ' CellContentClick fires for every column, so only clicks in the Pagar button column act.
        If e.RowIndex < 0 OrElse e.ColumnIndex <> pag_Pagar Then Exit Sub
        ' LlenarGridDePagos writes "" for a null FechaPago, so any text here means the instalment
        ' is already paid and the click is ignored.
        If dgvPagosCXP.Item(pag_FechaPago, e.RowIndex).Value.ToString.Trim.Length > 0 Then Exit Sub
        PagarAbono(e.RowIndex)
    End Sub
#End Region

#Region "Pagos"
    ''' <summary>The account row last chosen in one of the accounts grids.</summary>
    Private pRenglonCuenta As DataGridViewRow

    ''' <summary>Lists the instalments of an account (sp_ConsultaPagosPorCompra) in dgvPagosCXP.</summary>
    Private Sub LlenarGridDePagos(ByVal IdCompraE As Integer)
        ' Clears the rows of the previously chosen account before adding the new ones.
        dgvPagosCXP.Rows.Clear()
        Dim dr As OleDbDataReader = oMantCXP.ConsultaPagosXCompra(pBDD, pSRV, IdCompraE)
        While dr.Read()
            ' The array is sized to the column count and filled by the pag_ index constants,
            ' because Rows.Add takes values in column order.
            Dim AData(pag_Columnas - 1) As Object
            AData(pag_IdAbonoE) = dr("IdAbonoE")
            AData(pag_FechaProgramada) = Format(dr("FechaProgramada"), "dd/MM/yyyy")
            AData(pag_FDP) = dr("FormaDePago").ToString
            AData(pag_DescripcionFDP) = dr("DescripcionFDP").ToString
            AData(pag_TotalAPagar) = Format(dr("TotalAPagar"), MascaraMonedaSS)
            AData(pag_FechaPago) = If(IsDBNull(dr("FechaPago")), "", Format(dr("FechaPago"), "dd/MM/yyyy"))
            AData(pag_ImporteDelPago) = Format(dr("ImporteDelPago"), MascaraMonedaSS)
            AData(pag_Pagar) = "Pagar"
            dgvPagosCXP.Rows.Add(AData)
        End While
        dr.Close()
    End Sub

    ''' <summary>
    ''' Pays the instalment on the row through 050's capture of abonos, with the account chosen in
    ''' the grid of the selected tab, and shows the accounts and their instalments again.
    ''' </summary>
    Private Sub PagarAbono(ByVal Renglon As Integer)
        ' dgvPagosCXP only gets rows after an account click, and that click also sets
        ' pRenglonCuenta.
        Dim Cuenta As DataGridViewRow = pRenglonCuenta
        Dim TipoDeCambio As Decimal = 1D
        ' The rate stays 1 when the cell is blank or not numeric. For example, TotalAPagar 100 at
        ' rate 17.5 gives TotalAPagarMN 1750, and at the default rate it gives 100.
        If IsNumeric(Cuenta.Cells(cxp_TDCCompra).Value) Then TipoDeCambio = Cuenta.Cells(cxp_TDCCompra).Value
        Dim Importe As Decimal = dgvPagosCXP.Item(pag_TotalAPagar, Renglon).Value

        With oCapturarAbono
            .Servidor = pSRV
            .BaseDeDatos = pBDD
            .Almacen = pAlmacen
            .TipoDeDocumento = "A"
            .DGyCP = pDGyCP
            .MonedaNacional = pMonedaNacional
            .MonedaCompra = Cuenta.Cells(cxp_MONCompra).Value
            .TipoCambio = TipoDeCambio
            .Proveedor = Cuenta.Cells(cxp_Proveedor).Value
            .IdCompraE = pCuenta
            .IdAbonoE = dgvPagosCXP.Item(pag_IdAbonoE, Renglon).Value
            .TotalAPagar = Importe
            .TotalAPagarMN = Importe * TipoDeCambio
            .NombreDeUsuario = pUsuario
            .CapturarInformacion()
            pCodigoDeFin = .CodigoDeFin
            ' Cambio is read only when the capture ends with "NORMAL"; on any other end code
            ' pCambio keeps its previous value.
            If pCodigoDeFin = "NORMAL" Then pCambio = .Cambio
            ' Finalizar runs after CodigoDeFin and Cambio have been read.
            .Finalizar()
        End With

        ' The current page is reloaded first so the account totals show the payment, and then the
        ' same account's instalments are listed again.
        AccionPaginaEspecifica()
        LlenarGridDePagos(pCuenta)
    End Sub
#End Region

End Class

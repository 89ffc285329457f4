''' <summary>
''' Shows the settlement of one payment on a sale, read-only. The caller sets the connection, the
''' two ids and both currency codes through the write-only properties, then calls
''' InicializarControl. InicializarControl reads the payment rows through clsMantPagos into a
''' DataSet table named "Pagos". MoverInformacionAPantalla then fills the grid and works out the
''' amount, paid and change totals. The Load handler decides which sale-currency fields are visible,
''' so both currency codes must be set before the control first loads; changing them later does not
''' re-run that step.
''' </summary>
Public Class ucConsultaFDPAbonoVenta
#Region "Variables locales"
#Region "Propiedades"
    Private pServidor As String = Nothing
    Private pBaseDeDatos As String = Nothing
    Private pIdVentaE As Integer = 0
    Private pIdAbonoE As Integer = 0
    ''' <summary>
    ''' Declared without a type, so these two hold Object and the Trim calls in Load are late-bound.
    ''' </summary>
    Private pMonedaNacional = Nothing
    Private pMonedaVenta = Nothing
#End Region
#End Region

#Region "Constantes Locales"
    'Posiciones de las columnas en el grid de Forma de Pago
    Private Const gp_IdVentaE As Integer = 0
    ''' <summary>
    ''' These indexes must match the order of the columns passed to dgvPagos.Columns.AddRange in the
    ''' designer, from gdpIdVentaE at 0 to gdpPagadoMN at 9.
    ''' </summary>
    Private Const gp_IdAbonoE As Integer = 1
    Private Const gp_IdPagoE As Integer = 2
    Private Const gp_FormaDePago As Integer = 3
    Private Const gp_DescripcionFDP As Integer = 4
    Private Const gp_Moneda As Integer = 5
    Private Const gp_DescripcionMoneda As Integer = 6
    Private Const gp_TipoCambio As Integer = 7
    Private Const gp_Pagado As Integer = 8
    Private Const gp_PagadoMN As Integer = 9
    Private Const gp_Columnas As Integer = 10
#End Region

#Region "Propiedades Publicas"
    Public WriteOnly Property Servidor() As String
        Set(ByVal Value As String)
            pServidor = Value
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal Value As String)
            pBaseDeDatos = Value
        End Set
    End Property
    Public WriteOnly Property IdVentaE() As Integer
        Set(ByVal Value As Integer)
            pIdVentaE = Value
        End Set
    End Property
    Public WriteOnly Property IdAbonoE() As Integer
        Set(ByVal Value As Integer)
            pIdAbonoE = Value
        End Set
    End Property
    Public WriteOnly Property MonedaNacional() As String
        Set(ByVal Value As String)
            pMonedaNacional = Value
        End Set
    End Property
    Public WriteOnly Property MonedaVenta() As String
        Set(ByVal Value As String)
            pMonedaVenta = Value
        End Set
    End Property
#End Region
    ''' <summary>
    ''' Needs Servidor, BaseDeDatos, IdVentaE and IdAbonoE set first. If the query returns no rows,
    ''' the grid and totals keep whatever they showed before.
    ''' </summary>
    Public Sub InicializarControl()
        Dim dsData As DataSet = New DataSet
        Dim dr As OleDb.OleDbDataReader = Nothing
        Dim VF As clsALVIVIO.clsMantPagos = New clsALVIVIO.clsMantPagos

        'Consultar las Formas de pago
        dr = VF.FormasDePagoPorIdVentaEeIdAbonoE(pBaseDeDatos, pServidor, pIdVentaE, pIdAbonoE)
        If dr.HasRows Then
            dsData.Tables.Add("Pagos")
            dsData.Tables("Pagos").Load(dr)
            If dsData.Tables.Contains("Pagos") Then
                If dsData.Tables("Pagos").Rows.Count > 0 Then
                    MoverInformacionAPantalla(dsData)
                End If
            End If
        End If
        dr.Close()
    End Sub

#Region "Metodos Locales"

    ''' <summary>
    ''' Monto, MontoMN, FechaPago and NumOperacion are taken from the first row only. The other rows
    ''' add only their own grid line and their Pagado and PagadoMN amounts to the sums.
    ''' </summary>
    Private Sub MoverInformacionAPantalla(ByVal dsData As DataSet)
        Dim row(gp_Columnas) As Object
        Dim bPrimerRegistro As Boolean = True
        Dim bMonedaNacional As Boolean = True
        Dim num As Integer = 0
        Dim MontoAbono As Decimal = 0
        Dim MontoAbonoMN As Decimal = 0
        Dim PagosAbono As Decimal = 0
        Dim PagosAbonoMN As Decimal = 0
        Dim tmpCambio As Decimal = 0
        Dim tmpCambioMN As Decimal = 0

        'Decidir come se va a mostrar la forma de pago
        dgvPagos.DataSource = Nothing
        ' The DataSource is cleared first because Rows.Clear is not allowed on a bound grid.
        ' Clearing also keeps a repeated call from duplicating lines.
        dgvPagos.Rows.Clear()

        For Each r As DataRow In dsData.Tables("Pagos").Rows
            If bPrimerRegistro Then
                'Montos
                MontoAbono = r("Monto")
                MontoAbonoMN = r("MontoMN")
                'Fecha Pago
                dtpFechaPago.Value = r("FechaPago")
                'Num operacion
                tbNumOperacion.Text = r("NumOperacion").ToString.Trim

                bPrimerRegistro = False
            End If
            ' AllowUserToAddRows is False, so there is no placeholder row and Rows.Count - 1 is
            ' always the row just added.
            dgvPagos.Rows.Add(row)
            'Ver si están guardadas sus partidas
            dgvPagos.Item(gp_IdVentaE, dgvPagos.Rows.Count - 1).Value = r("IdVentaE")
            dgvPagos.Item(gp_IdAbonoE, dgvPagos.Rows.Count - 1).Value = r("IdAbonoE")
            dgvPagos.Item(gp_IdPagoE, dgvPagos.Rows.Count - 1).Value = r("IdPagoE")
            dgvPagos.Item(gp_FormaDePago, dgvPagos.Rows.Count - 1).Value = r("FormaDePagoP")
            dgvPagos.Item(gp_DescripcionFDP, dgvPagos.Rows.Count - 1).Value = r("DescripcionFDP").ToString.Trim
            dgvPagos.Item(gp_Moneda, dgvPagos.Rows.Count - 1).Value = r("MonedaP")
            dgvPagos.Item(gp_DescripcionMoneda, dgvPagos.Rows.Count - 1).Value = r("DescripcionMoneda").ToString.Trim
            ' The values are stored as preformatted strings with two to four decimals. For
            ' example, 1234.5 shows as "1,234.50" and 17.12345 shows as "17.1235".
            dgvPagos.Item(gp_TipoCambio, dgvPagos.Rows.Count - 1).Value = Format(r("TipoCambioP"), "###,###,###,##0.00##")
            dgvPagos.Item(gp_Pagado, dgvPagos.Rows.Count - 1).Value = Format(r("Pagado"), "###,###,###,##0.00##")
            'Sumatorias en dolares
            PagosAbono += r("Pagado")
            dgvPagos.Item(gp_PagadoMN, dgvPagos.Rows.Count - 1).Value = Format(r("PagadoMN"), "###,###,###,##0.00##")
            'Sumatorias en pesos
            PagosAbonoMN += r("PagadoMN")
        Next

        'Sumar el cambio
        tmpCambio = PagosAbono - MontoAbono
        tmpCambioMN = PagosAbonoMN - MontoAbonoMN

        'Mostrar totales en pantalla
        tbMonto.Text = Format(MontoAbono, "###,###,###,##0.00##")
        tbMontoMN.Text = Format(MontoAbonoMN, "###,###,###,##0.00##")
        tbPagado.Text = Format(PagosAbono, "###,###,###,##0.00##")
        tbPagadoMN.Text = Format(PagosAbonoMN, "###,###,###,##0.00##")
        tbCambio.Text = Format(tmpCambio, "###,###,###,##0.00##")
        tbCambioMN.Text = Format(tmpCambioMN, "###,###,###,##0.00##")

    End Sub

#End Region

    Private Sub ucConsultaFDPAbonoVenta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'Mostrar y desmostrar columnas 
            If pMonedaNacional.Trim = pMonedaVenta.Trim Then
                lblMonto.Visible = False
                tbMonto.Visible = False
                lblPagado.Visible = False
                tbPagado.Visible = False
                lblCambio.Visible = False
                tbCambio.Visible = False
                dgvPagos.Columns(gp_Pagado).Visible = False
            Else
                lblMonto.Visible = True
                tbMonto.Visible = True
                lblPagado.Visible = True
                tbPagado.Visible = True
                lblCambio.Visible = True
                tbCambio.Visible = True
                dgvPagos.Columns(gp_Pagado).Visible = True
            End If
            'Acomodar las columnas
            dgvPagos.AutoResizeColumns()
            Application.DoEvents()
        Catch ex As Exception
        End Try
    End Sub
End Class

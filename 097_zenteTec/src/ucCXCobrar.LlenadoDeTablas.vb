' Fills this control's accounts-receivable grids and its currency combo from query results. Two
' LlenarGridCreditos overloads and LlenarGridCP turn each credit row into a grid row and sum its
' amount columns into total text boxes. LLenarComboDeMonedas reads the shared pDGyCP table
' "TdeMSAT" into the default-currency fields and the combo. The reader-based fillers read an open
' OleDbDataReader to its end without closing it; the DataSet filler walks the "CXC" table. No
' method clears the grid first, so rows are appended to any already present, while the totals
' cover only the rows added in that call.
Option Explicit On
Partial Public Class ucCXCobrar
    Inherits UserControl

#Region "Llenado de tablas"

    ''' <summary>
    ''' Reads every remaining reader row into one grid row of 19 string cells. It adds the three
    ''' money columns into TAC, TC and Sal, which are written to the text boxes once the reader is
    ''' exhausted.
    ''' </summary>
    Private Sub LlenarGridCreditos(ByVal rsData As OleDb.OleDbDataReader, ByRef Grid As DataGridView, ByRef TotalACobrar As TextBox, ByRef TotalCobrado As TextBox, ByRef Saldo As TextBox)
        Dim ValoresCampo() As String
        Dim n As Integer = 0
        Dim TAC As Decimal = 0
        Dim TC As Decimal = 0
        Dim Sal As Decimal = 0

        While rsData.Read

            With Grid
                n += 1

                ' IIf evaluates both branches, but on DBNull the ToString branch only yields an
                ' empty string, so the 0 or "" default is what gets stored. Non-null text is
                ' converted to the declared numeric type.
                Dim Credito As Integer = IIf(IsDBNull(rsData("Credito")), 0, rsData("Credito").ToString.Trim)
                Dim CreditoCliente As Integer = IIf(IsDBNull(rsData("CreditoCliente")), 0, rsData("CreditoCliente").ToString.Trim)
                Dim Cliente As Integer = IIf(IsDBNull(rsData("Cliente")), 0, rsData("Cliente").ToString.Trim)
                Dim NombreCliente As String = IIf(IsDBNull(rsData("NombreCliente")), "", rsData("NombreCliente").ToString.Trim)
                Dim OrdenDeCompra As String = IIf(IsDBNull(rsData("Orden de compra")), "", rsData("Orden de compra").ToString.Trim)
                Dim Almacen As Integer = IIf(IsDBNull(rsData("Almacen")), 0, rsData("Almacen").ToString.Trim)
                Dim Caja As Integer = IIf(IsDBNull(rsData("Caja")), 0, rsData("Caja").ToString.Trim)
                Dim Operacion As Long = IIf(IsDBNull(rsData("Operacion")), 0, rsData("Operacion").ToString.Trim)
                Dim LetraDeFactura As String = IIf(IsDBNull(rsData("Letra de factura")), "", rsData("Letra de factura").ToString.Trim)
                Dim NumeroDeFactura As String = IIf(IsDBNull(rsData("Numero de factura")), "", rsData("Numero de factura").ToString.Trim)
                Dim CantidadDeAbonos As Integer = IIf(IsDBNull(rsData("Cantidad de abonos")), 0, rsData("Cantidad de abonos").ToString.Trim)
                Dim PeriodoDeTiempo As Integer = IIf(IsDBNull(rsData("Periodo de tiempo")), 0, rsData("Periodo de tiempo").ToString.Trim)
                Dim Descripcion As String = IIf(IsDBNull(rsData("Descripcion")), "", rsData("Descripcion").ToString.Trim)
                Dim APartirDe As String = IIf(IsDBNull(rsData("A partir de")), "", rsData("A partir de").ToString.Trim)
                ' The money fields test IsNumeric rather than IsDBNull, so a null or non-numeric
                ' value becomes 0. That row then shows $0.00 and adds nothing to the totals.
                Dim aTotalACobrar As Decimal = IIf(IsNumeric(rsData("Total a cobrar")), rsData("Total a cobrar"), 0)
                Dim aTotalCobrado As Decimal = IIf(IsNumeric(rsData("Total cobrado")), rsData("Total cobrado"), 0)
                Dim aSaldo As Decimal = IIf(IsNumeric(rsData("Saldo")), rsData("Saldo"), 0)
                Dim VersionDeFactura As String = IIf(IsDBNull(rsData("VersionDeFactura")), "", rsData("VersionDeFactura").ToString.Trim)
                Dim Moneda As String = IIf(IsDBNull(rsData("Moneda")), "", rsData("Moneda").ToString.Trim)

                ' The position in this array decides the grid column, because Rows.Add fills cells
                ' in order. CantidadDeAbonos comes before the invoice letter, and PeriodoDeTiempo
                ' comes after Descripcion. With the current culture's separators, the format turns
                ' 1234567.5 into $1,234,567.50 and 0 into $0.00.
                ValoresCampo = New String() {Credito, CreditoCliente, Cliente, NombreCliente, OrdenDeCompra, Almacen, Caja, Operacion, CantidadDeAbonos, LetraDeFactura, NumeroDeFactura, Descripcion, PeriodoDeTiempo, APartirDe, Format(aTotalACobrar, "$###,###,###,##0.00"), Format(aTotalCobrado, "$###,###,###,##0.00"), Format(aSaldo, "$###,###,###,##0.00"), VersionDeFactura, Moneda}
                TAC += aTotalACobrar
                TC += aTotalCobrado
                Sal += aSaldo
                .Rows.Add(ValoresCampo)
            End With
        End While

        ' Index 5 in the array above is Almacen.
        Grid.Columns(5).Visible = False
        Grid.AutoResizeColumns()
        ' Totals go out as plain decimals without the currency format, so 1000.5 plus 234 shows as
        ' 1234.5.
        TotalACobrar.Text = TAC
        TotalCobrado.Text = TC
        Saldo.Text = Sal
    End Sub

    ''' <summary>
    ''' Fills the grid from the "CXC" table and keeps separate totals for the MN-suffixed columns.
    ''' Each row is added blank and its cells are then set one by one on the last grid row.
    ''' </summary>
    Private Sub LlenarGridCreditos(ByVal DS As DataSet, ByRef Grid As DataGridView, ByRef TotalACobrar As TextBox, ByRef TotalACobrarMN As TextBox, ByRef TotalCobrado As TextBox, ByRef TotalCobradoMN As TextBox, ByRef Saldo As TextBox, ByRef SaldoMN As TextBox)
        Dim TotalAC As Decimal = 0
        Dim TotalACMN As Decimal = 0
        Dim TotalCO As Decimal = 0
        Dim TotalCOMN As Decimal = 0
        Dim SaldoT As Decimal = 0
        Dim SaldoTMN As Decimal = 0
        'CALCULA EL SALDO MUCHO MAS SÉNCILLO QUE LO HAGA EL PROGRAMA
        For Each Dr As DataRow In DS.Tables("CXC").Rows
            ' An array with upper bound cp_Saldo - 1 has cp_Saldo empty slots. It only creates a
            ' blank row of that width; the values come from the indexed assignments below.
            Dim ValoresCampo(cp_Saldo - 1) As Object
            Grid.Rows.Add(ValoresCampo)
            Grid.Item(0, Grid.Rows.Count - 1).Value = Dr("IdVentaE")
            Grid.Item(1, Grid.Rows.Count - 1).Value = Dr("Almacen")
            Grid.Item(2, Grid.Rows.Count - 1).Value = Dr("AlmacenNombre")
            Grid.Item(3, Grid.Rows.Count - 1).Value = Dr("Cliente")
            Grid.Item(4, Grid.Rows.Count - 1).Value = Dr("ClienteNombre")
            Grid.Item(5, Grid.Rows.Count - 1).Value = Dr("CreditoCliente")
            Grid.Item(6, Grid.Rows.Count - 1).Value = Dr("Fecha de venta")
            Grid.Item(7, Grid.Rows.Count - 1).Value = Dr("Hora de venta")
            Grid.Item(8, Grid.Rows.Count - 1).Value = Dr("ImporteVenta")
            Grid.Item(9, Grid.Rows.Count - 1).Value = Dr("ImporteVentaMN")
            Grid.Item(10, Grid.Rows.Count - 1).Value = Dr("CantidadDeAbonos")
            Grid.Item(11, Grid.Rows.Count - 1).Value = Dr("Monto")
            Grid.Item(12, Grid.Rows.Count - 1).Value = Dr("MontoMN")
            Grid.Item(13, Grid.Rows.Count - 1).Value = Dr("Pagado")
            Grid.Item(14, Grid.Rows.Count - 1).Value = Dr("PagadoMN")
            Grid.Item(15, Grid.Rows.Count - 1).Value = Dr("Cambio")
            Grid.Item(16, Grid.Rows.Count - 1).Value = Dr("CambioMN")
            ' Column 17 always gets the literal text "Pagar".
            Grid.Item(17, Grid.Rows.Count - 1).Value = "Pagar"
            ' The to-collect and collected totals sum Monto and Pagado, not ImporteVenta. The
            ' balance below instead reads the separate "Importe de venta" column.
            TotalAC += Dr("Monto")
            TotalACMN += Dr("MontoMN")
            TotalCO += Dr("Pagado")
            TotalCOMN += Dr("PagadoMN")
            ' Each balance is "Importe de venta" minus (paid minus change): SaldoT uses Pagado and
            ' Cambio, SaldoTMN uses PagadoMN and CambioMN. For example, 1000 - (1200 - 200) = 0.
            SaldoT += (Dr("Importe de venta") - (Dr("Pagado") - Dr("Cambio")))
            SaldoTMN += (Dr("Importe de venta") - (Dr("PagadoMN") - Dr("CambioMN")))
        Next
        ' Index 5 in this layout is CreditoCliente.
        Grid.Columns(5).Visible = False
        Grid.AutoResizeColumns()
        TotalACobrar.Text = TotalAC
        TotalACobrarMN.Text = TotalACMN
        TotalCobrado.Text = TotalCO
        TotalCobradoMN.Text = TotalCOMN
        Saldo.Text = SaldoT
        SaldoMN.Text = SaldoTMN
    End Sub

#End Region
    ''' <summary>
    ''' Copies the default currency into the p* fields and binds the non-default currencies to
    ''' cmbMoneda.
    ''' </summary>
    Private Sub LLenarComboDeMonedas()

        Dim DT_T As New DataTable
        DT_T = pDGyCP.Tables("TdeMSAT").Clone
        ' Only the first row with Predeterminado=1 is used. If there is none, the p* fields keep
        ' whatever values they already had.
        Dim DRCDM() As DataRow = pDGyCP.Tables("TdeMSAT").Select("Predeterminado=1")
        If DRCDM.Count > 0 Then
            pMON = DRCDM(0).Item("Moneda")
            pDES = DRCDM(0).Item("Descripcion")
            pDEC = DRCDM(0).Item("Decimales")
            pPVAR = DRCDM(0).Item("PorcentajeVariacion")
            pIVIG = DRCDM(0).Item("InicioVigencia")
            pFVIG = DRCDM(0).Item("FinVigencia")
            pVDC = DRCDM(0).Item("ValorDeCompra")
            pVDV = DRCDM(0).Item("ValorDeVenta")
            pVPM = DRCDM(0).Item("ValorPromedio")
        End If
        Dim DT_T2 As New DataTable
        DT_T2 = pDGyCP.Tables("TdeMSAT").Clone
        ' The matching rows are imported into a clone, so the combo binds to this subset with the
        ' same schema and leaves the shared table alone.
        Dim DRCDM2() As DataRow = pDGyCP.Tables("TdeMSAT").Select("Predeterminado = 'False'")
        For Each DRT As DataRow In DRCDM2
            DT_T2.ImportRow(DRT)
        Next
        ' With no non-default rows, the combo's data source and selection stay as they were.
        If DT_T2.Rows.Count > 0 Then
            cmbMoneda.DataSource = DT_T2
            cmbMoneda.ValueMember = ("Moneda")
            cmbMoneda.DisplayMember = ("Moneda")
            ' SelectedValue is matched through ValueMember, so it has to be set after ValueMember
            ' is assigned.
            cmbMoneda.SelectedValue = "USD"
        End If
    End Sub


    ''' <summary>
    ''' Works like the reader overload of LlenarGridCreditos. Each row also gets the cancellation
    ''' fields and the issuer, receiver and UUID columns, giving 25 cells, and several detail
    ''' columns are hidden afterwards.
    ''' </summary>
    Private Sub LlenarGridCP(ByVal rsData As OleDb.OleDbDataReader, ByRef Grid As DataGridView, ByRef TotalACobrar As TextBox, ByRef TotalCobrado As TextBox, ByRef Saldo As TextBox)
        Dim ValoresCampo() As String
        Dim n As Integer = 0
        Dim TAC As Decimal = 0
        Dim TC As Decimal = 0
        Dim Sal As Decimal = 0

        While rsData.Read

            With Grid
                n += 1
                ' In the string array, Cancelada is stored as its Boolean text.
                Dim Cancelada As Boolean = IIf(IsDBNull(rsData("Cancelada")), False, rsData("Cancelada"))
                ' The IsDBNull test here receives a string, but DBNull.ToString yields an empty
                ' string anyway. A null cancellation field therefore still ends up as "".
                Dim ClaveDeCancelacion As String = IIf(IsDBNull(rsData("ClaveDeCancelacion").ToString.Trim), "", rsData("ClaveDeCancelacion").ToString.Trim)
                Dim MotivoDeCancelacion As String = IIf(IsDBNull(rsData("MotivoDeCancelacion").ToString.Trim), "", rsData("MotivoDeCancelacion").ToString.Trim)
                Dim TipoDeCancelacion As String = IIf(IsDBNull(rsData("TipoDeCancelacion").ToString.Trim), "", rsData("TipoDeCancelacion").ToString.Trim)
                Dim Credito As Integer = IIf(IsDBNull(rsData("Credito")), 0, rsData("Credito").ToString.Trim)
                Dim CreditoCliente As Integer = IIf(IsDBNull(rsData("CreditoCliente")), 0, rsData("CreditoCliente").ToString.Trim)
                Dim Cliente As Integer = IIf(IsDBNull(rsData("Cliente")), 0, rsData("Cliente").ToString.Trim)
                Dim NombreCliente As String = IIf(IsDBNull(rsData("NombreCliente")), "", rsData("NombreCliente").ToString.Trim)
                Dim OrdenDeCompra As String = IIf(IsDBNull(rsData("Orden de compra")), "", rsData("Orden de compra").ToString.Trim)
                Dim Almacen As Integer = IIf(IsDBNull(rsData("Almacen")), 0, rsData("Almacen").ToString.Trim)
                Dim Caja As Integer = IIf(IsDBNull(rsData("Caja")), 0, rsData("Caja").ToString.Trim)
                Dim Operacion As Long = IIf(IsDBNull(rsData("Operacion")), 0, rsData("Operacion").ToString.Trim)
                Dim LetraDeFactura As String = IIf(IsDBNull(rsData("Letra de factura")), "", rsData("Letra de factura").ToString.Trim)
                Dim NumeroDeFactura As String = IIf(IsDBNull(rsData("Numero de factura")), "", rsData("Numero de factura").ToString.Trim)
                Dim CantidadDeAbonos As Integer = IIf(IsDBNull(rsData("Cantidad de abonos")), 0, rsData("Cantidad de abonos").ToString.Trim)
                Dim Descripcion As String = IIf(IsDBNull(rsData("Descripcion")), "", rsData("Descripcion").ToString.Trim)
                Dim PeriodoDeTiempo As Integer = IIf(IsDBNull(rsData("Periodo de tiempo")), 0, rsData("Periodo de tiempo").ToString.Trim)
                Dim APartirDe As String = IIf(IsDBNull(rsData("A partir de")), "", rsData("A partir de").ToString.Trim)
                Dim aTotalACobrar As Decimal = IIf(IsNumeric(rsData("Total a cobrar")), rsData("Total a cobrar"), 0)
                Dim aTotalCobrado As Decimal = IIf(IsNumeric(rsData("Total cobrado")), rsData("Total cobrado"), 0)
                Dim aSaldo As Decimal = IIf(IsNumeric(rsData("Saldo")), rsData("Saldo"), 0)
                Dim VersionDeFactura As String = IIf(IsDBNull(rsData("VersionDeFactura")), "", rsData("VersionDeFactura").ToString.Trim)
                Dim EmisorRFC As String = IIf(IsDBNull(rsData("EmisorRFC")), "", rsData("EmisorRFC").ToString.Trim)
                Dim ReceptorRFC As String = IIf(IsDBNull(rsData("ReceptorRFC")), "", rsData("ReceptorRFC").ToString.Trim)
                Dim UUID As String = IIf(IsDBNull(rsData("UUID")), "", rsData("UUID").ToString.Trim)
                ' Array positions 5, 6, 7, 8, 10, 14 and 15 hold CreditoCliente, Cliente,
                ' NombreCliente, OrdenDeCompra, Caja, CantidadDeAbonos and Descripcion. Those are
                ' the columns hidden after the loop.
                ValoresCampo = New String() {Cancelada, ClaveDeCancelacion, MotivoDeCancelacion, TipoDeCancelacion, Credito, CreditoCliente, Cliente, NombreCliente, OrdenDeCompra, Almacen, Caja, Operacion, LetraDeFactura, NumeroDeFactura, CantidadDeAbonos, Descripcion, PeriodoDeTiempo, APartirDe, Format(aTotalACobrar, "$###,###,###,##0.00"), Format(aTotalCobrado, "$###,###,###,##0.00"), Format(aSaldo, "$###,###,###,##0.00"), VersionDeFactura, EmisorRFC, ReceptorRFC, UUID}
                TAC += aTotalACobrar
                TC += aTotalCobrado
                Sal += aSaldo
                .Rows.Add(ValoresCampo)
            End With
        End While
        ' The hide order does not matter; each statement only sets one column's Visible flag.
        Grid.Columns(6).Visible = False
        Grid.Columns(7).Visible = False
        Grid.Columns(5).Visible = False
        Grid.Columns(8).Visible = False
        Grid.Columns(10).Visible = False
        Grid.Columns(14).Visible = False
        Grid.Columns(15).Visible = False
        Grid.AutoResizeColumns()
        TotalACobrar.Text = TAC
        TotalCobrado.Text = TC
        Saldo.Text = Sal
    End Sub

End Class

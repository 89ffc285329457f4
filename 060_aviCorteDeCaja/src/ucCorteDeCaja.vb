''' <summary>
''' The host drives the control through write-only properties. Servidor, BaseDeDatos, Almacen, Caja
''' and AlmacenNombre must be set before the Load event, because Load queries the date's movements
''' with them right away. Every refresh follows one path: InicializarCampos, then LlenarCorteDeCaja.
''' LlenarCorteDeCaja fetches a DataSet and rebinds five grids, and each grid's DataSourceChanged
''' handler writes its own totals into labels. MostrarTotales then combines those labels into the
''' bottom summary.
''' </summary>
Public Class ucCorteDeCaja

#Region " PROPIEDADES "
#Region " Valores de conexion y usuario "
    ''' <summary>
    ''' Server and database names go unchanged to every data, cancellation and printing call.
    ''' </summary>
    Private pSVR As String = Nothing
    Private pBDD As String = Nothing
    Private pDGyCP As New DataSet
    ''' <summary>
    ''' Almacen and Caja choose the store and register that the query and the closing report cover.
    ''' Caja is also shown in lblCaja on load and read back from that label when printing.
    ''' </summary>
    Private pAlmacen As Integer = Nothing
    ''' <summary>
    ''' Trimmed on load. If it is still Nothing then, the Trim call throws, the Load handler's Catch
    ''' reports the error and the first search never runs.
    ''' </summary>
    Private pAlmacenNombre As String = Nothing
    Private pCaja As Integer = Nothing
    ''' <summary>
    ''' Sent with each cancellation request as the user who performs it.
    ''' </summary>
    Private pNombreDeUsuario As String = Nothing
#End Region


#Region "Para impresión de Ticket"
    ''' <summary>
    ''' The printer settings below are passed as they are to the ticket and closing-report printing
    ''' classes; the rest of this control never reads them.
    ''' </summary>
    Private pMostrarImpresion As Boolean = Nothing
    Private pImpresora1 = Nothing
    Private pEAITT As Boolean = Nothing
    Private pITT48 As Boolean = Nothing
    Private pITT58 As Boolean = Nothing
    Private pITT80 As Boolean = Nothing
    Private pITTMAC = False
    Private pImpresora2 = Nothing
    Private pIEIMT As Boolean = Nothing
    Private pEAIMT As Boolean = Nothing
    Private pIMT48 As Boolean = Nothing
    Private pIMT58 As Boolean = Nothing
    Private pIMT80 As Boolean = Nothing
    Private pIMTMAC = Nothing
    Private pImpresoraD = Nothing
    Private pIDMAC = Nothing
    Private pPrefijo = Nothing

    ''' <summary>
    ''' Each property here is a write-only setter that stores into its field, so the host cannot
    ''' read any of these values back from the control.
    ''' </summary>
    Public WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            pSVR = value
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            pBDD = value
        End Set
    End Property

    Public WriteOnly Property DGyCP() As DataSet
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property

    Public WriteOnly Property Almacen() As Integer
        Set(ByVal value As Integer)
            pAlmacen = value
        End Set
    End Property

    Public WriteOnly Property AlmacenNombre() As String
        Set(ByVal value As String)
            pAlmacenNombre = value
        End Set
    End Property

    Public WriteOnly Property Caja() As Integer
        Set(ByVal value As Integer)
            pCaja = value
        End Set
    End Property

    Public WriteOnly Property NombreDeUsuario() As String
        Set(ByVal value As String)
            pNombreDeUsuario = value
        End Set
    End Property

    Public WriteOnly Property MostrarImpresion() As Boolean
        Set(ByVal value As Boolean)
            pMostrarImpresion = value
        End Set
    End Property

    Public WriteOnly Property Impresora1() As Object
        Set(ByVal value As Object)
            pImpresora1 = value
        End Set
    End Property

    Public WriteOnly Property ITT48() As Boolean
        Set(ByVal value As Boolean)
            pITT48 = value
        End Set
    End Property

    Public WriteOnly Property ITT58() As Boolean
        Set(ByVal value As Boolean)
            pITT58 = value
        End Set
    End Property

    Public WriteOnly Property ITT80() As Boolean
        Set(ByVal value As Boolean)
            pITT80 = value
        End Set
    End Property

    Public WriteOnly Property Impresora2() As Object
        Set(ByVal value As Object)
            pImpresora2 = value
        End Set
    End Property

    Public WriteOnly Property IMT48() As Boolean
        Set(ByVal value As Boolean)
            pIMT48 = value
        End Set
    End Property

    Public WriteOnly Property IMT58() As Boolean
        Set(ByVal value As Boolean)
            pIMT58 = value
        End Set
    End Property

    Public WriteOnly Property IMT80() As Boolean
        Set(ByVal value As Boolean)
            pIMT80 = value
        End Set
    End Property

    Public WriteOnly Property Prefijo() As Object
        Set(ByVal value As Object)
            pPrefijo = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Each data class has one instance for the life of the control: the first builds the closing
    ''' DataSet, the second performs cancellations.
    ''' </summary>
    Private oDSCorteDeCaja As New clsGARLERA7N.clsDSCorteDeCaja
    Private oMantOpCaja As New clsAVI7N.clsMantOpCaja

#End Region

#Region " ATRIBUTOS "
    ''' <summary>
    ''' nPagina follows the top tab control's selected index. gDS holds the last DataSet loaded, and
    ''' the grids stay bound to its tables until the next refresh.
    ''' </summary>
    Private nPagina As Integer = 0
    Private gDS As DataSet = Nothing

    ''' <summary>
    ''' These hold the last row index entered in each grid: t for sales, p for instalment payments,
    ''' s for services. The RowEnter handlers keep them, and cancel and reprint use them to pick the
    ''' record. They start at 0, so before any row is entered the first row is used.
    ''' </summary>
    Private tColumna As Integer = 0
    Private tRenglon As Integer = 0

    Private pColumna As Integer = 0
    Private pRenglon As Integer = 0

    Private sColumna As Integer = 0
    Private sRenglon As Integer = 0
#End Region

#Region " ENUMERADOS "
    ''' <summary>
    ''' These tab indexes are shared by both tab controls. tcMovimientos and tcTotales each hold
    ''' Ventas, Abonos and Servicios in that order, which lets their selected indexes be copied
    ''' across.
    ''' </summary>
    Private tpSeleccionado As Integer = 0
    Private Const tp_Ventas As Integer = 0
    Private Const tp_Abonos As Integer = 1
    Private Const tp_Servicios As Integer = 2

    ''' <summary>
    ''' Column positions in the VentasR table as bound to dgvVentas. They depend on the column order
    ''' the data class returns, so any change there must be matched here. It must also be matched in
    ''' the literal indexes of dgvVentas_DataSourceChanged, where 3, 4, 10 and 11 are Ventas,
    ''' VentasMN, Saldo and SaldoMN.
    ''' </summary>
    Private Const gv_IdVentaE As Integer = 0
    Private Const gv_Moneda As Integer = 1
    Private Const gv_TipoCambio As Integer = 2
    Private Const gv_Ventas As Integer = 3
    Private Const gv_VentasMN As Integer = 4
    Private Const gv_MDP As Integer = 5
    Private Const gv_MDPDescripcion As Integer = 6
    Private Const gv_Cancelada As Integer = 7
    Private Const gv_Anticipo As Integer = 8
    Private Const gv_AnticipoMN As Integer = 9
    Private Const gv_Saldo As Integer = 10
    Private Const gv_SaldoMN As Integer = 11
    Private Const gv_Columnas As Integer = 12

    ''' <summary>
    ''' Column positions in the Abonos table. dgvAbonos_DataSourceChanged reads 7 to 10 by number;
    ''' these are Pagado, PagadoMN, Cambio and CambioMN.
    ''' </summary>
    Private Const gc_IdVentaE As Integer = 0
    Private Const gc_IdAbonoE As Integer = 1
    Private Const gc_FechaCobro As Integer = 2
    Private Const gc_FechaPago As Integer = 3
    Private Const gc_DiasVencidos As Integer = 4
    Private Const gc_Abono As Integer = 5
    Private Const gc_AbonoMN As Integer = 6
    Private Const gc_Pagado As Integer = 7
    Private Const gc_PagadoMN As Integer = 8
    Private Const gc_Cambio As Integer = 9
    Private Const gc_CambioMN As Integer = 10
    Private Const gc_Columnas As Integer = 11

    ''' <summary>
    ''' Column positions in the Servicios table; gs_IdPOSE identifies the record reprinted from the
    ''' services tab.
    ''' </summary>
    Private Const gs_IdPOSE As Integer = 0
    Private Const gs_Fecha As Integer = 1
    Private Const gs_Hora As Integer = 2
    Private Const gs_Almacen As Integer = 3
    Private Const gs_Caja As Integer = 4
    Private Const gs_Conceptos As Integer = 5
    Private Const gs_ValorTotal As Integer = 6
    Private Const gs_ValorTotalMN As Integer = 7
    Private Const gs_Columnas As Integer = 8

    ''' <summary>
    ''' Layout of the Totales table. MoverTotalesAPantalla and dgvTotales_DataSourceChanged use the
    ''' same positions as literals: they hide 0 to 2 and sum 5 to 8.
    ''' </summary>
    Private Const gt_Almacen As Integer = 0
    Private Const gt_Caja As Integer = 1
    Private Const gt_Fecha As Integer = 2
    Private Const gt_FormaDePago As Integer = 3
    Private Const gt_DescripcionFDP As Integer = 4
    Private Const gt_Pagado As Integer = 5
    Private Const gt_PagadoMN As Integer = 6
    Private Const gt_Cambio As Integer = 7
    Private Const gt_CambioMN As Integer = 8
    Private Const gt_Columnas As Integer = 9

    ''' <summary>
    ''' The TotalesAbonos table has the same layout as Totales, column for column.
    ''' </summary>
    Private Const gta_Almacen As Integer = 0
    Private Const gta_Caja As Integer = 1
    Private Const gta_Fecha As Integer = 2
    Private Const gta_FormaDePago As Integer = 3
    Private Const gta_DescripcionFDP As Integer = 4
    Private Const gta_Pagado As Integer = 5
    Private Const gta_PagadoMN As Integer = 6
    Private Const gta_Cambio As Integer = 7
    Private Const gta_CambioMN As Integer = 8
    Private Const gta_Columnas As Integer = 9

    ''' <summary>
    ''' Of these, only gp_Id is used in this file, and its value 0 is also the IdVentaE position in
    ''' the sales grid.
    ''' </summary>
    Private Const gp_Id As Integer = 0
    Private Const gp_Caja As Integer = 1
    Private Const gp_Fecha As Integer = 2
    Private Const gp_Cliente As Integer = 3
    Private Const gp_Folio As Integer = 4
    Private Const gp_Documento As Integer = 5
    Private Const gp_Mensualidad As Integer = 6
    Private Const gp_Abono As Integer = 7
    Private Const gp_Interes As Integer = 8
    Private Const gp_Gastos As Integer = 9
    Private Const gp_Total As Integer = 10
    Private Const gp_Bonificacion As Integer = 11
    Private Const gp_FormaDePago As Integer = 12
    Private Const gp_IdOrigen As Integer = 13
    Private Const gp_IdVentaNueva As Integer = 14
    Private Const gp_Columnas As Integer = 15

#End Region

#Region "Variables"
    ''' <summary>
    ''' This guard is raised while one tab control sets the other's SelectedIndex, so the second
    ''' control's SelectedIndexChanged handler does not send the change back.
    ''' </summary>
    Private sincronizandoTC As Boolean = False
#End Region

    Private Sub btnCancelaVenta_Click(sender As Object, e As EventArgs) Handles btnCancelaVenta.Click
        CancelaVentaClick()
    End Sub

    Private Sub btnCorte_Click(sender As Object, e As EventArgs) Handles btnCorte.Click
        ImprimirCorteDeCaja()
    End Sub

    Private Sub btnProcesar_Click(sender As Object, e As EventArgs) Handles btnProcesar.Click
        btnProcesarClick()
    End Sub

    Private Sub btnReimprimeTicket_Click(sender As Object, e As EventArgs) Handles btnReimprimeTicket.Click
        ReimprimirTicketClick()
    End Sub

    ''' <summary>
    ''' Runs every time the sales grid's DataSource is set, including to Nothing during a refresh;
    ''' with no rows, every label below is rewritten as 0.00. A row counts only when cell 3 (Ventas)
    ''' is numeric, and the credit labels add up the balance columns Saldo and SaldoMN. Example: two
    ''' sales of 1,000 and 500 with balances of 200 and 0 give 1,500.00 registered and 200.00 on
    ''' credit.
    ''' </summary>
    Private Sub dgvVentas_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvVentas.DataSourceChanged
        Dim nVentasR As Decimal = 0.0
        Dim nVentasRMN As Decimal = 0.0
        Dim nCreditosR As Decimal = 0.0
        Dim nCreditosRMN As Decimal = 0.0

        If dgvVentas.Rows.Count > 0 Then
            For Each regs As DataGridViewRow In dgvVentas.Rows
                If IsNumeric(regs.Cells(3).Value) Then
                    nVentasR += Convert.ToDecimal(regs.Cells(3).Value)
                    nVentasRMN += Convert.ToDecimal(regs.Cells(4).Value)
                    nCreditosR += Convert.ToDecimal(regs.Cells(10).Value)
                    nCreditosRMN += Convert.ToDecimal(regs.Cells(11).Value)
                End If
            Next
        End If
        ' The pattern always shows two decimals and groups thousands, so 1500 becomes "1,500.00".
        ' MostrarTotales later parses these texts back into numbers.
        lblVentasRegistradas.Text = Format(nVentasR, "###,###,###,##0.00")
        lblVentasRegistradasMN.Text = Format(nVentasRMN, "###,###,###,##0.00")
        lblCreditosRegistrados.Text = Format(nCreditosR, "###,###,###,##0.00")
        lblCreditosRegistradosMN.Text = Format(nCreditosRMN, "###,###,###,##0.00")
    End Sub

    ''' <summary>
    ''' For each row whose cell 8 (PagadoMN) is numeric, adds up the Pagado and Cambio columns (7 to
    ''' 10), then shows paid minus change. Example: a payment tendered with 500 that gave 20 in
    ''' change shows 480.00.
    ''' </summary>
    Private Sub dgvAbonos_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvAbonos.DataSourceChanged
        Dim nAbonosR As Decimal = 0.0
        Dim nAbonosRMN As Decimal = 0.0
        Dim nCambioR As Decimal = 0.0
        Dim nCambioRMN As Decimal = 0.0
        Dim nPagadoR As Decimal = 0.0
        Dim nPagadoRMN As Decimal = 0.0

        If dgvAbonos.Rows.Count > 0 Then
            For Each regs As DataGridViewRow In dgvAbonos.Rows
                If IsNumeric(regs.Cells(8).Value) Then
                    nAbonosR += Convert.ToDecimal(regs.Cells(7).Value)
                    nAbonosRMN += Convert.ToDecimal(regs.Cells(8).Value)
                    nCambioR += Convert.ToDecimal(regs.Cells(9).Value)
                    nCambioRMN += Convert.ToDecimal(regs.Cells(10).Value)
                End If
            Next
        End If

        nPagadoR = nAbonosR - nCambioR
        nPagadoRMN = nAbonosRMN - nCambioRMN

        ' The "0.00##" ending keeps two to four decimals: 480 shows as "480.00" and 480.12345 as
        ' "480.1235".
        lblAbonosRegistrados.Text = Format(nPagadoR, "###,###,###,##0.00##")
        lblAbonosRegistradosMN.Text = Format(nPagadoRMN, "###,###,###,##0.00##")
    End Sub

    ''' <summary>
    ''' Adds up ValorTotal and ValorTotalMN (columns 6 and 7) for rows whose column 6 is numeric.
    ''' The same sum goes to the services panel and to the services totals at the bottom.
    ''' </summary>
    Private Sub dgvServicios_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvServicios.DataSourceChanged
        Dim nServiciosR As Decimal = 0.0
        Dim nServiciosRMN As Decimal = 0.0


        If dgvServicios.Rows.Count > 0 Then
            For Each regs As DataGridViewRow In dgvServicios.Rows
                If IsNumeric(regs.Cells(6).Value) Then
                    nServiciosR += Convert.ToDecimal(regs.Cells(6).Value)
                    nServiciosRMN += Convert.ToDecimal(regs.Cells(7).Value)
                End If
            Next
        End If

        lblServiciosRegistrados.Text = Format(nServiciosR, "###,###,###,##0.00##")
        lblServiciosRegistradosMN.Text = Format(nServiciosRMN, "###,###,###,##0.00##")
        ' MostrarTotales runs after this handler in LlenarCorteDeCaja and writes these two labels
        ' again with the same sums.
        lblTotalServicios.Text = Format(nServiciosR, "###,###,###,##0.00##")
        lblTotalServiciosMN.Text = Format(nServiciosRMN, "###,###,###,##0.00##")
    End Sub

    ''' <summary>
    ''' Handles only the sales-totals grid. Columns 5 to 8 (Pagado, PagadoMN, Cambio, CambioMN) are
    ''' each checked on their own, so a blank cell in one column does not stop the others from
    ''' counting. MostrarTotales reads the change labels filled here, so this grid must be bound
    ''' before MostrarTotales runs.
    ''' </summary>
    Private Sub dgvTotales_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvTotalesVXFDP.DataSourceChanged
        Dim nPagadoR As Decimal = 0.0
        Dim nPagadoRMN As Decimal = 0.0
        Dim nCambioR As Decimal = 0.0
        Dim nCambioRMN As Decimal = 0.0
        Dim nNetoR As Decimal = 0.0
        Dim nNetoRMN As Decimal = 0.0

        If dgvTotalesVXFDP.Rows.Count > 0 Then
            For Each regs As DataGridViewRow In dgvTotalesVXFDP.Rows
                If IsNumeric(regs.Cells(5).Value) Then
                    nPagadoR += Convert.ToDouble(regs.Cells(5).Value)
                End If
                If IsNumeric(regs.Cells(6).Value) Then
                    nPagadoRMN += Convert.ToDouble(regs.Cells(6).Value)
                End If
                If IsNumeric(regs.Cells(7).Value) Then
                    nCambioR += Convert.ToDouble(regs.Cells(7).Value)
                End If
                If IsNumeric(regs.Cells(8).Value) Then
                    nCambioRMN += Convert.ToDouble(regs.Cells(8).Value)
                End If
            Next
        End If

        ' Net is paid minus change: 1,200 paid and 150 change give 1,050.00. MostrarTotales later
        ' replaces the paid and net labels and writes the change values back.
        nNetoR = nPagadoR - nCambioR
        nNetoRMN = nPagadoRMN - nCambioRMN
        lblTotalPagado.Text = Format(nPagadoR, "###,###,###,##0.00")
        lblTotalPagadoMN.Text = Format(nPagadoRMN, "###,###,###,##0.00")
        lblTotalCambio.Text = Format(nCambioR, "###,###,###,##0.00")
        lblTotalCambioMN.Text = Format(nCambioRMN, "###,###,###,##0.00")
        lblTotal.Text = Format(nNetoR, "###,###,###,##0.00")
        lblTotalMN.Text = Format(nNetoRMN, "###,###,###,##0.00")
    End Sub

    ''' <summary>
    ''' Shows the register and store, sets the date picker to now and runs the first search. Any
    ''' exception, such as a Nothing store name or a failed query, restores the default cursor and
    ''' is shown to the user, and the screen keeps its designer zeros.
    ''' </summary>
    Private Sub frmPuntoDeVentaCorte_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            lblCaja.Text = pCaja
            tbAlmacenNombre.Text = pAlmacenNombre.Trim()

            dtpFecha.Visible = True
            dtpFecha.Enabled = True
            dtpFecha.Value = Now
            btnProcesarClick()


        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Records the entered row, so CancelaVentaClick and the sales branch of ReimprimirTicketClick
    ''' act on the row the user last moved to.
    ''' </summary>
    Private Sub dgvVentas_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvVentas.RowEnter
        tColumna = e.ColumnIndex
        tRenglon = e.RowIndex
    End Sub

    ''' <summary>
    ''' Row tracker for the payments tab, read by the Abonos branch of ReimprimirTicketClick.
    ''' </summary>
    Private Sub dgvAbonos_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvAbonos.RowEnter
        pColumna = e.ColumnIndex
        pRenglon = e.RowIndex
    End Sub

    ''' <summary>
    ''' Row tracker for the services tab, read by the Servicios branch of ReimprimirTicketClick.
    ''' </summary>
    Private Sub dgvServicios_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvServicios.RowEnter
        sColumna = e.ColumnIndex
        sRenglon = e.RowIndex
    End Sub

    ''' <summary>
    ''' Al cambiar de pestaña en el TabControl superior (tcMovimientos),
    ''' sincroniza la selección con el tcTotales si no se ha sincronizado ya desde otro control.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub tvMovimientos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tcMovimientos.SelectedIndexChanged
        ' Si no estamos sincronizando desde el otro lado, actualizamos
        If Not sincronizandoTC Then
            sincronizandoTC = True
            ' nPagina follows the top control only. A change started from tcTotales arrives here
            ' with the guard raised and leaves nPagina unchanged.
            nPagina = tcMovimientos.SelectedIndex
            ' Cambiar la pestaña del otro control para que coincida
            tcTotales.SelectedIndex = tcMovimientos.SelectedIndex
            ' The guard is lowered only after the other control's handler has already run inside
            ' the SelectedIndex setter, so that handler sees the guard raised and returns at once.
            sincronizandoTC = False
        End If
    End Sub

    ''' <summary>
    ''' Al cambiar de pestaña en el TabControl inferior (tcTotales),
    ''' sincroniza la selección con el tcMovimientos si no se ha sincronizado ya desde otro control.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub tcTotales_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tcTotales.SelectedIndexChanged
        If Not sincronizandoTC Then
            sincronizandoTC = True
            ' The same guard as in the top control's handler, working in the opposite direction.
            tcMovimientos.SelectedIndex = tcTotales.SelectedIndex
            sincronizandoTC = False
        End If
    End Sub


    ''' <summary>
    ''' Loads the DataSet for the current store, register and picker date, then splits its Ventas
    ''' table into VentasR (not cancelled) and VentasC (cancelled). Example: five sales with two
    ''' cancelled give VentasR three rows and VentasC two. The original Ventas table stays in the
    ''' DataSet.
    ''' </summary>
    Private Function BuscarInformacionRegistrada() As DataSet
        Me.Cursor = Cursors.WaitCursor
        ' DoEvents lets the wait cursor appear before the blocking query runs.
        Application.DoEvents()

        Dim DS As New DataSet
        ' Only the date part of the picker is sent, as text with a four-digit year, then month and
        ' day, separated by dashes.
        DS = oDSCorteDeCaja.DSCorteDeCaja(pBDD, pSVR, pAlmacen, pCaja, Format(dtpFecha.Value, "yyyy-MM-dd"))

        If DS.Tables.Contains("Ventas") Then
            If DS.Tables("Ventas").Rows.Count > 0 Then

                ' Crear un nuevo DataTable
                Dim dtR As New DataTable()
                Dim dtC As New DataTable()
                ' CopyToDataTable throws when no rows pass the filter. So if every sale is
                ' cancelled, the exception is swallowed, VentasR is never added, and
                ' LlenarCorteDeCaja leaves the sales grid empty. A null OperacionCancelada makes
                ' Field(Of Boolean) throw, and that also lands in this Catch.
                Try
                    ' Filtrar las filas donde OperacionCancelada = False y crear un nuevo DataTable
                    dtR = DS.Tables("Ventas").
                AsEnumerable().
                Where(Function(registros) registros.Field(Of Boolean)("OperacionCancelada") = False).
                Select(Function(registros) registros).CopyToDataTable()
                    ' Asignar el nombre al primer DataTable
                    dtR.TableName = "VentasR"
                    ' Agregar el nuevo DataTable al DataSet
                    DS.Tables.Add(dtR)
                Catch ex As Exception

                End Try

                ' The same pattern for cancelled sales; when none are cancelled, VentasC is simply
                ' not added.
                Try
                    dtC = DS.Tables("Ventas").
                AsEnumerable().
                Where(Function(registros) registros.Field(Of Boolean)("OperacionCancelada") = True).
                Select(Function(registros) registros).CopyToDataTable()
                    dtC.TableName = "VentasC"
                    DS.Tables.Add(dtC)
                Catch ex As Exception

                End Try
            End If
        End If

        Me.Cursor = Cursors.Default
        Application.DoEvents()

        Return DS
    End Function

    ''' <summary>
    ''' Returns 1 when the Resultado of the reader's first row is anything other than "NOK", and 0
    ''' when it is "NOK" or the reader has no rows. Only the "NOK" case shows its own message here;
    ''' ProcesarCancelarTicket shows a second message for any 0.
    ''' </summary>
    Private Function CancelarVenta(ByVal IdVentaE As Integer) As Integer
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim r As Integer = 0
        Dim rd As OleDb.OleDbDataReader = Nothing
        ' The request carries the sale id and pNombreDeUsuario; only the Resultado column of the
        ' first row is read.
        rd = oMantOpCaja.CancelarDescancelarVenta(pBDD, pSVR, IdVentaE, pNombreDeUsuario)
        If rd.HasRows Then
            rd.Read()
            If rd("Resultado") = "NOK" Then
                r = 0
                MsgBox("Ha ocurrido un error al cancelar la venta. Notifique a su Administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL CANCELAR VENTA")

            Else
                r = 1

            End If

        End If
        rd.Close()

        Me.Cursor = Cursors.Default
        Application.DoEvents()

        Return r

    End Function

    ''' <summary>
    ''' A search is always a full reset followed by a reload, so labels from a previous date do not
    ''' carry over to the next.
    ''' </summary>
    Private Sub btnProcesarClick()
        InicializarCampos()
        LlenarCorteDeCaja()
    End Sub

    ''' <summary>
    ''' Takes the IdVentaE from column 0 of the last entered sales row. gv_IdVentaE and gp_Id are
    ''' both 0, so the check and the read use the same cell. An id of zero or a non-numeric id shows
    ''' a warning instead.
    ''' </summary>
    Private Sub CancelaVentaClick()
        Dim lId As Integer = 0

        If dgvVentas.Rows.Count > 0 Then
            If IsNumeric(dgvVentas(gv_IdVentaE, tRenglon).Value) Then
                lId = dgvVentas(gp_Id, tRenglon).Value
            End If

            If lId > 0 Then
                ProcesarCancelarTicket(lId)
                ' The grid reloads after the confirmation flow whether the user confirmed, aborted
                ' or the cancellation failed. A cancelled sale then leaves VentasR and drops out
                ' of the grid and the sales totals.
                InicializarCampos()
                LlenarCorteDeCaja()
            Else
                MsgBox("No ha seleccionado un registro valido para cancelar.", MsgBoxStyle.Exclamation, "INFORMACION INSUFICIENTE")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Resets every summary label to zero before a reload. Grid handlers rewrite many of these
    ''' labels again during binding. The reset matters for labels no handler sets, such as the
    ''' cancelled amounts, and for lblTotalTickets, which MoverVentasAPantalla sets only when there
    ''' are sales.
    ''' </summary>
    Private Sub InicializarCampos()
        lblTotalTickets.Text = "0"

        lblVentasRegistradas.Text = Format(0, "###,###,###,##0.00##")
        lblVentasCanceladas.Text = Format(0, "###,###,###,##0.00##")
        lblAbonosRegistrados.Text = Format(0, "###,###,###,##0.00##")
        lblAbonosCancelados.Text = Format(0, "###,###,###,##0.00##")
        lblCreditosRegistrados.Text = Format(0, "###,###,###,##0.00##")
        lblCreditosCancelados.Text = Format(0, "###,###,###,##0.00##")
        lblServiciosRegistrados.Text = Format(0, "###,###,###,##0.00##")
        lblServiciosCancelados.Text = Format(0, "###,###,###,##0.00##")

        lblTotalPagado.Text = Format(0, "###,###,###,##0.00")
        lblTotalPagadoMN.Text = Format(0, "###,###,###,##0.00")
        lblTotalCambio.Text = Format(0, "###,###,###,##0.00")
        lblTotalCambioMN.Text = Format(0, "###,###,###,##0.00")
        lblTotal.Text = Format(0, "###,###,###,##0.00")
        lblTotalMN.Text = Format(0, "###,###,###,##0.00")
        lblTotalServicios.Text = Format(0, "###,###,###,##0.00")
        lblTotalServiciosMN.Text = Format(0, "###,###,###,##0.00")

        lblTotalGeneral.Text = Format(0, "###,###,###,##0.00")
        lblTotalGeneralMN.Text = Format(0, "###,###,###,##0.00")

    End Sub

    ''' <summary>
    ''' Takes the register from lblCaja rather than from pCaja, and the date from the picker. It
    ''' passes them, with the store and all the printer settings, to the closing-report printer; the
    ''' grids' contents are not passed.
    ''' </summary>
    Private Sub ImprimirCorteDeCaja()
        Dim lCaja As Integer = 0
        Dim ldFecha As Date = Nothing

        If IsNumeric(lblCaja.Text) Then
            ' lblCaja holds pCaja's text from Load, so this normally returns pCaja; a non-numeric
            ' label leaves the register at 0.
            lCaja = lblCaja.Text
        End If

        If IsDate(dtpFecha.Value) Then
            ldFecha = dtpFecha.Value
        End If

        Dim oClsICDC As New clsImprimirCorteDeCaja.clsImprimirCorteDeCaja
        oClsICDC.ImprimirCorteDeCaja(pSVR, pBDD, pAlmacen, lCaja, ldFecha, pMostrarImpresion, pImpresora1, pITT48, pITT58, pITT80, pImpresora2, pIMT48, pIMT58, pIMT80, 1, pPrefijo)

    End Sub

    ''' <summary>
    ''' The order matters. First every grid is cleared, and each DataSourceChanged handler writes
    ''' zeros. Then each table that exists and has rows is bound. MostrarTotales runs last because
    ''' it reads the labels those handlers just wrote. A missing or empty table leaves its grid
    ''' empty and its labels at zero.
    ''' </summary>
    Private Sub LlenarCorteDeCaja()
        gDS = BuscarInformacionRegistrada()

        ' The grid is unbound first because Rows.Clear throws while a DataSource is set; after
        ' unbinding, Clear removes any leftover rows.
        dgvVentas.DataSource = Nothing
        dgvVentas.Rows.Clear()
        dgvAbonos.DataSource = Nothing
        dgvAbonos.Rows.Clear()
        dgvServicios.DataSource = Nothing
        dgvServicios.Rows.Clear()
        dgvTotalesVXFDP.DataSource = Nothing
        dgvTotalesVXFDP.Rows.Clear()
        dgvTotalesAXFDP.DataSource = Nothing
        dgvTotalesAXFDP.Rows.Clear()

        If gDS.Tables.Contains("VentasR") AndAlso gDS.Tables("VentasR").Rows.Count > 0 Then
            MoverVentasAPantalla(gDS)
        End If

        If gDS.Tables.Contains("Abonos") AndAlso gDS.Tables("Abonos").Rows.Count > 0 Then
            MoverAbonosAPantalla(gDS)
        End If

        If gDS.Tables.Contains("Servicios") AndAlso gDS.Tables("Servicios").Rows.Count > 0 Then
            MoverServiciosAPantalla(gDS)
        End If

        If gDS.Tables.Contains("Totales") AndAlso gDS.Tables("Totales").Rows.Count > 0 Then
            MoverTotalesAPantalla(gDS)
        End If

        If gDS.Tables.Contains("TotalesAbonos") AndAlso gDS.Tables("TotalesAbonos").Rows.Count > 0 Then
            MoverTotalesAbonosAPantalla(gDS)
        End If
        MostrarTotales()
    End Sub

    ''' <summary>
    ''' Binds only the sales that are not cancelled, formats and right-aligns the six amount columns
    ''' by their gv_ positions, and counts the bound rows as the ticket total. Binding raises
    ''' dgvVentas_DataSourceChanged, which fills the sales and credit labels.
    ''' </summary>
    Private Sub MoverVentasAPantalla(ByVal DS As DataSet)

        dgvVentas.DataSource = Nothing
        dgvVentas.Rows.Clear()

        dgvVentas.DataSource = DS.Tables("VentasR")

        dgvVentas.Columns(gv_Ventas).DefaultCellStyle.Format = "###,###,###,##0.00##"
        dgvVentas.Columns(gv_VentasMN).DefaultCellStyle.Format = "###,###,###,##0.00##"
        dgvVentas.Columns(gv_Anticipo).DefaultCellStyle.Format = "###,###,###,##0.00##"
        dgvVentas.Columns(gv_AnticipoMN).DefaultCellStyle.Format = "###,###,###,##0.00##"
        dgvVentas.Columns(gv_Saldo).DefaultCellStyle.Format = "###,###,###,##0.00##"
        dgvVentas.Columns(gv_SaldoMN).DefaultCellStyle.Format = "###,###,###,##0.00##"

        dgvVentas.Columns(gv_Ventas).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvVentas.Columns(gv_VentasMN).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvVentas.Columns(gv_Anticipo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvVentas.Columns(gv_AnticipoMN).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvVentas.Columns(gv_Saldo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvVentas.Columns(gv_SaldoMN).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' Counts the rows in VentasR, so cancelled tickets are left out; 12 rows shows "12".
        lblTotalTickets.Text = Format(dgvVentas.Rows.Count, "###,###,###,##0")

        'Nos aseguramos de ajustar las columnas al tamaño de los datos
        dgvVentas.AutoResizeColumns()
        dgvVentas.Refresh()

        ' Leaves keyboard focus on the sales grid, so the user can move through tickets right
        ' after a search.
        dgvVentas.Select()
        ' Llevamos el foco al grid
        dgvVentas.Focus()

    End Sub

    ''' <summary>
    ''' Binds the Abonos table; its DataSourceChanged handler fills the payment labels. Amounts are
    ''' formatted by their gc_ positions.
    ''' </summary>
    Private Sub MoverAbonosAPantalla(ByVal DS As DataSet)

        dgvAbonos.DataSource = Nothing
        dgvAbonos.Rows.Clear()

        dgvAbonos.DataSource = DS.Tables("Abonos")

        dgvAbonos.Columns(gc_Abono).DefaultCellStyle.Format = "###,###,###,##0.00##"
        dgvAbonos.Columns(gc_AbonoMN).DefaultCellStyle.Format = "###,###,###,##0.00##"
        dgvAbonos.Columns(gc_Pagado).DefaultCellStyle.Format = "###,###,###,##0.00##"
        dgvAbonos.Columns(gc_PagadoMN).DefaultCellStyle.Format = "###,###,###,##0.00##"
        dgvAbonos.Columns(gc_Cambio).DefaultCellStyle.Format = "###,###,###,##0.00##"
        dgvAbonos.Columns(gc_CambioMN).DefaultCellStyle.Format = "###,###,###,##0.00##"
        dgvAbonos.Columns(gc_Abono).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvAbonos.Columns(gc_AbonoMN).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvAbonos.Columns(gc_Pagado).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvAbonos.Columns(gc_PagadoMN).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvAbonos.Columns(gc_Cambio).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvAbonos.Columns(gc_CambioMN).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight


        'Nos aseguramos de ajustar las columnas al tamaño de los datos
        dgvAbonos.AutoResizeColumns()
        dgvAbonos.Refresh()
    End Sub
    ''' <summary>
    ''' Binds the Servicios table; only the two value columns are formatted, by their gs_ positions.
    ''' </summary>
    Private Sub MoverServiciosAPantalla(ByVal DS As DataSet)

        dgvServicios.DataSource = Nothing
        dgvServicios.Rows.Clear()

        dgvServicios.DataSource = DS.Tables("Servicios")

        dgvServicios.Columns(gs_ValorTotal).DefaultCellStyle.Format = "###,###,###,##0.00##"
        dgvServicios.Columns(gs_ValorTotalMN).DefaultCellStyle.Format = "###,###,###,##0.00##"

        dgvServicios.Columns(gs_ValorTotal).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvServicios.Columns(gs_ValorTotalMN).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        'Nos aseguramos de ajustar las columnas al tamaño de los datos
        dgvServicios.AutoResizeColumns()
        dgvServicios.Refresh()
    End Sub


    ''' <summary>
    ''' Binds the sales totals by payment method and hides columns 0 to 2 (store, register and
    ''' date), which repeat on every row. Binding raises dgvTotales_DataSourceChanged, which fills
    ''' the paid and change labels that MostrarTotales uses.
    ''' </summary>
    Private Sub MoverTotalesAPantalla(ByVal DS As DataSet)

        dgvTotalesVXFDP.DataSource = Nothing
        dgvTotalesVXFDP.Rows.Clear()

        dgvTotalesVXFDP.DataSource = DS.Tables("Totales")

        dgvTotalesVXFDP.Columns(0).Visible = False
        dgvTotalesVXFDP.Columns(1).Visible = False
        dgvTotalesVXFDP.Columns(2).Visible = False

        dgvTotalesVXFDP.Columns(5).DefaultCellStyle.Format = "###,###,###,##0.00##"
        dgvTotalesVXFDP.Columns(6).DefaultCellStyle.Format = "###,###,###,##0.00##"
        dgvTotalesVXFDP.Columns(7).DefaultCellStyle.Format = "###,###,###,##0.00##"
        dgvTotalesVXFDP.Columns(8).DefaultCellStyle.Format = "###,###,###,##0.00##"

        dgvTotalesVXFDP.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvTotalesVXFDP.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvTotalesVXFDP.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvTotalesVXFDP.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        'Nos aseguramos de ajustar las columnas al tamaño de los datos
        dgvTotalesVXFDP.AutoResizeColumns()
        dgvTotalesVXFDP.Refresh()
    End Sub
    ''' <summary>
    ''' The same layout as the sales totals, but for instalment payments. No handler sums this grid,
    ''' so its figures appear only in the grid.
    ''' </summary>
    Private Sub MoverTotalesAbonosAPantalla(ByVal DS As DataSet)

        dgvTotalesAXFDP.DataSource = Nothing
        dgvTotalesAXFDP.Rows.Clear()

        dgvTotalesAXFDP.DataSource = DS.Tables("TotalesAbonos")

        dgvTotalesAXFDP.Columns(0).Visible = False
        dgvTotalesAXFDP.Columns(1).Visible = False
        dgvTotalesAXFDP.Columns(2).Visible = False

        dgvTotalesAXFDP.Columns(5).DefaultCellStyle.Format = "###,###,###,##0.00##"
        dgvTotalesAXFDP.Columns(6).DefaultCellStyle.Format = "###,###,###,##0.00##"
        dgvTotalesAXFDP.Columns(7).DefaultCellStyle.Format = "###,###,###,##0.00##"
        dgvTotalesAXFDP.Columns(8).DefaultCellStyle.Format = "###,###,###,##0.00##"

        dgvTotalesAXFDP.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvTotalesAXFDP.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvTotalesAXFDP.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvTotalesAXFDP.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        'Nos aseguramos de ajustar las columnas al tamaño de los datos
        dgvTotalesAXFDP.AutoResizeColumns()
        dgvTotalesAXFDP.Refresh()
    End Sub

    ''' <summary>
    ''' Builds the bottom summary from the label texts written during binding rather than from the
    ''' DataSet, so it must run after every grid is bound. Each text is parsed back with the current
    ''' culture, which accepts the thousands separators written by Format.
    ''' </summary>
    Private Sub MostrarTotales()
        Dim nVentasR As Decimal = 0.0
        Dim nVentasRMN As Decimal = 0.0
        Dim nAbonosR As Decimal = 0.0
        Dim nAbonosRMN As Decimal = 0.0
        Dim nCreditosR As Decimal = 0.0
        Dim nCreditosRMN As Decimal = 0.0
        Dim nNetoCredito As Decimal = 0.0
        Dim nNetoCreditoMN As Decimal = 0.0
        Dim nServiciosR As Decimal = 0.0
        Dim nServiciosRMN As Decimal = 0.0
        Dim nPagadoR As Decimal = 0.0
        Dim nPagadoRMN As Decimal = 0.0
        Dim nCambioR As Decimal = 0.0
        Dim nCambioRMN As Decimal = 0.0
        Dim nNetoR As Decimal = 0.0
        Dim nNetoRMN As Decimal = 0.0
        Dim nTotal As Decimal = 0.0
        Dim nTotalMN As Decimal = 0.0

        'Capturamos los nuevos valores
        If IsNumeric(lblVentasRegistradas.Text) Then
            nVentasR = Convert.ToDouble(lblVentasRegistradas.Text)
        End If
        If IsNumeric(lblVentasRegistradasMN.Text) Then
            nVentasRMN = Convert.ToDouble(lblVentasRegistradasMN.Text)
        End If

        If IsNumeric(lblAbonosRegistrados.Text) Then
            nAbonosR = Convert.ToDouble(lblAbonosRegistrados.Text)
        End If
        If IsNumeric(lblAbonosRegistradosMN.Text) Then
            nAbonosRMN = Convert.ToDouble(lblAbonosRegistradosMN.Text)
        End If


        If IsNumeric(lblCreditosRegistrados.Text) Then
            nCreditosR = Convert.ToDouble(lblCreditosRegistrados.Text)
        End If
        If IsNumeric(lblCreditosRegistradosMN.Text) Then
            nCreditosRMN = Convert.ToDouble(lblCreditosRegistradosMN.Text)
        End If


        If IsNumeric(lblServiciosRegistrados.Text) Then
            nServiciosR = Convert.ToDouble(lblServiciosRegistrados.Text)
        End If
        If IsNumeric(lblServiciosRegistradosMN.Text) Then
            nServiciosRMN = Convert.ToDouble(lblServiciosRegistradosMN.Text)
        End If

        ' Sales minus the part left on credit, plus payments received, minus services. Example:
        ' 1,500 in sales, 200 on credit, 480 in payments and 100 in services give 1,680.00.
        nPagadoR = nVentasR - nCreditosR + nAbonosR - nServiciosR
        nPagadoRMN = nVentasRMN - nCreditosRMN + nAbonosRMN - nServiciosRMN

        ' Change comes from the totals-grid label filled by dgvTotales_DataSourceChanged; with no
        ' Totales table it stays 0.
        If IsNumeric(lblTotalCambio.Text) Then
            nCambioR = Convert.ToDouble(lblTotalCambio.Text)
        End If
        If IsNumeric(lblTotalCambioMN.Text) Then
            nCambioRMN = Convert.ToDouble(lblTotalCambioMN.Text)
        End If


        ' Continuing the example with 150 in change, net is 1,530.00. nTotal subtracts
        ' nNetoCredito, which stays zero in this method, so the general total equals the net.
        nNetoR = nPagadoR - nCambioR
        nNetoRMN = nPagadoRMN - nCambioRMN
        nTotal = nNetoR - nNetoCredito
        nTotalMN = nNetoRMN - nNetoCreditoMN

        ' The paid and net labels are overwritten with this method's figures, replacing those from
        ' the totals grid. The change is written back with the same value, now allowing up to four
        ' decimals.
        lblTotalPagado.Text = Format(nPagadoR, "###,###,###,##0.00##")
        lblTotalPagadoMN.Text = Format(nPagadoRMN, "###,###,###,##0.00##")
        lblTotalCambio.Text = Format(nCambioR, "###,###,###,##0.00##")
        lblTotalCambioMN.Text = Format(nCambioRMN, "###,###,###,##0.00##")
        lblTotal.Text = Format(nNetoR, "###,###,###,##0.00##")
        lblTotalMN.Text = Format(nNetoRMN, "###,###,###,##0.00##")
        lblTotalServicios.Text = Format(nServiciosR, "###,###,###,##0.00##")
        lblTotalServiciosMN.Text = Format(nServiciosRMN, "###,###,###,##0.00##")
        lblTotalGeneral.Text = Format(nTotal, "###,###,###,##0.00")
        lblTotalGeneralMN.Text = Format(nTotalMN, "###,###,###,##0.00")
    End Sub

    ''' <summary>
    ''' Asks for confirmation with No as the default button, then opens frmMotivoDeCancelacion
    ''' modally. Only when its txtSalir text is "A" does it take the trimmed reason and call
    ''' CancelarVenta; otherwise it reports the abort and returns without cancelling.
    ''' </summary>
    Private Sub ProcesarCancelarTicket(ByVal IdVentaE As Integer)
        Dim r As Integer = 0
        'Preguntemos si se cancela
        If MsgBox("El ticket número [" & IdVentaE & "] será cancelado." & ControlChars.CrLf & ControlChars.CrLf & "Desea cancelar el TICKET?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "CANCELAR TICKET") = MsgBoxResult.Yes Then
            Dim frmDlg As New frmMotivoDeCancelacion
            ' Configurar propiedades del formulario
            frmDlg.StartPosition = FormStartPosition.CenterScreen
            ' Mostrar el formulario como un diálogo modal
            frmDlg.ShowDialog(Me)
            Dim ss As String = ""
            ' Any text in txtSalir other than "A" counts as an abort.
            If frmDlg.txtSalir.Text = "A" Then
                ss = frmDlg.Motivo.Trim
            Else
                MsgBox("Proceso de cancelacion abortado.")
                frmDlg.Dispose()
                Exit Sub

            End If

            frmDlg.Dispose()
            frmDlg = Nothing

            r = CancelarVenta(IdVentaE)
            If r = 0 Then
                MsgBox("Ocurrio un error al cancelar el registro de movimientos Id:[" & IdVentaE & "] Caja:[" & pCaja & "]. Notifique a su Administrador de sistemas")
            Else
                MsgBox("Proceso terminado correctamente.", MsgBoxStyle.Information, "PROCESO TERMINADO")
            End If

        End If
    End Sub

    ''' <summary>
    ''' Chooses the grid and row tracker by the top tab's selected index and reprints the matching
    ''' ticket. Nothing prints when the grid is empty or the id cell is not a positive number.
    ''' </summary>
    Private Sub ReimprimirTicketClick()
        Dim IdVentaE As Integer = 0
        Dim IdPOSE As Integer = 0

        Select Case tcMovimientos.SelectedIndex
            Case tp_Ventas
                If dgvVentas.Rows.Count > 0 Then
                    If IsNumeric(dgvVentas(gv_IdVentaE, tRenglon).Value) Then
                        IdVentaE = dgvVentas(gv_IdVentaE, tRenglon).Value
                    End If


                    If IdVentaE > 0 Then
                        Dim oClsITM As New clsImprimirTicket.clsImprimirTicket
                        oClsITM.ImprimirTicket(pSVR, pBDD, IdVentaE, pMostrarImpresion, pImpresora1, pITT48, pITT58, pITT80, pImpresora2, pIMT48, pIMT58, pIMT80, 1, pPrefijo)
                    End If

                End If
            ' An instalment payment reprints the ticket of the sale it belongs to, taking
            ' gc_IdVentaE from the row and using the same printing call as the sales tab.
            Case tp_Abonos
                If dgvAbonos.Rows.Count > 0 Then
                    If IsNumeric(dgvAbonos(gc_IdVentaE, pRenglon).Value) Then
                        IdVentaE = dgvAbonos(gc_IdVentaE, pRenglon).Value
                    End If
                    If IsNumeric(dgvAbonos(gc_IdAbonoE, pRenglon).Value) Then
                        Dim AbonoE As Integer = dgvAbonos(gc_IdAbonoE, pRenglon).Value
                    End If

                    If IdVentaE > 0 Then
                        Dim oClsITM As New clsImprimirTicket.clsImprimirTicket
                        oClsITM.ImprimirTicket(pSVR, pBDD, IdVentaE, pMostrarImpresion, pImpresora1, pITT48, pITT58, pITT80, pImpresora2, pIMT48, pIMT58, pIMT80, 1, pPrefijo)
                    End If

                End If
            ' Services use a separate POS ticket printing class, keyed by gs_IdPOSE instead of a
            ' sale id.
            Case tp_Servicios
                If dgvServicios.Rows.Count > 0 Then
                    If IsNumeric(dgvServicios(gs_IdPOSE, sRenglon).Value) Then
                        IdPOSE = dgvServicios(gs_IdPOSE, sRenglon).Value
                    End If


                    If IdPOSE > 0 Then
                        Dim oClsITMPOS As New clsImprimirTicket.clsImprimirTicketPOS
                        oClsITMPOS.ImprimirTicketPOS(pSVR, pBDD, IdPOSE, pMostrarImpresion, pImpresora1, pITT48, pITT58, pITT80, pImpresora2, pIMT48, pIMT58, pIMT80, 1, pPrefijo)
                    End If

                End If
        End Select

    End Sub


End Class

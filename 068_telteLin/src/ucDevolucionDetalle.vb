Imports clsBuscar

''' <summary>
''' Two flows share the grid. A new return is loaded from purchase lines, and the user fills the
''' Devolver column. A saved return is shown read-only, with Devolver refilled from its saved lines.
''' The host sets the write-only properties, calls InicializarControl once, and listens for
''' CerrarElControl.
''' </summary>
Public Class ucDevolucionDetalle
#Region "Encabezado"
    ''' <summary>
    ''' Column positions in dgvCompras follow the order of the designer's Columns.AddRange. If
    ''' columns are reordered there, these must change too, and so must the code that uses the
    ''' literal indexes 2 and 5 to 9.
    ''' </summary>
    Const dgv_IdDevolucionD As Integer = 0
    Const dgv_IdCompraE As Integer = 1
    Const dgv_IdCompraD As Integer = 2
    Const dgv_Producto As Integer = 3
    Const dgv_Descripcion As Integer = 4
    Const dgv_PiezasSurtidas As Integer = 5
    Const dgv_PiezasDProveedor As Integer = 6
    Const dgv_PiezasExistencia As Integer = 7
    Const dgv_CostoMN As Integer = 8
    Const dgv_PDescuentoMN As Integer = 9
    Const dgv_IDescuentoMN As Integer = 10
    Const dgv_PrecioFinalMN As Integer = 11
    Const dgv_TotalFinalMN As Integer = 12
    Const dgv_Devolver As Integer = 13
    ''' <summary>
    ''' One more than the last column index. An X array declared with this bound gives Rows.Add a
    ''' blank row, whose cells are then filled by index.
    ''' </summary>
    Const dgv_Columnas As Integer = 14
#End Region

#Region "Variables del control"
    ''' <summary>
    ''' True while an Inicializa routine is filling the screen, and set back to False when loading
    ''' ends.
    ''' </summary>
    Dim pCargando As Boolean = True
    ''' <summary>
    ''' Holds the "Compras" table of purchase lines and, when a saved return is viewed, the
    ''' "Devolucion" table. Tables are added by name, and a DataSet rejects a second table with the
    ''' same name, so each instance is initialized only once.
    ''' </summary>
    Dim DS As New DataSet
    Dim pSRV As String = Nothing
    Dim pBDD As String = Nothing
    ''' <summary>
    ''' Passed through unchanged to ConsultarCompraOriginal.
    ''' </summary>
    Dim pDGyCP As DataSet = Nothing
    Dim pAlmacen As Integer = 0
    Dim pAlmacenNombre As String = Nothing
    Dim pProveedor As Integer = 0
    Dim pProveedorNombre As String = Nothing
    Dim pIdCompraE As Integer = 0
    Dim pIdDevolucionE As Integer = 0
    ''' <summary>
    ''' Chooses the view in InicializarControl. 4 shows a saved return with the delete button; 7
    ''' shows it read-only and also makes grid clicks do nothing.
    ''' </summary>
    Dim pProcesoDeOperacion As Integer = 0
    ''' <summary>
    ''' "P" lets the user pick a quantity per line. "T" fills every line automatically and blocks
    ''' per-line edits. Any other value leaves lblTipoDeProceso unchanged and makes the Devolver
    ''' button do nothing past the stock checks.
    ''' </summary>
    Dim pTDP As String = Nothing
    Dim pUsuario As String = Nothing
    ''' <summary>
    ''' Index of the row last entered, set by dgvCompras_RowEnter; CellClick reads the stock from
    ''' this row.
    ''' </summary>
    Dim pColumna As Integer = 0
    Dim pRenglon As Integer = 0
#End Region

#Region "Detección de Eventos y Creación de Eventos"
    ''' <summary>
    ''' Raised only by RegistrarDevolucion, after the header was saved with Resultado "OK", even if
    ''' a line later failed.
    ''' </summary>
    Event CerrarElControl()

#End Region

#Region "Property"
    ''' <summary>
    ''' The server and database names are passed, database first, to every oMantCompras and oMantDAP
    ''' call.
    ''' </summary>
    WriteOnly Property Servidor() As String
        Set(value As String)
            pSRV = value
        End Set
    End Property
    WriteOnly Property BaseDeDatos() As String
        Set(value As String)
            pBDD = value
        End Set
    End Property
    WriteOnly Property DGyCP() As DataSet
        Set(value As DataSet)
            pDGyCP = value
        End Set
    End Property
    WriteOnly Property Almacen() As Integer
        Set(value As Integer)
            pAlmacen = value
        End Set
    End Property
    ''' <summary>
    ''' Trimmed when shown, so it must be set before InicializarControl; a Nothing value makes .Trim
    ''' throw.
    ''' </summary>
    WriteOnly Property AlmacenNombre() As String
        Set(value As String)
            pAlmacenNombre = value
        End Set
    End Property
    WriteOnly Property Proveedor() As Integer
        Set(value As Integer)
            pProveedor = value
        End Set
    End Property
    WriteOnly Property ProveedorNombre() As String
        Set(value As String)
            pProveedorNombre = value
        End Set
    End Property
    ''' <summary>
    ''' A value above zero makes InicializarControl start a new return, and it takes precedence over
    ''' IdDevolucionE.
    ''' </summary>
    WriteOnly Property IdCompraE() As Integer
        Set(value As Integer)
            pIdCompraE = value
        End Set
    End Property
    ''' <summary>
    ''' Used only when IdCompraE is zero; it selects the saved return to show.
    ''' </summary>
    WriteOnly Property IdDevolucionE() As Integer
        Set(value As Integer)
            pIdDevolucionE = value
        End Set
    End Property
    WriteOnly Property ProcesoDeOperacion() As Integer
        Set(value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property
    WriteOnly Property TipoDeProceso() As String
        Set(value As String)
            pTDP = value
        End Set
    End Property
    ''' <summary>
    ''' Stored as the user on the return header and passed to ConsultarCompraOriginal.
    ''' </summary>
    WriteOnly Property Usuario() As String
        Set(value As String)
            pUsuario = value
        End Set
    End Property
#End Region

#Region "Detección y creación de Eventos"
    ''' <summary>
    ''' Handles clicks on the Devolver button column; a column index of -1 is skipped. Checks run in
    ''' order: consult mode exits silently, total mode refuses, then the line needs numeric stock
    ''' above zero. Stock and limit come from pRenglon, while the chosen quantity is written to the
    ''' clicked row e.RowIndex.
    ''' </summary>
    Private Sub dgvCompras_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCompras.CellClick
        If e.ColumnIndex >= 0 Then
            If dgvCompras.Columns(e.ColumnIndex).Name = "dgvDevolver" Then
                If pProcesoDeOperacion = 7 Then
                    Exit Sub
                Else
                    If pTDP = "T" Then
                        MsgBox("En devoluciones totales NO se permite modificar el producto de forma individual.", MsgBoxStyle.Critical, "PROCESO DEVOLUCION TOTAL")
                        Exit Sub
                    End If
                    If IsNumeric(dgvCompras.Item(dgv_PiezasExistencia, pRenglon).Value) Then
                        ' Late-bound comparison, so a stock of 0 and a stock of 0.000 both count
                        ' as none.
                        If dgvCompras.Item(dgv_PiezasExistencia, pRenglon).Value = 0 Then
                            MsgBox("No hay piezas en existencia para devolver a proveedor.", MsgBoxStyle.Critical, "PRODUCTO SIN EXISTENCIA")
                            Exit Sub
                        End If
                    Else
                        MsgBox("No hay piezas en existencia para devolver a proveedor.", MsgBoxStyle.Critical, "PRODUCTO SIN EXISTENCIA")
                        Exit Sub
                    End If
                    If pTDP = "P" Then
                        Dim Piezas As Integer = 0
                        ' The dialog opens with the line's stock as both the starting quantity and
                        ' the upper limit; for example, a stock of 7 offers 7 and allows at most
                        ' 7.
                        Dim FormCantidadADevolver As New frmPiezasADevolver
                        FormCantidadADevolver.Piezas = dgvCompras.Item(dgv_PiezasExistencia, pRenglon).Value
                        If pTDP = "P" Then
                            FormCantidadADevolver.LimiteMaximo = dgvCompras.Item(dgv_PiezasExistencia, pRenglon).Value
                        ElseIf pTDP = "T" Then
                            FormCantidadADevolver.LimiteMaximo = 0
                        End If
                        FormCantidadADevolver.StartPosition = FormStartPosition.CenterParent
                        FormCantidadADevolver.ShowDialog(Me)
                        ' Only when the dialog's tbSalir text is "A" is its Piezas taken; any
                        ' other close leaves the row unchanged. Piezas is an Integer, so the
                        ' quantity written is a whole number.
                        If FormCantidadADevolver.tbSalir.Text = "A" Then
                            Piezas = FormCantidadADevolver.Piezas
                            dgvCompras.Item(dgv_Devolver, e.RowIndex).Value = Piezas
                            ' The return totals are recomputed over every row after each change.
                            CalcularImportesDeLaDevolucion()
                        End If
                        FormCantidadADevolver.Dispose()
                        FormCantidadADevolver = Nothing
                    ElseIf pTDP = "T" Then
                        Dim Piezas As Integer = 0
                        Dim FormCantidadADevolver As New frmPiezasADevolver
                        FormCantidadADevolver.Piezas = dgvCompras.Item(dgv_PiezasExistencia, pRenglon).Value
                        If pTDP = "P" Then
                            FormCantidadADevolver.LimiteMaximo = dgvCompras.Item(dgv_PiezasExistencia, pRenglon).Value
                        ElseIf pTDP = "T" Then
                            FormCantidadADevolver.LimiteMaximo = 0
                        End If
                        FormCantidadADevolver.StartPosition = FormStartPosition.CenterParent
                        FormCantidadADevolver.ShowDialog(Me)
                        If FormCantidadADevolver.tbSalir.Text = "A" Then
                            Piezas = FormCantidadADevolver.Piezas
                            dgvCompras.Item(dgv_Devolver, e.RowIndex).Value = Piezas
                            CalcularImportesDeLaDevolucion()
                        End If
                        FormCantidadADevolver = Nothing
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' The button caption holds the original purchase number. An empty or non-numeric caption gives
    ''' 0, and no lookup is made.
    ''' </summary>
    Private Sub btnIdCompraE_Click(sender As Object, e As EventArgs) Handles btnIdCompraE.Click
        Dim IdCompraEO As Integer = 0
        If IsNumeric(btnIdCompraE.Text) Then IdCompraEO = btnIdCompraE.Text
        If IdCompraEO > 0 Then ConsultarCompraOriginal(pBDD, pSRV, pAlmacen, pAlmacenNombre, pDGyCP, IdCompraEO, pUsuario)
    End Sub
    Private Sub btnImprimir_Click(sender As Object, e As EventArgs) Handles btnImprimir.Click

    End Sub
    Private Sub btnImprimirOE_Click(sender As Object, e As EventArgs) Handles btnImprimirOE.Click

    End Sub
    ''' <summary>
    ''' Validation checks the motive first and then the total; only when both pass is the return
    ''' saved. tbTotalD holds the formatted total from CalcularImportesDeLaDevolucion, so an empty
    ''' selection shows "0.00" and is refused.
    ''' </summary>
    Private Sub btnRegistrar_Click(sender As Object, e As EventArgs) Handles btnRegistrar.Click
        Dim TotalFinal As Decimal = 0
        If IsNumeric(tbTotalD.Text) Then TotalFinal = tbTotalD.Text
        If tbMotivo.Text.Trim.Length = 0 Then
            MsgBox("Especifique el motivo de la devolucion.", MsgBoxStyle.Exclamation, "DEVOLUCION A PROVEEDOR")
            tbMotivo.Select()
            tbMotivo.Focus()
        ElseIf TotalFinal = 0 Then
            MsgBox("Seleccione articulos a devolver.", MsgBoxStyle.Exclamation, "DEVOLUCION A PROVEEDOR")
            dgvCompras.Select()
            dgvCompras.Focus()
        Else
            RegistrarDevolucion()
        End If
    End Sub
    ''' <summary>
    ''' Highlights the motive box while it has focus and selects its text so that typing replaces
    ''' it; LostFocus restores the colour.
    ''' </summary>
    Private Sub tbMotivo_GotFocus(sender As Object, e As EventArgs) Handles tbMotivo.GotFocus
        Try
            tbMotivo.BackColor = Color.Yellow
            tbMotivo.SelectAll()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub tbMotivo_LostFocus(sender As Object, e As EventArgs) Handles tbMotivo.LostFocus
        Try
            tbMotivo.BackColor = SystemColors.Control
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Remembers the entered row for CellClick's stock checks; pColumna keeps the column index at
    ''' entry.
    ''' </summary>
    Private Sub dgvCompras_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCompras.RowEnter
        pColumna = e.ColumnIndex
        pRenglon = e.RowIndex
    End Sub
    ''' <summary>
    ''' Right-aligns and formats the numeric columns; the literal indexes 5 to 9 are surtidas,
    ''' devueltas, existencia, costo and % dcto. Pieces and the percentage get three decimals and
    ''' money gets two, so 1234.5 in a money column shows as 1,234.50. Called after the rows are
    ''' loaded.
    ''' </summary>
    Private Sub AplicaFormatoACamposNumericos()
        dgvCompras.Columns.Item(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCompras.Columns.Item(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCompras.Columns.Item(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCompras.Columns.Item(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCompras.Columns.Item(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCompras.Columns.Item(dgv_IDescuentoMN).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCompras.Columns.Item(dgv_PrecioFinalMN).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCompras.Columns.Item(dgv_TotalFinalMN).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        dgvCompras.Columns.Item(5).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvCompras.Columns.Item(6).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvCompras.Columns.Item(7).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvCompras.Columns.Item(8).DefaultCellStyle.Format = "###,###,###,##0.00"
        dgvCompras.Columns.Item(9).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvCompras.Columns.Item(dgv_IDescuentoMN).DefaultCellStyle.Format = "###,###,###,##0.00"
        dgvCompras.Columns.Item(dgv_PrecioFinalMN).DefaultCellStyle.Format = "###,###,###,##0.00"
        dgvCompras.Columns.Item(dgv_TotalFinalMN).DefaultCellStyle.Format = "###,###,###,##0.00"
    End Sub
    ''' <summary>
    ''' Sums the purchase columns of every row into the blue COMPRA totals, whatever was chosen to
    ''' return. Dollar signs are stripped before each value is converted to Decimal.
    ''' </summary>
    Private Sub CalcularImportesDeLaCompra()
        Dim Piezas As Decimal = 0
        Dim Costo As Decimal = 0
        Dim Descuento As Decimal = 0
        Dim PrecioFinal As Decimal = 0
        Dim Total As Decimal = 0
        Dim _Piezas As Decimal = 0
        Dim _Costo As Decimal = 0
        Dim _Descuento As Decimal = 0
        Dim _PrecioFinal As Decimal = 0
        Dim _Total As Decimal = 0
        Dim pDescuento As Decimal = 0

        If IsNumeric(tbDescuento.Text) Then
            If tbDescuento.Text > 0 Then pDescuento = tbDescuento.Text
        End If
        For Renglon As Integer = 0 To dgvCompras.Rows.Count - 1
            Piezas = 0
            Costo = 0
            Descuento = 0
            PrecioFinal = 0
            Total = 0

            ' Pieces are taken from the surtidas column (5), not from existencia.
            Piezas = dgvCompras.Item(5, Renglon).Value
            Costo = Replace(dgvCompras.Item(8, Renglon).Value, "$", "")
            Descuento = Replace(dgvCompras.Item(dgv_IDescuentoMN, Renglon).Value, "$", "")
            PrecioFinal = Replace(dgvCompras.Item(dgv_PrecioFinalMN, Renglon).Value, "$", "")
            Total = Replace(dgvCompras.Item(dgv_TotalFinalMN, Renglon).Value, "$", "")

            _Piezas = _Piezas + Piezas
            _Costo = _Costo + Costo
            _Descuento = _Descuento + Descuento
            _PrecioFinal = _PrecioFinal + PrecioFinal
            _Total = _Total + Total
        Next
        tbPiezasC.Text = Format(_Piezas, "###,###,###,##0.000")
        tbCostoC.Text = Format(_Costo, "###,###,###,##0.00")
        tbDescuentoC.Text = Format(_Descuento, "###,###,###,##0.00")
        tbPrecioFinalC.Text = Format(_PrecioFinal, "###,###,###,##0.00")
        tbTotalC.Text = Format(_Total, "###,###,###,##0.00")
    End Sub
    ''' <summary>
    ''' Sums only rows whose Devolver cell is numeric and above zero, so the blank "" cells left by
    ''' loading are skipped. The line price is recomputed as cost minus discount amount rather than
    ''' read from the grid. Example: Devolver 3, cost 100.00 and discount 10.00 give a price of
    ''' 90.00 and a total of 270.00.
    ''' </summary>
    Private Sub CalcularImportesDeLaDevolucion()
        Dim PiezasADevolver As Decimal = 0
        Dim Costo As Decimal = 0
        Dim Descuento As Decimal = 0
        Dim PrecioFinal As Decimal = 0
        Dim Total As Decimal = 0
        Dim _PiezasADevolver As Decimal = 0
        Dim _Costo As Decimal = 0
        Dim _Descuento As Decimal = 0
        Dim _PrecioFinal As Decimal = 0
        Dim _Total As Decimal = 0
        Dim pDescuento As Decimal = 0

        If IsNumeric(tbDescuento.Text) Then
            If tbDescuento.Text > 0 Then pDescuento = tbDescuento.Text
        End If
        For Renglon As Integer = 0 To dgvCompras.Rows.Count - 1
            PiezasADevolver = 0
            Costo = 0
            Descuento = 0
            PrecioFinal = 0
            Total = 0

            If IsNumeric(dgvCompras.Item(dgv_Devolver, Renglon).Value) Then
                If dgvCompras.Item(dgv_Devolver, Renglon).Value > 0 Then
                    PiezasADevolver = dgvCompras.Item(dgv_Devolver, Renglon).Value
                    Costo = Replace(dgvCompras.Item(8, Renglon).Value, "$", "")
                    Descuento = Replace(dgvCompras.Item(dgv_IDescuentoMN, Renglon).Value, "$", "")
                    PrecioFinal = Costo - Descuento
                    Total = PiezasADevolver * PrecioFinal

                    _PiezasADevolver = _PiezasADevolver + PiezasADevolver
                    ' Cost, discount and price are added once per line and not multiplied by
                    ' pieces, so only the total reflects quantities. Two lines costing 100 and 50
                    ' show a cost of 150 whatever the pieces.
                    _Costo = _Costo + Costo
                    _Descuento = _Descuento + Descuento
                    _PrecioFinal = _PrecioFinal + PrecioFinal
                    _Total = _Total + Total
                End If
            End If
        Next
        tbPiezasD.Text = Format(_PiezasADevolver, "###,###,###,##0.000")
        tbCostoD.Text = Format(_Costo, "###,###,###,##0.00")
        tbDescuentoD.Text = Format(_Descuento, "###,###,###,##0.00")
        tbPrecioFinalD.Text = Format(_PrecioFinal, "###,###,###,##0.00")
        tbTotalD.Text = Format(_Total, "###,###,###,##0.00")
    End Sub
#End Region

#Region "Declaración de Rutinas y Funciones"
    ''' <summary>
    ''' Entry point once the properties are set. IdCompraE above zero starts a new return; otherwise
    ''' IdDevolucionE above zero with process 4 or 7 opens a saved one. Any other combination leaves
    ''' the control empty.
    ''' </summary>
    Sub InicializarControl()
        If pIdCompraE > 0 Then
            InicializaAgregaDevolucion()
        Else
            If pIdDevolucionE > 0 Then
                If pProcesoDeOperacion = 4 Then
                    InicializaBorrarDevolucion()
                Else
                    If pProcesoDeOperacion = 7 Then
                        InicializaConsultaDevolucion()
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Clears the header fields and reads the purchase into the "Compras" table. The grid is filled
    ''' only if the query returned rows; then editing is turned on and printing off.
    ''' </summary>
    Private Sub InicializaAgregaDevolucion()
        Dim rsConsulta As OleDb.OleDbDataReader = Nothing

        pCargando = True
        If pTDP = "P" Then
            lblTipoDeProceso.Text = "DEVOLUCIÓN PARCIAL"
        ElseIf pTDP = "T" Then
            lblTipoDeProceso.Text = "DEVOLUCIÓN TOTAL"
        End If
        tbAlmacenNombre.Text = pAlmacenNombre.Trim
        InicializarControles()
        ' The reader returns one row per purchase line, and each row also carries header fields
        ' such as Remision and Proveedor, which are read from the first row.
        rsConsulta = oMantCompras.ConsultaCompra(pBDD, pSRV, pIdCompraE)
        If rsConsulta.HasRows Then
            ' The table is created only when rows exist, so DS.Tables.Contains below acts as the
            ' test for whether the purchase was found.
            DS.Tables.Add("Compras")
            DS.Tables("Compras").Load(rsConsulta)
        End If
        If DS.Tables.Contains("Compras") Then MueveInformacionAPantalla()
        HabilitarCampos(True)
        HabilitarImpresion(False)
        pCargando = False
    End Sub
    ''' <summary>
    ''' Same screen as the consult view, with the Borrar button shown in place of Registrar. Both
    ''' buttons sit at the same location, so only one is visible.
    ''' </summary>
    Private Sub InicializaBorrarDevolucion()
        InicializaConsultaDevolucion()
        btnEliminar.Visible = True
        btnRegistrar.Visible = False
    End Sub
    ''' <summary>
    ''' Loads the saved return and then the purchase it came from, whose number is taken from
    ''' IdCompraEO in the first return row.
    ''' </summary>
    Private Sub InicializaConsultaDevolucion()
        Dim rsConsulta As OleDb.OleDbDataReader = Nothing

        pCargando = True
        lblTipoDeProceso.Text = ""
        tbAlmacenNombre.Text = pAlmacenNombre.Trim
        InicializarControles()
        rsConsulta = oMantDAP.ConsultaDAP(pBDD, pSRV, pIdDevolucionE)
        If rsConsulta.HasRows Then
            DS.Tables.Add("Devolucion")
            DS.Tables("Devolucion").Load(rsConsulta)
        End If
        If DS.Tables.Contains("Devolucion") Then
            Dim IdCompraEO As Integer = 0
            ' Rows(0) exists here because the table is added only when the reader had rows.
            IdCompraEO = DS.Tables("Devolucion").Rows(0).Item("IdCompraEO")
            rsConsulta = oMantCompras.ConsultaCompra(pBDD, pSRV, IdCompraEO)
            If rsConsulta.HasRows Then
                DS.Tables.Add("Compras")
                DS.Tables("Compras").Load(rsConsulta)
            End If
            MueveDevolucionAPantalla()
        End If
        ' The saved return is read-only, and printing is enabled.
        HabilitarCampos(False)
        HabilitarImpresion(True)
        pCargando = False
    End Sub
    ''' <summary>
    ''' Resets the header fields; the date starts at the current time.
    ''' </summary>
    Private Sub InicializarControles()
        tbIdDevolucionE.Text = ""
        tbRemision.Text = ""
        tbSFactura.Text = ""
        tbNFactura.Text = ""
        btnIdCompraE.Text = ""
        dtpFechaDevolucion.Value = Now
        lblProveedor.Text = ""
        lblProveedorNombre.Text = ""
        tbMotivo.Text = ""

        tbDescuento.Text = ""
        tbMoneda.Text = ""
        tbTipoCambio.Text = ""
    End Sub
    ''' <summary>
    ''' Header fields come from the first "Devolucion" row and currency data from the first purchase
    ''' row; the remision and invoice boxes stay empty. Each "Devolucion" row also carries one
    ''' returned line.
    ''' </summary>
    Private Sub MueveDevolucionAPantalla()
        Dim R As DataRow = Nothing
        Dim DV As DataRow = Nothing
        Dim X(dgv_Columnas) As Object

        R = DS.Tables("Compras").Rows(0)
        DV = DS.Tables("Devolucion").Rows(0)

        tbIdDevolucionE.Text = DV.Item("IdDevolucionE")
        tbRemision.Text = ""
        tbSFactura.Text = ""
        tbNFactura.Text = ""
        btnIdCompraE.Text = DV.Item("IdCompraEO")
        dtpFechaDevolucion.Value = DV.Item("Fecha")
        lblProveedor.Text = DV.Item("Proveedor")
        lblProveedorNombre.Text = DV.Item("ProveedorNombre").ToString.Trim
        tbMotivo.Text = DV.Item("Motivo").ToString.Trim

        tbDescuento.Text = R.Item("PorcentajeDescuento")
        tbMoneda.Text = R.Item("Moneda")
        tbTipoCambio.Text = R.Item("TipoCambio")

        ' Unbinds before Rows.Clear, because a DataGridView refuses Rows.Clear while it is
        ' data-bound.
        dgvCompras.DataSource = Nothing
        dgvCompras.Rows.Clear()
        For Each Dr As DataRow In DS.Tables("Compras").Rows
            dgvCompras.Rows.Add(X)
            ' An IdDevolucionD of 0 and an empty Devolver mark a line as not part of the return.
            dgvCompras.Item(0, dgvCompras.Rows.Count - 1).Value = 0
            dgvCompras.Item(dgv_IdCompraE, dgvCompras.Rows.Count - 1).Value = Dr.Item("IdCompraE")
            dgvCompras.Item(dgv_IdCompraD, dgvCompras.Rows.Count - 1).Value = Dr.Item("IdCompraD")
            dgvCompras.Item(dgv_Producto, dgvCompras.Rows.Count - 1).Value = Dr.Item("Producto")
            dgvCompras.Item(dgv_Descripcion, dgvCompras.Rows.Count - 1).Value = Dr.Item("Descripcion")
            dgvCompras.Item(dgv_PiezasSurtidas, dgvCompras.Rows.Count - 1).Value = Dr.Item("PiezasSurtidas")
            dgvCompras.Item(dgv_PiezasDProveedor, dgvCompras.Rows.Count - 1).Value = Dr.Item("PiezasDProveedor")
            dgvCompras.Item(dgv_PiezasExistencia, dgvCompras.Rows.Count - 1).Value = Dr.Item("PiezasExistencia")
            dgvCompras.Item(dgv_CostoMN, dgvCompras.Rows.Count - 1).Value = Dr.Item("DCostoMN")
            dgvCompras.Item(dgv_PDescuentoMN, dgvCompras.Rows.Count - 1).Value = Dr.Item("DPorcentajeDescuentoMN")
            dgvCompras.Item(dgv_IDescuentoMN, dgvCompras.Rows.Count - 1).Value = Dr.Item("DImporteDescuentoMN")
            dgvCompras.Item(dgv_PrecioFinalMN, dgvCompras.Rows.Count - 1).Value = Dr.Item("DPrecioFinalMN")
            dgvCompras.Item(dgv_TotalFinalMN, dgvCompras.Rows.Count - 1).Value = Dr.Item("DTotalFinalMN")
            dgvCompras.Item(dgv_Devolver, dgvCompras.Rows.Count - 1).Value = ""
        Next
        ' Each saved line is matched to a grid row by comparing column 2 (IdCompraD) with
        ' IdCompraDO. A match receives its IdDevolucionD and saved quantity; rows with no match
        ' stay blank.
        For Each Dr As DataRow In DS.Tables("Devolucion").Rows
            For Each Row As DataGridViewRow In dgvCompras.Rows
                If Row.Cells(2).Value = Dr("IdCompraDO") Then
                    Row.Cells(0).Value = Dr.Item("IdDevolucionD")
                    Row.Cells(dgv_Devolver).Value = Dr.Item("Cantidad")
                End If
            Next
        Next
        ' Order matters here: purchase totals first, then formats, then return totals from the
        ' filled Devolver cells.
        CalcularImportesDeLaCompra()
        AplicaFormatoACamposNumericos()

        CalcularImportesDeLaDevolucion()
    End Sub
    ''' <summary>
    ''' Fills the header and grid from the purchase; in total mode every line then gets its quantity
    ''' automatically.
    ''' </summary>
    Private Sub MueveInformacionAPantalla()
        Dim R As DataRow = Nothing
        Dim X(dgv_Columnas) As Object

        R = DS.Tables("Compras").Rows(0)

        tbRemision.Text = R.Item("Remision").ToString.Trim
        tbSFactura.Text = R.Item("SFactura").ToString.Trim
        tbNFactura.Text = R.Item("NFactura").ToString.Trim
        btnIdCompraE.Text = R.Item("IdCompraE")
        dtpFechaDevolucion.Value = Now
        lblProveedor.Text = R.Item("Proveedor")
        lblProveedorNombre.Text = R.Item("ProveedorNombre").ToString.Trim

        tbDescuento.Text = R.Item("PorcentajeDescuento")
        tbMoneda.Text = R.Item("Moneda")
        tbTipoCambio.Text = R.Item("TipoCambio")

        dgvCompras.DataSource = Nothing
        dgvCompras.Rows.Clear()
        For Each Dr As DataRow In DS.Tables("Compras").Rows
            dgvCompras.Rows.Add(X)
            dgvCompras.Item(0, dgvCompras.Rows.Count - 1).Value = 0
            dgvCompras.Item(dgv_IdCompraE, dgvCompras.Rows.Count - 1).Value = Dr.Item("IdCompraE")
            dgvCompras.Item(dgv_IdCompraD, dgvCompras.Rows.Count - 1).Value = Dr.Item("IdCompraD")
            dgvCompras.Item(dgv_Producto, dgvCompras.Rows.Count - 1).Value = Dr.Item("Producto")
            dgvCompras.Item(dgv_Descripcion, dgvCompras.Rows.Count - 1).Value = Dr.Item("Descripcion")
            dgvCompras.Item(dgv_PiezasSurtidas, dgvCompras.Rows.Count - 1).Value = Dr.Item("PiezasSurtidas")
            dgvCompras.Item(dgv_PiezasDProveedor, dgvCompras.Rows.Count - 1).Value = Dr.Item("PiezasDProveedor")
            dgvCompras.Item(dgv_PiezasExistencia, dgvCompras.Rows.Count - 1).Value = Dr.Item("PiezasExistencia")
            dgvCompras.Item(dgv_CostoMN, dgvCompras.Rows.Count - 1).Value = Dr.Item("DCostoMN")
            dgvCompras.Item(dgv_PDescuentoMN, dgvCompras.Rows.Count - 1).Value = Dr.Item("DPorcentajeDescuentoMN")
            dgvCompras.Item(dgv_IDescuentoMN, dgvCompras.Rows.Count - 1).Value = Dr.Item("DImporteDescuentoMN")
            dgvCompras.Item(dgv_PrecioFinalMN, dgvCompras.Rows.Count - 1).Value = Dr.Item("DPrecioFinalMN")
            dgvCompras.Item(dgv_TotalFinalMN, dgvCompras.Rows.Count - 1).Value = Dr.Item("DTotalFinalMN")
            dgvCompras.Item(dgv_Devolver, dgvCompras.Rows.Count - 1).Value = ""
        Next
        CalcularImportesDeLaCompra()
        AplicaFormatoACamposNumericos()
        ' The three branches set Devolver to the smaller of surtidas (5) and existencia (7).
        ' Surtidas 10 with stock 7 returns 7; surtidas 4 with stock 6 returns 4.
        If pTDP = "T" Then
            For Each Row As DataGridViewRow In dgvCompras.Rows
                If Row.Cells(5).Value = Row.Cells(7).Value Then
                    Row.Cells(dgv_Devolver).Value = Row.Cells(5).Value
                ElseIf Row.Cells(5).Value > Row.Cells(7).Value Then
                    Row.Cells(dgv_Devolver).Value = Row.Cells(7).Value
                ElseIf Row.Cells(5).Value < Row.Cells(7).Value Then
                    Row.Cells(dgv_Devolver).Value = Row.Cells(5).Value
                End If
            Next
            CalcularImportesDeLaDevolucion()
        End If
    End Sub
    ''' <summary>
    ''' The grid is left enabled; what a click on it may change is decided in CellClick.
    ''' </summary>
    Private Sub HabilitarCampos(ByVal Habilitar As Boolean)
        dtpFechaDevolucion.Enabled = Habilitar
        tbMotivo.Enabled = Habilitar
        btnRegistrar.Enabled = Habilitar
    End Sub
    Private Sub HabilitarImpresion(ByVal Habilitar As Boolean)
        btnImprimir.Enabled = Habilitar
        btnImprimirOE.Enabled = Habilitar
    End Sub
    ''' <summary>
    ''' Saves the header first, and lines are saved only with Resultado "OK" and a new
    ''' IdDevolucionE. Each line with Devolver above zero is sent with its cost and discount
    ''' percentage, and the returned IdDevolucionD is written into column 0. A failed line shows a
    ''' message, but the loop continues and the control still closes. A failed header shows a
    ''' message and saves no lines.
    ''' </summary>
    Private Sub RegistrarDevolucion()
        Dim rsUpdate As OleDb.OleDbDataReader = Nothing
        Dim IdDevolucionE As Integer = 0
        Dim Fecha As DateTime = dtpFechaDevolucion.Value
        Dim IdCompraE As Integer = 0
        Dim MotivoE As String = Nothing

        ' The purchase number comes from btnIdCompraE's caption, which MueveInformacionAPantalla
        ' sets.
        If IsNumeric(btnIdCompraE.Text) Then IdCompraE = btnIdCompraE.Text
        MotivoE = tbMotivo.Text.Trim

        If IdCompraE > 0 Then
            rsUpdate = oMantCompras.GrabarDevolucionE(pBDD, pSRV, Fecha, IdCompraE, MotivoE, pUsuario)
            ' When the reply has no rows, nothing is shown and the control stays open.
            If rsUpdate.HasRows Then
                rsUpdate.Read()
                ' Late-bound comparison of the reader's Resultado column with the text "OK".
                If rsUpdate.Item("Resultado") = "OK" Then
                    IdDevolucionE = rsUpdate.Item("IdDevolucionE")
                    rsUpdate.Close()
                    For Each Renglon As DataGridViewRow In dgvCompras.Rows
                        Dim IdCompraD As Integer = 0
                        Dim Devolver As Decimal = 0
                        Dim Costo As Decimal = 0
                        Dim PDescuentoMN As Decimal = 0
                        If IsNumeric(Renglon.Cells(dgv_Devolver).Value) AndAlso Renglon.Cells(dgv_Devolver).Value > 0 Then
                            IdCompraD = Renglon.Cells(dgv_IdCompraD).Value
                            Devolver = Renglon.Cells(dgv_Devolver).Value
                            Costo = Renglon.Cells(dgv_CostoMN).Value
                            PDescuentoMN = Renglon.Cells(dgv_PDescuentoMN).Value

                            rsUpdate = oMantCompras.GrabarDevolucionD(pBDD, pSRV, IdDevolucionE, IdCompraE, IdCompraD, Devolver, Costo, PDescuentoMN)
                            If rsUpdate.HasRows Then
                                rsUpdate.Read()
                                If rsUpdate.Item("Resultado") = "OK" Then
                                    Renglon.Cells(dgv_IdDevolucionD).Value = rsUpdate.Item("IdDevolucionD")
                                Else
                                    MsgBox("Ocurrio un error al registrar IdDevolucionD. Notifique a su Administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR DEVOLUCIOND")
                                End If
                            End If
                            rsUpdate.Close()
                        End If
                    Next
                    RaiseEvent CerrarElControl()
                Else
                    MsgBox("Ocurrio un error al registrar IdDevolucionE. Notifique a su Administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR DEVOLUCION")
                End If
            End If
            rsUpdate.Close()
        End If
    End Sub
#End Region

End Class

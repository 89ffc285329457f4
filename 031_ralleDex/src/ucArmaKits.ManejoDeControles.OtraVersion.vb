Option Explicit On

Partial Public Class ucArmaKits
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Shared LostFocus handler for the alphanumeric fields. The tax product code box gets a
    ''' description lookup and may toggle the storage zone. Then whichever field lost focus has its
    ''' background restored to the window color.
    ''' </summary>
    Private Sub CamposAlfanumericos_LostFocus(sender As Object, e As EventArgs)
        If sender.name = "tbClaveSAT" Then
            ' A non-numeric or blank code clears the description instead of being looked up.
            If IsNumeric(tbClaveSAT.Text.Trim) = True Then
                ' Only a numeric code of exactly eight characters is looked up; a seven-digit
                ' code, for example, leaves the description empty.
                If tbClaveSAT.Text.Trim.Length > 0 And tbClaveSAT.Text.Trim.Length = 8 Then
                    tbDescripcionSAT.Text = BuscarNombreDelProductoSAT(tbClaveSAT.Text.Trim)
                    ' Both sides are eight-digit strings, so string comparison orders them like
                    ' numbers. A code such as 45121500 falls in the first range and enables
                    ' storage, and 80111600 falls in the second and disables it. Codes from
                    ' 61000000 through 63999999, or above 94999999, leave the storage zone as it
                    ' was.
                    If tbClaveSAT.Text.Trim >= "10000000" And tbClaveSAT.Text.Trim <= "60999999" Then
                        ' The storage zone is toggled only while pProcesoDeOperacion is 2 or 3; in
                        ' any other mode the description is still filled in but the zone is left
                        ' alone.
                        If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
                            HabilitarZonaDeAlmacenaje(True)
                        End If
                    ElseIf tbClaveSAT.Text.Trim >= "64000000" And tbClaveSAT.Text.Trim <= "94999999" Then
                        If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
                            HabilitarZonaDeAlmacenaje(False)
                        End If
                    End If
                Else
                    tbDescripcionSAT.Text = ""
                End If
            Else
                tbDescripcionSAT.Text = ""
            End If
        End If
        ' Any exception from painting the sender is discarded, so a sender the helper cannot paint
        ' does not interrupt the focus change.
        Try
            oProcGenerales.PintaFondoDelObjeto(sender, System.Drawing.SystemColors.Window)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Price fields are not reformatted on exit; only their focus highlight is removed.
    ''' </summary>
    Private Sub CamposDePrecio_LostFocus(sender As Object, e As EventArgs)
        oProcGenerales.PintaFondoDelObjeto(sender, System.Drawing.SystemColors.Window)
    End Sub

    ''' <summary>
    ''' The shared product format is applied to the field's current text before the highlight is
    ''' removed, so the displayed value is normalized every time focus leaves.
    ''' </summary>
    Private Sub CamposNumericos_LostFocus(sender As Object, e As EventArgs)
        oProcGenerales.AplicaFormatoDeProducto(sender, sender.text)
        oProcGenerales.PintaFondoDelObjeto(sender, System.Drawing.SystemColors.Window)
    End Sub

    ''' <summary>
    ''' Check boxes go back to the Control color rather than Window, which matches their default
    ''' background. Because sender is late bound, a sender without BackColor raises, and the empty
    ''' Catch absorbs it.
    ''' </summary>
    Private Sub CheckBoxes_LostFocus(sender As Object, e As EventArgs)
        Try
            sender.backcolor = System.Drawing.SystemColors.Control
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Each storage combo has a companion panel. Losing focus hides the panel that matches the
    ''' combo's name, and any other sender falls through the Select Case untouched.
    ''' </summary>
    Private Sub CombosAlmacenaje_LostFocus(sender As Object, e As EventArgs)
        Try
            Select Case sender.name
                Case "cmbAlmacen"
                    pnlAlmacen.Visible = False
                Case "cmbNave"
                    pnlNave.Visible = False
                Case "cmbZona"
                    pnlZona.Visible = False
                Case "cmbAnaquel"
                    pnlAnaquel.Visible = False
            End Select
        Catch ex As Exception
        End Try

    End Sub

    Private Sub tbProducto_LostFocus(sender As Object, e As EventArgs)
        oProcGenerales.PintaFondoDelObjeto(sender, System.Drawing.SystemColors.Window)
    End Sub

    ''' <summary>
    ''' Alt+I, Alt+K, Alt+P and Alt+C jump to the information, kit content, price and additional
    ''' characteristics tabs respectively; any other key combination is ignored.
    ''' </summary>
    Private Sub ucArmaKits_KeyDown(sender As Object, e As KeyEventArgs)
        If (e.Alt AndAlso e.KeyCode = Keys.I) Then
            Me.tabKits.SelectedTab = tpInformacion
        ElseIf (e.Alt AndAlso e.KeyCode = Keys.K) Then
            Me.tabKits.SelectedTab = tpContenidoDelKit
        ElseIf (e.Alt AndAlso e.KeyCode = Keys.P) Then
            Me.tabKits.SelectedTab = tpPrecio
        ElseIf (e.Alt AndAlso e.KeyCode = Keys.C) Then
            Me.tabKits.SelectedTab = tpCaracteristicasAdicionales
        End If
    End Sub

    ''' <summary>
    ''' Filters keystrokes for the numeric and currency fields. The character is upper-cased and
    ''' turned into its code so it can be compared with Keys values; Keys.Enter is 13, the carriage
    ''' return that Enter produces.
    ''' </summary>
    Private Sub CamposNumericosMoneda_KeyPress(sender As Object, e As KeyPressEventArgs)
        Dim vAsc As Short = Asc(UCase(e.KeyChar))

        If vAsc <> Keys.Enter Then
            ' The tax code and the three dimension fields are filtered with SoloNumeros called
            ' with False, and every other field with True. For the first group the caret is also
            ' pushed to the end of the text.
            If sender.name = "tbClaveSAT" OrElse sender.name = "tbAlto" OrElse sender.name = "tbAncho" OrElse sender.name = "tbLargo" Then
                vAsc = oProcGenerales.SoloNumeros(vAsc, False)
                sender.Select(sender.Text.Length, 0)
            Else
                vAsc = oProcGenerales.SoloNumeros(vAsc, True)
            End If
            ' The filter returns 0 for a key it rejects, and marking the event handled keeps that
            ' character out of the box.
            If vAsc = 0 Then
                e.Handled = True
            End If
        End If

        ' Enter and Escape are always swallowed, even after passing the filter, so the text box
        ' never inserts or reacts to them itself.
        If e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True             'Forzamos que no se procese la tecla pulsada por el control actual.
        End If
    End Sub

    ''' <summary>
    ''' Kit quantity keystrokes: Enter adds the component, and every other key except Escape is
    ''' filtered according to whether the loaded product allows fractions.
    ''' </summary>
    Private Sub tbCantidadKit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbCantidadKit.KeyPress
        Dim vAsc As Short = Asc(UCase(e.KeyChar))

        If vAsc <> Keys.Escape Then
            If vAsc = Keys.Enter Then
                ' If either the code or the description is blank, Enter does nothing, so an
                ' incomplete component is never added from here.
                If tbProductoKit.Text.Trim.Length > 0 And tbDescripcionKit.Text.Trim.Length > 0 Then
                    btnAgregarProductoClick()
                End If
            Else
                ' Relies on dsProducto holding the component loaded by tbProductoKit_Validating,
                ' whose first row's Permite fracciones flag picks the filter. A key is rejected
                ' when the filter returns a different code than it received.
                If CBool(dsProducto.Tables("Producto").Rows(0)("Permite fracciones")) = True Then
                    If vAsc <> oProcGenerales.SoloNumeros(vAsc, True) Then
                        e.Handled = True
                    End If
                Else
                    If vAsc <> oProcGenerales.SoloNumeros(vAsc, False) Then
                        e.Handled = True
                    End If
                End If
            End If
        End If

        If e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True             'Forzamos que no se procese la tecla pulsada por el control actual.
        End If
    End Sub

    ''' <summary>
    ''' Component code keystrokes: Enter is turned into a Tab so focus leaves the box and its
    ''' Validating handler runs the lookup. Other keys must pass the letters-and-numbers filter.
    ''' </summary>
    Private Sub tbProducto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbProductoKit.KeyPress
        Dim vAsc As Short = Asc(UCase(e.KeyChar))

        If vAsc <> Keys.Escape Then
            If vAsc = Keys.Enter Then
                My.Computer.Keyboard.SendKeys("{TAB}")
            Else
                If vAsc <> oProcGenerales.SoloLetrasYNumeros(vAsc, False, True, True, False) Then
                    e.Handled = True
                End If
            End If
        End If

        If e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True             'Forzamos que no se procese la tecla pulsada por el control actual.
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the family list for the selected department. The department value is read from the
    ''' selected row as text and must be numeric and greater than zero; otherwise the family combo
    ''' is left as it was.
    ''' </summary>
    Private Sub cmbDepartamento_SelectedValueChanged(sender As Object, e As EventArgs)
        Dim vCveFamilia As Object = 0

        Try

            vCveFamilia = Nothing

            Dim drvFamilia As DataRowView = TryCast(cmbDepartamento.SelectedItem, DataRowView)

            If Not drvFamilia Is Nothing Then
                vCveFamilia = drvFamilia.Row("Departamento").ToString
            End If

            If IsNumeric(vCveFamilia) = True Then

                If vCveFamilia > 0 Then

                    Dim Dr() As DataRow = Nothing
                    Dim dtFamDepTemp As DataTable = Nothing

                    ' With no FAM table, or an empty one, nothing is rebound.
                    If pDGyCP.Tables.Contains("FAM") = True Then
                        If pDGyCP.Tables("FAM").Rows.Count > 0 Then
                            'Creamos una tabla con la misma estructura de la original
                            dtFamDepTemp = pDGyCP.Tables("FAM").Clone()

                            'obtenemos el listado de Familias correspondientes a los departamentos
                            Dr = pDGyCP.Tables("FAM").Select("Departamento=" & vCveFamilia.ToString.Trim)

                            ' Clone copied only the schema, so importing each matching row gives
                            ' the combo a separate table. For department 5 the filter is
                            ' Departamento=5, and only that department's families are bound.
                            For Each Row As DataRow In Dr
                                'Agregamos las filas obtenidas a la nueva tabla
                                dtFamDepTemp.ImportRow(Row)
                            Next

                            cmbFamilia.DataSource = dtFamDepTemp
                            cmbFamilia.DisplayMember = "Descripcion"
                            cmbFamilia.ValueMember = "Familia"
                            ' If no family matches, the bound table is empty and selecting index 0
                            ' raises. The empty Catch swallows it, and the combo keeps the empty
                            ' list.
                            cmbFamilia.SelectedIndex = 0
                        End If
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' First step of the storage cascade (warehouse, bay, zone, shelf). A valid warehouse refills
    ''' the bay list through LlenarComboNaves and selects its first entry.
    ''' </summary>
    Private Sub cmbAlmacen_SelectedValueChanged(sender As Object, e As EventArgs)
        Try
            Dim Almacen As DataRowView = Nothing
            Dim vAlmacen As Integer = 0

            If cmbAlmacen.SelectedIndex >= 0 Then
                Almacen = TryCast(cmbAlmacen.SelectedItem, DataRowView)

                If Not Almacen Is Nothing Then
                    ' The key is read as text and converted implicitly to Integer. A value that
                    ' does not convert raises, and the Catch leaves the bay list unchanged.
                    vAlmacen = Almacen.Row("Almacen").ToString
                End If

                If vAlmacen > 0 Then

                    If pDGyCP.Tables.Contains("NAV") = True Then

                        If pDGyCP.Tables("NAV").Rows.Count > 0 Then

                            ' The bay list is refilled only when a NAV table with rows exists; a
                            ' warehouse key of 0 or below leaves it alone.
                            LlenarComboNaves(vAlmacen)

                            Me.cmbNave.SelectedIndex = 0

                        End If
                    End If
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Second cascade step. The selected warehouse and bay keys are passed together to
    ''' LlenarComboZonas, so zones are looked up for that bay within that warehouse, and then the
    ''' first zone is selected.
    ''' </summary>
    Private Sub cmbNave_SelectedValueChanged(sender As Object, e As EventArgs)
        Dim Almacen As DataRowView = Nothing
        Dim vAlmacen As Integer = 0

        Dim Nave As DataRowView = Nothing
        Dim vNave As Integer = 0

        If cmbNave.SelectedIndex >= 0 Then

            Almacen = TryCast(cmbAlmacen.SelectedItem, DataRowView)

            ' With no warehouse row selected, vAlmacen stays 0 and is still passed on with the
            ' bay.
            If Not Almacen Is Nothing Then
                vAlmacen = Almacen.Row("Almacen").ToString
            End If

            Nave = TryCast(cmbNave.SelectedItem, DataRowView)

            If Not Nave Is Nothing Then
                vNave = Nave.Row("IdNave").ToString
            End If

            If IsNumeric(vNave) = True Then
                ' Only a bay key above zero refills the zones; a bay of 0 leaves the zone list as
                ' it is.
                If vNave > 0 Then
                    LlenarComboZonas(vAlmacen, vNave)

                    Me.cmbZona.SelectedIndex = 0
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Third cascade step. The warehouse, bay and zone keys together select the shelves through
    ''' LlenarComboAnaqueles, and then the first shelf is selected.
    ''' </summary>
    Private Sub cmbZona_SelectedValueChanged(sender As Object, e As EventArgs)
        Dim Almacen As DataRowView = Nothing
        Dim vAlmacen As Integer = 0

        Dim Nave As DataRowView = Nothing
        Dim vNave As Integer = 0

        Dim Zona As DataRowView = Nothing
        Dim vZona As Integer = 0

        If cmbZona.SelectedIndex >= 0 Then

            Almacen = TryCast(cmbAlmacen.SelectedItem, DataRowView)
            If Not Almacen Is Nothing Then
                vAlmacen = Almacen.Row("Almacen").ToString
            End If

            Nave = TryCast(cmbNave.SelectedItem, DataRowView)
            If Not Nave Is Nothing Then
                vNave = Nave.Row("IdNave").ToString
            End If

            Zona = TryCast(cmbZona.SelectedItem, DataRowView)
            If Not Zona Is Nothing Then
                vZona = Zona.Row("IdZona").ToString
            End If


            If IsNumeric(vZona) = True Then
                If vZona > 0 Then
                    LlenarComboAnaqueles(vAlmacen, vNave, vZona)
                    Me.cmbAnaquel.SelectedIndex = 0
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Final cascade step. The selected shelf's stock limits are shown with three decimals and
    ''' thousands separators, so a minimum of 1234.5 displays as 1,234.500.
    ''' </summary>
    Private Sub cmbAnaquel_SelectedValueChanged(sender As Object, e As EventArgs)
        Dim Anaquel As DataRowView = Nothing
        Dim vAnaquel As String = ""
        Dim vStockMinimo As Decimal = 0
        Dim vStockMaximo As Decimal = 0

        If cmbAnaquel.SelectedIndex >= 0 Then
            Anaquel = TryCast(cmbAnaquel.SelectedItem, DataRowView)
            ' With no shelf selected, or an item that is not a data row, the stock boxes keep
            ' their previous values.
            If Not Anaquel Is Nothing Then
                With Anaquel.Row
                    vAnaquel = .Item("IdAnaquel").ToString
                    vStockMinimo = .Item("StockMinimo").ToString
                    vStockMaximo = .Item("StockMaximo").ToString
                    tbStockMinimo.Text = Format$(vStockMinimo, "###,###,###,##0.000")
                    tbStockMaximo.Text = Format$(vStockMaximo, "###,###,###,##0.000")
                End With
            End If
        End If

    End Sub

    ''' <summary>
    ''' An added row enables the clear-all button only while pProcesoDeOperacion is 2 or 3; in other
    ''' modes the button stays disabled even when the grid has rows.
    ''' </summary>
    Private Sub dgvProductos_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgvProductos.RowsAdded
        If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
            btnBorraTodo.Enabled = True
        Else
            btnBorraTodo.Enabled = False
        End If
    End Sub

    Private Sub dgvProductos_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles dgvProductos.RowsRemoved
        ' An emptied grid always disables clear-all; otherwise the same mode rule as in RowsAdded
        ' applies.
        If dgvProductos.Rows.Count <= 0 Then
            btnBorraTodo.Enabled = False
        Else
            If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
                btnBorraTodo.Enabled = True
            Else
                btnBorraTodo.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the line totals from cost and quantity, treating non-numeric text as 0. For
    ''' example, cost 10.5 and quantity 3 give 31.50, and with pTipoCambio 20 the local-currency
    ''' total is 630.00. The format keeps at least two and at most six decimals.
    ''' </summary>
    Private Sub tbCantidad_TextChanged(sender As Object, e As EventArgs)
        Dim vCosto As Decimal = 0 : Dim vCantidad As Decimal = 0
        If IsNumeric(tbCosto.Text) Then
            vCosto = tbCosto.Text
        End If
        If IsNumeric(tbCantidad.Text) Then
            vCantidad = tbCantidad.Text
        End If
        tbCostoTotal.Text = Format$(vCosto * vCantidad, "###,###,###,##0.00####")
        tbCostoTotalMN.Text = Format$((vCosto * vCantidad) * pTipoCambio, "###,###,###,##0.00####")
    End Sub

    ''' <summary>
    ''' Enables the calculate button based on tbCantidadSP. The text is converted to Integer, so
    ''' fractional input is rounded and non-numeric input counts as 0.
    ''' </summary>
    Private Sub tbCantidadSP_TextChanged(sender As Object, e As EventArgs) Handles tbCantidadSP.TextChanged
        Dim vCantidadp As Integer = 0

        If IsNumeric(tbCantidadSP.Text) Then
            vCantidadp = tbCantidadSP.Text
        End If

        ' With chbRequiereSP checked, a quantity of 0 is enough, but only in modes 2 and 3.
        ' Unchecked, the quantity must be above 0, and the mode is not considered.
        If chbRequiereSP.Checked = True Then

            If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
                If vCantidadp >= 0 Then
                    btnCalcularTK.Enabled = True
                Else
                    btnCalcularTK.Enabled = False
                End If
            Else
                btnCalcularTK.Enabled = False
            End If
        Else
            If vCantidadp > 0 Then
                btnCalcularTK.Enabled = True
            Else
                btnCalcularTK.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the local-currency costs when the selected currency changes. If it equals pMON,
    ''' the amounts are copied unchanged. Otherwise each is multiplied by pTdCSel, so a cost of 100
    ''' with pTdCSel 17.5 becomes 1,750.00. Non-numeric boxes are skipped and keep their old local
    ''' value.
    ''' </summary>
    Private Sub tbMonSel_TextChanged(sender As Object, e As EventArgs) Handles tbMonSel.TextChanged
        Dim vCosto As Decimal = 0
        Dim vCostoTotal As Decimal = 0
        Dim vTotalCosto As Decimal = 0

        If tbMonSel.Text = pMON Then
            If IsNumeric(tbCosto.Text) = True Then
                vCosto = tbCosto.Text
                tbCostoMN.Text = Format$(vCosto, "###,###,###,##0.00####")
            End If

            If IsNumeric(tbCostoTotal.Text) = True Then
                vCostoTotal = tbCostoTotal.Text
                tbCostoTotalMN.Text = Format$(vCostoTotal, "###,###,###,##0.00####")
            End If

            If IsNumeric(tbTotalCosto.Text) = True Then
                vTotalCosto = tbTotalCosto.Text
                tbTotalCostoMN.Text = Format$(vTotalCosto, "###,###,###,##0.00####")
            End If

            ' In the grid, column 6 holds the component cost and column 7 receives its
            ' local-currency value; a non-numeric cell counts as 0.
            For Each r As DataGridViewRow In dgvProductos.Rows
                Dim vCostoMN As Decimal = 0
                Dim vTotalCostoMN As Decimal = 0

                If IsNumeric(r.Cells(6).Value) = True Then
                    vCostoMN = CDec(r.Cells(6).Value)
                End If

                vTotalCostoMN = vCostoMN

                r.Cells(7).Value = Format$(vTotalCostoMN, "###,###,###,##0.00####")
            Next
            ' In local currency, column 7 equals column 6, so column 6 is hidden; the other branch
            ' shows it again.
            dgvProductos.Columns(6).Visible = False
        Else
            Dim vCostoMN As Decimal = 0
            Dim vCostoTotalMN As Decimal = 0
            Dim vTotalCostoMN As Decimal = 0

            If IsNumeric(tbCosto.Text) = True Then
                vCosto = tbCosto.Text
                vCostoMN = vCosto * pTdCSel
                tbCostoMN.Text = Format$(vCostoMN, "###,###,###,##0.00####")
            End If

            If IsNumeric(tbCostoTotal.Text) = True Then
                vCostoTotal = tbCostoTotal.Text
                vCostoTotalMN = vCostoTotal * pTdCSel
                tbCostoTotalMN.Text = Format$(vCostoTotalMN, "###,###,###,##0.00####")
            End If

            If IsNumeric(tbTotalCosto.Text) = True Then
                vTotalCosto = tbTotalCosto.Text
                vTotalCostoMN = vTotalCosto * pTdCSel
                tbTotalCostoMN.Text = Format$(vTotalCostoMN, "###,###,###,##0.00####")
            End If

            For Each r As DataGridViewRow In dgvProductos.Rows

                Dim vCostoMNG As Decimal = 0
                Dim vTotalCostoMNG As Decimal = 0

                If IsNumeric(r.Cells(6).Value) = True Then
                    vCostoMNG = CDec(r.Cells(6).Value)
                End If

                vTotalCostoMNG = vCostoMNG * pTdCSel

                r.Cells(7).Value = Format$(vTotalCostoMNG, "###,###,###,##0.00####")

            Next
            dgvProductos.Columns(6).Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Any change to the component code, description or quantity re-evaluates the add button, but
    ''' only in modes 2 and 3.
    ''' </summary>
    Private Sub tbProductoKit_TextChanged(sender As Object, e As EventArgs) Handles tbProductoKit.TextChanged, tbDescripcionKit.TextChanged, tbCantidadKit.TextChanged
        If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
            VerificaHabilitarBotonAgregarProducto()
        End If
    End Sub
    ''' <summary>
    ''' Product code validation, active only when pProcesoDeOperacion is 2. The lookup runs when
    ''' PriVez is True or when the code differs from CodigoCapturado. A result of 1 means a match on
    ''' the product code and 2 a match on the alternate code. e.Cancel is never set, so focus always
    ''' moves on.
    ''' </summary>
    Private Sub tbProducto_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs)
        Dim vExisteProducto As Integer = 0

        If pProcesoDeOperacion = 2 Then

            If PriVez = True Then
                If tbProducto.Text.Trim.Length > 0 Then
                    vExisteProducto = ValidarSiExisteElProducto(tbProducto.Text.Trim)
                End If
            Else
                If CodigoCapturado <> tbProducto.Text.Trim Then
                    If tbProducto.Text.Trim.Length > 0 Then
                        vExisteProducto = ValidarSiExisteElProducto(tbProducto.Text.Trim)
                    End If
                End If
            End If

            If vExisteProducto = 1 Then

                ' On Yes, the product's full record is fetched and copied into the form through
                ' MoverDatosDelProductoAlFormulario. On No, the typed code is still kept and
                ' registered below.
                If MsgBox("Ya existe un producto registrado con el codigo [" + tbProducto.Text.Trim + "]. Desea utilizar la información para alimentar este registro?.", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "PRODUCTO REGISTRADO") = MsgBoxResult.Yes Then
                    Dim drProductos As System.Data.OleDb.OleDbDataReader = Nothing
                    drProductos = oMantCompras.ConsultaProductosPorProducto(pBDD, pSVR, tbProducto.Text.Trim)
                    If drProductos.HasRows = True Then
                        Dim dsProductos As New DataSet
                        dsProductos.Tables.Add("Producto")
                        dsProductos.Tables("Producto").Load(drProductos)
                        MoverDatosDelProductoAlFormulario(dsProductos)
                    End If
                End If
                ' Whatever the answer, the code is remembered, and the purchase header, detail and
                ' product are handed to the price capture control so that prices attach to this
                ' product.
                CodigoCapturado = tbProducto.Text.Trim
                'Actualizar datos para capturar precios
                UcCapturarPrecios1.IdCompraE = pIdCompraE
                UcCapturarPrecios1.IdCompraD = pIdCompraD
                UcCapturarPrecios1.Producto = tbProducto.Text.Trim
                PriVez = False
            ElseIf vExisteProducto = 2 Then

                ' Same flow as the product code case, but the record is fetched by alternate code.
                If MsgBox("Ya existe un producto registrado con el codigo alterno [" + tbProducto.Text.Trim + "]. Desea utilizar la información para alimentar este registro?.", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "PRODUCTO REGISTRADO") = MsgBoxResult.Yes Then
                    Dim drProductos As System.Data.OleDb.OleDbDataReader = Nothing
                    drProductos = oMantCompras.ConsultaProductosPorCodigoAlterno(pBDD, pSVR, tbProducto.Text.Trim)
                    If drProductos.HasRows = True Then
                        Dim dsProductos As New DataSet
                        dsProductos.Tables.Add("Producto")
                        dsProductos.Tables("Producto").Load(drProductos)
                        MoverDatosDelProductoAlFormulario(dsProductos)
                    End If
                End If
                CodigoCapturado = tbProducto.Text.Trim
                'Actualizar datos para capturar precios
                UcCapturarPrecios1.IdCompraE = pIdCompraE
                UcCapturarPrecios1.IdCompraD = pIdCompraD
                UcCapturarPrecios1.Producto = tbProducto.Text.Trim
                PriVez = False
            Else
                ' When no product exists, a non-blank code is still recorded and passed to the
                ' price control; a blank code changes nothing.
                If tbProducto.Text.Trim.Length > 0 Then
                    CodigoCapturado = tbProducto.Text.Trim
                    'Actualizar datos para capturar precios
                    UcCapturarPrecios1.IdCompraE = pIdCompraE
                    UcCapturarPrecios1.IdCompraD = pIdCompraD
                    UcCapturarPrecios1.Producto = tbProducto.Text.Trim
                    PriVez = False
                End If
            End If

        End If
    End Sub
    ''' <summary>
    ''' Component code validation in mode 2. It finds the product by code or alternate code, loads
    ''' it into dsProducto (which the quantity key filter reads) and prepares the quantity box.
    ''' </summary>
    Private Sub tbProductoKit_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbProductoKit.Validating
        Dim vExisteProdukit As Integer = 0

        If pProcesoDeOperacion = 2 Then
            If tbProductoKit.Text.Trim.Length > 0 Then
                If PriVezPK = True Then
                    If tbProductoKit.Text.Trim.Length > 0 Then
                        vExisteProdukit = ValidarSiExisteElProducto(tbProductoKit.Text.Trim)
                    End If
                Else
                    If CodigoCapturadoPK <> tbProductoKit.Text.Trim Then
                        If tbProductoKit.Text.Trim.Length > 0 Then
                            vExisteProdukit = ValidarSiExisteElProducto(tbProductoKit.Text.Trim)
                        End If
                    End If
                End If

                If vExisteProdukit = 1 Then
                    Dim drProductos As System.Data.OleDb.OleDbDataReader = Nothing
                    drProductos = oMantCompras.ConsultaProductosPorProducto(pBDD, pSVR, tbProductoKit.Text.Trim)
                    ' A reader with no rows leaves dsProducto and the fields untouched.
                    If drProductos.HasRows = True Then
                        dsProducto = New DataSet
                        dsProducto.Tables.Add("Producto")
                        dsProducto.Tables("Producto").Load(drProductos)
                        ' The box is overwritten with the stored product code, so a component
                        ' entered by alternate code ends up showing its main code.
                        tbProductoKit.Text = dsProducto.Tables("Producto").Rows(0)("Producto").ToString.Trim
                        tbDescripcionKit.Text = dsProducto.Tables("Producto").Rows(0)("Descripcion").ToString.Trim

                        ' When chbRequiereSP is checked, the quantity stays at 0.000, read-only
                        ' and out of the tab order. Otherwise it is made editable and given focus
                        ' for entry.
                        If chbRequiereSP.Checked = True Then
                            tbCantidadKit.Text = "0.000"
                            tbCantidadKit.ReadOnly = True
                            tbCantidadKit.TabStop = False
                        Else
                            tbCantidadKit.Text = "0.000"
                            tbCantidadKit.ReadOnly = False
                            tbCantidadKit.TabStop = True
                            tbCantidadKit.Select()
                            tbCantidadKit.Focus()
                        End If
                        ' Clearing PriVezPK makes later validations run the lookup only when the
                        ' code differs from CodigoCapturadoPK.
                        PriVezPK = False
                    End If
                ElseIf vExisteProdukit = 2 Then
                    Dim drProductos As System.Data.OleDb.OleDbDataReader = Nothing
                    drProductos = oMantCompras.ConsultaProductosPorCodigoAlterno(pBDD, pSVR, tbProductoKit.Text.Trim)
                    If drProductos.HasRows = True Then
                        dsProducto = New DataSet
                        dsProducto.Tables.Add("Producto")
                        dsProducto.Tables("Producto").Load(drProductos)
                        tbProductoKit.Text = dsProducto.Tables("Producto").Rows(0)("Producto").ToString.Trim
                        tbDescripcionKit.Text = dsProducto.Tables("Producto").Rows(0)("Descripcion").ToString.Trim

                        If chbRequiereSP.Checked = True Then
                            tbCantidadKit.Text = "0.000"
                            tbCantidadKit.ReadOnly = True
                            tbCantidadKit.TabStop = False
                        Else
                            tbCantidadKit.Text = "0.000"
                            tbCantidadKit.ReadOnly = False
                            tbCantidadKit.TabStop = True
                            tbCantidadKit.Select()
                            tbCantidadKit.Focus()
                        End If
                        PriVezPK = False
                    End If
                Else
                    ' Any result other than 1 or 2 shows the not-registered message without
                    ' cancelling validation, so focus still leaves the box.
                    MsgBox("El producto no esta registrado. Verifique.", MsgBoxStyle.Critical, "PRODUCTO NO REGISTRADO")
                End If
            End If
        End If
    End Sub

End Class

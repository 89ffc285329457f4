' Handles focus loss, keystroke filtering, selection changes and text changes for the kit-building
' control: it restores field backgrounds, looks up SAT key descriptions and enables buttons
' according to pProcesoDeOperacion. The storage combos cascade in order (warehouse, nave, zone,
' shelf), and each handler re-reads the selections of the combos above it, so those must already
' be chosen. Costs are turned into totals and into converted amounts using pTipoCambio and
' pTdCSel. In process 2, validating a product code queries the database by product code or
' alternate code; the kit component is loaded into the shared dsProducto, which the kit quantity
' key filter later reads. The PriVez and PriVezPK flags, with the last captured codes, skip
' lookups for a code that was already handled.
Partial Public Class ucArmaKits
    Inherits System.Windows.Forms.UserControl

#Region "INICIALIZACION Y LOAD"

#End Region

#Region "Funciones y Procedimientos Generales"
#Region "Validaciones"
#End Region
#Region "Bases de datos"
#End Region
#Region "Limpieza"
#End Region
#Region "Seteo y enfoque de controles"
#End Region
#Region "Manejo de Controles del formulario"

#Region "DE LA INFORMACION GENERAL"
    ''' <summary>
    ''' One LostFocus handler serves all general-information text fields; only tbClaveSAT does extra
    ''' work, then every field gets its window background back.
    ''' </summary>
    Private Sub CamposAlfanumericos_LostFocus(sender As System.Object, e As System.EventArgs) _
    Handles tbProductoS1.LostFocus, tbProductoS2.LostFocus, tbProductoS3.LostFocus, _
    tbDescripcion.LostFocus, tbClaveSAT.LostFocus, tbModelo.LostFocus, tbCodigoAlterno.LostFocus
        ' sender is typed Object, so .name is resolved late, at run time; any other sender skips
        ' the SAT logic.
        If sender.name = "tbClaveSAT" Then
            If IsNumeric(tbClaveSAT.Text.Trim) Then
                ' The description is looked up only for a numeric key of exactly eight characters;
                ' a shorter, longer or non-numeric key clears tbDescripcionSAT instead.
                If tbClaveSAT.Text.Trim.Length > 0 And tbClaveSAT.Text.Trim.Length = 8 Then
                    tbDescripcionSAT.Text = BuscarNombreDelProductoSAT(tbClaveSAT.Text.Trim)

                    ' These are text comparisons, but for eight-digit keys text order equals
                    ' numeric order: "25101500" enables the storage zone, "70000000" disables it,
                    ' and a key such as "62000000" or "95000000" leaves it as it was.
                    If tbClaveSAT.Text.Trim >= "10000000" And tbClaveSAT.Text.Trim <= "60999999" Then
                        ' The storage zone is toggled only in processes 2 and 3; in any other
                        ' process the panel keeps its current state.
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
        ' The empty Catch makes sure a failed repaint never interrupts the focus change.
        Try : oProcGenerales.PintaFondoDelObjeto(sender, SystemColors.Window) : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' The cost field only gets its background restored here; no formatting is applied on leaving
    ''' it.
    ''' </summary>
    Private Sub CamposDePrecio_LostFocus(sender As System.Object, e As System.EventArgs) Handles tbCosto.LostFocus
        oProcGenerales.PintaFondoDelObjeto(sender, SystemColors.Window)
    End Sub
    Private Sub CamposNumericos_LostFocus(sender As System.Object, e As System.EventArgs) Handles tbContenido.LostFocus
        ' The content field is passed with its current text to AplicaFormatoDeProducto before its
        ' background is restored.
        oProcGenerales.AplicaFormatoDeProducto(sender, sender.text)
        oProcGenerales.PintaFondoDelObjeto(sender, SystemColors.Window)
    End Sub
    Private Sub CheckBoxes_LostFocus(sender As System.Object, e As System.EventArgs) Handles chbMostrarFotografia.LostFocus
        ' The checkbox goes back to the Control color, not Window, because that is its normal
        ' backdrop.
        Try : sender.backcolor = System.Drawing.SystemColors.Control : Catch ex As Exception : End Try
    End Sub
    ''' <summary>
    ''' Each storage combo has a companion panel that is hidden when the combo loses focus; any
    ''' other sender name is ignored.
    ''' </summary>
    Private Sub CombosAlmacenaje_LostFocus(sender As System.Object, e As System.EventArgs) _
    Handles cmbNave.LostFocus, cmbZona.LostFocus, cmbAnaquel.LostFocus, cmbAlmacen.LostFocus
        Try
            Select Case sender.name
                Case "cmbAlmacen" : pnlAlmacen.Visible = False
                Case "cmbNave" : pnlNave.Visible = False
                Case "cmbZona" : pnlZona.Visible = False
                Case "cmbAnaquel" : pnlAnaquel.Visible = False
            End Select
        Catch ex As Exception
        End Try
    End Sub
#End Region
#Region "OTROS CONTROLES"
    Private Sub tbProducto_LostFocus(sender As System.Object, e As System.EventArgs) Handles tbProducto.LostFocus
        oProcGenerales.PintaFondoDelObjeto(sender, SystemColors.Window)
    End Sub

    ''' <summary>
    ''' Alt+I, Alt+K, Alt+P and Alt+C jump to the four tabs; any other key combination is ignored
    ''' here.
    ''' </summary>
    Private Sub ucArmaKits_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.Alt And e.KeyCode = Keys.I Then
            tabKits.SelectedTab = tpInformacion
        ElseIf e.Alt And e.KeyCode = Keys.K Then
            tabKits.SelectedTab = tpContenidoDelKit
        ElseIf e.Alt And e.KeyCode = Keys.P Then
            tabKits.SelectedTab = tpPrecio
        ElseIf e.Alt And e.KeyCode = Keys.C Then
            tabKits.SelectedTab = tpCaracteristicasAdicionales
        End If
    End Sub
    ''' <summary>
    ''' Filters typed characters in the quantity, cost and dimension boxes; Enter skips the filter
    ''' but is still swallowed at the end.
    ''' </summary>
    Private Sub CamposNumericosMoneda_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) _
    Handles tbCantidad.KeyPress, tbCosto.KeyPress, tbLargo.KeyPress, tbAncho.KeyPress, tbAlto.KeyPress
        ' The character code is compared with Keys values; Enter (13) and Escape (27) share their
        ' codes with the carriage-return and escape characters, so the comparison works.
        Dim Tecla As Short = Asc(UCase(e.KeyChar))
        If Tecla <> Keys.Enter Then
            Dim Texto As Object = sender.name
            ' The dimension boxes call SoloNumeros with False and the other boxes with True.
            ' tbCantidadKit_KeyPress picks between these same two forms from the product's
            ' "Permite fracciones" column.
            If Texto = "tbClaveSAT" OrElse Texto = "tbAlto" OrElse Texto = "tbAncho" OrElse Texto = "tbLargo" Then
                Tecla = oProcGenerales.SoloNumeros(Tecla, False)
                ' After each key in a dimension box the caret moves to the end of the text, so new
                ' characters are always appended.
                sender.Select(sender.Text.Length, 0)
            Else
                Tecla = oProcGenerales.SoloNumeros(Tecla, True)
            End If
            ' A result of 0 from SoloNumeros means the key was rejected; setting Handled keeps the
            ' character out of the box.
            If Tecla = 0 Then e.Handled = True
        End If
        ' Return and Escape are always swallowed so that neither is inserted into the text box.
        If e.KeyChar = ChrW(Keys.Return) Or e.KeyChar = ChrW(Keys.Escape) Then : e.Handled = True : End If
    End Sub
    ''' <summary>
    ''' In the kit quantity box, Enter adds the component only when both the code and the
    ''' description are filled in.
    ''' </summary>
    Private Sub tbCantidadKit_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles tbCantidadKit.KeyPress
        Dim Tecla As Short = Asc(UCase(e.KeyChar))
        If Tecla <> Keys.Escape Then
            If Tecla = Keys.Enter Then
                If tbProductoKit.Text.Trim.Length > 0 And tbDescripcionKit.Text.Trim.Length > 0 Then
                    btnAgregarProductoClick()
                End If
            ElseIf dsProducto.Tables("Producto").Rows(0).Item("Permite fracciones") Then
                ' A key is rejected when the filter returns a code different from the one typed.
                If Tecla <> oProcGenerales.SoloNumeros(Tecla, True) Then e.Handled = True
            Else
                If Tecla <> oProcGenerales.SoloNumeros(Tecla, False) Then e.Handled = True
            End If
        End If
        If e.KeyChar = ChrW(Keys.Return) Or e.KeyChar = ChrW(Keys.Escape) Then : e.Handled = True : End If
    End Sub
    ''' <summary>
    ''' In the product code boxes, Enter is turned into Tab to move on, and leaving the box then
    ''' triggers its Validating handler.
    ''' </summary>
    Private Sub tbProducto_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles tbProducto.KeyPress, tbProductoKit.KeyPress
        Dim Tecla As Short = Asc(UCase(e.KeyChar))
        If Tecla <> Keys.Escape Then
            If Tecla = Keys.Enter Then
                My.Computer.Keyboard.SendKeys("{TAB}")
            Else
                ' Keys that SoloLetrasYNumeros changes, with these four flags, are dropped.
                If Tecla <> oProcGenerales.SoloLetrasYNumeros(Tecla, False, True, True, False) Then e.Handled = True
            End If
        End If

        If e.KeyChar = ChrW(Keys.Return) Or e.KeyChar = ChrW(Keys.Escape) Then : e.Handled = True : End If
    End Sub

    ''' <summary>
    ''' Refills the family combo with only the families of the chosen department, taken from the
    ''' cached FAM table in pDGyCP.
    ''' </summary>
    Private Sub cmbDepartamento_SelectedValueChanged(sender As Object, e As System.EventArgs) _
    Handles cmbDepartamento.SelectedValueChanged
        Try
            Dim Registro As Object = Nothing
            Dim rowView As DataRowView = TryCast(cmbDepartamento.SelectedItem, DataRowView)
            If rowView IsNot Nothing Then
                Registro = rowView.Row("Departamento").ToString()
            End If
            'Código del Departamento 
            If IsNumeric(Registro) Then
                ' A department code that is empty, non-numeric or zero leaves the family combo
                ' untouched.
                If Registro > 0 Then
                    If pDGyCP.Tables.Contains("FAM") Then
                        If pDGyCP.Tables("FAM").Rows.Count > 0 Then
                            Dim dtFM As DataTable = Nothing
                            ' Clone copies only the schema, so dtFM starts empty and gets just the
                            ' matching rows; for example, department 3 selects rows with
                            ' "Departamento=3".
                            dtFM = pDGyCP.Tables("FAM").Clone()
                            For Each Nr As DataRow In pDGyCP.Tables("FAM").Select("Departamento=" & Registro.ToString.Trim)
                                dtFM.ImportRow(Nr)
                            Next
                            cmbFamilia.DataSource = dtFM
                            cmbFamilia.DisplayMember = "Descripcion"
                            cmbFamilia.ValueMember = "Familia"
                            ' If no family matches, setting index 0 on the empty list throws, and
                            ' the Catch leaves the combo bound to the empty table.
                            cmbFamilia.SelectedIndex = 0
                        End If 'Fam con renglones
                    End If 'FAM
                End If 'depto
            End If 'isnumeric(depto)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' A warehouse selection refills the naves combo, but only when the NAV table is cached and not
    ''' empty.
    ''' </summary>
    Private Sub cmbAlmacen_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles cmbAlmacen.SelectedValueChanged
        Try
            Dim rowView As DataRowView = Nothing
            Dim lAlmacen As Integer = 0
            If cmbAlmacen.SelectedIndex >= 0 Then
                'Código del Almacén 
                rowView = TryCast(cmbAlmacen.SelectedItem, DataRowView)
                ' The text is converted implicitly to Integer; a value that cannot be converted
                ' throws into the empty Catch, and the combos are left as they were.
                If rowView IsNot Nothing Then lAlmacen = rowView.Row("Almacen").ToString()
                If lAlmacen > 0 Then
                    If pDGyCP.Tables.Contains("NAV") Then
                        If pDGyCP.Tables("NAV").Rows.Count > 0 Then
                            LlenarComboNaves(lAlmacen)
                            ' Selecting the first nave lets cmbNave_SelectedValueChanged carry the
                            ' cascade on to the zones.
                            cmbNave.SelectedIndex = 0
                        End If
                    End If 'NAV
                End If 'almacen
            End If 'almacen
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The warehouse code is re-read from cmbAlmacen rather than passed in, so that combo must
    ''' still hold its selection.
    ''' </summary>
    Private Sub cmbNave_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles cmbNave.SelectedValueChanged
        Dim Registro As DataRowView = Nothing
        Dim lAlmacen As Integer = 0
        Dim IDNave As Integer = 0
        If cmbNave.SelectedIndex >= 0 Then
            Registro = TryCast(cmbAlmacen.SelectedItem, DataRowView)
            'Código del Almacén 
            If Registro IsNot Nothing Then lAlmacen = Registro.Row("Almacen").ToString()
            Registro = TryCast(cmbNave.SelectedItem, DataRowView)
            If Registro IsNot Nothing Then IDNave = Registro.Row("IdNave").ToString()
            ' IDNave is already an Integer, so the real gate is IDNave > 0; with no nave selected
            ' it stays 0 and nothing is filled.
            If IsNumeric(IDNave) Then
                If IDNave > 0 Then
                    LlenarComboZonas(lAlmacen, IDNave)
                    ' The item count guard avoids setting an index on an empty zone list.
                    If cmbZona.Items.Count > 0 Then cmbZona.SelectedIndex = 0
                End If 'idnave
            End If 'isnumeric(idnave)
        End If 'nave
    End Sub
    ''' <summary>
    ''' Filling the shelves needs all three keys (warehouse, nave and zone), each read from its own
    ''' combo.
    ''' </summary>
    Private Sub cmbZona_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles cmbZona.SelectedValueChanged
        Dim Registro As DataRowView = Nothing
        Dim lAlmacen As Integer = 0
        Dim IDNave As Integer = 0
        Dim IDZona As Integer = 0
        If cmbZona.SelectedIndex >= 0 Then
            Registro = TryCast(cmbAlmacen.SelectedItem, DataRowView)
            If Registro IsNot Nothing Then
                'Código del Almacén 
                lAlmacen = Registro.Row("Almacen").ToString()
            End If 'almacen
            Registro = TryCast(cmbNave.SelectedItem, DataRowView)
            'Registro IDnave del combo
            If Registro IsNot Nothing Then IDNave = Registro.Row("IdNave").ToString()
            Registro = TryCast(cmbZona.SelectedItem, DataRowView)
            If Registro IsNot Nothing Then
                'Registro IDzona del combo
                IDZona = Registro.Row("IdZona").ToString()
            End If
            If IsNumeric(IDZona) Then
                If IDZona > 0 Then
                    LlenarComboAnaqueles(lAlmacen, IDNave, IDZona)
                    If cmbAnaquel.Items.Count > 0 Then cmbAnaquel.SelectedIndex = 0
                End If 'idzona
            End If
        End If 'zona
    End Sub
    ''' <summary>
    ''' Shows the stock limits stored on the chosen shelf row.
    ''' </summary>
    Private Sub cmbAnaquel_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles cmbAnaquel.SelectedValueChanged
        Dim Registro As DataRowView = Nothing
        Dim IDAnaquel As String
        Dim StockMinimo As Decimal = 0
        Dim StockMaximo As Decimal = 0

        If cmbAnaquel.SelectedIndex >= 0 Then
            Registro = TryCast(cmbAnaquel.SelectedItem, DataRowView)
            If Registro IsNot Nothing Then
                With Registro.Row
                    IDAnaquel = .Item("IdAnaquel").ToString()
                    StockMinimo = .Item("StockMinimo").ToString()
                    StockMaximo = .Item("StockMaximo").ToString()
                    ' With three fixed decimals, a minimum of 1234.5 is shown as "1,234.500".
                    tbStockMinimo.Text = Format(CDec(StockMinimo), "###,###,###,##0.000")
                    tbStockMaximo.Text = Format(CDec(StockMaximo), "###,###,###,##0.000")
                End With
            End If 'anaquel
        End If 'anaquel
    End Sub
#End Region
    ''' <summary>
    ''' The delete-all button turns on when rows are added, but only in processes 2 and 3.
    ''' </summary>
    Private Sub dgvProductos_RowsAdded(sender As Object, e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvProductos.RowsAdded
        If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then btnBorraTodo.Enabled = True Else btnBorraTodo.Enabled = False
    End Sub
    Private Sub dgvProductos_RowsRemoved(sender As Object, e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgvProductos.RowsRemoved
        ' An emptied grid always disables delete-all, whatever the process.
        If dgvProductos.Rows.Count <= 0 Then
            btnBorraTodo.Enabled = False
        Else
            If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then btnBorraTodo.Enabled = True Else btnBorraTodo.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Non-numeric cost or quantity counts as 0. For example, cost 12.5 and quantity 4 give
    ''' "50.00", and with pTipoCambio 20 the converted total is "1,000.00". The format always shows
    ''' at least two decimals and at most six.
    ''' </summary>
    Private Sub tbCantidad_TextChanged(sender As Object, e As System.EventArgs) Handles tbCantidad.TextChanged
        Dim Costo As Decimal = 0.0
        Dim Cantidad As Decimal = 0.0
        If IsNumeric(tbCosto.Text) Then Costo = CDec(tbCosto.Text)
        If IsNumeric(tbCantidad.Text) Then Cantidad = CDec(tbCantidad.Text)
        tbCostoTotal.Text = Format(CDec(Costo * Cantidad), "###,###,###,##0.00####")
        tbCostoTotalMN.Text = Format(CDec((Costo * Cantidad) * pTipoCambio), "###,###,###,##0.00####")
    End Sub
    ''' <summary>
    ''' Non-numeric text counts as 0. With chbRequiereSP checked, processes 2 and 3 enable the
    ''' calculate button even at 0 and other processes disable it; unchecked, any process needs a
    ''' quantity above 0.
    ''' </summary>
    Private Sub tbCantidadSP_TextChanged(sender As Object, e As System.EventArgs) Handles tbCantidadSP.TextChanged
        Dim cantidadSp As Integer = 0
        If IsNumeric(tbCantidadSP.Text) Then cantidadSp = tbCantidadSP.Text
        If chbRequiereSP.Checked Then
            If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
                If cantidadSp >= 0 Then btnCalcularTK.Enabled = True Else btnCalcularTK.Enabled = False
            Else
                btnCalcularTK.Enabled = False
            End If
        Else
            If cantidadSp > 0 Then btnCalcularTK.Enabled = True Else btnCalcularTK.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' When the selected currency equals pMON, the amounts are copied unchanged; otherwise each is
    ''' multiplied by pTdCSel. For example, cost 10 at a rate of 18.5 becomes "185.00".
    ''' </summary>
    Private Sub tbMonSel_TextChanged(sender As Object, e As System.EventArgs) Handles tbMonSel.TextChanged
        If tbMonSel.Text = pMON Then
            Dim CostoMN As Decimal
            Dim CostoTotalMN As Decimal
            Dim TotalCostoMN As Decimal
            If IsNumeric(tbCosto.Text) Then
                CostoMN = CDec(tbCosto.Text)
                tbCostoMN.Text = Format(CostoMN, "###,###,###,##0.00####")
            End If

            If IsNumeric(tbCostoTotal.Text) Then
                CostoTotalMN = CDec(tbCostoTotal.Text)
                tbCostoTotalMN.Text = Format(CostoTotalMN, "###,###,###,##0.00####")
            End If

            If IsNumeric(tbTotalCosto.Text) Then
                TotalCostoMN = CDec(tbTotalCosto.Text)
                tbTotalCostoMN.Text = Format(TotalCostoMN, "###,###,###,##0.00####")
            End If

            ' For each kit row, grid column 5 holds the source cost and column 6 gets the shown
            ' amount; a non-numeric cell gives 0.
            For Each FilaKit As DataGridViewRow In dgvProductos.Rows
                Dim CostoMN1 As Decimal = 0.0
                Dim TotalCostoMN1 As Decimal = 0.0
                If IsNumeric(FilaKit.Cells(5).Value) Then CostoMN1 = CDec(FilaKit.Cells(5).Value)
                TotalCostoMN1 = CostoMN1
                FilaKit.Cells(6).Value = Format(TotalCostoMN1, "###,###,###,##0.00####")
            Next
            ' Column 5 is hidden in this case because it would show the same figure as column 6.
            dgvProductos.Columns(5).Visible = False
        Else
            If IsNumeric(tbCosto.Text) Then
                Dim CostoMN As Decimal = CDec(tbCosto.Text)
                Dim COSTOMN1 As Decimal = 0.0
                COSTOMN1 = (CostoMN * pTdCSel)
                tbCostoMN.Text = Format(COSTOMN1, "###,###,###,##0.00####")
            End If

            If IsNumeric(tbCostoTotal.Text) Then
                Dim CostoTotalMn As Decimal = CDec(tbCostoTotal.Text)
                Dim TotalCostoMN1 = (CostoTotalMn * pTdCSel)
                tbCostoTotalMN.Text = Format(TotalCostoMN1, "###,###,###,##0.00####")
            End If

            If IsNumeric(tbTotalCosto.Text) Then
                Dim TotalCosto As Decimal = CDec(tbTotalCosto.Text)
                Dim TotalCostoMN As Decimal = (TotalCosto * pTdCSel)
                tbTotalCostoMN.Text = Format(TotalCostoMN, "###,###,###,##0.00####")
            End If
            For Each FilaKit As DataGridViewRow In dgvProductos.Rows
                Dim CostoMn1 As Decimal = 0.0
                Dim TotalCostoMn1 As Decimal = 0.0
                If IsNumeric(FilaKit.Cells(5).Value) Then CostoMn1 = CDec(FilaKit.Cells(5).Value)
                TotalCostoMn1 = CostoMn1 * pTdCSel
                FilaKit.Cells(6).Value = Format(TotalCostoMn1, "###,###,###,##0.00####")
            Next
            dgvProductos.Columns(5).Visible = True
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Runs only in process 2. The lookup runs on the first validation, or later only when the code
    ''' differs from CodigoCapturadoPK. Result 1 leads to a query by product code, result 2 to a
    ''' query by alternate code, and any other value shows the "not registered" message.
    ''' </summary>
    Private Sub tbProductoKit_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbProductoKit.Validating
        If pProcesoDeOperacion = 2 Then
            If tbProductoKit.Text.Trim.Length > 0 Then
                Dim wExisteElProducto As Integer = 0
                If PriVezPK = True Then
                    If tbProductoKit.Text.Trim.Length > 0 Then wExisteElProducto = ValidarSiExisteElProducto(tbProductoKit.Text.Trim)
                Else
                    If CodigoCapturadoPK <> tbProductoKit.Text.Trim Then
                        If tbProductoKit.Text.Trim.Length > 0 Then wExisteElProducto = ValidarSiExisteElProducto(tbProductoKit.Text.Trim)
                    End If
                End If
                If wExisteElProducto = 1 Then
                    Dim Prod3 As OleDb.OleDbDataReader = Nothing
                    Prod3 = oMantCompras.ConsultaProductosPorProducto(pBDD, pSVR, tbProductoKit.Text.Trim)
                    If Prod3.HasRows Then
                        'hay registros
                        dsProducto = New DataSet()
                        dsProducto.Tables.Add("Producto")
                        dsProducto.Tables("Producto").Load(Prod3)
                        ' The box is overwritten with the stored product code, so a code entered
                        ' as an alternate code ends up showing the main code.
                        tbProductoKit.Text = dsProducto.Tables("Producto").Rows(0).Item("Producto").ToString.Trim
                        tbDescripcionKit.Text = dsProducto.Tables("Producto").Rows(0).Item("Descripcion").ToString.Trim
                        ' When chbRequiereSP is checked, the quantity is fixed at zero, made
                        ' read-only and removed from the tab order; otherwise it is editable and
                        ' gets focus.
                        If chbRequiereSP.Checked Then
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

                        ' Clearing PriVezPK means later validations look up only codes that differ
                        ' from CodigoCapturadoPK.
                        PriVezPK = False
                    End If
                ElseIf wExisteElProducto = 2 Then
                    Dim Prod3 As OleDb.OleDbDataReader = Nothing
                    Prod3 = oMantCompras.ConsultaProductosPorCodigoAlterno(pBDD, pSVR, tbProductoKit.Text.Trim)
                    If Prod3.HasRows Then
                        'hay registros
                        dsProducto = New DataSet()
                        dsProducto.Tables.Add("Producto")
                        dsProducto.Tables("Producto").Load(Prod3)
                        tbProductoKit.Text = dsProducto.Tables("Producto").Rows(0).Item("Producto").ToString.Trim
                        tbDescripcionKit.Text = dsProducto.Tables("Producto").Rows(0).Item("Descripcion").ToString.Trim
                        If chbRequiereSP.Checked Then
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
                    MsgBox("El producto no esta registrado. Verifique.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "PRODUCTO NO REGISTRADO")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any change to the kit code, quantity or description rechecks whether the add button can be
    ''' used, but only in processes 2 and 3.
    ''' </summary>
    Private Sub tbProductoKit_TextChanged(sender As Object, e As System.EventArgs) Handles tbProductoKit.TextChanged, tbCantidadKit.TextChanged, tbDescripcionKit.TextChanged
        If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
            VerificaHabilitarBotonAgregarProducto()
        End If
    End Sub
    ''' <summary>
    ''' Runs only in process 2. A code already registered as a product code (1) or an alternate code
    ''' (2) offers to load that product's data into the form.
    ''' </summary>
    Private Sub tbProducto_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbProducto.Validating
        If pProcesoDeOperacion = 2 Then
            Dim wExisteElProducto As Integer = 0
            If PriVez = True Then
                If tbProducto.Text.Trim.Length > 0 Then wExisteElProducto = ValidarSiExisteElProducto(tbProducto.Text.Trim)
            Else
                If CodigoCapturado <> tbProducto.Text.Trim Then
                    If tbProducto.Text.Trim.Length > 0 Then wExisteElProducto = ValidarSiExisteElProducto(tbProducto.Text.Trim)
                End If
            End If
            If wExisteElProducto = 1 Then
                If MsgBox("Ya existe un producto registrado con el codigo [" & tbProducto.Text.Trim & "]. Desea utilizar la información para alimentar este registro?.", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "PRODUCTO REGISTRADO") = MsgBoxResult.Yes Then
                    Dim Prod3 As OleDb.OleDbDataReader = Nothing
                    Prod3 = oMantCompras.ConsultaProductosPorProducto(pBDD, pSVR, tbProducto.Text.Trim)
                    If Prod3.HasRows Then
                        'hay registros
                        Dim dsProducto As New DataSet
                        dsProducto.Tables.Add("Producto")
                        dsProducto.Tables("Producto").Load(Prod3)
                        MoverDatosDelProductoAlFormulario(dsProducto)
                    End If
                End If
                ' The code is recorded whether the user answers Yes or No, so validating the same
                ' code again skips the lookup; the price-capture control also receives the
                ' purchase ids and the product code.
                CodigoCapturado = tbProducto.Text.Trim
                UcCapturarPrecios1.IdCompraE = pIdCompraE
                UcCapturarPrecios1.IdCompraD = pIdCompraD
                UcCapturarPrecios1.Producto = tbProducto.Text.Trim
                PriVez = False
            ElseIf wExisteElProducto = 2 Then
                If MsgBox("Ya existe un producto registrado con el codigo alterno [" & tbProducto.Text.Trim & "]. Desea utilizar la información para alimentar este registro?.", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "PRODUCTO REGISTRADO") = MsgBoxResult.Yes Then
                    Dim Prod3 As OleDb.OleDbDataReader = Nothing
                    Prod3 = oMantCompras.ConsultaProductosPorCodigoAlterno(pBDD, pSVR, tbProducto.Text.Trim)
                    If Prod3.HasRows Then
                        'hay registros
                        Dim dsProducto As New DataSet
                        dsProducto.Tables.Add("Producto")
                        dsProducto.Tables("Producto").Load(Prod3)
                        MoverDatosDelProductoAlFormulario(dsProducto)
                    End If
                End If
                CodigoCapturado = tbProducto.Text.Trim
                UcCapturarPrecios1.IdCompraE = pIdCompraE
                UcCapturarPrecios1.IdCompraD = pIdCompraD
                UcCapturarPrecios1.Producto = tbProducto.Text.Trim
                PriVez = False
            Else
                ' An empty code records nothing and leaves PriVez unchanged, so the next non-empty
                ' entry is still looked up.
                If tbProducto.Text.Trim.Length > 0 Then
                    CodigoCapturado = tbProducto.Text.Trim
                    UcCapturarPrecios1.IdCompraE = pIdCompraE
                    UcCapturarPrecios1.IdCompraD = pIdCompraD
                    UcCapturarPrecios1.Producto = tbProducto.Text.Trim
                    PriVez = False
                End If 'que el texto sea mayor a cero
            End If
        End If
    End Sub
#End Region
End Class

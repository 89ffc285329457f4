Imports System.ComponentModel
Imports garleraCapturarPrecios.ucCapturarPrecios
Partial Public Class ucProducto
    Inherits System.Windows.Forms.UserControl


#Region "Control del teclado"
    ''' <summary>
    ''' The Select Case does nothing, so the only effect is swallowing Enter and Escape. Other keys
    ''' reach the text box unchanged.
    ''' </summary>
    Private Sub tbDescripcion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbDescripcion.KeyPress
        Dim Kc As Short
        ' Kc is the character code of the upper-cased key. It can be compared with ConsoleKey
        ' members because Enter is 13 and Escape is 27 in both.
        Kc = Asc(UCase(e.KeyChar))

        Select Case Kc
            Case ConsoleKey.Escape
            Case ConsoleKey.Enter

            Case Else
        End Select
        If e.KeyChar = ChrW(Keys.Return) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        End If
    End Sub
    Private Sub tbProducto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbProducto.KeyPress
        Dim Kc As Short
        Kc = Asc(UCase(e.KeyChar))

        Select Case Kc
            Case ConsoleKey.Escape
            Case ConsoleKey.Enter
            Case Else
                ' A key is kept only when SoloLetrasYNumeros returns the same code. Any other
                ' return value suppresses the key.
                If Kc <> oProcGenerales.SoloLetrasYNumeros(Kc, False, True, True, False) Then
                    e.Handled = True
                End If
        End Select
        If e.KeyChar = ChrW(Keys.Return) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Enter starts the SAT catalog lookup. A blank or all-space key shows a message instead of
    ''' searching.
    ''' </summary>
    Private Sub tbClaveSAT_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbClaveSAT.KeyPress
        Dim Kc As Short
        Kc = Asc(UCase(e.KeyChar))

        Select Case Kc
            Case ConsoleKey.Enter
                If tbClaveSAT.Text.Trim <> "" Then
                    tbDescripcionSAT.Text = BuscarNombreDelProductoSAT(tbClaveSAT.Text)
                    ' A lookup that returns blank text leaves the description empty and tells the
                    ' user the product was not found.
                    If tbDescripcionSAT.Text.Trim = "" Then
                        MsgBox("No se encontro el producto en el catalogo del SAT", vbCritical, "PRODUCTO NO ENCONTRADO")
                    End If
                Else
                    MsgBox("Especifique una clave de producto o servicio para busqueda en el catalogo del SAT", vbCritical, "CLAVE DE PRODUCTO REQUERIDO")
                End If

            Case Else
                ' Escape falls into this branch too. Whatever SoloNumeros returns for it, the
                ' check below still swallows it.
                Kc = oProcGenerales.SoloNumeros(Kc, False)
                If Kc = 0 Then
                    e.Handled = True
                End If
        End Select
        If e.KeyChar = ChrW(Keys.Return) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' On Enter, the text must be numeric and the parsed id positive before BuscarYValidarIdPedidoD
    ''' runs. For example, "abc" or "0" does nothing and "15" looks up 15. CInt rounds a decimal
    ''' text such as "12.5" to 12 using banker's rounding.
    ''' </summary>
    Private Sub tbIdPedidoD_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbIdPedidoD.KeyPress
        Dim Kc As Short
        Dim lIdPedido As Integer
        Kc = Asc(UCase(e.KeyChar))

        Select Case Kc
            Case ConsoleKey.Enter
                lIdPedido = 0
                If IsNumeric(tbIdPedidoD.Text) = True AndAlso CDbl(tbIdPedidoD.Text) > 0 AndAlso CDbl(tbIdPedidoD.Text) < Integer.MaxValue + 0.5 Then
                    lIdPedido = CInt(tbIdPedidoD.Text)
                End If
                If lIdPedido > 0 Then
                    BuscarYValidarIdPedidoD(lIdPedido)
                End If
            Case Else
                ' A result of 0 from SoloNumeros means the key is rejected.
                Kc = oProcGenerales.SoloNumeros(Kc, False)
                If Kc = 0 Then
                    e.Handled = True
                End If
        End Select
        If e.KeyChar = ChrW(Keys.Return) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' One filter is shared by the three dimension boxes and the volume box. Only Enter skips
    ''' SoloNumeros, and Enter and Escape never reach the text.
    ''' </summary>
    Private Sub tbCamposNumericos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbVolumen.KeyPress, tbLargo.KeyPress, tbAncho.KeyPress, tbAlto.KeyPress
        Dim Kc As Short
        Kc = Asc(UCase(e.KeyChar))

        Select Case Kc
            Case ConsoleKey.Enter
            Case Else
                Kc = oProcGenerales.SoloNumeros(Kc, False)
                If Kc = 0 Then
                    e.Handled = True
                End If
        End Select
        If e.KeyChar = ChrW(Keys.Return) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        End If
    End Sub
#End Region
#Region "Combos Cascada"
    ''' <summary>
    ''' This is the first link of the department-to-family cascade. It rebuilds the family list from
    ''' the FAM table in pDGyCP, keeping only the rows of the chosen department.
    ''' </summary>
    Private Sub cmbDepartamento_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDepartamento.SelectedValueChanged
        Try
            Dim pvFamilias As New DataSet

            Dim Depto As Object
            Dim Row As DataRowView = TryCast(cmbDepartamento.SelectedItem, DataRowView)
            ' Depto stays Nothing when no row is selected, and the comparison below then skips the
            ' refill. Otherwise it holds the department as text and is compared with 0 through
            ' late binding.
            Depto = Nothing
            If Row IsNot Nothing Then
                Depto = Row.Row("Departamento").ToString()
            End If

            If Depto > 0 Then
                If pDGyCP.Tables.Contains("FAM") Then
                    If pDGyCP.Tables("FAM").Rows.Count > 0 Then
                        Dim Fam As DataTable
                        ' Clone copies only the schema of FAM. The matching rows are imported one
                        ' by one, so the combo is bound to a separate filtered table.
                        Fam = pDGyCP.Tables("FAM").Clone

                        ' The filter is built by concatenation. For department 4 it reads
                        ' "Departamento=4".
                        Dim Renglones() As DataRow = pDGyCP.Tables("FAM").Select("Departamento=" & Depto.ToString.Trim)
                        For Each Renglon As DataRow In Renglones
                            Fam.ImportRow(Renglon)
                        Next


                        cmbFamilia.DataSource = Fam
                        cmbFamilia.DisplayMember = "Descripcion"
                        cmbFamilia.ValueMember = "Familia"

                        ' If no family matches, the bound list is empty and index 0 raises an
                        ' exception. The Catch absorbs it and the empty list stays bound. Any
                        ' other exception in this handler also ends it silently.
                        cmbFamilia.SelectedIndex = 0
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' This is the head of the location cascade. Picking a warehouse refills the naves and selects
    ''' the first one, which raises cmbNave's SelectedValueChanged when the selection changes. That
    ''' in turn refills zones, then shelves, and finally the stock fields.
    ''' </summary>
    Private Sub cmbAlmacen_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAlmacen.SelectedValueChanged
        Try
            Dim Row As DataRowView = Nothing
            Dim Almacen As Integer = 0

            If cmbAlmacen.SelectedIndex >= 0 Then
                Row = TryCast(cmbAlmacen.SelectedItem, DataRowView)

                If Row IsNot Nothing Then
                    ' The key is read from the "Almacen" column of the bound row. A non-numeric
                    ' value makes CInt throw, which the Catch absorbs.
                    Almacen = CInt(Row.Row("Almacen").ToString())
                End If

                If Almacen > 0 Then
                    ' The naves are refilled only when pDGyCP has a non-empty NAV table. Otherwise
                    ' the nave combo keeps its previous items.
                    If pDGyCP.Tables.Contains("NAV") Then
                        If pDGyCP.Tables("NAV").Rows.Count > 0 Then
                            LlenarComboNaves(Almacen)
                            cmbNave.SelectedIndex = 0
                        End If
                    End If
                End If
            End If
        Catch ex As Exception

        End Try


    End Sub

    Private Sub cmbNave_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNave.SelectedValueChanged
        Try
            Dim Row As DataRowView = Nothing
            Dim Almacen As Integer = 0
            Dim Nave As Integer = 0

            If cmbNave.SelectedIndex >= 0 Then
                ' The warehouse key is read again from cmbAlmacen because LlenarComboZonas needs
                ' both the warehouse and the nave.
                Row = TryCast(cmbAlmacen.SelectedItem, DataRowView)
                If Row IsNot Nothing Then
                    Almacen = CInt(Row.Row("Almacen").ToString())
                End If

                Row = TryCast(cmbNave.SelectedItem, DataRowView)
                If Row IsNot Nothing Then
                    Nave = CInt(Row.Row("IdNave").ToString())
                End If

                If IsNumeric(Nave) = True Then
                    ' Only a positive nave id refills the zones and moves the cascade on to the
                    ' shelves.
                    If Nave > 0 Then
                        LlenarComboZonas(Almacen, Nave)
                        cmbZona.SelectedIndex = 0
                    End If
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmbZona_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbZona.SelectedValueChanged
        Try
            Dim Row As DataRowView = Nothing
            Dim Almacen As Integer = 0
            Dim Nave As Integer = 0
            Dim Zona As Integer = 0

            If cmbZona.SelectedIndex >= 0 Then
                ' Zones are narrowed by three keys, so all three combos are re-read at the moment
                ' the zone changes.
                Row = TryCast(cmbAlmacen.SelectedItem, DataRowView)
                If Row IsNot Nothing Then
                    Almacen = CInt(Row.Row("Almacen").ToString())
                End If

                Row = TryCast(cmbNave.SelectedItem, DataRowView)
                If Row IsNot Nothing Then
                    Nave = CInt(Row.Row("IdNave").ToString())
                End If

                Row = TryCast(cmbZona.SelectedItem, DataRowView)
                If Row IsNot Nothing Then
                    Zona = CInt(Row.Row("IdZona").ToString())
                End If

                If IsNumeric(Zona) = True Then
                    If Zona > 0 Then
                        ' Selecting the first shelf lets cmbAnaquel_SelectedValueChanged fill the
                        ' stock limits for it.
                        LlenarComboAnaqueles(Almacen, Nave, Zona)
                        cmbAnaquel.SelectedIndex = 0
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' This is the end of the cascade. It copies the chosen shelf's StockMinimo and StockMaximo
    ''' into the stock boxes.
    ''' </summary>
    Private Sub cmbAnaquel_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAnaquel.SelectedValueChanged
        Try
            Dim Row As DataRowView = Nothing
            Dim Datos As DataRow = Nothing
            Dim Anaquel As String
            Dim Minimo As Decimal = Decimal.Zero
            Dim Maximo As Decimal = Decimal.Zero

            If cmbAnaquel.SelectedIndex >= 0 Then
                Row = TryCast(cmbAnaquel.SelectedItem, DataRowView)
                If Row IsNot Nothing Then
                    Datos = Row.Row

                    Anaquel = Datos("IdAnaquel").ToString()
                    ' An empty, DBNull or non-numeric column leaves its limit at 0.
                    If IsNumeric(Datos("StockMinimo").ToString()) = True Then
                        Minimo = CDec(Datos("StockMinimo").ToString())
                    End If
                    If IsNumeric(Datos("StockMaximo").ToString()) = True Then
                        Maximo = CDec(Datos("StockMaximo").ToString())
                    End If

                    ' The format uses three decimals with thousands separators, so 1234.5 shows as
                    ' "1,234.500".
                    tbStockMinimo.Text = Format(Minimo, "###,###,###,##0.000")
                    tbStockMaximo.Text = Format(Maximo, "###,###,###,##0.000")

                End If
            End If
        Catch ex As Exception

        End Try

    End Sub
#End Region


    ''' <summary>
    ''' The unit cost is parsed on every tab change, with non-numeric text giving 0. It is passed to
    ''' UcCapturarPrecios1.CostoUnitario only when the prices tab becomes the selected one.
    ''' </summary>
    Private Sub tabProductos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabProductos.SelectedIndexChanged
        Dim Costo As Decimal
        Costo = 0

        If IsNumeric(tbCosto.Text) = True Then
            Costo = CDec(tbCosto.Text)
        End If
        If tabProductos.SelectedTab Is tpPrecios Then
            UcCapturarPrecios1.CostoUnitario = Costo
        End If
    End Sub

#Region "Control de Caladas"
    ''' <summary>
    ''' This recalculates the volume whenever any of the three dimensions changes. A non-numeric or
    ''' empty dimension counts as 0, which makes the volume 0.
    ''' </summary>
    Private Sub CamposAAL_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLargo.TextChanged, tbAncho.TextChanged, tbAlto.TextChanged
        If Cargando = True Then
            Exit Sub
        End If
        Dim lAlto As Decimal
        Dim lAncho As Decimal
        Dim lLargo As Decimal
        Dim lCubicM As Decimal
        Dim lVolumen As Decimal

        lAlto = Decimal.Zero
        lAncho = Decimal.Zero
        lLargo = Decimal.Zero
        lCubicM = Decimal.Zero
        lVolumen = Decimal.Zero

        'TBAlto, TBAncho, TBLargo, TBVolumen, TBMetrosC
        'Un centimetro cubico = 1x1x1 = 0.000001 M3 de  un mets cubico
        'Si tenemos una caja de 1mx1mx1mts esto es 1000,000 centimetros cubicos es igual a 1M3
        'Dado esto el calculo correcto son los centimetros cubicos y no los metros cubicos
        If IsNumeric(tbAlto.Text) = True Then
            lAlto = CDec(tbAlto.Text)
        End If
        If IsNumeric(tbAncho.Text) = True Then
            lAncho = CDec(tbAncho.Text)
        End If
        If IsNumeric(tbLargo.Text) = True Then
            lLargo = CDec(tbLargo.Text)
        End If

        lVolumen = lAlto * lAncho * lLargo
        ' The format has no decimals, so the shown volume is rounded. For example, 10 × 20 × 30.5
        ' gives 6100 shown as "6,100".
        tbVolumen.Text = Format(lVolumen, "###,###,###,##0")
        If IsNumeric(tbVolumen.Text) = True Then
            ' The rounded, formatted text is parsed back, so tbMetros3 is derived from the
            ' displayed volume rather than the unrounded product.
            lVolumen = CDec(tbVolumen.Text)
        End If

        If lVolumen > 0 Then
            ' tbMetros3 shows the volume in cubic centimetres divided by 1,000,000. When the volume
            ' is not positive it shows 0, with at most three decimals.
            lCubicM = lVolumen / 1000000
        End If

        tbMetros3.Text = Format(lCubicM, "###,###,###,##0.###")
    End Sub
#End Region

#Region "Control Cantidad"
    ''' <summary>
    ''' The quantity drives the costs differently for each pFormaDeIngreso. With "S", the base total
    ''' is prorated to the new quantity. With "C", the total is kept and the unit cost is derived
    ''' from it.
    ''' </summary>
    Private Sub tbCantidad_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCantidad.TextChanged
        If pFormaDeIngreso = "S" Then
            Dim lCostoSubdivision As Decimal
            Dim lCostoTS As Decimal
            Dim lVCantidad As Decimal
            Dim lPorciento As Decimal
            Dim lNuevoCosto As Decimal

            lVCantidad = Decimal.Zero
            lCostoSubdivision = Decimal.Zero
            lCostoTS = Decimal.Zero
            lPorciento = Decimal.Zero
            lNuevoCosto = Decimal.Zero

            If IsNumeric(tbCantidad.Text) = True Then
                lVCantidad = CDec(tbCantidad.Text)
            End If
            If IsNumeric(pCantidadParaSubdivision) = True Then
                lCostoSubdivision = pCantidadParaSubdivision
            End If
            If IsNumeric(pCostoParaSubdivision) = True Then
                lCostoTS = pCostoParaSubdivision
            End If

            Try
                ' Proration: percent = quantity × 100 / base quantity, then new cost = percent ×
                ' base cost / 100, then unit = new cost / quantity. For example, base 10 units
                ' costing 500 and an entry of 4 give 40%, then 200, then 50 per unit.
                lPorciento = (lVCantidad * 100) / lCostoSubdivision
            Catch ex As Exception
                lPorciento = Decimal.Zero
            End Try

            Try
                lNuevoCosto = (lPorciento * lCostoTS) / 100
            Catch ex As Exception
                lNuevoCosto = Decimal.Zero
            End Try
            Dim lUnitarioN As Decimal

            Try
                ' Decimal division by zero throws, and each Catch turns it into 0. So a zero base
                ' quantity or a zero entered quantity both end with a unit cost of 0.
                lUnitarioN = lNuevoCosto / lVCantidad
            Catch ex As Exception
                lUnitarioN = Decimal.Zero
            End Try
            ' Writing "0" first makes the final formatted text differ from the current text.
            ' tbCosto_TextChanged therefore always runs for the final value and rebuilds the
            ' totals from it.
            tbCosto.Text = CStr(0)
            tbCosto.Text = Format(lUnitarioN, "###,###,###,##0.00####")

        ElseIf pFormaDeIngreso = "C" Then
            ' Both flags are set so that writing tbCosto or the MN fields triggers no
            ' recalculation here. The entered total stays as typed.
            pCalcC = True
            pCalcCT = True
            Dim lVCantidad As Decimal
            Dim lUnitario As Decimal
            Dim lCostoT As Decimal
            Dim lTCambio As Decimal
            Dim lUnitarioMN As Decimal
            Dim lTotalMN As Decimal

            lVCantidad = Decimal.Zero
            lUnitario = Decimal.Zero
            lCostoT = Decimal.Zero
            lTCambio = Decimal.Zero
            lUnitarioMN = Decimal.Zero
            lTotalMN = Decimal.Zero

            If IsNumeric(tbCantidad.Text) = True Then
                lVCantidad = CDec(tbCantidad.Text)
            End If
            If IsNumeric(tbCostoTotal.Text) = True Then
                lCostoT = CDec(tbCostoTotal.Text)
            End If
            If IsNumeric(tbTipoCambio.Text) = True Then
                lTCambio = CDec(tbTipoCambio.Text)
            End If
            If lVCantidad > 0 Then
                ' For example, a total of 1000, a quantity of 8 and an exchange rate of 20 give a
                ' unit of 125, a unit MN of 2500 and a total MN of 20000. A quantity of 0 or blank
                ' leaves all three at 0.
                lUnitario = lCostoT / lVCantidad
                lUnitarioMN = lUnitario * lTCambio
                lTotalMN = lVCantidad * (lUnitario * lTCambio)
            End If
            tbCosto.Text = Format(lUnitario, "###,###,###,##0.00####")
            tbCostoMN.Text = Format(lUnitarioMN, "###,###,###,##0.00####")
            tbCostoTotalMN.Text = Format(lTotalMN, "###,###,###,##0.00####")
            ' Refresh repaints each box at once, before the handler returns.
            tbCosto.Refresh()
            tbCostoMN.Refresh()
            tbCostoTotalMN.Refresh()
            pCalcC = False
            pCalcCT = False
        End If
    End Sub

    Private Sub tbContenido_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbContenido.TextChanged
        ' tbContenido's emptiness check is left to ValidaQueElTextoNoQuedeVacio.
        oProcGenerales.ValidaQueElTextoNoQuedeVacio(tbContenido)
    End Sub

    Private Sub tbCostoUnitario_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        oProcGenerales.ValidaQueElTextoNoQuedeVacio(sender)
        ' The unit cost is moved on to the capture only when the process value is AltaPedido or
        ' ModificacionPedido.
        If pProcesoDeOperacion = clsGARLERA7N.ProcesoDeOperacion.AltaPedido Or pProcesoDeOperacion = clsGARLERA7N.ProcesoDeOperacion.ModificacionPedido Then
            MoverCostoUnitarioACaptura()
        End If
    End Sub
    Private Sub tbCveProductoSAT_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbClaveSAT.TextChanged
        ' Clearing the SAT key also clears its description, so a stale description never stays
        ' next to a blank key.
        If tbClaveSAT.Text.Trim.Length = 0 Then
            tbDescripcionSAT.Text = ""
        End If
    End Sub

    Private Sub tbCosto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCosto.TextChanged
        ' MoverCostoUnitarioACaptura runs before both guards. Every new unit cost reaches it, even
        ' while loading or when the total handler or the "C" branch wrote tbCosto.
        MoverCostoUnitarioACaptura()
        If Cargando = True Then
            Exit Sub
        End If
        If pCalcCT = True Then
            Exit Sub
        End If

        pCalcC = True
        Dim lCosto As Decimal
        Dim lCostoT As Decimal
        Dim lCantidad As Decimal
        Dim lTCambio As Decimal
        Dim lCostoMN As Decimal
        Dim lCostoTMN As Decimal

        lCosto = Decimal.Zero
        lCostoT = Decimal.Zero
        lCantidad = Decimal.Zero
        lTCambio = Decimal.Zero
        lCostoMN = Decimal.Zero
        lCostoTMN = Decimal.Zero

        If IsNumeric(tbCantidad.Text) = True Then
            lCantidad = CDec(tbCantidad.Text)
        End If
        If IsNumeric(tbCosto.Text) = True Then
            lCosto = CDec(tbCosto.Text)
        End If
        If IsNumeric(tbTipoCambio.Text) = True Then
            lTCambio = CDec(tbTipoCambio.Text)
        End If

        ' This is the forward calculation. For example, quantity 8, unit 125 and rate 20 give a
        ' total of 1000, an MN cost of 2500 and a total MN of 20000. No quantity check is needed
        ' because nothing is divided.
        lCostoT = lCantidad * lCosto
        lCostoMN = lCosto * lTCambio
        lCostoTMN = lCantidad * (lCosto * lTCambio)

        tbCostoTotal.Text = Format(lCostoT, "###,###,###,##0.00####")
        tbCostoMN.Text = Format(lCostoMN, "###,###,###,##0.00####")
        tbCostoTotalMN.Text = Format(lCostoTMN, "###,###,###,##0.00####")

        tbCostoTotal.Refresh()
        tbCostoMN.Refresh()
        tbCostoTotalMN.Refresh()

        pCalcC = False
    End Sub
    Private Sub tbCostoTotal_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCostoTotal.TextChanged
        If Cargando = True Then
            Exit Sub
        End If
        If pCalcC = True Then
            Exit Sub
        End If

        ' pCalcCT stays True while tbCosto is written below, so tbCosto_TextChanged skips its
        ' totals and does not overwrite the total just typed.
        pCalcCT = True
        Dim lCosto As Decimal
        Dim lCostoT As Decimal
        Dim lCantidad As Decimal
        Dim lTCambio As Decimal
        Dim lCostoMN As Decimal
        Dim lCostoTMN As Decimal

        lCosto = Decimal.Zero
        lCostoT = Decimal.Zero
        lCantidad = Decimal.Zero
        lTCambio = Decimal.Zero
        lCostoMN = Decimal.Zero
        lCostoTMN = Decimal.Zero

        If IsNumeric(tbCantidad.Text) = True Then
            lCantidad = CDec(tbCantidad.Text)
        End If
        If IsNumeric(tbCostoTotal.Text) = True Then
            lCostoT = CDec(tbCostoTotal.Text)
        End If
        If IsNumeric(tbTipoCambio.Text) = True Then
            lTCambio = CDec(tbTipoCambio.Text)
        End If

        ' The unit cost is derived only for a positive quantity. With 0 or a blank quantity, the
        ' unit, MN and total MN boxes all become 0.
        If lCantidad > 0 Then
            lCosto = lCostoT / lCantidad
            lCostoMN = lCosto * lTCambio
            lCostoTMN = lCantidad * (lCosto * lTCambio)
        End If

        tbCosto.Text = Format(lCosto, "###,###,###,##0.00####")
        tbCostoMN.Text = Format(lCostoMN, "###,###,###,##0.00####")
        tbCostoTotalMN.Text = Format(lCostoTMN, "###,###,###,##0.00####")

        tbCosto.Refresh()
        tbCostoMN.Refresh()
        tbCostoTotalMN.Refresh()

        pCalcCT = False
    End Sub
#End Region

    Private Sub tbSalir_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbSalir.TextChanged
        pSalir = tbSalir.Text 'Pasamos a la varible de salidas el valor del objeto generico
    End Sub

#Region "Validaciones"
    Private Sub tbProducto_Validating(sender As Object, e As CancelEventArgs) Handles tbProducto.Validating
        ' The Validating event is never cancelled here, so focus always leaves the box whatever
        ' ValidaProductoUtilizado finds.
        If pProcesoDeOperacion = 2 Then 'Modificacion de Precio
            ValidaProductoUtilizado()
        End If

    End Sub


    Private Sub tbProductoSimilares_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbProductoS1.Validating, tbProductoS3.Validating, tbProductoS2.Validating

        If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
            ' The box is chosen through the late-bound name of the sender. A blank box only clears
            ' its description, and a filled box is checked with that slot's own flag and
            ' captured-text fields.
            Select Case sender.name
                Case "tbProductoS1"
                    If tbProductoS1.Text.Trim.Length > 0 Then
                        ValidarProductoSimilar(PrivezPS1, PS1Capturado, tbProductoS1.Text, tbDescripcionPS1.Text)
                    Else
                        tbDescripcionPS1.Text = ""
                    End If
                Case "tbProductoS2"
                    If tbProductoS2.Text.Trim.Length > 0 Then
                        ValidarProductoSimilar(PrivezPS2, PS2Capturado, tbProductoS2.Text, tbDescripcionPS2.Text)
                    Else
                        tbDescripcionPS2.Text = ""
                    End If
                Case "tbProductoS3"
                    If tbProductoS3.Text.Trim.Length > 0 Then
                        ValidarProductoSimilar(PrivezPS3, PS3Capturado, tbProductoS3.Text, tbDescripcionPS3.Text)
                    Else
                        tbDescripcionPS3.Text = ""
                    End If
            End Select
        End If
    End Sub
#End Region
End Class

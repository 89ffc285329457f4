Partial Public Class ucOrdenDeCompra
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Write-only setters let the host inject context, and each value is only stored in a private
    ''' field. pServidor and pBaseDeDatos go to the exchange-rate lookup when national currency is
    ''' unchecked, so SRV and BDD must be set before that happens.
    ''' </summary>
    Public WriteOnly Property SRV As Object
        Set(value As Object)
            pServidor = value
        End Set
    End Property

    Public WriteOnly Property BDD As Object
        Set(value As Object)
            pBaseDeDatos = value
        End Set
    End Property

    ''' <summary>
    ''' The control keeps the caller's DataSet reference, so later changes the host makes to it are
    ''' seen through pDGyCP.
    ''' </summary>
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

    Public WriteOnly Property Usuario As Object
        Set(value As Object)
            pUsuario = value
        End Set
    End Property

    Public WriteOnly Property PFIJO As Object
        Set(value As Object)
            pPFIJO = value
        End Set
    End Property

    Public WriteOnly Property MonedaNacional As String
        Set(value As String)
            pMonedaNacional = value
        End Set
    End Property

    Public WriteOnly Property ProcesoDeOperacion As Integer
        Set(value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property

    ''' <summary>
    ''' When checked, copies the supplier of the first row of dgvArticulosS into every row. When
    ''' unchecked, it can blank the supplier of every row after the user confirms.
    ''' </summary>
    Private Sub chbMismoProveedor_CheckedChanged(sender As Object, e As EventArgs) Handles chbMismoProveedor.CheckedChanged
        ' vIdProveedor starts at 0, so a first row without a numeric id leads to the warning
        ' instead of a copy.
        Dim vIdProveedor As Integer = 0
        Dim vNombreProveedor
        If chbMismoProveedor.Checked Then
            ' Both branches exit after the first row, so only row 0 is ever inspected. If it holds
            ' 7 and "Norte", every row gets 7 and "Norte". If row 0 is blank, the warning appears
            ' even when later rows have a supplier.
            For Each item As DataGridViewRow In dgvArticulosS.Rows
                ' IsNumeric passes over blank cells, including the "" written when suppliers are
                ' cleared, so vIdProveedor stays 0 for them.
                If IsNumeric(item.Cells(2).Value) Then vIdProveedor = item.Cells(2).Value
                If item.Cells(3).Value.ToString.Trim.Length > 0 Then
                    vNombreProveedor = item.Cells(3).Value.ToString.Trim
                    Exit For
                Else
                    Exit For
                End If
            Next
            ' If row 0 has an id but an empty name, vNombreProveedor is still Nothing and is
            ' written as the name in every row.
            If vIdProveedor > 0 Then
                For Each item As DataGridViewRow In dgvArticulosS.Rows
                    item.Cells(2).Value = vIdProveedor
                    item.Cells(3).Value = vNombreProveedor
                Next
            Else
                MsgBox("No se ha encontrado ningun proveedor asignado. Seleccione al menos uno.", vbCritical, "PROVEEDOR NO ASIGNADO")
            End If
        Else
            ' Answering No keeps all suppliers, but the check box stays unchecked either way.
            If MsgBox("Desea limpiar la informacion de todos los proveedores seleccionados?", vbQuestion + vbYesNo + vbDefaultButton2, "LIMIAR PROVEEDORES") = vbYes Then
                For Each item As DataGridViewRow In dgvArticulosS.Rows
                    item.Cells(2).Value = ""
                    item.Cells(3).Value = ""
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Switches the pricing currency. Checked means national currency with rate 1; unchecked takes
    ''' the first currency in cmbMoneda and its stored exchange rate. Either path sets pMonedaVenta
    ''' and pTdCSel, then refreshes which columns the three item grids show.
    ''' </summary>
    Private Sub chbMonedaNacional_CheckedChanged(sender As Object, e As EventArgs) Handles chbMonedaNacional.CheckedChanged
        If chbMonedaNacional.Checked Then
            cmbMoneda.Enabled = False
            cmbMoneda.Visible = False
            ' Index -1 clears the combo so no foreign currency remains selected while national
            ' currency is active.
            cmbMoneda.SelectedIndex = -1
            tbMonedaNacional.Visible = True
            pMonedaVenta = pMON
            ' Rate 1 stands for the national currency itself.
            pTdCSel = 1
        Else
            cmbMoneda.Enabled = True
            cmbMoneda.Visible = True
            ' Always resets to the first currency, so each time the box is cleared the lookup uses
            ' item 0, whatever was chosen earlier.
            If cmbMoneda.Items.Count > 0 Then cmbMoneda.SelectedIndex = 0
            tbMonedaNacional.Visible = False
            If cmbMoneda.Items.Count > 0 Then
                '   Obtener el tipo de cambio de la moneda seleccionada p/la venta.
                Dim objTDC As New clsALVIVIO.clsMantHistoricoMonedas
                Dim objDrTdC As OleDb.OleDbDataReader = Nothing
                objDrTdC = objTDC.TipoDeCambioPorMoneda(pBaseDeDatos, pServidor, cmbMoneda.SelectedValue)
                ' Only the first row of the reader is used. When no row comes back, pMonedaVenta
                ' and pTdCSel keep their previous values, and the message below shows those.
                If objDrTdC.HasRows Then
                    objDrTdC.Read()
                    Dim vFechaTdC As Object = objDrTdC("Fecha")
                    Dim vHoraTdC As Object = objDrTdC("Hora")
                    Dim vValorDeCompra As Decimal = objDrTdC("ValorDeCompra")
                    Dim vValorDeVenta As Decimal = objDrTdC("ValorDeVenta")
                    Dim vValorDePromedio As Decimal = objDrTdC("ValorPromedio")
                    pMonedaVenta = objDrTdC("Moneda").ToString.Trim
                    ' Flags are tested in the order purchase, sale, average, and the first true
                    ' one wins. If none is true, pTdCSel keeps its previous value.
                    If objDrTdC("UsarVC") = True Then
                        pTdCSel = objDrTdC("ValorDeCompra")
                    ElseIf objDrTdC("UsarVV") = True Then
                        pTdCSel = objDrTdC("ValorDeVenta")
                    ElseIf objDrTdC("UsarVP") = True Then
                        pTdCSel = objDrTdC("ValorPromedio")
                    End If
                End If
                objDrTdC.Close()
                ' The format shows two to four decimals with thousands separators: 17.5 shows as
                ' 17.50 and 1234.56789 as 1,234.5679.
                MsgBox("Verifique el tipo de cambio si su venta sera en moneda extranjera." + vbNewLine + vbNewLine + _
                       "Moneda seleccionada [" & pMonedaVenta.trim & "]. TipoDeCambio [" & Format(pTdCSel, "###,###,###,##0.00##") & "]", vbExclamation + vbOKOnly, "VENTA EN MONEDA EXTRANJERA")
            Else
                ' With an empty combo the control falls back to national currency even though the
                ' box is unchecked.
                pMonedaVenta = pMON
                pTdCSel = 1
            End If
        End If
        ' Runs after both branches, so column visibility always follows the currency just chosen.
        MostrarColumnasSegunMonedaArticulosA()
        MostrarColumnasSegunMonedaArticulosD()
        MostrarColumnasSegunMonedaArticulosS()
    End Sub

    ''' <summary>
    ''' Enables the date panel only while filtering by date is on and marks the box orange as a cue.
    ''' </summary>
    Private Sub chbPorFecha_CheckedChanged(sender As Object, e As EventArgs) Handles chbPorFecha.CheckedChanged
        If chbPorFecha.Checked Then
            chbPorFecha.BackColor = Color.Orange
            pnlFechas.Enabled = True
        Else
            chbPorFecha.BackColor = System.Drawing.SystemColors.Control
            pnlFechas.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Clicking a product's description in dgvArticulosA sends every matching line of dgvArticulosD
    ''' to the request list. Clicking its delete cell removes them all. Column 6 of dgvArticulosA is
    ''' the product's fully selected flag.
    ''' </summary>
    Private Sub dgvArticulosA_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvArticulosA.CellClick
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            If dgvArticulosA.Columns(e.ColumnIndex).Name = "dgvADescripcion" Then
                ' Rows already flagged are refused, so a product can't be sent twice from here.
                If dgvArticulosA(6, e.RowIndex).Value = False Then
                    '   Verificar si el producto ya fue seleccionado anteriormente con mas de un registro 
                    '   con la opcion de seleccionar todos aquellos registros con las mismas caracteristicas.
                    Dim vSeleccionados As Integer = 0
                    Dim vProducto As Object = dgvArticulosA(1, e.RowIndex).Value.ToString.Trim
                    ' VerificaSeleccionDeProductoA gets the product, the row and the counter. If
                    ' vSeleccionados is above zero afterwards, the user must confirm selecting all
                    ' of the product's lines, and answering No exits before any line is moved.
                    VerificaSeleccionDeProductoA(vProducto, e.RowIndex, vSeleccionados)

                    If vSeleccionados > 0 Then
                        If MsgBox("Se seleccionaran todos los registros del producto [" & vProducto & "]. Desea continuar?", vbQuestion + vbYesNo + vbDefaultButton2, "SELECCIONAR TODO") = vbNo Then
                            Exit Sub
                        End If
                    End If
                    ' Lines match on column 4 of dgvArticulosD, and each line is identified by
                    ' sale id in column 0 and line number in column 1.
                    For Each registro As DataGridViewRow In dgvArticulosD.Rows
                        If registro.Cells(4).Value = vProducto Then
                            '   Se marca para no seleccionarlo nuevamente cuando se recorra el ciclo.
                            Dim vIdVenta = CInt(registro.Cells(0).Value)
                            Dim vNumPar = CInt(registro.Cells(1).Value)
                            '   Verificacion para saber si ya fue enviado a la venta con 1 o mas pagos.
                            If Not RegistroYASeleccionado(vIdVenta, vNumPar) Then
                                ' Lines that RegistroYASeleccionado reports as already sent are
                                ' skipped, so lines picked one by one earlier are not moved twice.
                                ' Only newly moved lines get column 15 set and turn green.
                                MoverArticuloASolicitados(vIdVenta, vNumPar)
                                registro.Cells(15).Value = True
                                registro.DefaultCellStyle.BackColor = Color.LightGreen
                            End If
                        End If
                    Next
                    '   Cambiara el backColor a verde y no se podra seleccionar nuevamente.
                    dgvArticulosA(6, e.RowIndex).Value = True
                    dgvArticulosA.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightGreen
                    ' Totals are recomputed after the moves so the request list totals include the
                    ' new lines.
                    SumarizaTotalesArticulosS()
                Else
                    MsgBox("El producto ya ha sido seleccionado en su totalidad.", vbInformation + vbOKOnly, "YA SELECCIONADO")
                End If
            ElseIf dgvArticulosA.Columns(e.ColumnIndex).Name = "dgvABorrar" Then
                Dim vProducto As String = dgvArticulosA(1, e.RowIndex).Value.ToString.Trim
                If MsgBox("Borrara todos los articulos [" & vProducto & "] seleccionados. Desea continuar?", vbQuestion + vbYesNo + vbDefaultButton2, "BORRAR REGISTROS") = vbYes Then
                    ' After BorradoDeProductoA runs, the flag in column 6 is cleared so the
                    ' product can be selected again from this grid.
                    BorradoDeProductoA(vProducto)
                    dgvArticulosA(6, e.RowIndex).Value = False
                    SumarizaTotalesArticulosS()
                End If
            End If
            ' dgvArticulosD is resized after either action so its columns fit the updated cells.
            dgvArticulosD.AutoResizeColumns()
        End If
    End Sub

    ''' <summary>
    ''' In dgvArticulosD, the sale-id cell reprints that sale's ticket, the line cell sends just
    ''' that line to the request list, and the delete cell takes it back. Each path identifies the
    ''' line by sale id (column 0) and line number (column 1).
    ''' </summary>
    Private Sub dgvArticulosD_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvArticulosD.CellClick
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            If dgvArticulosD.Columns(e.ColumnIndex).Name = "dgvDIdVentaE" Then
                Dim vIdVenta = CInt(dgvArticulosD(0, e.RowIndex).Value)
                ReimprimirTicket(vIdVenta)
            ElseIf dgvArticulosD.Columns(e.ColumnIndex).Name = "dgvDIdVentaD" Then
                Dim vIdVenta = CInt(dgvArticulosD(0, e.RowIndex).Value)
                Dim vNumPar = CInt(dgvArticulosD(1, e.RowIndex).Value)
                ' After the move, the product name from column 4 goes to
                ' VerificaSeleccionDeProductoD so the product-level state can reflect this line.
                Dim vProducto As String = dgvArticulosD(4, e.RowIndex).Value
                MoverArticuloASolicitados(vIdVenta, vNumPar)
                dgvArticulosD(15, e.RowIndex).Value = True
                dgvArticulosD.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightGreen
                VerificaSeleccionDeProductoD(vProducto)
                SumarizaTotalesArticulosS()
            ElseIf dgvArticulosD.Columns(e.ColumnIndex).Name = "dgvDBorrar" Then
                Dim vIdVenta = CInt(dgvArticulosD(0, e.RowIndex).Value)
                Dim vNumPar = CInt(dgvArticulosD(1, e.RowIndex).Value)
                Dim vProducto = dgvArticulosD(4, e.RowIndex).Value.ToString.Trim
                BorradoDeProductoD(vProducto, vIdVenta, vNumPar)
                ' Column 15 is the line's sent flag. Clearing it and setting Color.Empty return
                ' the row to the grid's default look.
                dgvArticulosD(15, e.RowIndex).Value = False
                dgvArticulosD.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Empty
                ' Totals are recomputed after each change so the request totals stay current.
                SumarizaTotalesArticulosS()
            End If
            dgvArticulosD.AutoResizeColumns()
        End If
    End Sub

End Class

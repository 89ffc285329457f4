Partial Class ucOrdenDeCompra
    Inherits System.Windows.Forms.UserControl

    Private Const gp_Serie As Integer = 20
    Private Const gp_ListaSeleccionada As Integer = 21
    Private Const gp_IdCompraE As Integer = 22
    Private Const gp_IdCompraD As Integer = 23
    Private Const gp_CostoAsignado As Integer = 24
    Private Const gp_Cliente As Integer = 25
    Private Const gp_ClienteNombre As Integer = 26

    Public Delegate Sub CerrarElControlEventHandler()

    ''' <summary>
    ''' Copies a single sold item from the "Articulos" table of dsArticulos into a new row of
    ''' dgvArticulosS, converting amounts to formatted text on the way.
    ''' </summary>
    Private Sub MoverArticuloASolicitados(IdVentaE As Integer, IdVentaD As Integer)
        Dim dtArticulos As DataTable = Nothing
        dtArticulos = dsArticulos.Tables("Articulos").Clone()
        ' For IdVentaE 5 and IdVentaD 2 the filter reads "IdVentaE = 5 and IdVentaD = 2"; matching
        ' rows are imported into a clone so the source table is left untouched.
        Dim drFilas() As DataRow = dsArticulos.Tables("Articulos").Select("IdVentaE = " & IdVentaE.ToString() & " and IdVentaD = " & IdVentaD.ToString())
        For Each drFila As DataRow In drFilas
            dtArticulos.ImportRow(drFila)
        Next
        ' With no match nothing is added, but columns are still resized; with several matches only
        ' the first one becomes a row.
        If dtArticulos.Rows.Count > 0 Then
            ' 29 slots, indexes 0 to 28, one per grid column; cells 2 and 3 start blank and the
            ' cost-assigned cell starts False.
            Dim Renglon(28) As Object
            Renglon(0) = dtArticulos.AsEnumerable()(0)("IdVentaE")
            Renglon(1) = dtArticulos.AsEnumerable()(0)("IdVentaD")
            Renglon(2) = ""
            Renglon(3) = ""
            Renglon(4) = dtArticulos.AsEnumerable()(0)("ClaveProdServ").ToString()
            Renglon(5) = dtArticulos.AsEnumerable()(0)("Producto").ToString()
            Renglon(6) = dtArticulos.AsEnumerable()(0)("Descripcion").ToString()
            Renglon(7) = dtArticulos.AsEnumerable()(0)("Cantidad").ToString()
            Renglon(8) = dtArticulos.AsEnumerable()(0)("ClaveUnidad").ToString()
            Renglon(9) = dtArticulos.AsEnumerable()(0)("Moneda").ToString()
            ' Exchange rate keeps three decimals, money amounts two, so 1234.5 shows as
            ' "1,234.50".
            Renglon(10) = Format(dtArticulos.AsEnumerable()(0)("TipoCambio"), "###,###,###,##0.000")
            Renglon(11) = Format(dtArticulos.AsEnumerable()(0)("PrecioUnitarioD"), "###,###,###,##0.00")
            Renglon(12) = Format(dtArticulos.AsEnumerable()(0)("PrecioUnitarioDMN"), "###,###,###,##0.00")
            Renglon(13) = dtArticulos.AsEnumerable()(0)("PorcentajeDescuentoD").ToString()
            Renglon(14) = Format(dtArticulos.AsEnumerable()(0)("ImporteDescuentoD"), "###,###,###,##0.00")
            Renglon(15) = Format(dtArticulos.AsEnumerable()(0)("ImporteDescuentoDMN"), "###,###,###,##0.00")
            Renglon(16) = Format(dtArticulos.AsEnumerable()(0)("PrecioFinalD"), "###,###,###,##0.00")
            Renglon(17) = Format(dtArticulos.AsEnumerable()(0)("PrecioFinalDMN"), "###,###,###,##0.00")
            Renglon(gp_ImporteVentaD) = Format(dtArticulos.AsEnumerable()(0)("ImporteVentaD"), "###,###,###,##0.00")
            Renglon(gp_ImporteVentaDMN) = Format(dtArticulos.AsEnumerable()(0)("ImporteVentaDMN"), "###,###,###,##0.00")
            Renglon(gp_Serie) = dtArticulos.AsEnumerable()(0)("Numero de serie").ToString()
            Renglon(gp_ListaSeleccionada) = dtArticulos.AsEnumerable()(0)("Lista de precios").ToString()
            Renglon(gp_IdCompraE) = dtArticulos.AsEnumerable()(0)("IdCompraE").ToString()
            Renglon(gp_IdCompraD) = dtArticulos.AsEnumerable()(0)("IdCompraD").ToString()
            Renglon(gp_CostoAsignado) = False
            Renglon(gp_Cliente) = dtArticulos.AsEnumerable()(0)("Cliente").ToString()
            Renglon(gp_ClienteNombre) = dtArticulos.AsEnumerable()(0)("ClienteNombre").ToString()
            Renglon(gp_Borrar) = ""
            dgvArticulosS.Rows.Add(Renglon)
        End If
        dgvArticulosS.AutoResizeColumns()
    End Sub

    ''' <summary>
    ''' Asks for a ticket width in a printer dialog and reprints the receipt of one sale through
    ''' clsImprimirTicket.
    ''' </summary>
    Private Sub ReimprimirTicket(IdVentaE As Integer)
        Dim sCodigoError As String = ""
        Dim sMensajeError As String = ""
        Dim oImpresora As Object = Nothing
        Dim bITT48 As Boolean = False
        Dim bITT58 As Boolean = False
        Dim bITT80 As Boolean = False
        Dim oOpcion As Object = Nothing
        Dim bOpcion1 As Boolean = False
        Dim bOpcion2 As Boolean = False
        Dim bOpcion3 As Boolean = False
        Dim iCopias As Integer = 1
        Dim frmImpresora As New frmSeleccionarImpresora
        With frmImpresora
            .rbtnITT48.Visible = True
            .rbtnITT58.Visible = True
            .rbtnITT80.Visible = True
            .rbtnITT48.Enabled = True
            .rbtnITT58.Enabled = True
            .rbtnITT80.Enabled = True
            .StartPosition = FormStartPosition.CenterScreen
            .ShowDialog(Me)
            ' The dialog reports acceptance through tbSalir holding "A"; any other value skips
            ' printing.
            If .tbSalir.Text = "A" Then
                bITT48 = .rbtnITT48.Checked
                bITT58 = .rbtnITT58.Checked
                bITT80 = .rbtnITT80.Checked
                ' Passes True, the three width flags and one copy, along with server, database and
                ' pPFIJO converted to text.
                Call New clsImprimirTicket.clsImprimirTicket().ImprimirTicket(CStr(pServidor), CStr(pBaseDeDatos), IdVentaE, True, oImpresora, bITT48, bITT58, bITT80, oOpcion, bOpcion1, bOpcion2, bOpcion3, iCopias, pPFIJO)
                If sCodigoError.Trim() > "" Then
                    If sCodigoError = "WARNING" Then
                        MsgBox("Mensaje de advertencia: [" & sMensajeError & "]", MsgBoxStyle.OkOnly, "ADVERTENCIA")
                    Else
                        MsgBox("Codigo de error: [" & sCodigoError.Trim() & "]. Mensaje de error: [" & sMensajeError & "]", MsgBoxStyle.OkOnly, "ERROR AL GENERAR FACTURA ELECTRONICA")
                    End If
                End If
            End If
        End With
        ' The dialog is disposed whether or not printing ran.
        frmImpresora.Dispose()
    End Sub

    ''' <summary>
    ''' Paints a dgvArticulosS row green when column 2 holds a number above zero and the
    ''' cost-assigned cell is numeric; otherwise the row's color is left as it was.
    ''' </summary>
    Private Sub VerificaInformacionActualizada(Ren As Integer)
        Dim bCantidad As Boolean = False
        Dim bCosto As Boolean = False
        If IsNumeric(dgvArticulosS(2, Ren).Value) AndAlso dgvArticulosS(2, Ren).Value > 0 Then
            bCantidad = True
        End If
        If IsNumeric(dgvArticulosS(gp_CostoAsignado, Ren).Value) AndAlso IsNumeric(dgvArticulosS(2, Ren).Value) AndAlso dgvArticulosS(2, Ren).Value > 0 Then
            bCosto = True
        End If
        If bCantidad And bCosto Then
            dgvArticulosS.Rows(Ren).DefaultCellStyle.BackColor = Color.LightGreen
        End If
    End Sub

    ''' <summary>
    ''' Undoes every selected dgvArticulosD row with the given description: the linked dgvArticulosS
    ''' row is removed and the D row is unchecked and uncolored.
    ''' </summary>
    Private Sub BorradoDeProductoA(Descripcion As String)
        For Each dgvrD As DataGridViewRow In dgvArticulosD.Rows
            ' Cell text is trimmed before comparing, but Descripcion is not, so callers must pass
            ' it already trimmed.
            If dgvrD.Cells(4).Value.ToString().Trim() = Descripcion Then
                Dim iIdVentaE As Integer = CInt(dgvrD.Cells(0).Value)
                Dim iIdVentaD As Integer = CInt(dgvrD.Cells(1).Value)
                If dgvrD.Cells(15).Value = True Then
                    For Each dgvrS As DataGridViewRow In dgvArticulosS.Rows
                        ' Rows are matched on both sale keys; the loop stops after the first
                        ' match, so at most one requested row goes per D row.
                        If dgvrS.Cells(0).Value = iIdVentaE And dgvrS.Cells(1).Value = iIdVentaD Then
                            dgvArticulosS.Rows.RemoveAt(dgvrS.Index)
                            Exit For
                        End If
                    Next
                    dgvrD.Cells(15).Value = False
                    dgvrD.DefaultCellStyle.BackColor = Color.Empty
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Unchecks the first finished dgvArticulosA row for the description and removes the one
    ''' dgvArticulosS row holding the given sale keys; the dgvArticulosD row itself is not touched.
    ''' </summary>
    Private Sub BorradoDeProductoD(Descripcion As String, IdVentaE As Integer, IdVentaD As Integer)
        For Each dgvrA As DataGridViewRow In dgvArticulosA.Rows
            If dgvrA.Cells(1).Value.ToString().Trim() = Descripcion AndAlso dgvrA.Cells(6).Value = True Then
                dgvrA.Cells(6).Value = False
                dgvrA.DefaultCellStyle.BackColor = Color.Empty
                Exit For
            End If
        Next
        For Each dgvrS As DataGridViewRow In dgvArticulosS.Rows
            If dgvrS.Cells(0).Value = IdVentaE And dgvrS.Cells(1).Value = IdVentaD Then
                dgvArticulosS.Rows.RemoveAt(dgvrS.Index)
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reverse of the removal from the requested list: unchecks the dgvArticulosD row with these
    ''' sale keys and the first finished dgvArticulosA row for the description, leaving
    ''' dgvArticulosS as it is.
    ''' </summary>
    Private Sub BorradoDeProductoS(Descripcion As String, IdVentaE As Integer, IdVentaD As Integer)
        For Each dgvrD As DataGridViewRow In dgvArticulosD.Rows
            If (dgvrD.Cells(0).Value = IdVentaE And dgvrD.Cells(1).Value = IdVentaD) AndAlso dgvrD.Cells(15).Value = True Then
                dgvrD.Cells(15).Value = False
                dgvrD.DefaultCellStyle.BackColor = Color.Empty
                Exit For
            End If
        Next
        For Each dgvrA As DataGridViewRow In dgvArticulosA.Rows
            If dgvrA.Cells(1).Value.ToString().Trim() = Descripcion AndAlso dgvrA.Cells(6).Value = True Then
                dgvrA.Cells(6).Value = False
                dgvrA.DefaultCellStyle.BackColor = Color.Empty
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Order matters: the currency list is filled before the national currency is shown and
    ''' checked, and the exchange-rate list, loaded for the current time, must hold at least one
    ''' item before index 0 is selected.
    ''' </summary>
    Public Sub InicializarControl()
        mdlProcesosGenerales.LLenarComboDeMonedas(cmbMoneda)
        tbMonedaNacional.Text = mdlDefinicionesGlobales.pMON
        chbMonedaNacional.Checked = True
        mdlProcesosGenerales.LLenarComboMonedasYTDC(CStr(pBaseDeDatos), CStr(pServidor), Now, cmbTiposDeCambio)
        cmbTiposDeCambio.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' When national currency is checked the foreign-currency price column is hidden.
    ''' </summary>
    Private Sub MostrarColumnasSegunMonedaArticulosA()
        If chbMonedaNacional.Checked Then
            dgvArticulosA.Columns(4).Visible = False
        Else
            dgvArticulosA.Columns(4).Visible = True
        End If
    End Sub

    Private Sub MostrarColumnasSegunMonedaArticulosD()
        If chbMonedaNacional.Checked Then
            dgvArticulosD.Columns(6).Visible = False
            dgvArticulosD.Columns(8).Visible = False
        Else
            dgvArticulosD.Columns(6).Visible = True
            dgvArticulosD.Columns(8).Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Columns 11, 14, 16 and 18 are the foreign-currency unit price, discount, final price and
    ''' sale amount; their national-currency partners 12, 15, 17 and 19 stay visible either way.
    ''' </summary>
    Private Sub MostrarColumnasSegunMonedaArticulosS()
        If chbMonedaNacional.Checked Then
            dgvArticulosS.Columns(11).Visible = False
            dgvArticulosS.Columns(14).Visible = False
            dgvArticulosS.Columns(16).Visible = False
            dgvArticulosS.Columns(gp_ImporteVentaD).Visible = False
        Else
            dgvArticulosS.Columns(11).Visible = True
            dgvArticulosS.Columns(14).Visible = True
            dgvArticulosS.Columns(16).Visible = True
            dgvArticulosS.Columns(gp_ImporteVentaD).Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Totals quantity and both sale amounts over every dgvArticulosS row and writes them to the
    ''' three labels; non-numeric cells are skipped, not counted as zero.
    ''' </summary>
    Private Sub SumarizaTotalesArticulosS()
        Dim dCantidad As Decimal = 0
        Dim dTotalAPagar As Decimal = 0
        Dim dTotalAPagarMN As Decimal = 0
        For Each dgvr As DataGridViewRow In dgvArticulosS.Rows
            If IsNumeric(dgvr.Cells(7).Value) Then
                dCantidad += Decimal.Parse(CStr(dgvr.Cells(7).Value))
            End If
            If IsNumeric(dgvr.Cells(gp_ImporteVentaD).Value) Then
                ' A "$" is removed before parsing, and the thousands separators from the grid's
                ' formatting are accepted, so "$1,234.50" adds 1234.50.
                dTotalAPagar += Decimal.Parse(Replace(CStr(dgvr.Cells(gp_ImporteVentaD).Value), "$", ""))
            End If
            If IsNumeric(dgvr.Cells(gp_ImporteVentaDMN).Value) Then
                dTotalAPagarMN += Decimal.Parse(Replace(CStr(dgvr.Cells(gp_ImporteVentaDMN).Value), "$", ""))
            End If
        Next
        lblNCantidad.Text = Format(dCantidad, "###,###,###,##0.000")
        ' Totals show between two and four decimals, so 10.5 shows as "10.50" and 10.12345 as
        ' "10.1235".
        lblNTotalAPagar.Text = Format(dTotalAPagar, "###,###,###,##0.00##")
        lblNTotalAPagarMN.Text = Format(dTotalAPagarMN, "###,###,###,##0.00##")
    End Sub

    ''' <summary>
    ''' Marks a dgvArticulosA row finished once as many dgvArticulosD rows of its description are
    ''' selected as its quantity asks for.
    ''' </summary>
    Private Sub VerificaSeleccionDeProductoD(Descripcion As String)
        Dim iCantidad As Integer = 0
        Dim iSeleccionados As Integer = 0
        Dim iRenglon As Integer = -1
        For Each dgvrA As DataGridViewRow In dgvArticulosA.Rows
            If dgvrA.Cells(1).Value.ToString().Trim() = Descripcion Then
                ' Column 2 must hold a whole number, since Integer.Parse rejects decimals.
                iCantidad = Integer.Parse(CStr(dgvrA.Cells(2).Value))
                iRenglon = dgvrA.Index
                Exit For
            End If
        Next
        If iCantidad > 0 Then
            For Each dgvrD As DataGridViewRow In dgvArticulosD.Rows
                If dgvrD.Cells(4).Value.ToString().Trim() = Descripcion AndAlso dgvrD.Cells(15).Value = True Then
                    iSeleccionados += 1
                End If
            Next
        End If
        ' Quantity 3 with three checked D rows sets column 6 to True and paints the A row green;
        ' with two checked nothing changes.
        If iRenglon >= 0 AndAlso iSeleccionados = iCantidad Then
            dgvArticulosA(6, iRenglon).Value = True
            dgvArticulosA.Rows(iRenglon).DefaultCellStyle.BackColor = Color.LightGreen
        End If
    End Sub
End Class

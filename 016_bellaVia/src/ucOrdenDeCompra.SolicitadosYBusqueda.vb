Imports clsAVI7N
Imports clsProcGenerales
Imports System.Data.OleDb

Partial Public Class ucOrdenDeCompra
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Column indexes into dgvArticulosS that match the list at the start of
    ''' dgvArticulosS_CellClick. Every write to these columns depends on the designer keeping that
    ''' column order.
    ''' </summary>
    Private Const gp_ImporteVentaD As Integer = 18
    Private Const gp_ImporteVentaDMN As Integer = 19
    ''' <summary>
    ''' Also compared with key codes in tbCliente_KeyPress, where 27 is the Escape character.
    ''' </summary>
    Private Const gp_Borrar As Integer = 27

    Private Sub dgvArticulosS_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvArticulosS.CellClick
        Dim nCantidad As Decimal = 0
        Dim dPrecio As Decimal = 0
        Dim dTotal As Decimal = 0
        '0-IdMovimiento
        '1-ID
        '2-IdProveedor
        '3-NombreProveedor
        '4-ProveedorConsigna
        '5-Operado
        '6-Producto
        '7-Cantidad
        '8-CantidadOrigen
        '9-Unidad
        '10-PrecioOrigen
        '11-Precio
        '12-PrecioTotal
        '13-Descrip
        '14-ProductoL
        '15-ProductoLID
        '16-PrecioB
        '17-PrecioTotalB
        '18-ImporteVentaD-
        '19-ImporteVentaDMN
        '20-Lote
        '21-Caducidad
        '22-Status
        '23-SubModificado
        '24-CostoAsignado
        '25-TipoCambio-
        '26-TipoCambioP
        '27-Borrar

        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            ' A new supplier is written only when the search returns a non-blank ID and a non-null
            ' description. Otherwise the row keeps its previous supplier, but
            ' VerificaInformacionActualizada still runs for the row.
            If dgvArticulosS.Columns(e.ColumnIndex).Name = "dgvProveedor" Then
                Const cTablaDatos = "AVI010PRV"
                Const cColumnaLlave = "Proveedor"
                Const cColumnaMostrar = "Nombre"
                Dim IDEncontrado
                Dim DescEncontrado
                Dim frmB As New clsBuscarProveedor.clsBuscarProveedor
                frmB.BuscarProveedor(pServidor, pBaseDeDatos, cTablaDatos, cColumnaLlave, cColumnaMostrar, IDEncontrado, DescEncontrado)
                If Not IsNothing(IDEncontrado) Then
                    If IDEncontrado.ToString.Trim.Length > 0 Then
                        If Not IsNothing(DescEncontrado) Then
                            dgvArticulosS.Item(2, e.RowIndex).Value = IDEncontrado
                            dgvArticulosS.Item(3, e.RowIndex).Value = DescEncontrado.ToString.Trim
                        End If
                    End If
                End If
                VerificaInformacionActualizada(e.RowIndex)
            ElseIf dgvArticulosS.Columns(e.ColumnIndex).Name = "dgvCantidad" Then
                ' Quantity is read from column 7 and the unit price from column 16. Both cells
                ' hold formatted text written by earlier clicks, and it is converted back to
                ' Decimal here.
                nCantidad = dgvArticulosS.Item(7, e.RowIndex).Value
                dPrecio = dgvArticulosS.Item(16, e.RowIndex).Value
                dTotal = 0
                Dim frmC As New frmCapturarCantidad
                ' The dialog starts from the value of the clicked button cell, and the quantity it
                ' returns replaces column 7.
                frmC.Cantidad = dgvArticulosS.Item(e.ColumnIndex, e.RowIndex).Value
                frmC.ShowDialog()
                nCantidad = frmC.Cantidad
                ' Price 12.5 and quantity 4 give 50. This branch writes 50 to column 18 and 50
                ' times pTdCSel to column 19, the price into columns 11 and 16, and the price
                ' times pTdCSel into columns 12 and 17.
                dTotal = dPrecio * nCantidad
                dgvArticulosS.Item(7, e.RowIndex).Value = Format(nCantidad, "###,###,###,##0.000")
                dgvArticulosS.Item(11, e.RowIndex).Value = Format(dPrecio, "###,###,###,##0.00####")
                dgvArticulosS.Item(12, e.RowIndex).Value = Format(dPrecio * pTdCSel, "###,###,###,##0.00####")
                dgvArticulosS.Item(16, e.RowIndex).Value = Format(dPrecio, "###,###,###,##0.00####")
                dgvArticulosS.Item(17, e.RowIndex).Value = Format(dPrecio * pTdCSel, "###,###,###,##0.00####")
                dgvArticulosS.Item(gp_ImporteVentaD, e.RowIndex).Value = Format(dTotal, "###,###,###,##0.00####")
                dgvArticulosS.Item(gp_ImporteVentaDMN, e.RowIndex).Value = Format(dTotal * pTdCSel, "###,###,###,##0.00####")
                ' Flags the row as having a cost set by the user. Both the quantity branch and the
                ' price branch set it.
                dgvArticulosS.Item(gp_CostoAsignado, e.RowIndex).Value = True
                VerificaInformacionActualizada(e.RowIndex)
                ' Totals are recomputed after every edit, so they always reflect the row that was
                ' just changed.
                SumarizaTotalesArticulosS()
            ElseIf dgvArticulosS.Columns(e.ColumnIndex).Name = "dgvPrecioFinalMN" Then
                ' The quantity comes from column 7, so a quantity captured earlier is included in
                ' the new totals.
                Dim nCantidad2 As Decimal = dgvArticulosS.Item(7, e.RowIndex).Value
                Dim nPrecio As Decimal = 0
                Dim nPrecioDolares As Decimal = 0
                Dim nPrecioTotalDolares As Decimal = 0
                Dim nPrecioTotalMN As Decimal = 0
                Dim frmP As New frmCapturarPrecio
                frmP.Precio = dgvArticulosS.Item(e.ColumnIndex, e.RowIndex).Value
                frmP.ShowDialog()
                nPrecio = frmP.Precio
                ' Columns 12, 17 and 19 get the pTdCSel factor, while columns 11, 16 and 18 keep
                ' the captured price and its total.
                nPrecioDolares = nPrecio * pTdCSel
                nPrecioTotalDolares = nPrecio * nCantidad2
                nPrecioTotalMN = nPrecio * nCantidad2 * pTdCSel
                dgvArticulosS.Item(11, e.RowIndex).Value = Format(nPrecio, "###,###,###,##0.00####")
                dgvArticulosS.Item(12, e.RowIndex).Value = Format(nPrecioDolares, "###,###,###,##0.00####")
                dgvArticulosS.Item(16, e.RowIndex).Value = Format(nPrecio, "###,###,###,##0.00####")
                dgvArticulosS.Item(17, e.RowIndex).Value = Format(nPrecioDolares, "###,###,###,##0.00####")
                dgvArticulosS.Item(gp_ImporteVentaD, e.RowIndex).Value = Format(nPrecioTotalDolares, "###,###,###,##0.00####")
                dgvArticulosS.Item(gp_ImporteVentaDMN, e.RowIndex).Value = Format(nPrecioTotalMN, "###,###,###,##0.00####")
                dgvArticulosS.Item(gp_CostoAsignado, e.RowIndex).Value = True
                VerificaInformacionActualizada(e.RowIndex)
                SumarizaTotalesArticulosS()
            ElseIf dgvArticulosS.Columns(e.ColumnIndex).Name = "dgvBorrar" Then
                ' The key columns 0 and 1 and the product code in column 6 are read before
                ' RemoveAt, because the row no longer exists after it is removed.
                Dim IDMovimiento As Integer = dgvArticulosS.Item(0, e.RowIndex).Value
                Dim ID As Integer = dgvArticulosS.Item(1, e.RowIndex).Value
                Dim sProducto As String = dgvArticulosS.Item(6, e.RowIndex).Value.ToString.Trim
                ' Called before the grid row is removed, so it still receives this row's
                ' identifiers.
                BorradoDeProductoS(sProducto, IDMovimiento, ID)
                dgvArticulosS.Rows.RemoveAt(e.RowIndex)
                SumarizaTotalesArticulosS()
            End If
            ' Runs after every valid click, whichever branch was taken, because formatted values
            ' can change cell widths.
            dgvArticulosS.AutoResizeColumns()
        End If
    End Sub
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        ' PF is written as "1" when the check box is checked and "0" otherwise. ucOrdenDeCompra_Load
        ' reads PF to decide whether the date panel starts enabled.
        SaveSetting("AVI7", "ODCD", "PF", If(chbPorFecha.Checked, "1", "0"))
        SaveSetting("AVI7", "ODCD", "FD", Format(dtpFechaDesde.Value, "yyyy-MM-dd"))
        SaveSetting("AVI7", "ODCD", "FH", Format(dtpFechaHasta.Value, "yyyy-MM-dd"))
        Dim oMantOpCaja As New clsMantOpCaja
        Dim dr As OleDbDataReader = Nothing
        ' FD and FH stay Nothing unless the check box is checked, so the query runs without a date
        ' range by default.
        Dim FD = Nothing
        Dim FH = Nothing

        If chbPorFecha.Checked Then
            FD = dtpFechaDesde.Value
            FH = dtpFechaHasta.Value
        End If
        ' The line, detail and grouped grids are cleared on every search. The detail and grouped
        ' grids are rebound only when rows come back, so an empty result leaves them empty.
        dgvArticulosS.DataSource = Nothing
        dgvArticulosS.Rows.Clear()
        dgvArticulosD.DataSource = Nothing
        dgvArticulosA.DataSource = Nothing
        dr = oMantOpCaja.DatosVentaDetallePSP(pBaseDeDatos, pServidor, pAlmacen, FD, FH)
        If dr.HasRows Then
            dsArticulos = New System.Data.DataSet
            dsArticulos.Tables.Add("Articulos")
            ' Load reads the whole reader into the table, and the column names it creates are the
            ' ones the grouping below refers to.
            dsArticulos.Tables("Articulos").Load(dr)
            dgvArticulosD.DataSource = dsArticulos.Tables("Articulos")
            MostrarColumnasSegunMonedaArticulosD()
            dgvArticulosD.AutoResizeColumns()
            ' Rows are grouped by product and description. Two rows for product A with quantities
            ' 2 and 3 and ImporteVentaD 20 and 30 become one row with Registros 2, CantidadTotal 5
            ' and PrecioTotal 50. Field(Of Double) throws if these columns were loaded with
            ' another type.
            Dim consolidados = From row In dsArticulos.Tables("Articulos").AsEnumerable()
                               Group By
                 Producto = row.Field(Of String)("Producto"),
                 Descripcion = row.Field(Of String)("Descripcion")
                               Into Group
                               Select New With {
             .Producto = Producto,
             .Descripcion = Descripcion,
             .Registros = Group.Count,
             .CantidadTotal = Group.Sum(Function(r) r.Field(Of Double)("Cantidad")),
             .PrecioTotal = Group.Sum(Function(r) r.Field(Of Double)("ImporteVentaD")),
             .PrecioTotalMN = Group.Sum(Function(r) r.Field(Of Double)("ImporteVentaDMN"))
                             }
            ' Llenar el nuevo DataTable con los datos consolidados
            Dim dtConsolidados As New DataTable()
            ' The column names match the properties of the grouped result. With
            ' AutoGenerateColumns turned off in Load, the grouped grid shows only the designer
            ' columns whose DataPropertyName matches one of these names.
            dtConsolidados.Columns.Add("Producto", GetType(String))
            dtConsolidados.Columns.Add("Descripcion", GetType(String))
            dtConsolidados.Columns.Add("Registros", GetType(Integer))
            dtConsolidados.Columns.Add("CantidadTotal", GetType(Double))
            dtConsolidados.Columns.Add("PrecioTotal", GetType(Double))
            dtConsolidados.Columns.Add("PrecioTotalMN", GetType(Double))
            For Each consolidado In consolidados
                dtConsolidados.Rows.Add(consolidado.Producto, consolidado.Descripcion, consolidado.Registros, consolidado.CantidadTotal, consolidado.PrecioTotal, consolidado.PrecioTotalMN)
            Next
            dgvArticulosA.DataSource = dtConsolidados
            MostrarColumnasSegunMonedaArticulosA()
            dgvArticulosA.AutoResizeColumns()
        End If
        dr.Close()
    End Sub
    Private Sub btnBuscarCliente_Click(sender As Object, e As EventArgs) Handles btnBuscarCliente.Click
        ' The wait cursor covers the modal customer search and is reset only after it returns.
        Me.Cursor = Cursors.WaitCursor
        Const cTablaDatos = "AVI023CLI"
        Const cColumnaLlave = "Cliente"
        Const cColumnaMostrar = "Nombre"
        Dim IDEncontrado
        Dim DescEncontrado
        Dim frmB As New clsBuscarCliente.clsBuscarCliente
        frmB.BuscarCliente(pServidor, pBaseDeDatos, cTablaDatos, cColumnaLlave, cColumnaMostrar, IDEncontrado, DescEncontrado)
        ' The same guard as the supplier lookup: the text boxes change only when both the ID and
        ' the description come back.
        If Not IsNothing(IDEncontrado) Then
            If IDEncontrado.ToString.Trim.Length > 0 Then
                If Not IsNothing(DescEncontrado) Then
                    tbCliente.Text = IDEncontrado
                    tbClienteNombre.Text = DescEncontrado.ToString.Trim
                End If
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnRegistrar_Click(sender As Object, e As EventArgs) Handles btnRegistrar.Click
        ' btnRegistrarClick runs only after ValidarRegistros passes.
        If ValidarRegistros() Then
            If btnRegistrarClick() Then
                RaiseEvent CerrarElControl()
            End If
        End If
    End Sub

    Private Sub tbCliente_Enter(sender As Object, e As EventArgs) Handles tbCliente.Enter
        Try
            ' sender is late bound. Any error from setting the color or selecting the text is
            ' swallowed.
            sender.Backcolor = Color.Yellow
            sender.selectall()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub tbCliente_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbCliente.KeyPress
        Dim TeclaPresionada As Short
        ' The key is upper-cased and then turned into its character code, so it can be compared
        ' with gp_Borrar, with 13 and with the result of SoloNumeros.
        TeclaPresionada = Asc(UCase(e.KeyChar))

        Select Case TeclaPresionada
            ' Escape does nothing inside the Select and is only suppressed by the check after it.
            Case gp_Borrar
            Case 13 ' Enter
                Dim oMantenimiento As New clsMantClientes
                Dim oConsulta As OleDbDataReader = Nothing
                Dim nCliente As Integer = 0
                ' The name is looked up only when the text parses as a positive integer. If no row
                ' comes back, the previous name stays.
                If Integer.TryParse(tbCliente.Text, nCliente) AndAlso nCliente > 0 Then
                    oConsulta = oMantenimiento.ConsultaDatosClientes(pBaseDeDatos, pServidor, tbCliente.Text)
                    If oConsulta.HasRows Then
                        oConsulta.Read()
                        tbClienteNombre.Text = oConsulta.Item("Nombre").ToString.Trim
                    End If
                    oConsulta.Close()
                End If
            Case Else
                ' A key is blocked when SoloNumeros returns a different code for it.
                If TeclaPresionada <> oProcGenerales.SoloNumeros(TeclaPresionada, True) Then
                    e.Handled = True
                End If
        End Select
        ' Enter and Escape are marked handled so they are not passed on to the text box.
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(gp_Borrar) Then
            e.Handled = True
        End If
    End Sub
    Private Sub tbCliente_Leave(sender As Object, e As EventArgs) Handles tbCliente.Leave
        Try
            ' Restores the color set in tbCliente_Enter.
            sender.backcolor = SystemColors.Control
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ucOrdenDeCompra_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim nPorFecha As Integer = 0
        Dim bMonNal As Boolean = True
        Dim sMoneda = Nothing
        Try
            ' If reading or converting the settings throws, bMonNal keeps its default True and
            ' sMoneda stays Nothing, so the national currency box is shown.
            bMonNal = GetSetting("AVI7", "ODCD", "MonNac", 1)
            sMoneda = GetSetting("AVI7", "ODCD", "Moneda", "MXN")
        Catch ex As Exception
        End Try
        If bMonNal Then
            tbMonedaNacional.Visible = True
            cmbMoneda.Visible = False
            cmbMoneda.SelectedIndex = -1
        Else
            tbMonedaNacional.Visible = False
            cmbMoneda.Visible = True
            cmbMoneda.SelectedValue = sMoneda
        End If
        ' With automatic columns off, each grid shows only its designer columns, and the fixed
        ' indexes used in dgvArticulosS_CellClick stay valid.
        dgvArticulosD.AutoGenerateColumns = False
        dgvArticulosA.AutoGenerateColumns = False
        dgvArticulosS.AutoGenerateColumns = False
        ' Values other than 0 and 1 leave the date panel as the designer set it.
        nPorFecha = Integer.Parse(GetSetting("AVI7", "ODCD", "PF", "0"))

        If nPorFecha = 0 Then
            pnlFechas.Enabled = False
        ElseIf nPorFecha = 1 Then
            chbPorFecha.Checked = True
            pnlFechas.Enabled = True
        End If
    End Sub

    Private Sub tbCliente_TextChanged(sender As Object, e As EventArgs) Handles tbCliente.TextChanged
        ' A blank customer code clears the name. A numeric non-zero code leaves the name alone,
        ' because the lookup only happens on Enter in tbCliente_KeyPress.
        If tbCliente.Text.Trim.Length = 0 Then
            tbClienteNombre.Text = ""
            Exit Sub
        End If
        If Not IsNumeric(tbCliente.Text) Then
            Exit Sub
        End If
        ' A code of zero is treated like a blank code and clears the name.
        Dim dCodigo As Double = 0
        If Double.TryParse(tbCliente.Text, dCodigo) AndAlso dCodigo = 0 Then
            tbClienteNombre.Text = ""
        End If
    End Sub
End Class

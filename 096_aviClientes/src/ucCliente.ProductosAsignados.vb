' Shows the products assigned to a client in a grid, looks up each product's sale price for its
' assigned list, handles entry of a new product, and labels the client type from the RFC's length.
' MoverAsignadosAlFormulario fills the grid from a DataSet and then prices every row.
' ProcesaLaCapturaDelProducto rejects a product already in the grid, or else loads its
' description, alternate code and price choices into the entry controls. Both pricing paths read
' the client number from tbCliente and pass the shared pBaseDeDatos, pServidor and pAlmacen
' settings to the same two external components.
Partial Public Class ucCliente
    Inherits System.Windows.Forms.UserControl

    Public Delegate Sub CerrarElControlEventHandler()

    ''' <summary>
    ''' Expects DS to hold a table named "Asignados" with the columns Producto, Codigo alterno,
    ''' Descripcion and Lista. Existing grid rows are discarded first, so each call rebuilds the
    ''' grid from scratch.
    ''' </summary>
    Private Sub MoverAsignadosAlFormulario(ByVal DS As DataSet)

        dgvProductosAsignados.Rows.Clear()
        For Each mRow As DataRow In DS.Tables("Asignados").Rows
            dgvProductosAsignados.Rows.Add()
            ' Rows.Count - 1 addresses the row that Rows.Add just appended.
            dgvProductosAsignados.Item(0, dgvProductosAsignados.Rows.Count - 1).Value = mRow("Producto").ToString.Trim
            dgvProductosAsignados.Item(1, dgvProductosAsignados.Rows.Count - 1).Value = mRow("Codigo alterno").ToString.Trim
            dgvProductosAsignados.Item(2, dgvProductosAsignados.Rows.Count - 1).Value = mRow("Descripcion").ToString.Trim
            dgvProductosAsignados.Item(3, dgvProductosAsignados.Rows.Count - 1).Value = mRow("Lista")
            ' The price column starts blank, so a row whose list has no matching price entry keeps
            ' an empty price.
            dgvProductosAsignados.Item(4, dgvProductosAsignados.Rows.Count - 1).Value = ""
            dgvProductosAsignados.Item(5, dgvProductosAsignados.Rows.Count - 1).Value = "Borrar"
        Next

        ' The second pass works only on grid cells, so it needs the first loop to have filled
        ' columns 0 and 3 of every row.
        For Each mRow As DataGridViewRow In dgvProductosAsignados.Rows

            Dim mProducto As String = Nothing
            Dim mLista As Integer = 0
            Dim DsDatosproducto As New DataSet
            Dim mCliente As Integer = 0
            Dim ArrPrecios(,) As Object = Nothing
            Dim mElementosEnArreglo As Integer = 0
            Dim dblC_StdCnMnNeto As Decimal = 0
            Dim dblC_StdCnMnIva As Decimal = 0
            Dim dblC_StdCnMnImpuestos01 As Decimal = 0
            Dim dblC_StdCnMnImpuestos02 As Decimal = 0
            Dim dblC_StdCnMnImpuestos03 As Decimal = 0
            Dim dblC_StdCnMnVentasNetas As Decimal = 0
            Dim dblC_StdCnMnDescto01 As Decimal = 0
            Dim dblC_StdCnMnDescto02 As Decimal = 0
            Dim dblC_StdCnMnDescto03 As Decimal = 0
            Dim dblC_StdCnMnDescto04 As Decimal = 0
            Dim dblC_StdCnMnDescto05 As Decimal = 0
            Dim dblC_StdCnMnDescto06 As Decimal = 0
            Dim dblC_StdCnMnDescto07 As Decimal = 0
            Dim dblC_StdCnMnDescto08 As Decimal = 0
            Dim dblC_StdCnMnDescto09 As Decimal = 0
            Dim dblC_StdCnMnDescto10 As Decimal = 0
            Dim dblC_StdCnMnImpDoc As Decimal = 0
            Dim arrDescuentos As Object(,) = Nothing
            Dim arrImpuestos As Object(,) = Nothing
            Dim dblSumaDeImptosIncluidos As Decimal = 0

            mProducto = dgvProductosAsignados.Item(0, mRow.Index).Value
            mLista = dgvProductosAsignados.Item(3, mRow.Index).Value

            ' If the client box holds non-numeric text, 0 is passed as the client in the lookup.
            If IsNumeric(tbCliente.Text) Then
                mCliente = tbCliente.Text
            Else
                mCliente = 0
            End If

            ' Prices are requested in "MXN" for the configured warehouse, using the current date
            ' and time.
            DsDatosproducto = New clsAVI7N.clsMantProductos().DSDatosProductoVenta(pBaseDeDatos, pServidor, mProducto, "MXN", 1, pAlmacen, mCliente, Now)
            ArrPrecios = New clsArmaEstructuraPPV.clsArmaEstructuraPPV().ArmaEstructuraParaMostrarPrecioDeVenta(DsDatosproducto, "MXN", "MXN", 1, mProducto, tbDescripcion.Text, "LDP", 1, 2, mElementosEnArreglo, mLista, dblC_StdCnMnNeto, dblC_StdCnMnIva, dblC_StdCnMnImpuestos01, dblC_StdCnMnImpuestos02, dblC_StdCnMnImpuestos03, dblC_StdCnMnVentasNetas, dblC_StdCnMnDescto01, dblC_StdCnMnDescto02, dblC_StdCnMnDescto03, dblC_StdCnMnDescto04, dblC_StdCnMnDescto05, dblC_StdCnMnDescto06, dblC_StdCnMnDescto07, dblC_StdCnMnDescto08, dblC_StdCnMnDescto09, dblC_StdCnMnDescto10, dblC_StdCnMnImpDoc, arrDescuentos, arrImpuestos, dblSumaDeImptosIncluidos)

            ' Each index of the array's second dimension is one price entry. The first entry whose
            ' element 1 equals the row's list wins. For example, a value of 1234.5 at element 9 is
            ' shown as "1,234.50".
            For RowArr = 0 To UBound(ArrPrecios, 2)
                If ArrPrecios(1, RowArr) = mLista Then
                    dgvProductosAsignados.Item(4, mRow.Index).Value = Format(ArrPrecios(9, RowArr), "###,###,###,##0.00")
                    Exit For
                End If
            Next

        Next

    End Sub

    ''' <summary>
    ''' Called with a product code entered by the user. It either warns that the product is a
    ''' duplicate, or prepares the entry controls so a price can be chosen from cboPrecio.
    ''' </summary>
    Private Sub ProcesaLaCapturaDelProducto(ByVal Producto As String)

        Dim DsDatosproducto As New DataSet
        Dim productoYaCapturadoPreviamente As Boolean = False
        Dim mCliente As Integer = 0
        Dim ArrPrecios(,) As Object = Nothing
        Dim mElementosEnArreglo As Integer = 0
        Dim mLista As Integer = 0
        Dim dblC_StdCnMnNeto As Decimal = 0
        Dim dblC_StdCnMnIva As Decimal = 0
        Dim dblC_StdCnMnImpuestos01 As Decimal = 0
        Dim dblC_StdCnMnImpuestos02 As Decimal = 0
        Dim dblC_StdCnMnImpuestos03 As Decimal = 0
        Dim dblC_StdCnMnVentasNetas As Decimal = 0
        Dim dblC_StdCnMnDescto01 As Decimal = 0
        Dim dblC_StdCnMnDescto02 As Decimal = 0
        Dim dblC_StdCnMnDescto03 As Decimal = 0
        Dim dblC_StdCnMnDescto04 As Decimal = 0
        Dim dblC_StdCnMnDescto05 As Decimal = 0
        Dim dblC_StdCnMnDescto06 As Decimal = 0
        Dim dblC_StdCnMnDescto07 As Decimal = 0
        Dim dblC_StdCnMnDescto08 As Decimal = 0
        Dim dblC_StdCnMnDescto09 As Decimal = 0
        Dim dblC_StdCnMnDescto10 As Decimal = 0
        Dim arrDescuentos As Object(,) = Nothing
        Dim arrImpuestos As Object(,) = Nothing
        Dim dblC_StdCnMnImpDoc As Decimal = 0
        Dim dblSumaDeImptosIncluidos As Decimal = 0

        ' The wait cursor stays on through the duplicate check and the database lookup, and it is
        ' reset at the end on both paths.
        Me.Cursor = Cursors.WaitCursor
        For Each mRow As DataGridViewRow In dgvProductosAsignados.Rows
            ' Codes are trimmed on both sides before comparing, so " A1 " matches an existing
            ' "A1".
            If mRow.Cells(0).Value.ToString.Trim = Producto.Trim Then
                MsgBox("El producto ya ha sido seleccionado para el cliente. Borre el producto y registrelo nuevamente.", MsgBoxStyle.Critical, "PRODUCTO YA SELECCIONADO")
                productoYaCapturadoPreviamente = True
                Exit For
            End If
        Next

        ' On a duplicate, the description, alternate code and combo are left as they were.
        If productoYaCapturadoPreviamente = False Then

            If IsNumeric(tbCliente.Text) Then
                mCliente = tbCliente.Text
            Else
                mCliente = 0
            End If

            DsDatosproducto = New clsAVI7N.clsMantProductos().DSDatosProductoVenta(pBaseDeDatos, pServidor, Producto, "MXN", 1, pAlmacen, mCliente, Now)
            ' Assumes the "Producto" table returned for the code has at least one row.
            tbDescripcion.Text = DsDatosproducto.Tables("Producto").Rows(0)("Descripcion").ToString.Trim
            tbCodigoAlterno.Text = DsDatosproducto.Tables("Producto").Rows(0)("Codigo alterno").ToString.Trim
            ' Uses the same call as the grid refresh, but passes 0 where the refresh passes 2.
            ArrPrecios = New clsArmaEstructuraPPV.clsArmaEstructuraPPV().ArmaEstructuraParaMostrarPrecioDeVenta(DsDatosproducto, "MXN", "MXN", 1, Producto, tbDescripcion.Text, "LDP", 1, 0, mElementosEnArreglo, mLista, dblC_StdCnMnNeto, dblC_StdCnMnIva, dblC_StdCnMnImpuestos01, dblC_StdCnMnImpuestos02, dblC_StdCnMnImpuestos03, dblC_StdCnMnVentasNetas, dblC_StdCnMnDescto01, dblC_StdCnMnDescto02, dblC_StdCnMnDescto03, dblC_StdCnMnDescto04, dblC_StdCnMnDescto05, dblC_StdCnMnDescto06, dblC_StdCnMnDescto07, dblC_StdCnMnDescto08, dblC_StdCnMnDescto09, dblC_StdCnMnDescto10, dblC_StdCnMnImpDoc, arrDescuentos, arrImpuestos, dblSumaDeImptosIncluidos)
            cboPrecio.Items.Clear()
            ' The combo is filled with element 2 of every price entry, in array order. Selecting
            ' index 0 therefore requires at least one entry.
            For RowArr = 0 To UBound(ArrPrecios, 2)
                cboPrecio.Items.Add(ArrPrecios(2, RowArr))
            Next
            cboPrecio.SelectedIndex = 0
            cboPrecio.Select()
            cboPrecio.Focus()
        End If

        ' Runs on both paths, so the columns are refit even when nothing was added.
        dgvProductosAsignados.AutoResizeColumns()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub VerificaTipoDePersonaSAT()

        ' Comparing with "" is true only for text that is non-empty after trimming.
        If tbRFC.Text.Trim > "" Then
            Dim RFC As String = ""
            ' Hyphens are removed before the length is measured. For example, "ABC-123456-XY1"
            ' becomes "ABC123456XY1", which has 12 characters and is marked "M".
            RFC = Replace(tbRFC.Text.Trim, "-", "")
            ' Text made only of hyphens ends up empty here, so the label is cleared.
            If RFC.Trim.Length = 0 Then
                lblPersonaFM.Text = ""
            Else
                ' Lengths other than 12 or 13 leave both PersonaFisicaOMoral and the label
                ' unchanged.
                If RFC.Trim.Length = 12 Then
                    PersonaFisicaOMoral = "M"
                    lblPersonaFM.Text = "PERSONA MORAL"
                    lblPersonaFM.ForeColor = Color.Green
                ElseIf RFC.Trim.Length = 13 Then
                    PersonaFisicaOMoral = "F"
                    lblPersonaFM.Text = "PERSONA FISICA"
                    lblPersonaFM.ForeColor = Color.Blue
                End If
            End If
        Else
            lblPersonaFM.Text = ""
        End If

    End Sub

End Class

''' <summary>
''' The members of ucConvertirProducto that its own handlers and its caller (ucConversiones) use
''' and no piece holds, written from those callers and from the sibling screens that share its
''' grids and modes (058 ucMerma, 093 ucTransferenciaMBC): start-up by mode, loading the
''' purchases and their products, the supplier search and the supplier box's Enter, the check
''' and the save of a conversion through clsMantCompras.GrabarConversionE/D.
''' </summary>
Partial Public Class ucConvertirProducto

#Region "Inicio y carga"
    ''' <summary>
    ''' Called after the properties are set. Mode 7 (consult) shows the conversion pRegistro
    ''' read-only; the other modes start empty.
    ''' </summary>
    Public Sub InicializarControl()
        tbAlmacen.Text = pAlmacen
        tbAlmacenNombre.Text = pAlmacenNombre.Trim
        tbIdConversionE.Text = pRegistro
        tbTipoDeDocumento.Text = pTipoDeDocumento
        pCargando = True
        If pProcesoDeOperacion = 7 AndAlso pRegistro > 0 Then
            Dim DSConversion As DataSet = oMantCompras.DSConsultaCompraPorTraspaso(pBaseDeDatos, pServidor, pRegistro)
            If DSConversion.Tables.Contains("Compras") AndAlso DSConversion.Tables("Compras").Rows.Count > 0 Then
                MoverInformacionAPantalla(DSConversion)
            End If
            btnBuscarProveedor.Enabled = False
            tbProveedor.Enabled = False
            btnProcesar.Enabled = False
            chbPorFecha.Enabled = False
            pnlFechas.Enabled = False
        End If
        pCargando = False
    End Sub

    ''' <summary>
    ''' The purchase row entered loads its products, unless the grid is being filled.
    ''' </summary>
    Private Sub dgvCompras_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCompras.RowEnter
        pRCompras = e.RowIndex
        pCCompras = e.ColumnIndex
        If Not pCargandoGrid AndAlso IsNumeric(dgvCompras(rc_IdCompraE, e.RowIndex).Value) Then
            BuscarProductosDeCompra(CInt(dgvCompras(rc_IdCompraE, e.RowIndex).Value))
        End If
    End Sub

    Private Sub dgvProductosPE_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductosPE.RowEnter
        pRProducto = e.RowIndex
        pCProducto = e.ColumnIndex
    End Sub

    Private Sub dgvProductosSEL_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductosSEL.RowEnter
        pRPRecibido = e.RowIndex
        pCPRecibido = e.ColumnIndex
    End Sub

    Private Sub BuscarProductosDeCompra(ByVal IdCompraE As Integer)
        Dim DSDatos As DataSet = oMantCompras.DSConsultaProductosParaTraspaso(pBaseDeDatos, pServidor, IdCompraE)
        If DSDatos.Tables.Contains("Productos") Then
            If DSDatos.Tables("Productos").Rows.Count > 0 Then
                MoverInformacionDeProductosAPantalla(DSDatos)
            End If
        Else
            MsgBox("El registro no existe.", MsgBoxStyle.Exclamation, "REGISTRO NO ENCONTRADO")
        End If
    End Sub

    ''' <summary>
    ''' Searches the store's purchases of the supplier typed (0 is every supplier), by date range
    ''' when chbPorFecha is ticked. The three grids are cleared first.
    ''' </summary>
    Private Sub btnProcesarClick()
        Dim Proveedor As Integer = 0
        If IsNumeric(tbProveedor.Text) Then
            Proveedor = tbProveedor.Text
        End If
        dgvCompras.DataSource = Nothing
        dgvCompras.Rows.Clear()
        dgvProductosPE.DataSource = Nothing
        dgvProductosPE.Rows.Clear()
        dgvProductosSEL.DataSource = Nothing
        dgvProductosSEL.Rows.Clear()
        Dim odrDatos As OleDb.OleDbDataReader = oMantCompras.ConsultaCompras(pBaseDeDatos, pServidor, pAlmacen, Proveedor, "", "", "",
                                                                             chbPorFecha.Checked, dtpFechaDesde.Value, dtpFechaHasta.Value, False, False)
        If odrDatos.HasRows Then
            Dim DSDatos As New DataSet
            DSDatos.Tables.Add("Compras")
            DSDatos.Tables("Compras").Load(odrDatos)
            MoverInformacionAPantalla(DSDatos)
        End If
    End Sub

    ''' <summary>
    ''' Enter looks up the supplier typed: its name, RFC, tax regime and person type, as the supplier
    ''' boxes of the sibling screens (058 ucMerma) do; any other key that is not a digit is refused.
    ''' </summary>
    Private Sub tbProveedor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbProveedor.KeyPress
        Dim KeyAscii As Short = Asc(UCase(e.KeyChar))
        If KeyAscii = 13 Then
            If IsNumeric(tbProveedor.Text) AndAlso CInt(tbProveedor.Text) > 0 Then
                Dim DR As OleDb.OleDbDataReader = New clsAVI7N.clsMantProveedores().ConsultaDatosProveedores(pBaseDeDatos, pServidor, CInt(tbProveedor.Text))
                If DR.Read() Then
                    tbNombreProveedor.Text = DR("Nombre").ToString.Trim
                    RFC = DR("RFC").ToString.Trim
                    RegimenFiscal = Val(DR("RegimenFiscal").ToString)
                    PersonaFoM = DR("PersonaFisicaOMoral").ToString.Trim
                Else
                    MsgBox("No se ha encontrado el registro del proveedor especificado.", MsgBoxStyle.Exclamation, "PROVEEDOR")
                End If
                DR.Close()
            End If
        ElseIf oProcGenerales.SoloNumeros(KeyAscii) = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Llave and Descripcion come back empty when no supplier is chosen, so the caller's length
    ''' check leaves the boxes as they were.
    ''' </summary>
    Private Sub BuscarProveedor(ByRef Llave As Object, ByRef Descripcion As Object)
        Llave = ""
        Descripcion = ""
        Dim oBuscar As New clsBuscarProveedor.clsBuscarProveedor
        oBuscar.BuscarProveedor(pServidor, pBaseDeDatos, "AVI010PRV", "Proveedor", "Nombre", Llave, Descripcion)
    End Sub
#End Region

#Region "Grabar la conversion"
    Private Function ValidarInformacion() As Boolean
        If dgvProductosSEL.Rows.Count = 0 Then
            MsgBox("Debe seleccionar productos para la conversión.", MsgBoxStyle.Exclamation, "SELECCIONE PRODUCTOS")
            dgvProductosSEL.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Writes the two documents (store, supplier typed or searched, date, amounts to convert and
    ''' converted, currency and exchange rate of the purchase row): the CR takes out of each selected
    ''' line the quantity taken (ps_Cantidad), the CA puts in the pieces it gives
    ''' (ps_CantidadConvertida). True when the header was written ("Resultado" = "OK").
    ''' </summary>
    Private Function GrabarConversion() As Boolean
        Dim NImporteConvertir As Decimal = 0D
        Dim NImporteConvertido As Decimal = 0D
        If IsNumeric(tbImporteConvertir.Text) Then NImporteConvertir = tbImporteConvertir.Text
        If IsNumeric(tbImporteConvertido.Text) Then NImporteConvertido = tbImporteConvertido.Text
        Dim CMoneda As Object = dgvCompras.Item(rc_Moneda, pRCompras).Value
        Dim NTipoDeCambio As Decimal = 1D
        If IsNumeric(dgvCompras.Item(rc_TipoCambio, pRCompras).Value) Then NTipoDeCambio = dgvCompras.Item(rc_TipoCambio, pRCompras).Value

        Dim dr As OleDb.OleDbDataReader = oMantCompras.GrabarConversionE(pBaseDeDatos, pServidor, pAlmacen, pAlmacenNombre, dtpFecha.Value,
                                                                           NImporteConvertir, NImporteConvertido, CMoneda, NTipoDeCambio, pUsuario, Val(tbProveedor.Text))
        If Not dr.HasRows Then Return False
        dr.Read()
        If dr("Resultado") <> "OK" Then Return False
        Dim NIdCompraE As Integer = dr("IdCompraE")
        Dim NIdCompraEA As Integer = dr("IdCompraEA")
        For Each Seleccionado As DataGridViewRow In dgvProductosSEL.Rows
            dr = oMantCompras.GrabarConversionD(pBaseDeDatos, pServidor, NIdCompraE, Seleccionado.Cells(ps_IdCompraEO).Value,
                                                Seleccionado.Cells(ps_IdCompraDO).Value, Seleccionado.Cells(ps_Cantidad).Value)
            dr = oMantCompras.GrabarConversionD(pBaseDeDatos, pServidor, NIdCompraEA, Seleccionado.Cells(ps_IdCompraEO).Value,
                                                Seleccionado.Cells(ps_IdCompraDO).Value, Seleccionado.Cells(ps_CantidadConvertida).Value)
        Next
        MsgBox("Conversión generada.", MsgBoxStyle.Information, "CONVERSION")
        Return True
    End Function
#End Region

End Class

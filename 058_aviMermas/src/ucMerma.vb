' Builds a stock-loss record from purchase lines of one warehouse and saves it, or shows an
' existing one without edits. The host sets the write-only properties, then calls
' InicializarControl, which fills the loss-type combo and, in mode 7, loads the record named by
' Registro and locks the search controls. Searching fills dgvCompras; entering a purchase row
' fills dgvProductosPE with that purchase's lines and their existence, and clicking a quantity
' cell asks for an amount and copies the line into dgvProductosSEL. The three total text boxes
' hold the running article count, quantity and amount, changed only through
' SumarValoresSeleccionados. Accepting validates the header fields, writes a loss header and one
' detail per selected row, and raises CerrarElControl.
Imports clsAVI7N.clsMantCompras
Imports clsProcGenerales
Imports clsAVI7N.clsMantMermas
Imports clsCapturarValor

Public Class ucMerma
    Dim pCargando As Boolean = True
    ''' <summary>
    ''' While True, dgvCompras_RowEnter skips the product lookup, so filling the purchase grid does
    ''' not query products for a row whose key cell is still empty.
    ''' </summary>
    Dim pCargandoGrid As Boolean = False

    Dim pServidor As String = Nothing
    Dim pBaseDeDatos As String = Nothing

    Dim pDGyCP As DataSet = Nothing

    Dim pAlmacen As Integer = 0
    Dim pAlmacenNombre As String = Nothing

    ''' <summary>
    ''' Key of an existing loss. In mode 0 btnAceptarClick loads it when it is above zero.
    ''' </summary>
    Dim pRegistro As Integer = 0

    ''' <summary>
    ''' Operating mode set by the host. Mode 7 blocks both grid click handlers and the search
    ''' controls, modes 2 and 3 allow saving, and mode 0 with a Registro loads a saved loss.
    ''' </summary>
    Dim pProcesoDeOperacion As Integer = 0

    Dim pUsuario As String = Nothing

    Dim RFC As String = Nothing
    Dim RegimenFiscal As Integer = Nothing
    Dim PersonaFoM As String = Nothing

    ''' <summary>
    ''' Row indexes of the current row in each grid, kept by the RowEnter handlers. The quantity
    ''' click uses pRCompras and pRProducto to colour the purchase and product rows it copies from.
    ''' </summary>
    Dim pRCompras As Integer = 0
    Dim pCCompras As Integer = 0
    Dim pRProducto As Integer = 0
    Dim pCProducto As Integer = 0
    Dim pRPRecibido As Integer = 0
    Dim pCPRecibido As Integer = 0
    ''' <summary>
    ''' Raised after a successful save so the host can remove or close this control.
    ''' </summary>
    Public Event CerrarElControl()
    ''' <summary>
    ''' Gives the purchase search and the per-purchase product lines with their existence.
    ''' </summary>
    Private oMantCompras As New clsALVIVIO.clsMantCompras
    ''' <summary>
    ''' Saves the loss header and details, lists loss types and loads the purchases of a saved loss.
    ''' </summary>
    Private oMantMermas As New clsAVI7N.clsMantMermas
    Private oProcGenerales As New clsProcGenerales.clsProcGenerales

#Region "CONSTANTES"
    ''' <summary>
    ''' Column positions in dgvCompras. rc_Columnas is used as the upper bound of the blank row
    ''' array, which therefore has rc_Columnas + 1 elements.
    ''' </summary>
    Const rc_IdCompraE As Integer = 0
    Const rc_Proveedor As Integer = 1
    Const rc_ProveedorNombre As Integer = 2
    Const rc_Almacen As Integer = 3
    Const rc_AlmacenReceptor As Integer = 4
    Const rc_Fecha As Integer = 5
    Const rc_TDDocumento As Integer = 6
    Const rc_TDDocumentoDescripcion As Integer = 7
    Const rc_SFactura As Integer = 8
    Const rc_NFactura As Integer = 9
    Const rc_Remision As Integer = 10
    Const rc_OrdenDeCompra As Integer = 11
    Const rc_FechaSurtido As Integer = 12
    Const rc_TotalSurtido As Integer = 13
    Const rc_Moneda As Integer = 14
    Const rc_TipoCambio As Integer = 15
    Const rc_PorcDescuento As Integer = 16
    Const rc_CostoFinal As Integer = 17
    Const rc_CostoFinalMN As Integer = 18
    Const rc_PiezasTSuridas As Integer = 19
    Const rc_PiezasTDProveedor As Integer = 20
    Const rc_PiezasATTraspasadas As Integer = 21
    Const rc_PiezasRTTraspasadas As Integer = 22
    Const rc_PiezasATConvertidas As Integer = 23
    Const rc_PiezasRTConvertidas As Integer = 24
    Const rc_PiezasTVendidas As Integer = 25
    Const rc_PiezasTDCliente As Integer = 26
    Const rc_PiezasTAInventario As Integer = 27
    Const rc_PiezasTRInventario As Integer = 28
    Const rc_PiezasTMerma As Integer = 29
    Const rc_PiezasTExistencia As Integer = 30
    Const rc_PiezasTApartado As Integer = 31
    Const rc_Situacion As Integer = 32
    Const rc_FechaIngreso As Integer = 33
    Const rc_UsuarioIngreso As Integer = 34
    Const rc_IdCompraEO As Integer = 35
    Const rc_Columnas As Integer = 36
    '
    Const gp_IdCompraE As Integer = 0
    Const gp_IdCompraD As Integer = 1
    Const gp_Secuencia As Integer = 2
    Const gp_Cantidad As Integer = 3
    Const gp_Producto As Integer = 4
    Const gp_Descripcion As Integer = 5
    Const gp_Presentacion As Integer = 6
    Const gp_Contenido As Integer = 7
    Const gp_CveUnidad As Integer = 8
    Const gp_Unidad As Integer = 9
    Const gp_PrecioUnitario As Integer = 10
    Const gp_Descuento As Integer = 11
    Const gp_ImpuestoR As Integer = 12
    Const gp_ImpuestoT As Integer = 13
    Const gp_Total As Integer = 14
    Const gp_ClaveSAT As Integer = 15
    Const gp_Columnas As Integer = 16

    ''' <summary>
    ''' Column positions in dgvProductosSEL, the lines chosen for the loss. ps_IdMermaD receives the
    ''' detail key returned by the save.
    ''' </summary>
    Const ps_IdMermaD As Integer = 0
    Const ps_IdCompraE As Integer = 1
    Const ps_IdCompraD As Integer = 2
    Const ps_Secuencia As Integer = 3
    Const ps_Cantidad As Integer = 4
    Const ps_Producto As Integer = 5
    Const ps_Descripcion As Integer = 6
    Const ps_Presentacion As Integer = 7
    Const ps_Contenido As Integer = 8
    Const ps_CveUnidad As Integer = 9
    Const ps_Unidad As Integer = 10
    Const ps_PrecioUnitario As Integer = 11
    Const ps_Descuento As Integer = 12
    Const ps_ImpuestoR As Integer = 13
    Const ps_ImpuestoT As Integer = 14
    Const ps_Total As Integer = 15
    Const ps_ClaveSAT As Integer = 16
    Const ps_Borrar As Integer = 17
    Const ps_Columnas As Integer = 18


#End Region

    ''' <summary>
    ''' Moves part of a purchase line's remaining existence into the selection grid. Clicks on
    ''' column 0, on headers, on any column but dgvCantidad, or in mode 7 do nothing.
    ''' </summary>
    Private Sub dgvProductos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductosPE.CellClick
        If Not ((e.ColumnIndex > 0)) Then Exit Sub
        If (e.RowIndex < 0) Then Exit Sub
        If Not (dgvProductosPE.Columns(e.ColumnIndex).Name = "dgvCantidad") Then Exit Sub
        If (pProcesoDeOperacion = 7) Then Exit Sub
        '
        Dim Cantidad As Decimal = 0.0
        Dim CantidadSeleccionada As Decimal = 0.0
        Dim ValorMaximo As Decimal = 0.0
        Dim ValorMinimo As Decimal = 0.0

        Dim CantidadEnteros As Integer = 0
        '
        Cantidad = 0.0
        CantidadSeleccionada = 0.0
        ValorMaximo = 0.0
        ValorMinimo = 0.0
        CantidadEnteros = 0
        ' The amount offered is the line's existence minus what is already selected for the same
        ' IdCompraD, so the same line can be picked several times but never past its existence.
        ' Example: existence 10 with 4 already selected leaves 6.
        If (IsNumeric(dgvProductosPE(gp_Cantidad, e.RowIndex).Value)) Then
            Cantidad = dgvProductosPE(gp_Cantidad, e.RowIndex).Value
            Cantidad -= CantidadSeleccionadaDe(dgvProductosPE(gp_IdCompraD, e.RowIndex).Value)
        End If
        If (CInt(Cantidad) > 0) Then
            ' CInt rounds half to even, so an existence of 2.5 gives 2 and 3.5 gives 4. An
            ' existence below 0.5 gives 0, as the capture of whole pieces would, and gets the
            ' message below.
            CantidadEnteros = CInt(Cantidad)
            ' The capture dialog gets the whole part as its preset value and the exact remainder
            ' as its upper limit, so with a remainder of 6.4 it starts at 6 but accepts up to 6.4,
            ' and at least 0.001.
            ValorMinimo = 0.001
            ValorMaximo = Cantidad
            '
            If (CantidadEnteros > 0) Then
                Dim oCapturarValor As clsCapturaValor
                oCapturarValor = New clsCapturaValor
                oCapturarValor.SeleccionDeIngreso = "C"
                oCapturarValor.ValorEstablecido = CantidadEnteros
                oCapturarValor.ValorMinimo = ValorMinimo
                oCapturarValor.ValorMaximo = ValorMaximo
                oCapturarValor.CapturarValor()
                ' Only an exit code of "A" from the dialog copies the line; any other exit leaves
                ' both grids and the totals unchanged.
                If (oCapturarValor.Salir = "A") Then
                    Dim Existe As Integer = IIf(oCapturarValor.ValorEstablecido > 0, 1, 0)
                    CantidadSeleccionada = oCapturarValor.ValorEstablecido
                    Dim ImporteSeleccionado As Decimal = 0.0
                    Dim Costo As Decimal = 0.0
                    ' Column 10 is gp_PrecioUnitario. The copied Total is this cost times the
                    ' chosen amount, so 3 pieces at 25.50 give 76.50.
                    Costo = dgvProductosPE(10, e.RowIndex).Value
                    ImporteSeleccionado = Costo * CantidadSeleccionada
                    If (Existe > 0) Then
                        ' The purchase and product rows are painted green on yellow to show that
                        ' part of them has been taken into the loss.
                        dgvCompras.Rows(pRCompras).DefaultCellStyle.BackColor = Color.Green
                        dgvCompras.Rows(pRCompras).DefaultCellStyle.ForeColor = Color.Yellow

                        dgvProductosPE.Rows(pRProducto).DefaultCellStyle.BackColor = Color.Green
                        dgvProductosPE.Rows(pRProducto).DefaultCellStyle.ForeColor = Color.Yellow
                        ' A blank row is added first and then filled cell by cell through the ps_
                        ' positions, always on the row just added at the end.
                        Dim LeerDatos(ps_Columnas) As Object
                        dgvProductosSEL.Rows.Add(LeerDatos)
                        dgvProductosSEL.Item(ps_IdCompraE, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE(gp_IdCompraE, e.RowIndex).Value
                        dgvProductosSEL.Item(ps_IdCompraD, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE(gp_IdCompraD, e.RowIndex).Value
                        dgvProductosSEL.Item(ps_Cantidad, dgvProductosSEL.Rows.Count - 1).Value = CantidadSeleccionada
                        dgvProductosSEL.Item(ps_Producto, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE(gp_Producto, e.RowIndex).Value
                        dgvProductosSEL.Item(ps_Descripcion, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE(gp_Descripcion, e.RowIndex).Value
                        dgvProductosSEL.Item(ps_Presentacion, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE(gp_Presentacion, e.RowIndex).Value
                        dgvProductosSEL.Item(ps_Contenido, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE(gp_Contenido, e.RowIndex).Value
                        dgvProductosSEL.Item(ps_CveUnidad, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE(gp_CveUnidad, e.RowIndex).Value
                        dgvProductosSEL.Item(ps_Unidad, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE(gp_Unidad, e.RowIndex).Value
                        dgvProductosSEL.Item(ps_PrecioUnitario, dgvProductosSEL.Rows.Count - 1).Value = Costo
                        dgvProductosSEL.Item(ps_Descuento, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE(gp_Descuento, e.RowIndex).Value
                        dgvProductosSEL.Item(ps_ImpuestoR, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE(gp_ImpuestoR, e.RowIndex).Value
                        dgvProductosSEL.Item(ps_ImpuestoT, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE(gp_ImpuestoT, e.RowIndex).Value
                        dgvProductosSEL.Item(ps_Total, dgvProductosSEL.Rows.Count - 1).Value = ImporteSeleccionado
                        dgvProductosSEL.Item(ps_ClaveSAT, dgvProductosSEL.Rows.Count - 1).Value = dgvProductosPE(gp_ClaveSAT, e.RowIndex).Value
                        '
                        SumarValoresSeleccionados(Existe, CantidadSeleccionada, ImporteSeleccionado)
                    End If
                End If
                ' The dialog object is finalized on every path through this block, whether the
                ' user accepted or not.
                oCapturarValor.Finalizar()
                oCapturarValor = Nothing
                Exit Sub
            End If
        Else
            ' This is reached when the quantity cell rounds to zero or less or is not numeric, or
            ' its existence is already selected.
            MsgBox("No hay existencia para traspaso de mercancia.", MsgBoxStyle.Exclamation, "SIN EXISTENCIA")
        End If

    End Sub

    ''' <summary>
    ''' Removes a selected line when its dgvBorrarS cell is clicked. Mode 7 and clicks on column 0
    ''' or on a header do nothing.
    ''' </summary>
    Private Sub dgvProductosSEL_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductosSEL.CellClick
        If Not ((e.ColumnIndex > 0)) Then Exit Sub
        If (pProcesoDeOperacion = 7) Then Exit Sub
        If Not (dgvProductosSEL.Columns(e.ColumnIndex).Name = "dgvBorrarS") Then Exit Sub
        If (e.RowIndex < 0) Then Exit Sub
        '
        Dim CantidadBorrada As Decimal = 0.0
        Dim ImporteBorrado As Decimal = 0.0
        ' Non-numeric quantity or total cells count as zero, so the totals still lose one article
        ' for the removed row.
        If (IsNumeric(dgvProductosSEL(ps_Cantidad, e.RowIndex).Value)) Then
            CantidadBorrada = dgvProductosSEL(ps_Cantidad, e.RowIndex).Value
        End If
        If (IsNumeric(dgvProductosSEL(ps_Total, e.RowIndex).Value)) Then
            ImporteBorrado = dgvProductosSEL(ps_Total, e.RowIndex).Value
        End If
        ' The totals are corrected before the row is removed because the values are read from that
        ' row. Once it is gone, CantidadSeleccionadaDe again offers its amount on the product
        ' line.
        SumarValoresSeleccionados(-1, -CantidadBorrada, -ImporteBorrado)
        dgvProductosSEL.Rows.Remove(dgvProductosSEL.Rows(e.RowIndex))
    End Sub


    ''' <summary>
    ''' Enables the date panel only while the date checkbox is ticked.
    ''' </summary>
    Private Sub chbPorFecha_CheckedChanged(sender As Object, e As EventArgs) Handles chbPorFecha.CheckedChanged
        If (chbPorFecha.Checked) Then
            pnlFechas.Enabled = True
        Else
            pnlFechas.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The loss is saved only in modes 2 and 3. After a successful save the control raises
    ''' CerrarElControl so its host can close it.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If (pProcesoDeOperacion = 2 Or
            pProcesoDeOperacion = 3) Then
            ' Validation runs before the save, so GrabarMerma is reached only with a loss type,
            ' both texts and at least one selected line.
            If (ValidarInformacion()) Then
                If (GrabarMerma()) Then
                    RaiseEvent CerrarElControl()
                End If
            End If
        End If

    End Sub

    Private Sub btnProcesar_Click(sender As Object, e As EventArgs) Handles btnProcesar.Click
        btnProcesarClick()
    End Sub

    ''' <summary>
    ''' Opens the provider search. The number and name fields change only when a non-blank key comes
    ''' back; the name is taken only when it is not Nothing.
    ''' </summary>
    Private Sub btnBuscarProveedor_Click(sender As Object, e As EventArgs) Handles btnBuscarProveedor.Click
        Dim Llave As Object = Nothing
        Dim Descripcion As Object = Nothing
        BuscarProveedor(Llave, Descripcion)
        If (Not IsNothing(Llave) AndAlso Llave.ToString.Trim.Length > 0) Then
            tbProveedor.Text = Llave.ToString.Trim
            If Not (IsNothing(Descripcion)) Then
                tbNombreProveedor.Text = Descripcion.ToString.Trim
            End If
        End If
    End Sub

    ''' <summary>
    ''' The sender is used late-bound. The Try block ignores any sender that lacks BackColor or
    ''' SelectAll.
    ''' </summary>
    Private Sub CamposDeTexto_GotFocus(sender As Object, e As EventArgs) Handles tbDescripcion.GotFocus, tbMotivo.GotFocus, tbProveedor.GotFocus
        Try
            sender.backcolor = Color.Yellow
            sender.selectall()
        Catch ex As Exception
            '
        End Try
    End Sub

    Private Sub CamposDeTexto_LostFocus(sender As Object, e As EventArgs) Handles tbDescripcion.LostFocus, tbMotivo.LostFocus, tbProveedor.LostFocus
        Try
            sender.backcolor = SystemColors.Window
        Catch ex As Exception
            '
        End Try
    End Sub

    ''' <summary>
    ''' Enter looks up the provider name for a positive numeric key. Any other key goes through
    ''' SoloNumeros, and a returned 0 discards the keystroke.
    ''' </summary>
    Private Sub tbProveedor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbProveedor.KeyPress
        Dim KeyAscii As Short = Asc(UCase(e.KeyChar))
        If (KeyAscii = 13) Then
            Dim Llave As Integer = 0
            '
            If (IsNumeric(tbProveedor.Text)) Then
                Llave = tbProveedor.Text
            End If
            If (Llave > 0) Then
                tbNombreProveedor.Text = mdlProcesosGenerales.BuscarNombreDelProveedor(pBaseDeDatos, pServidor, Llave, RFC, RegimenFiscal, PersonaFoM)
            End If
        Else
            KeyAscii = oProcGenerales.SoloNumeros(KeyAscii)
            If (KeyAscii = 0) Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Records the entered row and loads that purchase's lines from the key in column 0
    ''' (rc_IdCompraE), except while MoverInformacionAPantalla is adding the row.
    ''' </summary>
    Private Sub dgvCompras_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCompras.RowEnter
        Dim Llave As Integer = 0
        pRCompras = e.RowIndex
        pCCompras = e.ColumnIndex
        Llave = dgvCompras(0, e.RowIndex).Value
        If Not (pCargandoGrid) Then
            BuscarProductosDeCompra(Llave)
        End If
    End Sub

    Private Sub dgvProductos_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductosPE.RowEnter
        pRProducto = e.RowIndex
        pCProducto = e.ColumnIndex
    End Sub


    Private Sub dgvProductosRecibidos_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductosSEL.RowEnter
        pRPRecibido = e.RowIndex
        pCPRecibido = e.ColumnIndex
    End Sub

    ''' <summary>
    ''' On leaving the provider box the name is looked up only when the name box is empty and the
    ''' key is a positive number, so a name already shown is kept.
    ''' </summary>
    Private Sub tbProveedor_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles tbProveedor.Validating
        Dim Llave As Integer = 0
        '
        If (IsNumeric(tbProveedor.Text)) Then
            If (IsNumeric(tbProveedor.Text)) Then
                Llave = tbProveedor.Text
            End If
            If (tbNombreProveedor.Text.Trim.Length = 0 And Llave > 0) Then
                tbNombreProveedor.Text = mdlProcesosGenerales.BuscarNombreDelProveedor(pBaseDeDatos, pServidor, Llave, RFC, RegimenFiscal, PersonaFoM)
            End If
        End If
    End Sub


    ''' <summary>
    ''' The write-only properties below only store their values. They must all be set before
    ''' InicializarControl; AlmacenNombre in particular is trimmed there.
    ''' </summary>
    Public WriteOnly Property Servidor As String
        Set(value As String)
            pServidor = value
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos As String
        Set(value As String)
            pBaseDeDatos = value
        End Set
    End Property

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

    Public WriteOnly Property AlmacenNombre As String
        Set(value As String)
            pAlmacenNombre = value
        End Set
    End Property

    Public WriteOnly Property Registro As Integer
        Set(value As Integer)
            pRegistro = value
        End Set
    End Property

    Public WriteOnly Property ProcesoDeOperacion As Integer
        Set(value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property

    Public WriteOnly Property Usuario As String
        Set(value As String)
            pUsuario = value
        End Set
    End Property

#Region "LLAMADA A PROCEDIMIENTOS Y FUNCIONES"
    ''' <summary>
    ''' Saves the header first and then one detail per row of dgvProductosSEL, all linked by the
    ''' IdMermaE returned for the header. The result is False when the header reply is not "OK" or
    ''' when a detail reply is "NOK".
    ''' </summary>
    Private Function GrabarMerma() As Boolean
        GrabarMerma = True
        '
        Dim odrDatos As OleDb.OleDbDataReader = Nothing
        Dim IdMermaE As Integer = 0
        Dim TipoDeMerma As String = Nothing
        Dim Descripcion As Object = Nothing
        Dim Motivo As Object = Nothing
        '
        TipoDeMerma = cmbTipoDeMerma.SelectedValue
        Descripcion = tbDescripcion.Text.Trim
        Motivo = tbMotivo.Text.Trim
        ' The header gets the current time, the selected loss type and the trimmed description and
        ' reason, and its reply row must carry Resultado and IdMermaE.
        odrDatos = oMantMermas.GrabarDatosMermaE(pBaseDeDatos, pServidor, pAlmacen, Now, TipoDeMerma, Descripcion, Motivo, pUsuario)
        If (odrDatos.HasRows) Then
            odrDatos.Read()
            If (odrDatos("Resultado") = "OK") Then
                IdMermaE = CInt(odrDatos("IdMermaE"))
                odrDatos.Close()
                '
                Dim IdCompraE As Integer = 0
                Dim IdCompraD As Integer = 0
                Dim Unidad As Object = Nothing
                Dim Cantidad As Decimal = 0.0
                '
                For Each rowItem As DataGridViewRow In dgvProductosSEL.Rows
                    IdCompraE = 0
                    IdCompraD = 0
                    Unidad = Nothing
                    Cantidad = 0.0
                    '
                    IdCompraE = rowItem.Cells(1).Value
                    IdCompraD = rowItem.Cells(2).Value
                    Unidad = rowItem.Cells(5).Value
                    Cantidad = rowItem.Cells(4).Value
                    odrDatos = oMantMermas.GrabarDatosMermaD(pBaseDeDatos, pServidor, IdMermaE, IdCompraE, IdCompraD, Unidad, Cantidad, pUsuario)
                    If (odrDatos.HasRows) Then
                        odrDatos.Read()
                        ' The first "NOK" ends the loop, so later rows are not sent. Details
                        ' already sent keep the IdMermaD written into their column 0.
                        If (odrDatos("Resultado") = "NOK") Then
                            GrabarMerma = False
                            Exit For
                        Else
                            rowItem.Cells(0).Value = odrDatos("IdMermaD")
                        End If
                    End If
                    odrDatos.Close()
                Next
                '
                If (GrabarMerma) Then
                    MsgBox("Merma generada.", MsgBoxStyle.Information, "MERMA")
                End If
            Else
                GrabarMerma = False
            End If
        End If
        odrDatos.Close()
        If Not (GrabarMerma) Then
            MsgBox("No fue posible generar la merma.", MsgBoxStyle.Exclamation, "MERMA")
        End If
    End Function

    ''' <summary>
    ''' Queries the purchases of the current warehouse for the provider typed in tbProveedor, or
    ''' provider 0 when the box is not numeric. The other filters are passed blank or False.
    ''' </summary>
    Private Function ObtenerInformacion() As OleDb.OleDbDataReader
        Dim ProveedorChar As String = ""
        Dim SFactura As String = ""
        Dim NFactura As String = ""
        Dim ExistePorFecha As Boolean = False
        Dim FechaInicial As Object = Nothing
        Dim FechaFinal As Object = Nothing
        Dim SoloDisponibles As Boolean = False
        Dim SoloDisponiblesPorFecha As Boolean = False
        Dim Proveedor As Integer = 0
        If (IsNumeric(tbProveedor.Text)) Then
            Proveedor = tbProveedor.Text
        End If
        ObtenerInformacion = oMantCompras.ConsultaCompras(pBaseDeDatos, pServidor, pAlmacen, Proveedor, ProveedorChar, SFactura, NFactura, ExistePorFecha, FechaInicial, FechaFinal, SoloDisponibles, SoloDisponiblesPorFecha)
    End Function

    ''' <summary>
    ''' Checks the loss type, short description, detailed reason and selection in that order. It
    ''' stops at the first gap, shows its message and moves the focus to that control.
    ''' </summary>
    Private Function ValidarInformacion() As Boolean
        ValidarInformacion = True
        If (ValidarInformacion) Then
            If (cmbTipoDeMerma.SelectedIndex < 0) Then
                MsgBox("Debe seleccionar un tipo de merma.", MsgBoxStyle.Exclamation, "TIPO DE MERMA")
                ValidarInformacion = False
                cmbTipoDeMerma.Select()
                cmbTipoDeMerma.Focus()
            End If
        End If
        If (ValidarInformacion) Then
            If (tbDescripcion.Text.Trim.Length = 0) Then
                MsgBox("Debe especificar una descripción para el registro.", MsgBoxStyle.Exclamation, "DESCRIPCION BREVE")
                ValidarInformacion = False
                tbDescripcion.Select()
                tbDescripcion.Focus()
            End If
        End If
        If (ValidarInformacion) Then
            If (tbMotivo.Text.Trim.Length = 0) Then
                MsgBox("Debe especificar una descripción detallada del motivo de la merma.", MsgBoxStyle.Exclamation, "DESCRIPCION DETALLADA")
                ValidarInformacion = False
                tbMotivo.Select()
                tbMotivo.Focus()
            End If
        End If
        If (ValidarInformacion) Then
            If (dgvProductosSEL.Rows.Count = 0) Then
                MsgBox("Debe seleccionar productos para el traspaso.", MsgBoxStyle.Exclamation, "SELECCIONE PRODUCTOS")
                ValidarInformacion = False
                dgvProductosSEL.Select()
                dgvProductosSEL.Focus()
            End If
        End If
    End Function


    ''' <summary>
    ''' In mode 0 with a positive Registro, loads the purchases of that saved loss and shows them
    ''' only when a non-empty Compras table comes back.
    ''' </summary>
    Private Sub btnAceptarClick()
        Dim DSSolicitud As New DataSet

        If (pProcesoDeOperacion = 0) Then
            If (pRegistro > 0) Then
                DSSolicitud = oMantMermas.DSConsultaComprasPorMerma(pBaseDeDatos, pServidor, pRegistro)
                If (DSSolicitud.Tables.Count > 0 AndAlso DSSolicitud.Tables.Contains("Compras") AndAlso DSSolicitud.Tables("Compras").Rows.Count > 0) Then
                    MoverInformacionAPantalla(DSSolicitud)
                End If
            End If
        ElseIf (pProcesoDeOperacion = 2) Then
            If (ValidarInformacion()) Then
                Dim IdTraspasoE As Long = GrabarMerma()
                If IdTraspasoE > 0 Then
                    '
                    RaiseEvent CerrarElControl()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' A new search empties all three grids and the three totals before loading, so earlier
    ''' selections and their totals do not carry over.
    ''' </summary>
    Private Sub btnProcesarClick()
        Dim odrDatos As OleDb.OleDbDataReader = Nothing
        dgvCompras.DataSource = Nothing
        dgvCompras.Rows.Clear()
        dgvProductosPE.DataSource = Nothing
        dgvProductosPE.Rows.Clear()
        dgvProductosSEL.DataSource = Nothing
        dgvProductosSEL.Rows.Clear()
        tbArticulos.Text = ""
        tbCantidad.Text = ""
        tbImporteSeleccionado.Text = ""
        odrDatos = ObtenerInformacion()
        If (odrDatos.HasRows) Then
            Dim DSDatos As New DataSet
            DSDatos.Tables.Add("Compras")
            ' The reader is loaded into a table named "Compras" because MoverInformacionAPantalla
            ' reads that table by name.
            DSDatos.Tables("Compras").Load(odrDatos)
            MoverInformacionAPantalla(DSDatos)
        End If
        odrDatos.Close()
    End Sub

    ''' <summary>
    ''' Fills the product grid for one purchase. The "not found" message is shown only when the
    ''' result has no Productos table at all.
    ''' </summary>
    Private Sub BuscarProductosDeCompra(IdCompraE As Integer)
        Dim DSDatos As New DataSet
        DSDatos = oMantCompras.DSConsultaProductosParaTraspaso(pBaseDeDatos, pServidor, IdCompraE)
        If DSDatos.Tables.Contains("Productos") Then
            If (DSDatos.Tables("Productos").Rows.Count > 0) Then
                MoverInformacionDeProductosAPantalla(DSDatos)
            End If
        Else
            MsgBox("El registro no existe.", MsgBoxStyle.Exclamation, "REGISTRO NO ENCONTRADO")
        End If
    End Sub

    ''' <summary>
    ''' Shows a modal search over AVI010PRV keyed by Proveedor with Nombre as its text. The results
    ''' are read after the dialog closes, and any error while reading them gives empty strings.
    ''' </summary>
    Private Sub BuscarProveedor(ByRef Llave As Object, ByRef Descripcion As Object)
        Dim oCatalogo As New clsBuscar.frmBuscar
        '
        With oCatalogo
            .UcBuscar1.BaseDeDatos = pBaseDeDatos
            .UcBuscar1.Servidor = pServidor
            .UcBuscar1.TablaOVista = "AVI010PRV"
            .UcBuscar1.CampoLlave = "Proveedor"
            .UcBuscar1.CampoDescripcion = "Nombre"
            .Visible = False
            .StartPosition = FormStartPosition.CenterScreen
            .ShowDialog(Me)

            Try
                If (Len(.UcBuscar1.Registro) > 0) Then
                    Llave = .UcBuscar1.Registro
                    Descripcion = .UcBuscar1.Descripcion
                End If
            Catch ex As Exception
                Llave = ""
                Descripcion = ""
            End Try
        End With

        oCatalogo.Dispose()
    End Sub

    ''' <summary>
    ''' Locks the purchase search for mode 7, where the loaded loss is only shown.
    ''' </summary>
    Private Sub ControlesConsulta()
        btnBuscarProveedor.Enabled = False
        tbProveedor.Enabled = False
        btnProcesar.Enabled = False
        chbPorFecha.Enabled = False
        pnlFechas.Enabled = False
    End Sub

    ''' <summary>
    ''' Sums the chosen quantities of every selection row with the given IdCompraD, skipping rows
    ''' whose key or quantity is not numeric. Example: rows of 2 and 3 for the same line give 5.
    ''' </summary>
    Private Function CantidadSeleccionadaDe(IdCompraD As Object) As Decimal
        CantidadSeleccionadaDe = 0.0
        For Each rowItem As DataGridViewRow In dgvProductosSEL.Rows
            If (IsNumeric(rowItem.Cells(ps_IdCompraD).Value) AndAlso IsNumeric(rowItem.Cells(ps_Cantidad).Value)) Then
                If (rowItem.Cells(ps_IdCompraD).Value = IdCompraD) Then
                    CantidadSeleccionadaDe += rowItem.Cells(ps_Cantidad).Value
                End If
            End If
        Next
    End Function
#End Region

#Region "INICIALIZACION DE PANTALLA"
    ''' <summary>
    ''' Mode 7 is changed to 0 for the duration of btnAceptarClick so that call takes its loading
    ''' path, and is restored to 7 afterwards so the grid clicks stay blocked.
    ''' </summary>
    Public Sub InicializarControl()
        tbAlmacen.Text = pAlmacen
        tbAlmacenNombre.Text = pAlmacenNombre.Trim
        pCargando = True
        LlenaCombo()
        If (pProcesoDeOperacion = 0 Or
            pProcesoDeOperacion = 2) Then
            '
        ElseIf (pProcesoDeOperacion = 3) Then
            pProcesoDeOperacion = 0
            pProcesoDeOperacion = 3
        ElseIf (pProcesoDeOperacion = 4) Then
            pProcesoDeOperacion = 0
            pProcesoDeOperacion = 4
        ElseIf (pProcesoDeOperacion = 7) Then
            pProcesoDeOperacion = 0
            btnAceptarClick()
            ControlesConsulta()
            pProcesoDeOperacion = 7
        End If
        pCargando = False
    End Sub

    ''' <summary>
    ''' Binds the loss types with TipoDeMerma as the value that GrabarMerma reads through
    ''' SelectedValue. SelectedIndex -1 leaves nothing chosen, so ValidarInformacion makes the user
    ''' pick one.
    ''' </summary>
    Private Sub LlenaCombo()
        Dim odrDatos As OleDb.OleDbDataReader = Nothing
        Dim DSLista As New DataSet
        odrDatos = oMantMermas.ConsultaTiposDeMerma(pBaseDeDatos, pServidor)
        If (odrDatos.HasRows) Then
            DSLista.Tables.Add("TDM")
            DSLista.Tables("TDM").Load(odrDatos)
            If (DSLista.Tables.Contains("TDM") AndAlso DSLista.Tables("TDM").Rows.Count > 0) Then
                cmbTipoDeMerma.DataSource = DSLista.Tables("TDM")
                cmbTipoDeMerma.ValueMember = "TipoDeMerma"
                cmbTipoDeMerma.DisplayMember = "Descripcion"
                cmbTipoDeMerma.SelectedIndex = -1
            End If
        End If
        odrDatos.Close()
    End Sub
#End Region

#Region "DESPLIEGUE DE DATOS"
    ''' <summary>
    ''' Only row 0 of the Compras table is shown in dgvCompras. Any Productos table is appended to
    ''' the selection grid as saved loss lines, and its counts are added to the totals.
    ''' </summary>
    Private Sub MoverInformacionAPantalla(dsData As DataSet)
        dgvCompras.Rows.Clear()
        dgvCompras.DataSource = Nothing
        Dim row As DataRow
        Dim LeerDatos(rc_Columnas) As Object
        row = dsData.Tables("Compras").Rows(0)
        pCargandoGrid = True
        dgvCompras.Rows.Add(LeerDatos)
        dgvCompras(rc_IdCompraE, dgvCompras.Rows.Count - 1).Value = row("IdCompraE")
        dgvCompras(rc_Proveedor, dgvCompras.Rows.Count - 1).Value = row("Proveedor")
        dgvCompras(rc_ProveedorNombre, dgvCompras.Rows.Count - 1).Value = row("ProveedorNombre").ToString.Trim
        dgvCompras(rc_Almacen, dgvCompras.Rows.Count - 1).Value = row("AlmacenCompra")
        dgvCompras(rc_AlmacenReceptor, dgvCompras.Rows.Count - 1).Value = row("AlmacenNombreCompra").ToString.Trim
        dgvCompras(rc_Fecha, dgvCompras.Rows.Count - 1).Value = row("Fecha")
        dgvCompras(rc_TDDocumento, dgvCompras.Rows.Count - 1).Value = row("TipoDeDocumento")
        dgvCompras(rc_TDDocumentoDescripcion, dgvCompras.Rows.Count - 1).Value = row("TipoDeDocumentoDescripcion").ToString.Trim
        dgvCompras(rc_SFactura, dgvCompras.Rows.Count - 1).Value = row("SFactura")
        dgvCompras(rc_NFactura, dgvCompras.Rows.Count - 1).Value = row("NFactura")
        dgvCompras(rc_Remision, dgvCompras.Rows.Count - 1).Value = row("Remision")
        dgvCompras(rc_OrdenDeCompra, dgvCompras.Rows.Count - 1).Value = row("OrdenDeCompra")
        dgvCompras(rc_FechaSurtido, dgvCompras.Rows.Count - 1).Value = row("FechaSurtido")
        dgvCompras(rc_TotalSurtido, dgvCompras.Rows.Count - 1).Value = row("TotalSurtido")
        dgvCompras(rc_Moneda, dgvCompras.Rows.Count - 1).Value = row("Moneda")
        dgvCompras(rc_TipoCambio, dgvCompras.Rows.Count - 1).Value = row("TipoCambio")
        dgvCompras(rc_PorcDescuento, dgvCompras.Rows.Count - 1).Value = row("PorcentajeDescuento")
        dgvCompras(rc_CostoFinal, dgvCompras.Rows.Count - 1).Value = row("CostoFinal")
        dgvCompras(rc_CostoFinalMN, dgvCompras.Rows.Count - 1).Value = row("CostoFinalMN")
        dgvCompras(rc_PiezasTSuridas, dgvCompras.Rows.Count - 1).Value = row("PiezasTSurtidas")
        dgvCompras(rc_PiezasTDProveedor, dgvCompras.Rows.Count - 1).Value = row("PiezasTDProveedor")
        dgvCompras(rc_PiezasATTraspasadas, dgvCompras.Rows.Count - 1).Value = row("PiezasATTraspasadas")
        dgvCompras(rc_PiezasRTTraspasadas, dgvCompras.Rows.Count - 1).Value = row("PiezasRTTraspasadas")
        dgvCompras(rc_PiezasATConvertidas, dgvCompras.Rows.Count - 1).Value = row("PiezasATConvertidas")
        dgvCompras(rc_PiezasRTConvertidas, dgvCompras.Rows.Count - 1).Value = row("PiezasRTConvertidas")
        dgvCompras(rc_PiezasTVendidas, dgvCompras.Rows.Count - 1).Value = row("PiezasTVendidas")
        dgvCompras(rc_PiezasTDCliente, dgvCompras.Rows.Count - 1).Value = row("PiezasTDCliente")
        dgvCompras(rc_PiezasTAInventario, dgvCompras.Rows.Count - 1).Value = row("PiezasTAInventario")
        dgvCompras(rc_PiezasTRInventario, dgvCompras.Rows.Count - 1).Value = row("PiezasTRInventario")
        dgvCompras(rc_PiezasTMerma, dgvCompras.Rows.Count - 1).Value = row("PiezasTMerma")
        dgvCompras(rc_PiezasTExistencia, dgvCompras.Rows.Count - 1).Value = row("PiezasTExistencia")
        dgvCompras(rc_PiezasTApartado, dgvCompras.Rows.Count - 1).Value = row("PiezasTApartado")
        dgvCompras(rc_Situacion, dgvCompras.Rows.Count - 1).Value = row("Situacion")
        dgvCompras(rc_FechaIngreso, dgvCompras.Rows.Count - 1).Value = row("FechaIngreso")
        dgvCompras(rc_UsuarioIngreso, dgvCompras.Rows.Count - 1).Value = row("UsuarioIngreso")
        If (IsNumeric(row("IdCompraEO"))) Then
            dgvCompras(rc_IdCompraEO, dgvCompras.Rows.Count - 1).Value = row("IdCompraEO")
        End If
        '
        If (row("Situacion") = "C") Then
            dgvCompras.Rows(dgvCompras.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Gold
        ElseIf (row("Situacion") = "I") Then
            dgvCompras.Rows(dgvCompras.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Chartreuse
        End If
        '
        Dim FechaVencimiento As Date = Nothing
        Dim DiasDeCredito As Integer = 0
        Dim AplicarPartirDe As Date = Nothing
        If (row("TotalSurtido") = row("Pagado")) Then
            dgvCompras.Rows(dgvCompras.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Green
            dgvCompras.Rows(dgvCompras.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Gold
        ElseIf (row("TotalSurtido") > row("Pagado") And row("Pagado") >= 0) Then
            ' The due day is APartirDe plus the credit days. While it still lies after Now the row
            ' is red on gold, otherwise gold on red. Example: a start 10 days ago with 30 credit
            ' days is still within term, so the row is red on gold.
            If (IsDate(row("APartirDe"))) Then
                DiasDeCredito = row("Equivalencia en dias")
                AplicarPartirDe = row("APartirDe")
                If (DateAdd(DateInterval.Day, DiasDeCredito, AplicarPartirDe) > Now) Then
                    dgvCompras.Rows(dgvCompras.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Red
                    dgvCompras.Rows(dgvCompras.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Gold
                Else
                    dgvCompras.Rows(dgvCompras.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Gold
                    dgvCompras.Rows(dgvCompras.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Red
                End If
            End If
        End If
        pCargandoGrid = False
        Dim NArticulos As Integer = 0
        Dim NCantidad As Decimal = 0.0
        Dim NImporte As Decimal = 0.0
        '
        If (dsData.Tables.Contains("Productos") AndAlso dsData.Tables("Productos").Rows.Count > 0) Then
            ' Each Productos row adds one article, its PiezasSurtidas and its DTotalFinalMN to the
            ' local sums, which are passed to SumarValoresSeleccionados once after the loop.
            For Each row In dsData.Tables("Productos").Rows
                Dim LeerDatos2(16) As Object
                dgvProductosSEL.Rows.Add(LeerDatos2)
                dgvProductosSEL(ps_IdCompraE, dgvProductosSEL.Rows.Count - 1).Value = row("IdCompraE")
                dgvProductosSEL(ps_IdCompraD, dgvProductosSEL.Rows.Count - 1).Value = row("IdCompraD")
                dgvProductosSEL(ps_Cantidad, dgvProductosSEL.Rows.Count - 1).Value = row("PiezasSurtidas")
                NCantidad += row("PiezasSurtidas")
                dgvProductosSEL(ps_Producto, dgvProductosSEL.Rows.Count - 1).Value = row("Producto").ToString.Trim
                NArticulos += 1
                dgvProductosSEL(ps_Descripcion, dgvProductosSEL.Rows.Count - 1).Value = row("Descripcion").ToString.Trim
                dgvProductosSEL(ps_Presentacion, dgvProductosSEL.Rows.Count - 1).Value = row("Presentacion")
                dgvProductosSEL(ps_Contenido, dgvProductosSEL.Rows.Count - 1).Value = row("ContenidoDeLaPresentacion")
                dgvProductosSEL(ps_CveUnidad, dgvProductosSEL.Rows.Count - 1).Value = row("ClaveUnidad")
                dgvProductosSEL(ps_Unidad, dgvProductosSEL.Rows.Count - 1).Value = row("ClaveUnidadNombre")
                dgvProductosSEL(ps_PrecioUnitario, dgvProductosSEL.Rows.Count - 1).Value = row("DPrecioFinalMN")
                dgvProductosSEL(ps_Descuento, dgvProductosSEL.Rows.Count - 1).Value = row("DImporteDescuentoMN")
                dgvProductosSEL(ps_ImpuestoR, dgvProductosSEL.Rows.Count - 1).Value = row("DImpRetUnitarioMN")
                dgvProductosSEL(ps_ImpuestoT, dgvProductosSEL.Rows.Count - 1).Value = row("DImpTraUnitarioMN")
                dgvProductosSEL(ps_Total, dgvProductosSEL.Rows.Count - 1).Value = row("DTotalFinalMN")
                NImporte += row("DTotalFinalMN")
                dgvProductosSEL(ps_ClaveSAT, dgvProductosSEL.Rows.Count - 1).Value = row("ClaveProdServ")
            Next
            SumarValoresSeleccionados(NArticulos, NCantidad, NImporte)
        End If
        dgvCompras.AutoResizeColumns()
        dgvProductosPE.AutoResizeColumns()
        dgvProductosSEL.AutoResizeColumns()
    End Sub


    ''' <summary>
    ''' Replaces the product grid with one purchase's lines, skipping rows without a numeric
    ''' IdCompraD. The grid is hidden while it is refilled, and the selection grid is left as it is.
    ''' </summary>
    Private Sub MoverInformacionDeProductosAPantalla(dsData As DataSet)
        dgvProductosPE.Visible = False
        dgvProductosPE.Rows.Clear()
        '
        Dim ImpRetPartida As Decimal = 0.0
        Dim ImpTraPartida As Decimal = 0.0
        Dim CostoFinalPartida As Decimal = 0.0
        For Each row As DataRow In dsData.Tables("Productos").Rows
            If (IsNumeric(row("IdCompraD"))) Then
                With dgvProductosPE
                    Dim LeerDatos2(16) As Object
                    dgvProductosPE.Rows.Add(LeerDatos2)
                    dgvProductosPE(gp_IdCompraE, dgvProductosPE.Rows.Count - 1).Value = row("IdCompraE")
                    dgvProductosPE(gp_IdCompraD, dgvProductosPE.Rows.Count - 1).Value = row("IdCompraD")
                    ' PiezasExistencia goes into gp_Cantidad, the figure the quantity click treats
                    ' as the line's existence.
                    dgvProductosPE(gp_Cantidad, dgvProductosPE.Rows.Count - 1).Value = row("PiezasExistencia")
                    dgvProductosPE(gp_Producto, dgvProductosPE.Rows.Count - 1).Value = row("Producto").ToString.Trim
                    dgvProductosPE(gp_Descripcion, dgvProductosPE.Rows.Count - 1).Value = row("Descripcion").ToString.Trim
                    dgvProductosPE(gp_Presentacion, dgvProductosPE.Rows.Count - 1).Value = row("Presentacion").ToString.Trim
                    dgvProductosPE(gp_Contenido, dgvProductosPE.Rows.Count - 1).Value = row("ContenidoDeLaPresentacion").ToString.Trim
                    dgvProductosPE(gp_CveUnidad, dgvProductosPE.Rows.Count - 1).Value = row("ClaveUnidad").ToString.Trim
                    dgvProductosPE(gp_Unidad, dgvProductosPE.Rows.Count - 1).Value = row("ClaveUnidadNombre")
                    dgvProductosPE(gp_PrecioUnitario, dgvProductosPE.Rows.Count - 1).Value = row("DCostoFinal")
                    dgvProductosPE(gp_Descuento, dgvProductosPE.Rows.Count - 1).Value = row("DPorcentajeDescuento")
                    dgvProductosPE(gp_ImpuestoR, dgvProductosPE.Rows.Count - 1).Value = row("DImpRetUnitario")
                    ImpRetPartida += row("DImpRetUnitario")
                    dgvProductosPE(gp_ImpuestoT, dgvProductosPE.Rows.Count - 1).Value = row("DImpTraUnitario")
                    ImpTraPartida += row("DImpTraUnitario")
                    dgvProductosPE(gp_Total, dgvProductosPE.Rows.Count - 1).Value = row("DCostoFinal")
                    CostoFinalPartida += row("DCostoFinal")
                    dgvProductosPE(gp_ClaveSAT, dgvProductosPE.Rows.Count - 1).Value = row("ClaveProdServ")
                End With
            End If
        Next
        dgvCompras.AutoResizeColumns()
        dgvProductosPE.AutoResizeColumns()
        dgvProductosPE.Refresh()
        dgvProductosPE.Visible = True
        dgvProductosSEL.AutoResizeColumns()
    End Sub

    ''' <summary>
    ''' Adds signed changes to the totals held in the three text boxes, reading each current value
    ''' back from its box and counting non-numeric text as zero. Example: 2, 5.000 and 150.00 plus
    ''' (1, 3, 90) become 3, 8.000 and 240.00; negative arguments subtract.
    ''' </summary>
    Private Sub SumarValoresSeleccionados(NArticulos As Integer, NCantidad As Decimal, NImporte As Decimal)
        Dim Articulos As Integer = 0
        Dim Cantidad As Decimal = 0.0
        Dim Importe As Decimal = 0.0
        If (IsNumeric(tbArticulos.Text)) Then
            Articulos = tbArticulos.Text
        End If
        If (IsNumeric(tbCantidad.Text)) Then
            Cantidad = tbCantidad.Text
        End If
        If (IsNumeric(tbImporteSeleccionado.Text)) Then
            Importe = tbImporteSeleccionado.Text
        End If
        Articulos += NArticulos
        Cantidad += NCantidad
        Importe += NImporte
        ' The formats give the count no decimals, the quantity three and the amount two, matching
        ' the 0.001 step of the capture dialog.
        tbArticulos.Text = Format(Articulos, "###,###,###,##0")
        tbCantidad.Text = Format(Cantidad, "###,###,###,##0.000")
        tbImporteSeleccionado.Text = Format(Importe, "###,###,###,##0.00")
    End Sub

#End Region


End Class

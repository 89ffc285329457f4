Imports System.Data.OleDb
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.TabHeaderItem
Imports clsEspere
Imports mdlDefinicionesGlobales

''' <summary>
''' Presents one stored purchase order in a grid and lets staff edit its lines before printing or
''' deleting it. The host sets the write-only connection and order properties and calls
''' InicializarControl to fill the currency and exchange-rate lists. The Load handler then reads the
''' order through oMantPedidos, copies its rows into the grid via MoverPedidoASolicitados, and shows
''' either the print or the delete button depending on pProcesoDeOperacion. Grid cells are
''' read-only, so CellClick makes each edit through a lookup or capture dialog, writes formatted
''' text back into the row and re-runs SumarizaTotalesArticulosS. The currency check box sets
''' pMonedaVenta and pTdCSel, which the registration path stamps onto every detail row when it
''' splits the grid into one new order per supplier.
''' </summary>
Public Class ucOrdenDeCompraMCB
    ''' <summary>
    ''' Raised only after BorrarPedido reports "OK", so the host can remove the control once its
    ''' order no longer exists.
    ''' </summary>
    Event CerrarElControl()
    ''' <summary>
    ''' Holds the "Pedido" table filled once in Load; MoverPedidoASolicitados reads it to build the
    ''' grid rows.
    ''' </summary>
    Dim dsPedido As New DataSet
    Dim pServidor = Nothing
    Dim pBaseDeDatos = Nothing
    Dim pDGyCP As New DataSet
    Dim pAlmacen As Integer = 0
    Dim pIdPedidoE As Integer = 0
    Dim pUsuario = Nothing
    Dim pPFIJO = Nothing
    Dim pMonedaNacional As String = ""
    Dim pProcesoDeOperacion As Integer = 0
    ''' <summary>
    ''' Currency code stamped on registered detail rows; it starts as "MXN" and is replaced by pMON
    ''' or by the reader's Moneda when the currency check box changes.
    ''' </summary>
    Dim pMonedaVenta As Object = "MXN"
    ''' <summary>
    ''' Exchange rate paired with pMonedaVenta; it is 1 for national currency, so multiplying a
    ''' foreign price by it gives the national price, e.g. 10 × 17.5 = 175.
    ''' </summary>
    Dim pTdCSel As Decimal = 1
    Dim dsArticulos As DataSet = New DataSet

    ''' <summary>
    ''' Column indexes into dgvArticulosS; they follow the order of the Columns.AddRange call in the
    ''' designer, so adding or reordering a grid column means renumbering these.
    ''' </summary>
    Const gp_IdPedidoE = 0
    Const gp_IdPedidoD = 1
    Const gp_Proveedor = 2
    Const gp_ProveedorNombre = 3
    Const gp_ClaveProdServ = 4
    Const gp_Producto = 5
    Const gp_Descripcion = 6
    Const gp_Cantidad = 7
    Const gp_ClaveUnidad = 8
    Const gp_Moneda = 9
    Const gp_TipoCambio = 10
    Const gp_PrecioUnitario = 11
    Const gp_PrecioUnitarioMN = 12
    Const gp_TotalAPagar = 13
    Const gp_TotalAPagarMN = 14
    Const gp_IdVentaE = 15
    Const gp_IdVentaD = 16
    Const gp_CostoAsignado = 17
    Const gp_Cliente = 18
    Const gp_ClienteNombre = 19

    ''' <summary>
    ''' Upper bound used when sizing the row array in MoverPedidoASolicitados.
    ''' </summary>
    Const gp_Columnas = 20

    ''' <summary>
    ''' Server name handed to every data and print call; like the other setters it must be assigned
    ''' before the control loads, because Load queries the order straight away.
    ''' </summary>
    Public WriteOnly Property SRV() As Object
        Set(value As Object)
            pServidor = value
        End Set
    End Property

    ''' <summary>
    ''' Database name paired with SRV in every data and print call.
    ''' </summary>
    Public WriteOnly Property BDD() As Object
        Set(value As Object)
            pBaseDeDatos = value
        End Set
    End Property

    ''' <summary>
    ''' Passed untouched to clsMostrarOC whenever an order is printed.
    ''' </summary>
    Public WriteOnly Property DGyCP() As DataSet
        Set(value As DataSet)
            pDGyCP = value
        End Set
    End Property

    ''' <summary>
    ''' Read only by RegistrarPedidoE, when a new order header is created.
    ''' </summary>
    Public WriteOnly Property Almacen() As Integer
        Set(value As Integer)
            pAlmacen = value
        End Set
    End Property

    ''' <summary>
    ''' Order whose lines Load reads; it is also the order deleted by btnEliminar and printed by
    ''' btnImprimir.
    ''' </summary>
    Public WriteOnly Property IdPedidoE() As Integer
        Set(value As Integer)
            pIdPedidoE = value
        End Set
    End Property

    ''' <summary>
    ''' Written into new order headers, both in the temporary PedidosE table and through
    ''' ActualizarRegistroPedidoEncabezado.
    ''' </summary>
    Public WriteOnly Property Usuario() As Object
        Set(value As Object)
            pUsuario = value
        End Set
    End Property

    Public WriteOnly Property PFIJO() As Object
        Set(value As Object)
            pPFIJO = value
        End Set
    End Property

    Public WriteOnly Property MonedaNacional() As String
        Set(value As String)
            pMonedaNacional = value
        End Set
    End Property

    ''' <summary>
    ''' Chooses the button set in Load: 7 shows only Imprimir, 4 shows only Eliminar.
    ''' </summary>
    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property

    ''' <summary>
    ''' Checking the box copies one supplier to every row; unchecking it offers to blank the
    ''' supplier of every row.
    ''' </summary>
    Private Sub chbMismoProveedor_CheckedChanged(sender As Object, e As EventArgs) Handles chbMismoProveedor.CheckedChanged
        Dim nProveedor As Integer = 0
        Dim vNombreProveedor = Nothing

        If chbMismoProveedor.Checked Then
            ' Scans rows until the first one with a non-blank supplier name; nProveedor keeps the
            ' last numeric code seen up to and including that row, so rows ("", "") then (12,
            ' "Norte") give the pair 12 and "Norte".
            For Each row As DataGridViewRow In dgvArticulosS.Rows
                If IsNumeric(row.Cells(gp_Proveedor).Value) Then
                    nProveedor = row.Cells(gp_Proveedor).Value
                End If
                If row.Cells(gp_ProveedorNombre).Value.ToString.Trim.Length > 0 Then
                    vNombreProveedor = row.Cells(gp_ProveedorNombre).Value.ToString.Trim
                    Exit For
                End If
            Next
            ' When no numeric supplier is found nothing is copied and the box stays checked.
            If nProveedor > 0 Then
                For Each row As DataGridViewRow In dgvArticulosS.Rows
                    row.Cells(gp_Proveedor).Value = nProveedor
                    row.Cells(gp_ProveedorNombre).Value = vNombreProveedor
                Next
            Else
                MsgBox("No se ha encontrado ningun proveedor asignado. Seleccione al menos uno.", MsgBoxStyle.Critical, "PROVEEDOR NO ASIGNADO")
            End If
        Else
            ' The default button is No, so pressing Enter keeps the suppliers; clearing leaves
            ' empty strings, which ValidarProveedor later rejects as non-numeric.
            If MsgBox("Desea limpiar la informacion de todos los proveedores seleccionados?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "LIMIAR PROVEEDORES") = MsgBoxResult.Yes Then
                For Each row As DataGridViewRow In dgvArticulosS.Rows
                    row.Cells(gp_Proveedor).Value = ""
                    row.Cells(gp_ProveedorNombre).Value = ""
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Switches between national currency and a chosen foreign one, setting the pMonedaVenta and
    ''' pTdCSel that registration later copies onto each detail row.
    ''' </summary>
    Private Sub chbMonedaNacional_CheckedChanged(sender As Object, e As EventArgs) Handles chbMonedaNacional.CheckedChanged
        If chbMonedaNacional.Checked Then
            cmbMoneda.Enabled = False
            cmbMoneda.Visible = False
            ' Index -1 clears the foreign selection so nothing stays selected while the list is
            ' hidden.
            cmbMoneda.SelectedIndex = -1
            tbMonedaNacional.Visible = True
            pMonedaVenta = pMON
            pTdCSel = 1
        Else
            cmbMoneda.Enabled = True
            cmbMoneda.Visible = True
            tbMonedaNacional.Visible = False
            '
            If cmbMoneda.Items.Count > 0 Then
                cmbMoneda.SelectedIndex = 0
                Dim oMantHistoricoMonedas As New clsALVIVIO.clsMantHistoricoMonedas
                Dim oDatos As OleDbDataReader = Nothing
                ' Reads the stored rate record for the selected currency; only the first row
                ' returned is read.
                oDatos = oMantHistoricoMonedas.TipoDeCambioPorMoneda(pBaseDeDatos, pServidor, cmbMoneda.SelectedValue)
                If oDatos.HasRows Then
                    oDatos.Read()
                    Dim vFecha = oDatos("Fecha")
                    Dim vHora = oDatos("Hora")
                    Dim nValorDeCompra As Decimal = oDatos("ValorDeCompra")
                    Dim nValorDeVenta As Decimal = oDatos("ValorDeVenta")
                    Dim nValorPromedio As Decimal = oDatos("ValorPromedio")
                    pMonedaVenta = oDatos("Moneda").ToString.Trim
                    ' The Usar flags choose which of the three stored values becomes pTdCSel, e.g.
                    ' UsarVV with ValorDeVenta 17.25 gives pTdCSel = 17.25. If no flag is set, or
                    ' the reader has no rows, pTdCSel keeps its previous value.
                    If oDatos("UsarVC") Then
                        pTdCSel = oDatos("ValorDeCompra")
                    ElseIf oDatos("UsarVV") Then
                        pTdCSel = oDatos("ValorDeVenta")
                    ElseIf oDatos("UsarVP") Then
                        pTdCSel = oDatos("ValorPromedio")
                    End If
                End If
                ' The message appears whether or not a rate row came back, so the user always sees
                ' which currency and rate will be applied.
                MsgBox("Verifique el tipo de cambio si su venta sera en moneda extranjera." & vbNewLine & vbNewLine & "Moneda seleccionada [" & pMonedaVenta.trim & "]. TipoDeCambio [" & Format(pTdCSel, "###,###,###,##0.00##") & "]", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "VENTA EN MONEDA EXTRANJERA")
            Else
                ' With an empty currency list the control falls back to national currency at rate
                ' 1 even though the box is unchecked.
                pMonedaVenta = pMON
                pTdCSel = 1
            End If
        End If
        '
        MostrarColumnasSegunMonedaArticulosS()
    End Sub

    ''' <summary>
    ''' The grid uses EditProgrammatically, so every change to a row goes through this handler; the
    ''' clicked column's Name picks the action, and header clicks (index -1) are ignored.
    ''' </summary>
    Private Sub dgvArticulosS_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvArticulosS.CellClick
        If e.ColumnIndex >= 0 And e.RowIndex >= 0 Then
            If dgvArticulosS.Columns(e.ColumnIndex).Name = "dgvProveedor" Then
                Dim vTabla = "AVI010PRV"
                Dim vTituloConsulta = "Proveedor"
                Dim vNombre = "Nombre"
                Dim vId = Nothing
                Dim vNombreValor = Nothing
                Dim oBuscarProveedor As New clsBuscarProveedor.clsBuscarProveedor
                '
                oBuscarProveedor.BuscarProveedor(pServidor, pBaseDeDatos, vTabla, vTituloConsulta, vNombre, vId, vNombreValor)
                ' The lookup's outputs reach the row only when a non-blank id and a name both came
                ' back; otherwise the row is unchanged, though its colour check still runs.
                If IsNothing(vId) = False Then
                    If vId.ToString.Trim.Length > 0 Then
                        If IsNothing(vNombreValor) = False Then
                            dgvArticulosS.Item(gp_Proveedor, e.RowIndex).Value = vId
                            dgvArticulosS.Item(gp_ProveedorNombre, e.RowIndex).Value = vNombreValor.ToString.Trim
                        End If
                    End If
                End If
                '
                VerificaInformacionActualizada(e.RowIndex)
            ElseIf dgvArticulosS.Columns(e.ColumnIndex).Name = "dgvCantidad" Then
                ' Index 7 is gp_Cantidad; the current quantity and unit price are read back from
                ' the cell text.
                Dim nCantidadNueva As Decimal = dgvArticulosS.Item(7, e.RowIndex).Value
                Dim nPrecioUnitario As Decimal = dgvArticulosS.Item(gp_PrecioUnitario, e.RowIndex).Value
                Dim nTotalAPagar As Decimal = 0
                '
                Dim oCapturarCantidad As New frmCapturarCantidad
                ' The dialog opens with the current quantity, and its Cantidad property is read
                ' again after it closes.
                oCapturarCantidad.Cantidad = dgvArticulosS.Item(e.ColumnIndex, e.RowIndex).Value
                oCapturarCantidad.ShowDialog()
                '
                nCantidadNueva = oCapturarCantidad.Cantidad
                ' National price and total are the foreign values multiplied by pTdCSel; e.g.
                ' price 12.50 and new quantity 4 at rate 1 write "4.000", "12.50" to both price
                ' columns and "50.00" to both totals.
                nTotalAPagar = nPrecioUnitario * nCantidadNueva
                '
                dgvArticulosS.Item(7, e.RowIndex).Value = Format(nCantidadNueva, "###,###,###,##0.000")
                dgvArticulosS.Item(gp_PrecioUnitario, e.RowIndex).Value = Format(nPrecioUnitario, "###,###,###,##0.00####")
                dgvArticulosS.Item(gp_PrecioUnitarioMN, e.RowIndex).Value = Format(nPrecioUnitario * pTdCSel, "###,###,###,##0.00####")
                dgvArticulosS.Item(gp_TotalAPagar, e.RowIndex).Value = Format(nTotalAPagar, "###,###,###,##0.00####")
                dgvArticulosS.Item(gp_TotalAPagarMN, e.RowIndex).Value = Format(nTotalAPagar * pTdCSel, "###,###,###,##0.00####")
                ' Marks the row as priced, which ValidarCostoAsignado requires before
                ' registration.
                dgvArticulosS.Item(gp_CostoAsignado, e.RowIndex).Value = True
                VerificaInformacionActualizada(e.RowIndex)
                ' Totals are recomputed from the cell text after each edit, so the footer matches
                ' the grid.
                SumarizaTotalesArticulosS()
            ElseIf dgvArticulosS.Columns(e.ColumnIndex).Name = "dgvPrecioFinalMN" Then
                Dim nCantidad As Decimal = dgvArticulosS.Item(7, e.RowIndex).Value
                Dim nPrecioCliente As Decimal = 0
                Dim nPrecioNuevo As Decimal = 0
                Dim nTotalAPagar As Decimal = 0
                Dim nImporteMN As Decimal = 0
                '
                Dim oCapturarPrecio As New frmCapturarPrecio
                oCapturarPrecio.Precio = dgvArticulosS.Item(e.ColumnIndex, e.RowIndex).Value
                oCapturarPrecio.ShowDialog()
                '
                nPrecioCliente = oCapturarPrecio.Precio
                ' The captured price is in the selected currency and the national figures multiply
                ' it by pTdCSel; e.g. price 10, quantity 3 and rate 17.5 give unit 10.00, unit MN
                ' 175.00, total 30.00 and total MN 525.00.
                nPrecioNuevo = oCapturarPrecio.Precio * pTdCSel
                nTotalAPagar = nPrecioCliente * nCantidad
                nImporteMN = nPrecioCliente * nCantidad * pTdCSel
                '
                dgvArticulosS.Item(gp_PrecioUnitario, e.RowIndex).Value = Format(nPrecioCliente, "###,###,###,##0.00####")
                dgvArticulosS.Item(gp_PrecioUnitarioMN, e.RowIndex).Value = Format(nPrecioNuevo, "###,###,###,##0.00####")
                dgvArticulosS.Item(gp_TotalAPagar, e.RowIndex).Value = Format(nTotalAPagar, "###,###,###,##0.00####")
                dgvArticulosS.Item(gp_TotalAPagarMN, e.RowIndex).Value = Format(nImporteMN, "###,###,###,##0.00####")
                dgvArticulosS.Item(gp_CostoAsignado, e.RowIndex).Value = True
                VerificaInformacionActualizada(e.RowIndex)
                SumarizaTotalesArticulosS()
            ElseIf dgvArticulosS.Columns(e.ColumnIndex).Name = "dgvBorrar" Then
                Dim nIdVentaE As Integer = dgvArticulosS.Item(gp_IdVentaE, e.RowIndex).Value
                Dim nIdVentaD As Integer = dgvArticulosS.Item(16, e.RowIndex).Value
                Dim vProducto As String = dgvArticulosS.Item(6, e.RowIndex).Value.ToString.Trim
                '
                dgvArticulosS.Rows.RemoveAt(e.RowIndex)
                ' The row is removed from the grid only, with nothing written to the database, and
                ' the totals are recomputed from the rows that remain.
                SumarizaTotalesArticulosS()
            End If
            ' Columns are resized after every click because captured values can change cell
            ' widths.
            dgvArticulosS.AutoResizeColumns()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the whole order pIdPedidoE, not just a selected row; the default button is No.
    ''' </summary>
    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        If MsgBox("El pedido numero [" + pIdPedidoE.ToString.Trim + "] será eliminado de la base de datos. Desea continuar?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "BORRAR PEDIDO") = MsgBoxResult.Yes Then
            Dim oMantPedidos As New clsAVI7N.clsMantPedidos
            Dim oDatos As OleDbDataReader = Nothing
            '
            oDatos = oMantPedidos.BorrarPedido(pBaseDeDatos, pServidor, pIdPedidoE)
            ' BorrarPedido answers with a Resultado column; an empty reader, or any value other
            ' than "OK" or "NOK", ends the handler without a message.
            If oDatos.HasRows Then
                oDatos.Read()
                If oDatos("Resultado") = "NOK" Then
                    MsgBox("No se ha podido eliminar el pedido [" + pIdPedidoE.ToString.Trim + "]. Notifique a su Administrador de sistemas.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR DE PROCESO")
                    Exit Sub
                ElseIf oDatos("Resultado") = "OK" Then
                    MsgBox("El pedido [" + pIdPedidoE.ToString.Trim + "] ha sido eliminado correctamente.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "PROCESO TERMINADO")
                    ' The event is raised only after a confirmed deletion; the control stays
                    ' loaded until the host reacts.
                    RaiseEvent CerrarElControl()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the first row's supplier code is passed to the print call; nothing happens when the
    ''' grid is empty.
    ''' </summary>
    Private Sub btnImprimir_Click(sender As Object, e As EventArgs) Handles btnImprimir.Click
        If dgvArticulosS.Rows.Count > 0 Then
            Dim nProveedor As Integer = 0
            nProveedor = dgvArticulosS.Item(2, 0).Value
            Dim oMostrarOC As New clsMostrarOC.clsMostrarOC
            oMostrarOC.MostrarOrdenDeCompra(pServidor, pBaseDeDatos, pDGyCP, pIdPedidoE, nProveedor, pPFIJO)
        End If
    End Sub

    ''' <summary>
    ''' Reads the currency choice from the registry settings under AVI7/ODCMCB, sets up the currency
    ''' controls, then loads and shows the order.
    ''' </summary>
    Private Sub ucOrdenDeCompra_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim MonedaNacional As Boolean = True
        Dim Moneda = Nothing
        '
        Try
            ' GetSetting returns text; the default "1" converts to True, and a value that cannot
            ' convert is swallowed by the empty Catch, leaving MonedaNacional True.
            MonedaNacional = GetSetting("AVI7", "ODCMCB", "MonNac", 1)
            Moneda = GetSetting("AVI7", "ODCMCB", "Moneda", "MXN")
        Catch ex As Exception
        End Try
        '
        If MonedaNacional Then
            tbMonedaNacional.Visible = True
            cmbMoneda.Visible = False
            cmbMoneda.SelectedIndex = -1
        Else
            tbMonedaNacional.Visible = False
            cmbMoneda.Visible = True
            ' Selects by value, which can only find a match once the currency list has been
            ' filled.
            cmbMoneda.SelectedValue = Moneda
        End If
        '
        dgvArticulosS.AutoGenerateColumns = False
        '
        Dim nPF As Integer = Integer.Parse(GetSetting("AVI7", "ODCMCB", "PF", "0"))
        '
        Dim vFechaD
        Try
            vFechaD = Date.Parse(GetSetting("AVI7", "ODCMCB", "FD", ""))
        Catch ex As Exception
            vFechaD = DBNull.Value
        End Try
        '
        Dim vFechaH
        Try
            vFechaH = Date.Parse(GetSetting("AVI7", "ODCD", "FH", ""))
        Catch ex As Exception
            vFechaH = DBNull.Value
        End Try
        '
        Dim oDatos As OleDbDataReader = Nothing

        oDatos = oMantPedidos.ConsultaPedido(pBaseDeDatos, pServidor, pIdPedidoE)
        '
        If oDatos.HasRows Then
            ' The table is added only when the reader has rows, so an unknown order leaves
            ' dsPedido without "Pedido" and falls through to the not-found message.
            dsPedido.Tables.Add("Pedido")
            dsPedido.Tables("Pedido").Load(oDatos)
        End If
        '
        If dsPedido.Tables.Contains("Pedido") Then
            If dsPedido.Tables("Pedido").Rows.Count > 0 Then
                MoverPedidoASolicitados()
                ' Any other value of pProcesoDeOperacion leaves both buttons as the designer set
                ' them.
                If pProcesoDeOperacion = 7 Then
                    btnImprimir.Visible = True
                    btnImprimir.Enabled = True
                    btnEliminar.Visible = False
                    btnEliminar.Enabled = False
                ElseIf pProcesoDeOperacion = 4 Then
                    btnImprimir.Visible = False
                    btnImprimir.Enabled = False
                    btnEliminar.Visible = True
                    btnEliminar.Enabled = True
                End If
            End If
        Else
            MsgBox("No se encontró la informacion del pedido especificado. Verifique.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "PEDIDO NO ENCONTRADO")
        End If

    End Sub

    Private Sub dgvArticulosS_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvArticulosS.RowEnter
    End Sub

    ''' <summary>
    ''' Turns the grid into new purchase orders: one header per distinct supplier, with each row
    ''' becoming a detail under it. It returns False if any step reported an error. With suppliers
    ''' 5, 5 and 8 it creates two headers and three details, the two rows of supplier 5 going under
    ''' the first header's id.
    ''' </summary>
    Private Function btnRegistrarClick() As Boolean
        Dim bRegistroActualizado As Boolean = True
        Dim dsPedidos As New DataSet

        If dgvArticulosS.Rows.Count > 0 Then
            ' The wait window is shown non-modally and is hidden at the end inside empty Try
            ' blocks, so a failure while hiding it does not stop the method.
            Dim frEspere = New clsEspere.frmEspereRegistrandoInformacion
            frEspere.BringToFront()
            frEspere.Show()
            frEspere.Refresh()
            Try
            '
            CrearTablasTemporales(dsPedidos)
            ' Agrupamos registros por proveedor
            For Each row As DataGridViewRow In dgvArticulosS.Rows
                Dim nProveedor As Integer = 0
                Dim oRenglonP As DataRow
                Dim oRenglonD As DataRow

                ' A blank or non-numeric supplier cell makes Integer.Parse throw, so rows need to
                ' pass the ValidarProveedor test before reaching here.
                nProveedor = Integer.Parse(row.Cells(gp_Proveedor).Value)

                If nProveedor > 0 Then
                    ' The Select filter keeps one header row per supplier; the header's Cliente
                    ' and IdVentaE come from the first grid row seen for that supplier.
                    If dsPedidos.Tables("PedidosE").Select("Proveedor = " & nProveedor).Length = 0 Then
                        oRenglonP = dsPedidos.Tables("PedidosE").NewRow()
                        oRenglonP("Proveedor") = row.Cells(gp_Proveedor).Value
                        oRenglonP("FechaPedido") = Now
                        oRenglonP("Cliente") = row.Cells(gp_Cliente).Value
                        oRenglonP("Usuario") = pUsuario
                        oRenglonP("Observaciones") = ""
                        oRenglonP("Estatus") = "S"
                        oRenglonP("IdVentaE") = row.Cells(gp_IdVentaE).Value
                        dsPedidos.Tables("PedidosE").Rows.Add(oRenglonP)
                    End If

                    oRenglonD = dsPedidos.Tables("PedidosD").NewRow()
                    oRenglonD("Proveedor") = row.Cells(gp_Proveedor).Value
                    oRenglonD("ClaveProdServ") = row.Cells(gp_ClaveProdServ).Value
                    oRenglonD("Producto") = row.Cells(gp_Producto).Value
                    oRenglonD("Descripcion") = row.Cells(gp_Descripcion).Value
                    oRenglonD("Cantidad") = row.Cells(gp_Cantidad).Value
                    oRenglonD("ClaveUnidad") = row.Cells(gp_ClaveUnidad).Value
                    ' Every detail row takes the currency and rate in force when registration
                    ' runs, not the Moneda and TipoCambio shown on the loaded row.
                    oRenglonD("Moneda") = pMonedaVenta
                    oRenglonD("TipoCambio") = pTdCSel
                    ' Prices are formatted text in the grid, so any "$" is stripped before the
                    ' value goes into the Decimal column.
                    oRenglonD("PrecioUnitario") = Replace(row.Cells(gp_PrecioUnitario).Value, "$", "")
                    oRenglonD("PrecioUnitarioMN") = Replace(row.Cells(gp_PrecioUnitarioMN).Value, "$", "")
                    oRenglonD("IdVentaE") = row.Cells(gp_IdVentaE).Value
                    oRenglonD("IdVentaD") = row.Cells(16).Value
                    dsPedidos.Tables("PedidosD").Rows.Add(oRenglonD)
                End If
            Next
            'CONSOLIDACION DE PEDIDO, EMPEZAMOS A NUMERAR LOS RENGLONES
            If dsPedidos.Tables.Contains("PedidosE") Then
                If dsPedidos.Tables("PedidosE").Rows.Count > 0 Then
                    Dim nIdPedidoE As Integer = 0
                    '
                    Dim nProveedor As Integer = 0
                    Dim dFechaPedido As Date
                    Dim nCliente = Nothing
                    Dim vMoneda As Object = Nothing
                    Dim nTipoDeCambio As Decimal = 0
                    Dim nTDOperacion = Nothing
                    Dim nTDVenta = Nothing
                    Dim vEstatus As String = ""
                    For Each row As DataRow In dsPedidos.Tables("PedidosE").Rows
                        '
                        nProveedor = row("Proveedor")
                        dFechaPedido = row("FechaPedido")
                        nCliente = row("Cliente")
                        ' Currency and rate for every header come from the same shared fields, so
                        ' all new orders share one currency.
                        vMoneda = pMonedaVenta
                        nTipoDeCambio = pTdCSel
                        nTDOperacion = Nothing
                        nTDVenta = Nothing
                        vEstatus = "S"
                        '
                        nIdPedidoE = RegistrarPedidoE(nProveedor, dFechaPedido)
                        ' RegistrarPedidoE returns 0 on failure; the id is stored on the header
                        ' row so the print loop below can use it.
                        row("IdPedidoE") = nIdPedidoE
                        ' AcceptChanges only marks the temporary row as unchanged; these tables
                        ' are never saved themselves and only carry values between the loops.
                        row.AcceptChanges()
                        If nIdPedidoE > 0 Then
                            '
                            Dim oDatos As OleDbDataReader = Nothing

                            ' The header was created with only store, supplier and date; this call
                            ' fills in client, currency, rate, user and status.
                            oDatos = oMantPedidos.ActualizarRegistroPedidoEncabezado(pBaseDeDatos, pServidor, nIdPedidoE, nProveedor, nCliente, vMoneda, nTipoDeCambio, nTDOperacion, pUsuario, nTDVenta, vEstatus)

                            If oDatos.HasRows Then
                                oDatos.Read()
                                If oDatos("Resultado") = "OK" Then
                                    Dim dsPedidosD As DataTable = Nothing
                                    ' Clone copies only the schema; ImportRow then adds the detail
                                    ' rows of the current supplier, so each header receives just
                                    ' its own lines.
                                    dsPedidosD = dsPedidos.Tables("PedidosD").Clone()
                                    ' Filtar por el proveedor actual
                                    Dim selectedRows As DataRow() = dsPedidos.Tables("PedidosD").Select("Proveedor=" & nProveedor)
                                    ' Iterar a traves de cada row y agregarlo a la copia del dataset con los renglones filtrados
                                    For Each row2 As DataRow In selectedRows
                                        dsPedidosD.ImportRow(row2)
                                    Next
                                    If dsPedidosD.Rows.Count > 0 Then
                                        Dim oDatosD As OleDbDataReader = Nothing
                                        Dim nClaveProdServ = Nothing
                                        Dim nProducto = Nothing
                                        Dim vDescripcion = Nothing
                                        Dim nCantidad As Decimal = 0
                                        Dim nClaveUnidad = Nothing
                                        Dim nPrecioUnitario = Nothing
                                        Dim nPrecioUnitarioMN = Nothing
                                        Dim bProductoSobrePedido As Boolean = True
                                        Dim nIdVentaE As Integer = 0
                                        Dim nIdVentaD As Integer = 0
                                        Dim nIdPedidoD As Integer = 0
                                        '

                                        For Each rowD As DataRow In dsPedidosD.Rows
                                            nClaveProdServ = rowD("ClaveProdServ")
                                            nProducto = rowD("Producto")
                                            vDescripcion = rowD("Descripcion")
                                            nCantidad = rowD("Cantidad")
                                            nClaveUnidad = rowD("ClaveUnidad")
                                            ' Currency and rate are read back from the detail row,
                                            ' which received the same shared values when it was
                                            ' built.
                                            vMoneda = rowD("Moneda")
                                            nTipoDeCambio = rowD("TipoCambio")
                                            nPrecioUnitario = rowD("PrecioUnitario")
                                            nPrecioUnitarioMN = rowD("PrecioUnitarioMN")
                                            bProductoSobrePedido = True
                                            nIdVentaE = rowD("IdVentaE")
                                            nIdVentaD = rowD("IdVentaD")
                                            nIdPedidoD = 0
                                            ' Each detail is likewise created with only its
                                            ' product and then completed by
                                            ' ActualizarRegistroPedidoDetalle;
                                            ' bProductoSobrePedido is always True on this path.
                                            nIdPedidoD = RegistrarPedidoD(nIdPedidoE, nProducto)
                                            rowD("IdPedidoE") = nIdPedidoE
                                            rowD("IdPedidoD") = nIdPedidoD
                                            rowD.AcceptChanges()
                                            If nIdPedidoD > 0 Then
                                                oDatosD = oMantPedidos.ActualizarRegistroPedidoDetalle(pBaseDeDatos, pServidor, nIdPedidoE, nIdPedidoD, nClaveProdServ, nProducto, vDescripcion, nCantidad, nClaveUnidad, vMoneda, nTipoDeCambio, nPrecioUnitario, nPrecioUnitarioMN, bProductoSobrePedido, nIdVentaE, nIdVentaD)
                                                If oDatosD.HasRows Then
                                                    oDatosD.Read()
                                                    ' A failed detail sets the result to False, but the
                                                    ' loop goes on with the remaining lines and
                                                    ' suppliers, and records already written stay in
                                                    ' place.
                                                    If oDatosD("Resultado") <> "OK" Then
                                                        MsgBox("Ocurrio un error al actualizar el pedido (D). Notifique a su administrador de sistemas.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "PEDIDO NO REGISTRADO")
                                                        bRegistroActualizado = False
                                                    End If
                                                End If
                                            Else
                                                MsgBox("Ocurrio un error al registrar el pedido (D). Notifique a su administrador de sistemas.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "PEDIDO NO REGISTRADO")
                                                bRegistroActualizado = False
                                            End If
                                        Next
                                    End If
                                Else
                                    MsgBox("Ocurrio un error al actualizar el pedido (E). Notifique a su administrador de sistemas.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "PEDIDO NO REGISTRADO")
                                    bRegistroActualizado = False
                                End If
                            End If
                        Else
                            MsgBox("Ocurrio un error al registrar el pedido (E). Notifique a su administrador de sistemas.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "PEDIDO NO REGISTRADO")
                            bRegistroActualizado = False
                        End If
                        'FIN DE registrar proveeedor
                    Next
                    '
                    Try
                        frEspere.Hide()
                    Catch ex As Exception

                    End Try
                    '
                    If dsPedidos.Tables.Contains("PedidosE") Then
                        If dsPedidos.Tables("PedidosE").Rows.Count > 0 Then
                            ' Every header row is printed, one call per supplier, after all the
                            ' writes have finished.
                            For Each row As DataRow In dsPedidos.Tables("PedidosE").Rows
                                '
                                Dim oMostrarOC As New clsMostrarOC.clsMostrarOC
                                oMostrarOC.MostrarOrdenDeCompra(pServidor, pBaseDeDatos, pDGyCP, row("IdPedidoE"), row("Proveedor"), pPFIJO)
                            Next
                        End If
                    End If
                End If
            End If
            Try
                frEspere.Hide()
            Catch ex As Exception

            End Try
            Finally
                frEspere.Dispose()
            End Try


        End If

        ' True is also returned when the grid is empty, since nothing was attempted.
        Return bRegistroActualizado
    End Function

    ''' <summary>
    ''' Asks clsMantPedidos to create a header for store pAlmacen and returns its new IdPedidoE, or
    ''' 0 when the reader is empty or Resultado is not "OK".
    ''' </summary>
    Private Function RegistrarPedidoE(Proveedor As Integer, FechaPedido As Date) As Integer
        Dim nIdPedidoE As Integer = 0
        Dim oMantPedidos As New clsAVI7N.clsMantPedidos
        Dim oDatos As OleDbDataReader = Nothing

        oDatos = oMantPedidos.RegistrarPedidoEncabezado(pBaseDeDatos, pServidor, pAlmacen, Proveedor, FechaPedido)

        If oDatos.HasRows Then
            oDatos.Read()
            '
            If oDatos("Resultado") = "OK" Then
                nIdPedidoE = oDatos("IdPedidoE")
            Else
                MsgBox("Ocurrio un error al registrar el pedido (E). Notifique a su administrador de sistemas.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "PEDIDO NO REGISTRADO")
                nIdPedidoE = 0
            End If
            '
        End If
        Return nIdPedidoE
    End Function

    ''' <summary>
    ''' Creates a detail record for the product under IdPedidoE and returns its IdPedidoD, or 0 on
    ''' an empty reader or a result other than "OK"; callers treat 0 as failure.
    ''' </summary>
    Private Function RegistrarPedidoD(IdPedidoE As Integer, Producto As Object) As Integer
        Dim nIdPedidoD As Integer = 0
        Dim oMantPedidos As New clsAVI7N.clsMantPedidos
        Dim oDatos As OleDbDataReader = Nothing

        oDatos = oMantPedidos.RegistrarPedidoDetalle(pBaseDeDatos, pServidor, IdPedidoE, Producto)

        If oDatos.HasRows Then
            oDatos.Read()
            '
            If oDatos("Resultado") = "OK" Then
                nIdPedidoD = oDatos("IdPedidoD")
            Else
                MsgBox("Ocurrio un error al registrar el pedido(D). Notifique a su administrador de sistemas.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "PEDIDO DETALLE NO REGISTRADO")
                nIdPedidoD = 0
            End If
            '
        End If
        Return nIdPedidoD
    End Function

    ''' <summary>
    ''' Tells whether a grid row already carries the given sale header and detail ids; the cells
    ''' hold text from MoverPedidoASolicitados, so the = comparisons rely on late-bound conversion
    ''' to numbers.
    ''' </summary>
    Private Function RegistroYASeleccionado(IdVentaE As Integer, IdVentaD As Integer) As Boolean
        Dim bYaFueSeleccionado As Boolean = False

        For Each row As DataGridViewRow In dgvArticulosS.Rows
            ' And evaluates both sides; the loop stops at the first row that matches both ids.
            If row.Cells(gp_IdVentaE).Value = IdVentaE And row.Cells(16).Value = IdVentaD Then
                bYaFueSeleccionado = True
                Exit For
            End If
        Next
        Return bYaFueSeleccionado
    End Function

    ''' <summary>
    ''' Runs the checks in order and stops at the first failure, so at most one warning is shown; an
    ''' empty grid fails with its own message.
    ''' </summary>
    Private Function ValidarRegistros()
        Dim bPasaLasValidaciones As Boolean = False
        If dgvArticulosS.Rows.Count > 0 Then
            If ValidarProveedor() Then
                If ValidarCostoAsignado() Then
                    bPasaLasValidaciones = True
                End If
            End If
        Else
            MsgBox("No existen registros seleccionados para procesar.", MsgBoxStyle.Critical, "SIN REGISTROS")
            bPasaLasValidaciones = False
        End If

        Return bPasaLasValidaciones
    End Function

    ''' <summary>
    ''' Fails at the first row whose supplier is not numeric or is 0 or less, e.g. the "" left after
    ''' clearing suppliers, and then shows a single warning.
    ''' </summary>
    Private Function ValidarProveedor() As Boolean
        Dim bPasaLasValidaciones As Boolean = True

        For Each row As DataGridViewRow In dgvArticulosS.Rows
            If IsNumeric(row.Cells(gp_Proveedor).Value) Then
                If row.Cells(gp_Proveedor).Value <= 0 Then
                    bPasaLasValidaciones = False
                    Exit For
                End If
            Else
                bPasaLasValidaciones = False
                Exit For
            End If
        Next

        If bPasaLasValidaciones = False Then
            MsgBox("Algunos registros no tienen asignado un proveedor para su empresa. Verifique.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ASIGNE PROVEEDOR")
        End If

        Return bPasaLasValidaciones
    End Function

    ''' <summary>
    ''' Fails at the first row whose CostoAsignado cell is not numeric or not True; rows loaded from
    ''' the order, and rows edited through CellClick, have it set to True.
    ''' </summary>
    Private Function ValidarCostoAsignado() As Boolean
        Dim bPasaLasValidaciones As Boolean = True

        For Each row As DataGridViewRow In dgvArticulosS.Rows
            If IsNumeric(row.Cells(gp_CostoAsignado).Value) Then
                If row.Cells(gp_CostoAsignado).Value <> True Then
                    bPasaLasValidaciones = False
                    Exit For
                End If
            Else
                bPasaLasValidaciones = False
                Exit For
            End If
        Next

        If bPasaLasValidaciones = False Then
            MsgBox("Algunos registros no tienen asignado el valor de costo para su empresa. Verifique.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ASIGNE COSTO")
        End If

        Return bPasaLasValidaciones
    End Function

    ''' <summary>
    ''' Builds the empty PedidosE and PedidosD tables that btnRegistrarClick fills; their column
    ''' names are the keys it writes and filters on, so renaming one means changing both places.
    ''' </summary>
    Private Sub CrearTablasTemporales(ByRef dsPedidos As DataSet)
        Dim dtPedidosE As DataTable = New DataTable("PedidosE")
        Dim dtPedidosD As DataTable = New DataTable("PedidosD")

        dtPedidosE.Columns.Add("IdPedidoE", GetType(Integer))
        dtPedidosE.Columns.Add("Proveedor", GetType(Integer))
        dtPedidosE.Columns.Add("FechaPedido", GetType(Date))
        dtPedidosE.Columns.Add("Almacen", GetType(Integer))
        dtPedidosE.Columns.Add("Cliente", GetType(Integer))
        dtPedidosE.Columns.Add("Usuario", GetType(String))
        dtPedidosE.Columns.Add("Observaciones", GetType(String))
        dtPedidosE.Columns.Add("Estatus", GetType(String))
        dtPedidosE.Columns.Add("IdVentaE", GetType(Integer))
        dsPedidos.Tables.Add(dtPedidosE)
        dtPedidosD.Columns.Add("IdPedidoE", GetType(Integer))
        dtPedidosD.Columns.Add("IdPedidoD", GetType(Integer))
        dtPedidosD.Columns.Add("Proveedor", GetType(Integer))
        dtPedidosD.Columns.Add("ClaveProdServ", GetType(String))
        dtPedidosD.Columns.Add("Producto", GetType(String))
        dtPedidosD.Columns.Add("Descripcion", GetType(String))
        dtPedidosD.Columns.Add("Cantidad", GetType(Decimal))
        dtPedidosD.Columns.Add("ClaveUnidad", GetType(String))
        dtPedidosD.Columns.Add("Moneda", GetType(String))
        dtPedidosD.Columns.Add("TipoCambio", GetType(Decimal))
        dtPedidosD.Columns.Add("PrecioUnitario", GetType(Decimal))
        dtPedidosD.Columns.Add("PrecioUnitarioMN", GetType(Decimal))
        dtPedidosD.Columns.Add("ProductoSobrePedido", GetType(Boolean))
        dtPedidosD.Columns.Add("IdVentaE", GetType(Integer))
        dtPedidosD.Columns.Add("IdVentaD", GetType(Integer))
        dsPedidos.Tables.Add(dtPedidosD)
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the "Pedido" table; the DataSource is cleared first because rows
    ''' cannot be added by hand while the grid is bound.
    ''' </summary>
    Private Sub MoverPedidoASolicitados()
        dgvArticulosS.DataSource = Nothing
        dgvArticulosS.Rows.Clear()
        lblNOrdenDeCompra.Text = pIdPedidoE
        If dsPedido.Tables("Pedido").Rows.Count > 0 Then
            For Each row As DataRow In dsPedido.Tables("Pedido").Rows
                ' An array with bounds 0 to gp_Columnas, filled by column index, becomes one grid
                ' row.
                Dim ArrRen(gp_Columnas) As Object
                ArrRen(gp_IdPedidoE) = row("IdPedidoE")
                ArrRen(gp_IdPedidoD) = row("IdPedidoD")
                ArrRen(gp_Proveedor) = row("Proveedor")
                ArrRen(gp_ProveedorNombre) = row("ProveedorNombre")
                ArrRen(gp_ClaveProdServ) = row("ClaveProdServ").ToString()
                ArrRen(gp_Producto) = row("Producto").ToString()
                ArrRen(gp_Descripcion) = row("Descripcion").ToString()
                ' Quantity and ids go in as text and money as formatted text, so every later
                ' reader of these cells parses them back; e.g. an ImportePedidoD of 1234.5 is
                ' shown as "1,234.50".
                ArrRen(gp_Cantidad) = row("CantidadD").ToString()
                ArrRen(gp_ClaveUnidad) = row("ClaveUnidad").ToString()
                ArrRen(gp_Moneda) = row("Moneda").ToString()
                ArrRen(gp_TipoCambio) = Format(row("TipoCambio"), "###,###,###,##0.000")
                ArrRen(gp_PrecioUnitario) = Format(row("PrecioUnitarioD"), "###,###,###,##0.00")
                ArrRen(gp_PrecioUnitarioMN) = Format(row("PrecioUnitarioMND"), "###,###,###,##0.00")
                ArrRen(gp_TotalAPagar) = Format(row("ImportePedidoD"), "###,###,###,##0.00")
                ArrRen(gp_TotalAPagarMN) = Format(row("ImportePedidoMND"), "###,###,###,##0.00")
                ArrRen(gp_IdVentaE) = row("IdVentaE").ToString()
                ArrRen(16) = row("IdVentaD").ToString()
                ' Lines of a stored order count as already priced, so ValidarCostoAsignado accepts
                ' them without editing.
                ArrRen(gp_CostoAsignado) = True
                ArrRen(gp_Cliente) = row("Cliente").ToString()
                ArrRen(gp_ClienteNombre) = row("ClienteNombre").ToString()
                '
                dgvArticulosS.Rows.Add(ArrRen)
            Next
        End If

        SumarizaTotalesArticulosS()
        dgvArticulosS.AutoResizeColumns()
        '
    End Sub

    ''' <summary>
    ''' Asks for a ticket width in frmSeleccionarImpresora and, when the dialog leaves "A" in
    ''' tbSalir, prints the sale's ticket at that width through clsImprimirTicket.
    ''' </summary>
    Private Sub ReimprimirTicket(IdVentaE As Integer)
        Dim vError As String = ""
        Dim vMensajeDeError As String = ""
        Dim nTotalMN = Nothing
        Dim bTicket48MM As Boolean = False
        Dim bTicket58MM As Boolean = False
        Dim bTicket80MM As Boolean = False
        '
        Dim oTipoTicket = Nothing
        '
        Dim bNOTA As Boolean = False
        Dim bFactura As Boolean = False
        Dim bSumarNotaAFactura As Boolean = False
        '
        Dim nCopias As Integer = 1
        '
        Dim oFormSeleccionarImpresora As New frmSeleccionarImpresora
        With oFormSeleccionarImpresora
            .rbtnITT48.Visible = True
            .rbtnITT58.Visible = True
            .rbtnITT80.Visible = True
            .rbtnITT48.Enabled = True
            .rbtnITT58.Enabled = True
            .rbtnITT80.Enabled = True
            .StartPosition = FormStartPosition.CenterScreen
            .ShowDialog(Me)
            ' Any other tbSalir text skips printing; the dialog is disposed afterwards either way.
            If .tbSalir.Text = "A" Then
                bTicket48MM = .rbtnITT48.Checked
                bTicket58MM = .rbtnITT58.Checked
                bTicket80MM = .rbtnITT80.Checked
                Dim oImprimirTicket As New clsImprimirTicket.clsImprimirTicket
                oImprimirTicket.ImprimirTicket(pServidor, pBaseDeDatos, IdVentaE, True,
                                               nTotalMN, bTicket48MM, bTicket58MM, bTicket80MM,
                                               oTipoTicket, bNOTA, bFactura, bSumarNotaAFactura,
                                               nCopias, pPFIJO)

                If vError.Trim > "" Then
                    If vError = "WARNING" Then
                        MsgBox("Mensaje de advertencia: [" + vMensajeDeError + "]", MsgBoxStyle.OkOnly, "ADVERTENCIA")
                    Else
                        MsgBox("Codigo de error: [" + vError.Trim + "]. Mensaje de error: [" + vMensajeDeError + "]", MsgBoxStyle.OkOnly, "ERROR AL GENERAR FACTURA ELECTRONICA")
                    End If
                End If
            End If
        End With
        '
        oFormSeleccionarImpresora.Dispose()
    End Sub

    ''' <summary>
    ''' Colours the row light green when its supplier code is numeric and above 0 and its
    ''' CostoAsignado value is numeric.
    ''' </summary>
    Private Sub VerificaInformacionActualizada(Ren As Integer)
        Dim bProveedorAsignado As Boolean = False
        Dim bCostoAsignado As Boolean = False

        If IsNumeric(dgvArticulosS.Item(gp_Proveedor, Ren).Value) Then
            If dgvArticulosS.Item(gp_Proveedor, Ren).Value > 0 Then
                bProveedorAsignado = True
            End If
        End If
        If IsNumeric(dgvArticulosS.Item(gp_CostoAsignado, Ren).Value) Then
            If IsNumeric(dgvArticulosS.Item(gp_Proveedor, Ren).Value) Then
                If dgvArticulosS.Item(gp_Proveedor, Ren).Value > 0 Then
                    bCostoAsignado = True
                End If
            End If
        End If

        If bProveedorAsignado And bCostoAsignado Then
            dgvArticulosS.Rows(Ren).DefaultCellStyle.BackColor = Color.LightGreen
        End If
    End Sub

    ''' <summary>
    ''' Fills cmbMoneda and cmbTiposDeCambio and puts the national currency pMON in the read-only
    ''' box; it has to run before the user toggles the currency box or the rate list is read.
    ''' </summary>
    Public Sub InicializarControl()
        LLenarComboDeMonedas(cmbMoneda)
        tbMonedaNacional.Text = pMON
        chbMonedaNacional.Checked = True
        '
        LLenarComboMonedasYTDC(pBaseDeDatos, pServidor, Now, cmbTiposDeCambio)
        ' SelectedIndex 0 requires the rate list to hold at least one entry.
        cmbTiposDeCambio.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Shows the foreign-currency unit price and total only while the national box is unchecked;
    ''' the national total always stays visible and the national unit price stays hidden. The empty
    ''' Catch swallows any column error.
    ''' </summary>
    Private Sub MostrarColumnasSegunMonedaArticulosS()
        Try
            If chbMonedaNacional.Checked Then
                dgvArticulosS.Columns(gp_PrecioUnitario).Visible = False
                dgvArticulosS.Columns(gp_TotalAPagar).Visible = False
            Else
                dgvArticulosS.Columns(gp_PrecioUnitario).Visible = True
                dgvArticulosS.Columns(gp_TotalAPagar).Visible = True
            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Adds up quantity, foreign total and national total over all rows by parsing the formatted
    ''' cell text after removing "$"; non-numeric cells are skipped. E.g. totals "1,250.00" and
    ''' "300.50" add to 1550.50, shown as "1,550.50".
    ''' </summary>
    Private Sub SumarizaTotalesArticulosS()
        Dim nCantidad As Decimal = 0
        Dim nTotalAPagar As Decimal = 0
        Dim nTotalAPagarMN As Decimal = 0
        '
        For Each row As DataGridViewRow In dgvArticulosS.Rows
            If IsNumeric(row.Cells(7).Value) Then
                nCantidad += Decimal.Parse(row.Cells(7).Value)
            End If
            If IsNumeric(row.Cells(gp_TotalAPagar).Value) Then
                nTotalAPagar += Decimal.Parse(Replace(row.Cells(gp_TotalAPagar).Value, "$", ""))
            End If
            If IsNumeric(row.Cells(gp_TotalAPagarMN).Value) Then
                nTotalAPagarMN += Decimal.Parse(Replace(row.Cells(gp_TotalAPagarMN).Value, "$", ""))
            End If
        Next
        ' Quantities show three decimals and money between two and four, matching the formats used
        ' when the cells are written.
        lblNCantidad.Text = Format(nCantidad, "###,###,###,##0.000")
        lblNTotalAPagar.Text = Format(nTotalAPagar, "###,###,###,##0.00##")
        lblNTotalAPagarMN.Text = Format(nTotalAPagarMN, "###,###,###,##0.00##")
    End Sub
End Class

' Shows the counted products of one inventory location (warehouse, inventory, nave, zona and
' anaquel) and lets the user post an inventory entry or exit against one purchase line of a
' verified product. The caller sets the write-only properties, then calls InicializarControl,
' which fills the header text boxes and loads dgvProductos through ConsultarProductosPorAINZA.
' Clicking a product row records it in pRenglonP and, if the product is verified, loads its
' purchases into dgvCompras. Clicking a purchase's inventory-pieces column opens frmAplicarPI,
' records the movement through oMantInventarios and, when the result is not "NOK", reloads both
' grids.
Imports System.Data.OleDb
Public Class ucAplicarInventario
    Inherits System.Windows.Forms.UserControl

    Private pCargando As Boolean = True

    ''' <summary>
    ''' Server and database names are never used here; they are passed on to every data-layer call
    ''' (oMantInventarios, oMantCompras and ConsultarCompraOriginal).
    ''' </summary>
    Private pSRV As String = Nothing
    Private pBDD As String = Nothing
    ''' <summary>
    ''' Only passed on to ConsultarCompraOriginal; nothing in this control reads it.
    ''' </summary>
    Private pDGyCP As DataSet = Nothing

    ''' <summary>
    ''' pAlmacen, pIdInventarioE, pNave, pZona and pAnaquel together form the filter sent to
    ''' ConsultaProductosPorAINZA, so the product grid only ever shows one location of one
    ''' inventory.
    ''' </summary>
    Private pAlmacen As Integer = 0
    Private pAlmacenNombre As String = Nothing

    Private pIdInventarioE As Integer = 0

    Private pNave As Integer = 0
    Private pNaveDescripcion As String = Nothing
    Private pZona As Integer = 0
    Private pZonaDescripcion As String = Nothing
    Private pAnaquel As Integer = 0
    Private pAnaquelDescripcion As String = Nothing

    ''' <summary>
    ''' Passed as the user on each recorded movement and to ConsultarCompraOriginal.
    ''' </summary>
    Private pUsuario As String = Nothing

    ''' <summary>
    ''' Set by dgvProductos_RowEnter. Clicking a product fires RowEnter before CellClick, so
    ''' pRenglonP holds the product row whose Aplicado and stock values are read when a purchase
    ''' cell is later clicked.
    ''' </summary>
    Private pColumnaP As Integer = 0
    Private pRenglonP As Integer = 0

    ''' <summary>
    ''' Set on each valid click in dgvCompras; it selects the purchase row whose ids, remision and
    ''' invoice values feed the movement.
    ''' </summary>
    Private pColumnaC As Integer = 0
    Private pRenglonC As Integer = 0

    Private lPagina As Integer = 1
    Private lTamañoDePagina As Integer = 50

    ' Declaracion de constantes para DATAGRIDVIEW del ENCABEZADO de productos
    Const pro_IdInventarioE As Integer = 0  '0
    Const pro_IdInventarioD As Integer = 1  '1
    Const pro_Almacen As Integer = 2        '2
    Const pro_Nave As Integer = 3           '3
    Const pro_Zona As Integer = 4           '4
    Const pro_Anaquel As Integer = 5        '5
    Const pro_Producto As Integer = 6       '6
    Const pro_Descripcion As Integer = 7    '7
    Const pro_ExistenciaSistema As Integer = 8  '8
    Const pro_ExistenciaCaptura As Integer = 9  '9
    Const pro_ExistenciaVerificacion As Integer = 10    '10
    Const pro_Diferencia As Integer = 11                '11
    Const pro_PrecioCompra As Integer = 12              '12
    Const pro_TotalCompra As Integer = 13               '13
    Const pro_PrecioVenta As Integer = 14               '14
    Const pro_TotalVenta As Integer = 15                '15
    Const pro_UsuarioCaptura As Integer = 16            '16
    Const pro_FechaCaptura As Integer = 17              '17
    Const pro_UsuarioVerificacion As Integer = 18       '18
    Const pro_FechaVerificacion As Integer = 19         '19
    Const pro_UsuarioModifica As Integer = 20           '20
    Const pro_FechaModifica As Integer = 21             '21
    Const pro_IdCompraEO As Integer = 22                '22
    Const pro_IdCompraDO As Integer = 23                '23
    Const pro_Aplicado As Integer = 24                  '24
    ''' <summary>
    ''' Each pro_ constant is the position of a dgvProductos column, and every read and write of
    ''' that grid goes through these indexes, so they must follow the grid's column order.
    ''' pro_Columnas sizes the blank row array; a VB array declared with (25) has 26 elements.
    ''' </summary>
    Const pro_Columnas As Integer = 25                  ' 25

    ' Declaracion de constantes para DATAGRIDVIEW del ENCABEZADO de compras
    Const com_IdCompraE As Integer = 0  '0
    Const com_IdCompraD As Integer = 1  '1
    Const com_SFactura As Integer = 2   '2
    Const com_NFactura As Integer = 3   '3
    Const com_Remision As Integer = 4   '4
    Const com_Fecha As Integer = 5   '5
    Const com_Producto As Integer = 6   '6
    Const com_Descripcion As Integer = 7   '7
    Const com_Moneda As Integer = 8   '8
    Const com_TipoCambio As Integer = 9   '9
    Const com_PiezasSurtidas As Integer = 10   '10
    Const com_PiezasATraspasadas As Integer = 11   '11
    Const com_PiezasRTraspasadas As Integer = 12   '12
    Const com_PiezasAConvertidas As Integer = 13   '13
    Const com_PiezasRConvertidas As Integer = 14   '14
    Const com_PiezasDProveedor As Integer = 15   '15
    Const com_PiezasVendidas As Integer = 16   '16
    Const com_PiezasDCliente As Integer = 17   '17
    Const com_PiezasAInventario As Integer = 18   '18
    Const com_PiezasRInventario As Integer = 19   '19
    Const com_PiezasMerma As Integer = 20   '20
    Const com_PiezasExistencia As Integer = 21   '21
    Const com_PiezasApartado As Integer = 22   '22
    Const com_CostoMN As Integer = 23   '23
    Const com_PrecioVenta As Integer = 24   '24
    Const com_Utilidad As Integer = 25   '25
    ''' <summary>
    ''' Each com_ constant is the position of a dgvCompras column, used the same way as the pro_
    ''' constants. com_Columnas sizes the blank row array, which gets 27 elements.
    ''' </summary>
    Const com_Columnas As Integer = 26   '26

#Region " Propiedades de entrada del Control "
    Public Event CerrarElControl()

    ''' <summary>
    ''' All inputs are write-only and are stored in fields without any check. The string ones must
    ''' be set before InicializarControl, because it calls Trim on them and they start as Nothing.
    ''' </summary>
    Public WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            pSRV = value
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            pBDD = value
        End Set
    End Property
    Public WriteOnly Property DGyCP() As DataSet
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property
    Public WriteOnly Property Almacen() As Integer
        Set(ByVal value As Integer)
            pAlmacen = value
        End Set
    End Property
    Public WriteOnly Property AlmacenNombre() As String
        Set(ByVal value As String)
            pAlmacenNombre = value
        End Set
    End Property
    ''' <summary>
    ''' The inventory header id; it is shown in tbInventario and used as part of the product filter.
    ''' </summary>
    Public WriteOnly Property IdInventarioE() As Integer
        Set(ByVal value As Integer)
            pIdInventarioE = value
        End Set
    End Property
    Public WriteOnly Property Nave() As Integer
        Set(ByVal value As Integer)
            pNave = value
        End Set
    End Property
    Public WriteOnly Property NaveDescripcion() As String
        Set(ByVal value As String)
            pNaveDescripcion = value
        End Set
    End Property
    Public WriteOnly Property Zona() As Integer
        Set(ByVal value As Integer)
            pZona = value
        End Set
    End Property
    Public WriteOnly Property ZonaDescripcion() As String
        Set(ByVal value As String)
            pZonaDescripcion = value
        End Set
    End Property
    Public WriteOnly Property Anaquel() As Integer
        Set(ByVal value As Integer)
            pAnaquel = value
        End Set
    End Property
    Public WriteOnly Property AnaquelDescripcion() As String
        Set(ByVal value As String)
            pAnaquelDescripcion = value
        End Set
    End Property
    ''' <summary>
    ''' The user name; it is written on each movement and sent to ConsultarCompraOriginal.
    ''' </summary>
    Public WriteOnly Property Usuario() As String
        Set(ByVal value As String)
            pUsuario = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Handles two kinds of clicks on a purchase row. A click in the comIdCompraE column opens the
    ''' original purchase. A click in comPiezasAInventario or comPiezasRInventario runs the
    ''' adjustment path: check that the product is not applied, ask frmAplicarPI for direction and
    ''' amount, save the movement, then refresh on success.
    ''' </summary>
    Private Sub dgvCompras_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCompras.CellClick
        ' Header clicks come with index -1 and are ignored here. A real cell click is remembered
        ' in pRenglonC and pColumnaC before the branch is chosen.
        If e.ColumnIndex >= 0 And e.RowIndex >= 0 Then
            pRenglonC = e.RowIndex
            pColumnaC = e.ColumnIndex
            ' Columns are matched by name here, while cell values are read by the com_ positions,
            ' so both the names and the order must stay in step.
            If dgvCompras.Columns(e.ColumnIndex).Name = "comIdCompraE" Then
                Dim lIdCompraE As Integer = 0
                ' An empty or non-numeric id leaves lIdCompraE at 0, and nothing is opened.
                If IsNumeric(dgvCompras.Item(com_IdCompraE, e.RowIndex).Value) Then
                    lIdCompraE = CInt(dgvCompras.Item(com_IdCompraE, e.RowIndex).Value)
                End If

                If lIdCompraE > 0 Then
                    ConsultarCompraOriginal(pBDD, pSRV, pAlmacen, pAlmacenNombre, pDGyCP, lIdCompraE, pUsuario)
                End If
            ElseIf dgvCompras.Columns(e.ColumnIndex).Name = "comPiezasAInventario" Or dgvCompras.Columns(e.ColumnIndex).Name = "comPiezasRInventario" Then
                ' The check uses the product row pRenglonP, not the clicked purchase. When
                ' Aplicado is not numeric, nothing happens at all. A value of 1 or more blocks the
                ' change.
                If IsNumeric(dgvProductos.Item(pro_Aplicado, pRenglonP).Value) Then
                    If dgvProductos.Item(pro_Aplicado, pRenglonP).Value > 0 Then
                        MsgBox("El producto ya ha sido aplicado. No se permite modificar.", MsgBoxStyle.Information, "PRODUCTO APLICADO")
                    Else
                        Dim lTipoMovimiento As String = ""
                        Dim decCantidadAjuste As Decimal = 0.0
                        Dim sMotivo As String = ""
                        ' Abrir cuadro de dialogo
                        frmAplicarPI.CantidadInventario = dgvProductos.Item(pro_ExistenciaVerificacion, pRenglonP).Value
                        ' The dialog receives the verified count and the system stock of the
                        ' current product, taken from dgvProductos and not from the purchase row.
                        frmAplicarPI.CantidadExistencia = dgvProductos.Item(pro_ExistenciaSistema, pRenglonP).Value
                        ' The document reference depends on the remision. A non-blank remision
                        ' gives type "R.I.C.T." with the trimmed remision. Otherwise the type is
                        ' "Factura" with series and number joined by a dash: series "A" and number
                        ' "1234" give "A-1234".
                        If dgvCompras.Item(com_Remision, pRenglonC).Value.ToString.Trim.Length > 0 Then
                            frmAplicarPI.TipoDeDocumento = "R.I.C.T."
                            frmAplicarPI.NumeroDeDocumento = dgvCompras.Item(com_Remision, pRenglonC).Value.ToString.Trim
                        Else
                            frmAplicarPI.TipoDeDocumento = "Factura"
                            frmAplicarPI.NumeroDeDocumento = dgvCompras.Item(com_SFactura, pRenglonC).Value.ToString.Trim & "-" + dgvCompras.Item(com_NFactura, pRenglonC).Value.ToString.Trim
                        End If
                        ' The dialog is set up after all its inputs are set and is shown modally,
                        ' so the code below runs only after it closes.
                        frmAplicarPI.InicializarControl()
                        frmAplicarPI.StartPosition = FormStartPosition.CenterScreen
                        frmAplicarPI.ShowDialog()
                        ' Only "E" (entry) or "S" (exit) leads to saving. Any other value leaves
                        ' lTipoMovimiento empty, and the block below is skipped.
                        If frmAplicarPI.TipoDeMovimiento = "E" Then
                            lTipoMovimiento = "E"
                        ElseIf frmAplicarPI.TipoDeMovimiento = "S" Then
                            lTipoMovimiento = "S"
                        End If

                        ' In a string comparison, any non-empty value sorts after "", so this
                        ' tests that a movement type was chosen.
                        If lTipoMovimiento > "" Then
                            Dim lReader As OleDbDataReader = Nothing
                            Dim lCodigoResultado As String = ""
                            Dim iIdInventarioE As Integer = 0
                            Dim iIdInventarioD As Integer = 0
                            Dim iIdCompra_E As Integer = 0
                            Dim iIdCompra_D As Integer = 0
                            ' Nothing gives DateTime.MinValue; it is replaced with the current
                            ' time before use.
                            Dim dtDatetimeFechaAjuste As DateTime = Nothing

                            ' Both inventory ids come from the product row and both purchase ids
                            ' come from the clicked purchase row. The cell values are converted to
                            ' Integer implicitly.
                            iIdInventarioE = dgvProductos.Item(pro_IdInventarioE, pRenglonP).Value
                            iIdInventarioD = dgvProductos.Item(pro_IdInventarioD, pRenglonP).Value
                            iIdCompra_E = dgvCompras.Item(com_IdCompraE, pRenglonC).Value
                            iIdCompra_D = dgvCompras.Item(com_IdCompraD, pRenglonC).Value

                            dtDatetimeFechaAjuste = Now
                            ' The amount and reason are read after the dialog has closed. An entry
                            ' sends them in the first amount/reason pair with 0 and "" in the
                            ' second pair. An exit swaps the pairs, so only one direction carries
                            ' a quantity.
                            decCantidadAjuste = frmAplicarPI.CantidadAjuste
                            sMotivo = frmAplicarPI.Motivo
                            If lTipoMovimiento = "E" Then
                                ' Grabar Entrada
                                lReader = oMantInventarios.GrabarMovimientoPorInventario(pBDD, pSRV, iIdInventarioE, iIdInventarioD, iIdCompra_E, iIdCompra_D, dtDatetimeFechaAjuste, decCantidadAjuste, sMotivo, 0.0, "", pUsuario)
                            ElseIf lTipoMovimiento = "S" Then
                                ' Grabar Salida
                                lReader = oMantInventarios.GrabarMovimientoPorInventario(pBDD, pSRV, iIdInventarioE, iIdInventarioD, iIdCompra_E, iIdCompra_D, dtDatetimeFechaAjuste, 0.0, "", decCantidadAjuste, sMotivo, pUsuario)
                            End If

                            Try
                                ' The data layer's reader is expected to return a row with a
                                ' Resultado column. Only "NOK" counts as failure; any other value
                                ' is treated as success. When there are no rows, no message
                                ' appears.
                                If lReader.HasRows Then
                                    lReader.Read()
                                    If lReader("Resultado") = "NOK" Then
                                        ' Error al actualizar el MOVINV_E
                                        MsgBox("Error al grabar el movimiento por inventario. Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR MOVINV")
                                    Else
                                        ' Actualizar el control
                                        dgvProductos.Rows(pRenglonP).DefaultCellStyle.BackColor = Color.LightGreen
                                        ' Both rows turn green and Aplicado becomes 1, so the
                                        ' guard above would block a second adjustment.
                                        ' InicializarControl then reloads the product grid and
                                        ' empties dgvCompras, so the final display reflects what
                                        ' the database returns.
                                        dgvCompras.Rows(pRenglonC).DefaultCellStyle.BackColor = Color.LightGreen
                                        dgvProductos.Item(pro_Aplicado, pRenglonP).Value = 1

                                        InicializarControl()
                                    End If
                                End If
                            Catch ex As Exception
                                ' A failure while reading the result, including a missing
                                ' Resultado column, is reported with the exception text and does
                                ' not leave the handler.
                                MsgBox("Error al leer el resultado del movimiento por inventario. Notifique a su administrador de sistemas." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERROR AL REGISTRAR MOVINV")
                            Finally
                                ' The reader is closed on every path, whether saving succeeded or
                                ' failed.
                                If lReader IsNot Nothing Then lReader.Close()
                            End Try
                        End If

                        ' The dialog is disposed after each use, even when nothing was saved. Its
                        ' inputs are set again before it is shown the next time.
                        frmAplicarPI.Dispose()
                    End If
                End If


            End If
        End If
    End Sub

    ''' <summary>
    ''' A click on any cell of a data row, including the row header (column -1), loads that
    ''' product's purchases. dgvCompras is cleared first, so a rejected product leaves the purchase
    ''' grid empty.
    ''' </summary>
    Private Sub dgvProductos_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProductos.CellClick
        If e.RowIndex >= 0 Then

            Dim sProducto As String = Nothing
            Dim sVerifico As String = Nothing
            Dim oFechaVerificacion As Object = Nothing
            Dim iAplicado As Integer = 0

            dgvCompras.DataSource = Nothing
            dgvCompras.Rows.Clear()

            ' Blank values stay Nothing. A blank product code is still passed on as Nothing to the
            ' purchase query.
            If dgvProductos.Item(pro_Producto, e.RowIndex).Value.ToString.Trim.Length > 0 Then sProducto = dgvProductos.Item(pro_Producto, e.RowIndex).Value.ToString.Trim
            If dgvProductos.Item(pro_UsuarioVerificacion, e.RowIndex).Value.ToString.Trim.Length > 0 Then sVerifico = dgvProductos.Item(pro_UsuarioVerificacion, e.RowIndex).Value.ToString.Trim
            ' The verification date is stored in the grid as trimmed text, so IsDate parses that
            ' text. An empty string left by a DBNull is not a date.
            If IsDate(dgvProductos.Item(pro_FechaVerificacion, e.RowIndex).Value) Then oFechaVerificacion = dgvProductos.Item(pro_FechaVerificacion, e.RowIndex).Value

            ' The product is rejected only when both the verifying user and the verification date
            ' are missing. A user with no valid date, or a date with no user, is still accepted.
            If IsNothing(sVerifico) And IsNothing(oFechaVerificacion) Then
                MsgBox("El producto no ha sido verificado. No se permite aplicar.", MsgBoxStyle.Critical, "PRODUCTO NO VERIFICADO")
            Else
                ' A non-numeric Aplicado counts as 0, and its purchase rows are painted yellow.
                If IsNumeric(dgvProductos.Item(pro_Aplicado, e.RowIndex).Value) Then iAplicado = CInt(dgvProductos.Item(pro_Aplicado, e.RowIndex).Value)
                ConsultarComprasPorProducto(sProducto, iAplicado)
            End If
        End If
    End Sub

    Private Sub ucAplicarInventario_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub ucAplicarInventario_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Centers the header panel horizontally. The division gives a Double that is rounded into
        ' Left. Width 1000 and panel 600 give 200. Width 1001 gives 200.5, which is rounded to the
        ' even 200.
        pnlEncabezado.Left = (Me.Width - pnlEncabezado.Width) / 2
    End Sub

    ''' <summary>
    ''' Records the row being entered in dgvProductos; this also happens on keyboard navigation, not
    ''' only on clicks.
    ''' </summary>
    Private Sub dgvProductos_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProductos.RowEnter
        pRenglonP = e.RowIndex
        pColumnaP = e.ColumnIndex
    End Sub
    ''' <summary>
    ''' Right-aligns the numeric product columns. Quantities use three decimals and money uses two:
    ''' 1234.5 appears as "1,234.500" in an existence column and "1,234.50" in a price column.
    ''' </summary>
    Private Sub AplicaFormatoACamposNumericos()
        ' Enlaza Propiedades para las columnas numericas
        dgvProductos.Columns(pro_ExistenciaSistema).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvProductos.Columns(pro_ExistenciaCaptura).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvProductos.Columns(pro_ExistenciaVerificacion).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvProductos.Columns(pro_Diferencia).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        dgvProductos.Columns(pro_PrecioCompra).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvProductos.Columns(pro_TotalCompra).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvProductos.Columns(pro_PrecioVenta).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvProductos.Columns(pro_TotalVenta).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        dgvProductos.Columns(pro_ExistenciaSistema).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvProductos.Columns(pro_ExistenciaCaptura).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvProductos.Columns(pro_ExistenciaVerificacion).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvProductos.Columns(pro_Diferencia).DefaultCellStyle.Format = "###,###,###,##0.000"

        dgvProductos.Columns(pro_PrecioCompra).DefaultCellStyle.Format = "###,###,###,##0.00"
        dgvProductos.Columns(pro_TotalCompra).DefaultCellStyle.Format = "###,###,###,##0.00"
        dgvProductos.Columns(pro_PrecioVenta).DefaultCellStyle.Format = "###,###,###,##0.00"
        dgvProductos.Columns(pro_TotalVenta).DefaultCellStyle.Format = "###,###,###,##0.00"
    End Sub
    ''' <summary>
    ''' Same formatting for the purchase grid. The exchange rate and the money columns use two
    ''' decimals, and every pieces column uses three.
    ''' </summary>
    Private Sub AplicaFormatoACamposNumericosC()
        ' Enlaza Propiedades para las columnas numericas
        dgvCompras.Columns(com_TipoCambio).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCompras.Columns(com_PiezasSurtidas).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCompras.Columns(com_PiezasATraspasadas).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCompras.Columns(com_PiezasRTraspasadas).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCompras.Columns(com_PiezasAConvertidas).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCompras.Columns(com_PiezasRConvertidas).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCompras.Columns(com_PiezasDProveedor).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCompras.Columns(com_PiezasVendidas).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCompras.Columns(com_PiezasDCliente).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCompras.Columns(com_PiezasAInventario).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCompras.Columns(com_PiezasRInventario).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        dgvCompras.Columns(com_PiezasMerma).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCompras.Columns(com_PiezasExistencia).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCompras.Columns(com_PiezasApartado).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        dgvCompras.Columns(com_CostoMN).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCompras.Columns(com_PrecioVenta).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCompras.Columns(com_Utilidad).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        dgvCompras.Columns(com_TipoCambio).DefaultCellStyle.Format = "###,###,###,##0.00"
        dgvCompras.Columns(com_PiezasSurtidas).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvCompras.Columns(com_PiezasATraspasadas).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvCompras.Columns(com_PiezasRTraspasadas).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvCompras.Columns(com_PiezasAConvertidas).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvCompras.Columns(com_PiezasRConvertidas).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvCompras.Columns(com_PiezasDProveedor).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvCompras.Columns(com_PiezasVendidas).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvCompras.Columns(com_PiezasDCliente).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvCompras.Columns(com_PiezasAInventario).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvCompras.Columns(com_PiezasRInventario).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvCompras.Columns(com_PiezasMerma).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvCompras.Columns(com_PiezasExistencia).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvCompras.Columns(com_PiezasApartado).DefaultCellStyle.Format = "###,###,###,##0.000"

        dgvCompras.Columns(com_CostoMN).DefaultCellStyle.Format = "###,###,###,##0.00"
        dgvCompras.Columns(com_PrecioVenta).DefaultCellStyle.Format = "###,###,###,##0.00"
        dgvCompras.Columns(com_Utilidad).DefaultCellStyle.Format = "###,###,###,##0.00"
    End Sub
    ''' <summary>
    ''' Fills dgvCompras with the purchases of one product. The reader is loaded into a DataTable
    ''' and each row is copied cell by cell through the com_ positions. Every row is painted green
    ''' when Aplicado is exactly 1 and yellow otherwise, so all purchases of one product share one
    ''' color.
    ''' </summary>
    Private Sub ConsultarComprasPorProducto(ByVal Producto As String, ByVal Aplicado As Integer)

        Dim lReader As OleDbDataReader = Nothing

        'Limpiar los renglones del DATAGRID
        dgvCompras.DataSource = Nothing
        dgvCompras.Rows.Clear()

        ' Producto may be Nothing when the product cell was blank; the query receives it
        ' unchanged.
        lReader = oMantCompras.ConsultaComprasPorProducto(pBDD, pSRV, Producto)

        ' When the query returns no rows, the grid stays empty, and the reader is still closed
        ' below.
        If lReader.HasRows Then
            Dim dsCompras As New DataSet
            dsCompras.Tables.Add("Compras")
            dsCompras.Tables("Compras").Load(lReader)

            If dsCompras.Tables("Compras").Rows.Count > 0 Then
                For Each Renglon As DataRow In dsCompras.Tables("Compras").Rows
                    ' The array holds only Nothing values; it just adds a blank row of the right
                    ' width, and the cells are then filled one by one.
                    Dim ArregloDeDatos(com_Columnas) As Object

                    ' Crear renglón
                    dgvCompras.Rows.Add(ArregloDeDatos)

                    ' Agrega los datos al renglon
                    dgvCompras.Item(com_IdCompraE, dgvCompras.Rows.Count - 1).Value = Renglon("IdCompraE")
                    dgvCompras.Item(com_IdCompraD, dgvCompras.Rows.Count - 1).Value = Renglon("IdCompraD")
                    dgvCompras.Item(com_SFactura, dgvCompras.Rows.Count - 1).Value = Renglon("SFactura")
                    dgvCompras.Item(com_NFactura, dgvCompras.Rows.Count - 1).Value = Renglon("NFactura")
                    dgvCompras.Item(com_Remision, dgvCompras.Rows.Count - 1).Value = Renglon("Remision")
                    dgvCompras.Item(com_Fecha, dgvCompras.Rows.Count - 1).Value = Renglon("Fecha")
                    dgvCompras.Item(com_Producto, dgvCompras.Rows.Count - 1).Value = Renglon("Producto")
                    dgvCompras.Item(com_Descripcion, dgvCompras.Rows.Count - 1).Value = Renglon("Descripcion")
                    dgvCompras.Item(com_Moneda, dgvCompras.Rows.Count - 1).Value = Renglon("Moneda")
                    dgvCompras.Item(com_TipoCambio, dgvCompras.Rows.Count - 1).Value = Renglon("TipoCambio")
                    dgvCompras.Item(com_PiezasSurtidas, dgvCompras.Rows.Count - 1).Value = Renglon("PiezasSurtidas")
                    dgvCompras.Item(com_PiezasATraspasadas, dgvCompras.Rows.Count - 1).Value = Renglon("PiezasATraspasadas")
                    dgvCompras.Item(com_PiezasRTraspasadas, dgvCompras.Rows.Count - 1).Value = Renglon("PiezasRTraspasadas")
                    dgvCompras.Item(com_PiezasAConvertidas, dgvCompras.Rows.Count - 1).Value = Renglon("PiezasAConvertidas")
                    dgvCompras.Item(com_PiezasRConvertidas, dgvCompras.Rows.Count - 1).Value = Renglon("PiezasRConvertidas")
                    dgvCompras.Item(com_PiezasDProveedor, dgvCompras.Rows.Count - 1).Value = Renglon("PiezasDProveedor")
                    dgvCompras.Item(com_PiezasVendidas, dgvCompras.Rows.Count - 1).Value = Renglon("PiezasVendidas")
                    dgvCompras.Item(com_PiezasDCliente, dgvCompras.Rows.Count - 1).Value = Renglon("PiezasDCliente")
                    dgvCompras.Item(com_PiezasAInventario, dgvCompras.Rows.Count - 1).Value = Renglon("PiezasAInventario")
                    dgvCompras.Item(com_PiezasRInventario, dgvCompras.Rows.Count - 1).Value = Renglon("PiezasRInventario")
                    dgvCompras.Item(com_PiezasMerma, dgvCompras.Rows.Count - 1).Value = Renglon("PiezasMerma")
                    dgvCompras.Item(com_PiezasExistencia, dgvCompras.Rows.Count - 1).Value = Renglon("PiezasExistencia")
                    dgvCompras.Item(com_PiezasApartado, dgvCompras.Rows.Count - 1).Value = Renglon("PiezasApartado")
                    ' These three grid columns take values from differently named fields: CostoMN
                    ' from DPrecioFinalMN, PrecioVenta from ValorVentaL0 and Utilidad from
                    ' UtilidadVVL0.
                    dgvCompras.Item(com_CostoMN, dgvCompras.Rows.Count - 1).Value = Renglon("DPrecioFinalMN")
                    dgvCompras.Item(com_PrecioVenta, dgvCompras.Rows.Count - 1).Value = Renglon("ValorVentaL0")
                    dgvCompras.Item(com_Utilidad, dgvCompras.Rows.Count - 1).Value = Renglon("UtilidadVVL0")
                    If Aplicado = 1 Then
                        dgvCompras.Rows(dgvCompras.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGreen
                    Else
                        dgvCompras.Rows(dgvCompras.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGoldenrodYellow
                    End If
                Next
                ' Formatting runs once after all rows are added, and only when at least one row
                ' was loaded.
                AplicaFormatoACamposNumericosC()
            End If
        End If
        lReader.Close()
    End Sub
    ''' <summary>
    ''' Reloads dgvProductos for the location and inventory set through the properties. dgvCompras
    ''' is emptied too, so no purchase list stays from an earlier selection.
    ''' </summary>
    Private Sub ConsultarProductosPorAINZA()

        Dim lReader As OleDbDataReader = Nothing

        'Limpiar los renglones del DATAGRID
        dgvProductos.DataSource = Nothing
        dgvProductos.Rows.Clear()

        dgvCompras.DataSource = Nothing
        dgvCompras.Rows.Clear()

        ' The filter is warehouse, inventory id, nave, zona and anaquel, taken from the fields set
        ' by the caller.
        lReader = oMantInventarios.ConsultaProductosPorAINZA(pBDD, pSRV, pAlmacen, pIdInventarioE, pNave, pZona, pAnaquel)

        If lReader.HasRows Then
            Dim dsProductos As New DataSet
            dsProductos.Tables.Add("Productos")
            dsProductos.Tables("Productos").Load(lReader)

            If dsProductos.Tables("Productos").Rows.Count > 0 Then
                For Each Renglon As DataRow In dsProductos.Tables("Productos").Rows
                    Dim ArregloDeDatos(pro_Columnas) As Object

                    ' Crear renglón
                    dgvProductos.Rows.Add(ArregloDeDatos)

                    ' Agrega los datos al renglon
                    dgvProductos.Item(pro_IdInventarioE, dgvProductos.Rows.Count - 1).Value = Renglon("IdInventarioE")
                    dgvProductos.Item(pro_IdInventarioD, dgvProductos.Rows.Count - 1).Value = Renglon("IdInventarioD")
                    dgvProductos.Item(pro_Almacen, dgvProductos.Rows.Count - 1).Value = Renglon("Almacen")
                    dgvProductos.Item(pro_Nave, dgvProductos.Rows.Count - 1).Value = Renglon("Nave")
                    dgvProductos.Item(pro_Zona, dgvProductos.Rows.Count - 1).Value = Renglon("Zona")
                    dgvProductos.Item(pro_Anaquel, dgvProductos.Rows.Count - 1).Value = Renglon("Anaquel")
                    dgvProductos.Item(pro_Producto, dgvProductos.Rows.Count - 1).Value = Renglon("Producto")
                    dgvProductos.Item(pro_Descripcion, dgvProductos.Rows.Count - 1).Value = Renglon("Descripcion")
                    dgvProductos.Item(pro_ExistenciaSistema, dgvProductos.Rows.Count - 1).Value = Renglon("ExistenciaSistema")
                    dgvProductos.Item(pro_ExistenciaCaptura, dgvProductos.Rows.Count - 1).Value = Renglon("ExistenciaCaptura")
                    dgvProductos.Item(pro_ExistenciaVerificacion, dgvProductos.Rows.Count - 1).Value = Renglon("ExistenciaVerificacion")
                    dgvProductos.Item(pro_Diferencia, dgvProductos.Rows.Count - 1).Value = Renglon("Diferencia")
                    dgvProductos.Item(pro_PrecioCompra, dgvProductos.Rows.Count - 1).Value = Renglon("PrecioCompra")
                    dgvProductos.Item(pro_TotalCompra, dgvProductos.Rows.Count - 1).Value = Renglon("TotalCompra")
                    dgvProductos.Item(pro_PrecioVenta, dgvProductos.Rows.Count - 1).Value = Renglon("PrecioVenta")
                    dgvProductos.Item(pro_TotalVenta, dgvProductos.Rows.Count - 1).Value = Renglon("TotalVenta")
                    ' User, date and original-purchase fields are stored as trimmed text, so a
                    ' DBNull becomes "". dgvProductos_CellClick depends on this when it tests
                    ' Length and IsDate.
                    dgvProductos.Item(pro_UsuarioCaptura, dgvProductos.Rows.Count - 1).Value = Renglon("UsuarioDeCaptura").ToString.Trim
                    dgvProductos.Item(pro_FechaCaptura, dgvProductos.Rows.Count - 1).Value = Renglon("FechaDeCaptura").ToString.Trim
                    dgvProductos.Item(pro_UsuarioVerificacion, dgvProductos.Rows.Count - 1).Value = Renglon("UsuarioDeVerificacion").ToString.Trim
                    dgvProductos.Item(pro_FechaVerificacion, dgvProductos.Rows.Count - 1).Value = Renglon("FechaDeVerificacion").ToString.Trim
                    dgvProductos.Item(pro_UsuarioModifica, dgvProductos.Rows.Count - 1).Value = Renglon("UsuarioQueModifica").ToString.Trim
                    dgvProductos.Item(pro_FechaModifica, dgvProductos.Rows.Count - 1).Value = Renglon("FechaDeModificacion").ToString.Trim
                    dgvProductos.Item(pro_IdCompraEO, dgvProductos.Rows.Count - 1).Value = Renglon("IdCompraEO").ToString.Trim
                    dgvProductos.Item(pro_IdCompraDO, dgvProductos.Rows.Count - 1).Value = Renglon("IdCompraDO").ToString.Trim
                    dgvProductos.Item(pro_Aplicado, dgvProductos.Rows.Count - 1).Value = Renglon("Aplicado")

                    ' The row color follows the database value. Only exactly 1 gives green, which
                    ' is the same color the adjustment path uses after success.
                    If Renglon("Aplicado") = 1 Then
                        dgvProductos.Rows(dgvProductos.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGreen
                    Else
                        dgvProductos.Rows(dgvProductos.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGoldenrodYellow
                    End If
                Next
                ' Formatting is applied only when rows were loaded.
                AplicaFormatoACamposNumericos()
            End If
        End If
        lReader.Close()
    End Sub
    ''' <summary>
    ''' The public entry point, called by the host after the properties are set and again after each
    ''' successful movement. It shows the header values, with the integers converted to text
    ''' implicitly, and then reloads the products. pAlmacenNombre and the three description strings
    ''' must not be Nothing, because Trim is called on them.
    ''' </summary>
    Public Sub InicializarControl()
        tbAlmacenNombre.Text = pAlmacenNombre.Trim
        tbInventario.Text = pIdInventarioE
        tbNave.Text = pNave
        tbNaveDescripcion.Text = pNaveDescripcion.Trim
        tbZona.Text = pZona
        tbZonaDescripcion.Text = pZonaDescripcion.Trim
        tbAnaquel.Text = pAnaquel
        tbAnaquelDescripcion.Text = pAnaquelDescripcion.Trim

        ConsultarProductosPorAINZA()
    End Sub

End Class

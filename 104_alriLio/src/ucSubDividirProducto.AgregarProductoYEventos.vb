Imports System.Data.OleDb
Imports System.Windows.Forms

Partial Public Class ucSubDividirProducto
    Inherits System.Windows.Forms.UserControl

#Region "BOTON AGREGAR PRODUCTO"
    Private Sub btnAgregarProducto_Click(sender As Object, e As EventArgs) Handles btnAgregarProducto.Click
        'definiciones para crear o modificar el documento (factura) previamente creado
        Dim rs As OleDbDataReader = Nothing
        Dim DEV As String = "S"
        Dim TipoCambio As Decimal = 1
        Dim Cantidad As Decimal = 0
        Dim Costo As Decimal = 0
        Dim IdCompraE As Integer = 0
        Dim IdCompraR As Integer = 0

        '-------------------------------------------------------
        '   GRABAR LA INFORMACIÓN EN LA BASE DE DATOS           '
        '-------------------------------------------------------
        If IsNumeric(tbIdCompraEA.Text) Then
            IdCompraE = CInt(tbIdCompraEA.Text)
        End If
        If IsNumeric(tbIdCompraER.Text) Then
            IdCompraR = CInt(tbIdCompraER.Text)
        End If

        ' The subdivision header is created only by the first product added. After that, the ids
        ' shown in tbIdCompraEA and tbIdCompraER are reused. If the result is not "OK", both ids
        ' stay 0, so the next click tries to create the header again.
        If IdCompraE = 0 Then
            Dim IdProveedor As Object = Nothing
            Dim MontoSinFlete As Decimal = 0
            Dim MontoTotalMN As Decimal = 0
            ' The header is an internal movement: no supplier, national currency, exchange rate 1
            ' and no freight. The purchase warehouse is passed in both warehouse positions.
            Dim MonedaDeOperacion As Object = pMonedaNacional
            Dim TipoCambioCompra As Decimal = 1
            Dim AlmacenDEV As Object = pALMCompra

            If IsNumeric(tbTotalMN.Text) Then
                MontoTotalMN = CDec(tbTotalMN.Text)
            End If
            'grabar el encabezado de la subdivision
            rs = oMantCompras.GrabarSubdivisionE(pBaseDeDatos, pServidor, pALMCompra, pALMNombre, pALMCompra, IdProveedor, MontoSinFlete, MontoTotalMN, MonedaDeOperacion, TipoCambioCompra, pNombreDeUsuario, pIdCompraE)
            If rs.HasRows Then
                rs.Read()
                If rs.Item("Resultado") = "OK" Then
                    IdCompraE = rs.Item("IdCompraEA")
                    IdCompraR = rs.Item("IdCompraER")
                End If
            End If
            rs.Close()
            'mostrar los id generados en las tables ComprasE/compraD para la compra original
            tbIdCompraEA.Text = IdCompraE
            tbIdCompraER.Text = IdCompraR
            '------------------------------------------------------------
            'FIN GRABAR LA INFORMACIÓN EN LA BASE DE DATOS             '
            '------------------------------------------------------------
        End If
        'hacer los cambios necesarios para al enviar el constructor' esperado por el control
        If IsNumeric(tbCantidad.Text) Then
            ' Quantity and cost stay 0 when the box does not hold a number.
            Cantidad = CDec(tbCantidad.Text)
        End If

        If IsNumeric(tbCostoMN.Text) Then
            Costo = CDec(tbCostoMN.Text)
        End If

        Dim hfrmCapturarProducto As New frmCapturarProducto
        Dim tituloForma As String = ""
        'definir el título de la pantalla de captura de productos 
        If DEV = "F" Then
            tituloForma = "Captura de productos [Factura]"
        ElseIf DEV = "S" Then
            tituloForma = "Subdivision de productos [Movimiento interno]"
        Else
            tituloForma = "Captura de productos [Remision/Nota/Inventario/Traspaso]"
        End If
        hfrmCapturarProducto.Text = tituloForma

        With hfrmCapturarProducto.UcProducto1
            'parametros obligatorios
            .ProcesoDeOperacion = 2'    (como se van a trabajar la informacion: 2=agregar, 3=modificar registro)
            .SRV = pServidor                        'la direccion del servidor 
            .BDD = pBaseDeDatos                     'Nombre de la base de datos de trabajo
            .DGyCP = pDGyCP                         'Nombre de la base de datos datos generales
            .AlmacenCompra = pALMCompra             'Almacen donde va a estar deposita la mercancia
            .IdCompraE = IdCompraE                  'Id del movimiento que va a tratarse
            .IdCompraEO = tbIdCompraEO.Text         'debe contener el valor de la compra externa original (ok)
            .IdCompraDO = tbIdCompraDO.Text         'debe contener el valor de compra detalle original (ok)
            .Moneda = pMN                           'la moneda que se usara para capturar la informacion
            .TipoDeCambio = TipoCambio              'el tipo de cambio de la forma actual
            .TipoMoneda = pMNN                      'este parametro se usara cuando el peso mexicano reciba descuento por efectivo
            .FormaDeIngreso = "S"                       '(E)=entradas por compra, (C)=entradas por cambios kardex, (S)=subdivisiones, (AX)=alta con existencia 
            .NombreDeUsuario = pNombreDeUsuario     'quien da de alta la informacion
            .CantidadParaSubdivision = Cantidad         ' para cuando es una subdivision de productos
            .CostoParaSubdivision = Costo               ' para cuando es una subdivision de productos

            'parametros sin cuidado (pueden modificarse posteriormente) 
            .InicializarControl()               'procedimiento que definie todos los paramertos, una vez hechos los cambios (importante)
            .Producto = ""                      'producto (codigo) para mostrar informacion en modo (modificacion)
            'fin de parametros
        End With

        With hfrmCapturarProducto
            .StartPosition = FormStartPosition.CenterScreen
            .WindowState = FormWindowState.Normal
            .ShowDialog(Me)
        End With

        ' Any value other than "A" leaves the grids untouched.
        If hfrmCapturarProducto.UcProducto1.Salir = "A" Then '(A)=AGREGAR
            Dim RNMovimiento As Integer = 0         ' 0=agregar, 2=modificar
            Dim Cant As Decimal = 0
            Dim cData(21) As Object
            Dim ImporteCosto As Decimal = 0
            Dim ImporteCostoMN As Decimal = 0
            Dim rImpRet As Object(,) = Nothing          'retenidos
            Dim rImpTra As Object(,) = Nothing          'trasladados
            Dim counter As Integer
            Dim PU As Decimal = 0
            Dim PUMN As Decimal = 0

            '----------------------------------------------------------------
            '       GRABAR PRODUCTO O ACTUALIZAR EL PRODUCTO EN EL GRID     '
            '----------------------------------------------------------------
            'agregar los valores del control producto al grid que contiene los productos
            'cargar el control con imformacion
            CargandoGrid = True
            ' The row is added with 22 empty cells, then filled by index. The new row is always
            ' Rows.Count - 1.
            dgvProductos.Rows.Add(cData)
            RNMovimiento = hfrmCapturarProducto.UcProducto1.IdCompraD
            dgvProductos.Item(0, dgvProductos.Rows.Count - 1).Value = RNMovimiento
            dgvProductos.Item(1, dgvProductos.Rows.Count - 1).Value = 0 'it vuelva a generar ya que puede darse de baja
            Cant = hfrmCapturarProducto.UcProducto1.Cantidad
            dgvProductos.Item(2, dgvProductos.Rows.Count - 1).Value = Cant
            dgvProductos.Item(3, dgvProductos.Rows.Count - 1).Value = hfrmCapturarProducto.UcProducto1.Producto
            dgvProductos.Item(4, dgvProductos.Rows.Count - 1).Value = hfrmCapturarProducto.UcProducto1.Descripcion
            dgvProductos.Item(5, dgvProductos.Rows.Count - 1).Value = hfrmCapturarProducto.UcProducto1.Presentacion
            dgvProductos.Item(6, dgvProductos.Rows.Count - 1).Value = hfrmCapturarProducto.UcProducto1.Contenido
            dgvProductos.Item(7, dgvProductos.Rows.Count - 1).Value = hfrmCapturarProducto.UcProducto1.ClaveMedida
            dgvProductos.Item(8, dgvProductos.Rows.Count - 1).Value = hfrmCapturarProducto.UcProducto1.Unidad

            PU = hfrmCapturarProducto.UcProducto1.PrecioUnitario
            dgvProductos.Item(9, dgvProductos.Rows.Count - 1).Value = Format(PU, "###,###,###,##0.00")
            PUMN = hfrmCapturarProducto.UcProducto1.PrecioUnitarioMN
            dgvProductos.Item(gp_PrecioMN, dgvProductos.Rows.Count - 1).Value = Format(PUMN, "###,###,###,##0.00")
            dgvProductos.Item(gp_Descuento, dgvProductos.Rows.Count - 1).Value = hfrmCapturarProducto.UcProducto1.DescuentoUnitario

            rImpRet = hfrmCapturarProducto.UcProducto1.ImpRet
            rImpTra = hfrmCapturarProducto.UcProducto1.ImpTra

            ' The amount is quantity times unit price; the unit discount is stored separately in
            ' gp_Descuento. Example: 3 × 12.50 = 37.50, and 1234.5 shows as "1,234.50".
            ImporteCosto = Cant * PU
            dgvProductos.Item(16, dgvProductos.Rows.Count - 1).Value = Format(ImporteCosto, "###,###,###,##0.00")
            ImporteCostoMN = Cant * PUMN
            dgvProductos.Item(gp_TotalMN, dgvProductos.Rows.Count - 1).Value = Format(ImporteCostoMN, "###,###,###,##0.00")
            dgvProductos.Item(gp_ClaveSAT, dgvProductos.Rows.Count - 1).Value = hfrmCapturarProducto.UcProducto1.ClaveSAT

            LimpiarGridsDeImpuestos()
            'agregar las CadenaOriginalesImp/CadenaOriginalesImpD de retenidos
            If Not IsNothing(rImpRet) Then
                ' Each second-dimension index is one tax. Field 7 is matched against cell 2 of the
                ' catalog row, and field 5 is copied as is. A row checked on an earlier pass stays
                ' visible, because only unchecked rows are hidden.
                For counter = 0 To UBound(rImpRet, 2)
                    For Each row As DataGridViewRow In dgvImpuestosR.Rows
                        If row.Cells(2).Value = rImpRet(7, counter) Then
                            row.Cells(0).Value = True
                            row.Cells(gp_Descuento).Value = rImpRet(5, counter)
                            dgvImpuestosR.Rows(row.Index).Visible = True

                            ' Each matched tax adds a row keyed by RNMovimiento in column 0.
                            ' MostrarImpuestosDelProducto later finds a product's taxes by that
                            ' key.
                            Dim rvImpuestosR(7) As Object
                            dgvImpRet.Rows.Add(rvImpuestosR)
                            dgvImpRet.Item(0, dgvImpRet.Rows.Count - 1).Value = RNMovimiento
                            ' The tax base is stored as formatted text, from the amount in the
                            ' capture currency rather than the MN amount.
                            dgvImpRet.Item(1, dgvImpRet.Rows.Count - 1).Value = Format(ImporteCosto, "###,###,###,##0.00")
                            dgvImpRet.Item(2, dgvImpRet.Rows.Count - 1).Value = row.Cells(1).Value
                            dgvImpRet.Item(3, dgvImpRet.Rows.Count - 1).Value = row.Cells(7).Value
                            dgvImpRet.Item(4, dgvImpRet.Rows.Count - 1).Value = row.Cells(6).Value
                            dgvImpRet.Item(5, dgvImpRet.Rows.Count - 1).Value = rImpRet(5, counter)
                            dgvImpRet.Item(6, dgvImpRet.Rows.Count - 1).Value = row.Cells(3).Value
                            dgvImpRet.Item(7, dgvImpRet.Rows.Count - 1).Value = rImpRet(7, counter)

                        ElseIf row.Cells(0).Value = False Then
                            dgvImpuestosR.Rows(row.Index).Visible = False
                        End If
                    Next
                Next
            Else
                ' With no retained taxes, the catalog rows are removed, not just hidden.
                dgvImpuestosR.Rows.Clear()
            End If
            'agregar las CadenaOriginalesImp/CadenaOriginalesImpD de trasladados
            If Not IsNothing(rImpTra) Then
                For counter = 0 To UBound(rImpTra, 2)
                    For Each row As DataGridViewRow In dgvImpuestosT.Rows
                        If row.Cells(2).Value = rImpTra(7, counter) Then
                            row.Cells(0).Value = True
                            row.Cells(gp_Descuento).Value = rImpTra(5, counter)
                            dgvImpuestosT.Rows(row.Index).Visible = True

                            Dim rvImpuestosT(7) As Object
                            dgvImpTra.Rows.Add(rvImpuestosT)
                            dgvImpTra.Item(0, dgvImpTra.Rows.Count - 1).Value = RNMovimiento
                            dgvImpTra.Item(1, dgvImpTra.Rows.Count - 1).Value = Format(ImporteCosto, "###,###,###,##0.00")
                            dgvImpTra.Item(2, dgvImpTra.Rows.Count - 1).Value = row.Cells(1).Value
                            dgvImpTra.Item(3, dgvImpTra.Rows.Count - 1).Value = row.Cells(7).Value
                            dgvImpTra.Item(4, dgvImpTra.Rows.Count - 1).Value = row.Cells(6).Value
                            dgvImpTra.Item(5, dgvImpTra.Rows.Count - 1).Value = rImpTra(5, counter)
                            dgvImpTra.Item(6, dgvImpTra.Rows.Count - 1).Value = row.Cells(3).Value
                            dgvImpTra.Item(7, dgvImpTra.Rows.Count - 1).Value = rImpTra(7, counter)

                        ElseIf row.Cells(0).Value = False Then
                            dgvImpuestosT.Rows(row.Index).Visible = False
                        End If
                    Next
                Next
            Else
                ' With no transferred taxes, the catalog rows are removed, not just hidden.
                dgvImpuestosT.Rows.Clear()
            End If

            CargandoGrid = False
            dgvProductos.AutoResizeColumns()
            'totalizar los productos del grid
            SumarizaDetalleDeProductos(dgvProductos)
            'colocar la ultima posicion del grid
            dgvProductos.FirstDisplayedScrollingRowIndex = dgvProductos.Rows.Count - 1
            'seleccionar el último registro agregado
            dgvProductos.ClearSelection()
            dgvProductos.CurrentRow.Selected = False
            dgvProductos.Rows(dgvProductos.Rows.Count - 1).Selected = True
            '----------------------------------------------------------------
            ' FIN DE GRABAR PRODUCTO O ACTUALIZAR EL PRODUCTO EN EL GRID    '
            '----------------------------------------------------------------
        End If
        'cerrar pantalla
        hfrmCapturarProducto = Nothing

        btnAgregarProducto.Focus()
    End Sub
    '------------------------------------------ FIN DEL BOTON AGREGAR PRODUCTO ---------------------------------
#End Region

#Region "BOTON BORRA PRODUCTO DEL GRID"
    Private Sub btnBorraTodo_Click(sender As Object, e As EventArgs) Handles btnBorraTodo.Click
        ' The clear-all procedure runs only when the grid has rows. Otherwise the user is told
        ' there is nothing to delete.
        If dgvProductos.Rows.Count > 0 Then
            btnBorraTodoClick()
        Else
            MsgBox("No existen productos que eliminar de la compra en proceso.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "GRID SIN PRODUCTOS")
        End If
    End Sub
#End Region

    Private Sub pbVideoTutorial_Click(sender As Object, e As EventArgs) Handles pbVideoTutorial.Click
        Dim V As New clsVideoTutorial.clsVideoTutorial()
        V.Video = "https://www.youtube.com/embed/ca-BJeBWAp8" 'esta funcionando en Form.WebBrowser
        V.VideoTutorial()
        V = Nothing
    End Sub

    Private Sub dgvProductos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductos.CellClick
        ' Column 0 and header clicks (index -1) are ignored.
        If e.ColumnIndex > 0 Then
            ' In advanced consultation mode (7) the grid is read-only, so modify and delete are
            ' ignored.
            If pProcesoDeOperacion <> 7 Then
                If dgvProductos.Columns(e.ColumnIndex).Name = "dgvModificar" Then
                    ModificaProducto(e.RowIndex)
                ElseIf dgvProductos.Columns(e.ColumnIndex).Name = "dgvBorrar" Then
                    BorrarProducto(e.RowIndex)
                End If
            End If
        End If
    End Sub

#Region "EVENTOS EN EL DGVPAGOS"
    Private Sub dgvPagos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPagos.CellClick
        If e.ColumnIndex > 0 Then
            If dgvPagos.Columns(e.ColumnIndex).Name = "dgvConsultarIP" Then
                MsgBox("Opcion en desarrollo.")
            End If
        End If
    End Sub
#End Region

    Private Sub dgvProductos_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductos.CellEnter
        ' gColumna always holds the last column entered in the products grid.
        gColumna = e.ColumnIndex
    End Sub

    Private Sub CamposGenerales_GotFocus(sender As Object, e As EventArgs) _
        Handles tbProveedor.GotFocus, tbNotaORemision.GotFocus, tbSFactura.GotFocus, tbNFactura.GotFocus
        ' Read-only boxes keep their background. The property is resolved at run time, so sender
        ' must expose ReadOnly.
        If sender.readonly = False Then
            oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow)
        End If
    End Sub

    Private Sub CamposAlfanumericos_KeyPress(sender As Object, e As KeyPressEventArgs) _
        Handles tbNotaORemision.KeyPress, tbSFactura.KeyPress, tbNFactura.KeyPress
        ' Ñ and ñ (209 after uppercasing) skip the filter. Every other key goes to
        ' SoloLetrasYNumeros, and a result of 0 rejects it.
        Dim s As Short = Asc(UCase(e.KeyChar))
        If Not s = 209 Then '209= Ñ
            s = oProcGenerales.SoloLetrasYNumeros(s, False, True, True, False)
            If s = 0 Then
                e.Handled = True
            End If
        End If

        ' Enter and Escape are always swallowed, even when the filter above accepted them.
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ucCompra_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Modes 3, 4 and 7 switch to 0 just long enough for btnAceptarClick to take its load
        ' branch, then restore the mode. If the restore were skipped, the Aceptar button would
        ' reload the document instead of saving or deleting it. Loading reads pIdCompraE, not the
        ' text box.
        If pProcesoDeOperacion <> 0 Then
            If pProcesoDeOperacion = 2 Then         '(2)=agregar,(3)=modificar,(4)=borrar,(7)=CA=consulta avanzada
                'El usuario descidio dar de ALTA una DOCUMENTO
                ControlesAgrega()
                btnAgregarProducto.Focus()
            ElseIf pProcesoDeOperacion = 3 Then
                'El usuario descidio MODIFICAR el siguiente movimiento
                tbIdCompraEA.Text = pIdCompraE 'como ya fue inicializado el control
                'Este es un  movimiento
                pProcesoDeOperacion = 0
                btnAceptarClick()   'llamar directamente al procedimiento aceptar sin pasar por el evento click
                ControlesModifica() 'definir los valores de control para modificar la informacion de captura

                pProcesoDeOperacion = 3 ' volver a definir el proceso actual
            ElseIf pProcesoDeOperacion = 4 Then
                'El usuario descidio BORRAR el siguiente movimiento
                tbIdCompraEA.Text = pIdCompraE 'como ya fue inicializado el control
                'Este es un  movimiento
                pProcesoDeOperacion = 0
                btnAceptarClick()   'llamar directamente al procedimiento aceptar sin pasar por el evento click
                ControlesBorrarCompra() 'definir los valores de control para borrar la informacion de captura

                pProcesoDeOperacion = 4 ' volver a definir el proceso actual

            ElseIf pProcesoDeOperacion = 7 Then
                '(7)=CA=consulta avanzada
                tbIdCompraEA.Text = pIdCompraE 'como ya fue inicializado el control
                'Este es un  movimiento
                pProcesoDeOperacion = 0
                btnAceptarClick()   'llamar directamente al procedimiento aceptar sin pasar por el evento click
                ControlesBorrarCompra() 'definir los valores de control para consultar la informacion de captura

                pProcesoDeOperacion = 7 ' volver a definir el proceso actual
                ' Consultation reuses the delete layout, so Aceptar is disabled to keep the
                ' document from being deleted.
                btnAceptar.Enabled = False

            End If
        End If
    End Sub

    Private Sub CamposGenerales_LostFocus(sender As Object, e As EventArgs) _
        Handles tbProveedor.LostFocus, tbNotaORemision.LostFocus, tbSFactura.LostFocus, tbNFactura.LostFocus
        Dim NombreControl As Object = sender.name
        If NombreControl = "tbTipoCambio" OrElse
            NombreControl = "tbTotalPedido" OrElse
            NombreControl = "tbPorcentajeRESICO" OrElse
            NombreControl = "tbTotaPedido" OrElse
            NombreControl = "tbTotalSurtido" OrElse
            NombreControl = "tbFlete" Then 'el resto de cajas de texto no necesitan formatearse a moneda

            If IsNumeric(sender.text) Then
                ' Example: 1234.5 becomes "1,234.50" and 1.23456 becomes "1.2346". Text that is
                ' not a number becomes "0.00".
                sender.text = Format(CDec(sender.text), "###,###,###,##0.00##")
            Else
                sender.text = "0.00"
            End If
        End If

        ' Read-only boxes keep their background. The property is resolved at run time, so sender
        ' must expose ReadOnly.
        If sender.readonly = False Then
            oProcGenerales.PintaFondoDelObjeto(sender, Color.White)
        End If
    End Sub

    Private Sub ucCompra_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Try
            ' This centers the label on the tab page. Dividing by 2 yields a Double that is
            ' rounded to even when assigned, so (301 - 20) / 2 = 140.5 becomes 140. Any exception
            ' is ignored, so resizing never raises an error.
            lblCargandoInformacion.Top = (tpDetalleDeProductos.Height - lblCargandoInformacion.Height) / 2
            lblCargandoInformacion.Left = (tpDetalleDeProductos.Width - lblCargandoInformacion.Width) / 2
            lblCargandoInformacion.Refresh()
            Application.DoEvents()
        Catch ex As Exception

        End Try

    End Sub
    Private Sub dgvProductos_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductos.RowEnter

        gRenglon = e.RowIndex
        ' gRenglon is recorded before the early exit, so the row index is still tracked during
        ' grid loading.
        If CargandoGrid = True Then Exit Sub

        ''muestra los impuestos del producto seleccionado
        LimpiarGridsDeImpuestos()
        ' Column 0 holds the IdCompraD that keys the tax rows in dgvImpRet and dgvImpTra.
        If dgvProductos.Item(0, e.RowIndex).Value >= 0 Then
            MostrarImpuestosDelProducto(dgvProductos.Item(0, e.RowIndex).Value)
        End If
    End Sub

    Private Sub btnAceptarClick()
        If pProcesoDeOperacion = 0 Then
            '(0)=Mostrar Datos del movimiento con el Id indicado en el grid de movimientos
            If pIdCompraE > 0 Then
                Dim ds As New DataSet

                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()

                ds = oMantCompras.DSConsultaCompraCompleta(pBaseDeDatos, pServidor, pIdCompraE)

                Me.Cursor = Cursors.Default
                Application.DoEvents()

                ' The message appears only when the CompraE table is missing. An empty table shows
                ' nothing.
                If ds.Tables.Contains("CompraE") Then
                    If ds.Tables("CompraE").Rows.Count > 0 Then
                        Me.Cursor = Cursors.WaitCursor
                        Application.DoEvents()

                        'cargar los valores de forma adecuada
                        MoverCompraALaPantalla(ds)
                        Application.DoEvents()
                        'Productos
                        MoverInformacionDeProductosAPantalla(ds)
                        Application.DoEvents()
                        'Impuestos
                        MoverInformacionDeImpuestosAPantalla(ds)
                        Application.DoEvents()

                        Me.Cursor = Cursors.Default
                        Application.DoEvents()
                    End If
                Else
                    MsgBox("El registro no existe.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, "REGISTRO NO ENCONTRADO")
                End If
            Else
                MsgBox("Debe digitar un código de documento", MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, "CÓDIGO DE DOCUMENTO")
            End If

        ElseIf pProcesoDeOperacion = 2 Then
            'se va agregar un documento
            Dim rs As OleDbDataReader = Nothing
            Dim IdCompraEdebaja As Integer = 0
            Dim IdCompraEsubdivision As Integer = pIdCompraE
            Dim IdCompraDsubdivision As Integer = pIdCompraD

            ' This is the write-off header id that the first product added stored in tbIdCompraER.
            ' If no product was added, the box holds no number and 0 is passed to step 1.
            If IsNumeric(tbIdCompraER.Text) Then
                IdCompraEdebaja = tbIdCompraER.Text
            End If
            'PASO 1:  generar el registro que simbolizara la baja del producto/servicio 
            rs = oMantCompras.GrabarSubdivisionDR(pBaseDeDatos, pServidor, IdCompraEdebaja, IdCompraEsubdivision, IdCompraDsubdivision)
            If rs.HasRows Then
                rs.Read()
                If rs.Item("Resultado") = "OK" Then

                    'PASO 2:  marcar como procesada a la subdivision
                    rs.Close()
                    rs = oMantCompras.MarcarSubdivisionProcesada(pBaseDeDatos, pServidor, pIdCompraE, pIdCompraD)
                    If rs.HasRows Then
                        rs.Read()
                        ' Any result other than "NOK" counts as success and closes the control. If
                        ' no rows come back, there is no message and the control stays open.
                        If rs.Item("Resultado") = "NOK" Then
                            MsgBox("Marcar subdivision procesada falló. Nortifique a su administrador de sistemas.", vbOKOnly + vbCritical + vbDefaultButton1, "MARCAR SUBDIVISION")
                        Else
                            MsgBox("Subdivision generada.", vbOKOnly + vbInformation + vbDefaultButton1, "SUBDIVISION GENERADA")
                            'cerrar la pantalla y refrescar el grid
                            RaiseEvent CerrarElControl()
                        End If
                    End If
                Else
                    MsgBox("Grabar SubdivisionR falló. Nortifique a su administrador de sistemas.", vbOKOnly + vbCritical + vbDefaultButton1, "GRABAR SUBDIVISION")
                End If
            End If
            If Not rs.IsClosed Then rs.Close()

        ElseIf pProcesoDeOperacion = 3 Then
            'modificar el documento
            Dim TTP As Decimal = 0
            Dim MDP As String = Nothing
            Dim FDP As String = Nothing
            Dim ACDP As Decimal = 0
            Dim CP As Decimal = 0
            Dim CreditoPor As Decimal = 0
            Dim Abonos As Integer = 0
            Dim APC As Integer = 0
            Dim APD As Date = Nothing

            If IsNumeric(tbTotalAPagar.Text) Then
                TTP = tbTotalAPagar.Text
            End If
            MDP = tbMDP.Text
            FDP = tbFDP.Text
            If IsNumeric(tbAnticipoDelPago.Text) Then
                ACDP = tbAnticipoDelPago.Text
            End If

            If IsNumeric(tbCreditoPor.Text) Then
                CreditoPor = tbCreditoPor.Text
            End If

            Dim SDTP = TTP - ACDP
            'validar los dias de los plazos de pago
            If IsNumeric(tbAbonos.Text) Then
                Abonos = tbAbonos.Text
            End If
            If IsNumeric(tbAPC.Text) Then
                APC = tbAPC.Text
            End If
            ' When the text is not a date, APD keeps the default value of Date.
            If IsDate(tbAPartirDe.Text) Then
                APD = CDate(tbAPartirDe.Text)
            End If

            'modificar el movimiento (actualizar la informacion en la base de datos
            If ModificarCompra(MDP, FDP, ACDP, CP, Abonos, APC, APD) = True Then
                MsgBox("El registro ha sido actualizado correctamente.", vbOKOnly + vbInformation, "PROCESO TERMINADO")
                'cerrar la pantalla y refrescar el grid
                RaiseEvent CerrarElControl()
            End If

        ElseIf pProcesoDeOperacion = 4 Then
            'borrar el documento
            Select Case MsgBox("El registro de la REMISION/NOTA/FACTURA Numero [" + pIdCompraE.ToString.Trim + "] será borrado de la base de datos. Desea continuar..?", vbYesNo + vbCritical + vbDefaultButton2, "ELIMINAR REGISTRO")
                ' vbDefaultButton2 makes No the default answer. Only Yes deletes anything.
                Case vbYes
                    'borrar el movimiento
                    If BorrarCompra() = True Then
                        MsgBox("El registro ha sido eliminado correctamente.", vbOKOnly + vbInformation, "PROCESO TERMINADO")
                        'cerrar la pantalla y refrescar el grid
                        RaiseEvent CerrarElControl()
                    End If
                Case vbNo

            End Select

        End If
    End Sub

End Class

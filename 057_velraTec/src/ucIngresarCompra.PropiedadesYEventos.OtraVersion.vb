' Drives a user control that loads an existing purchase, lets the user complete and validate each
' product line, and then marks the purchase as entered. The host must set the connection, purchase
' id and user name through the write-only properties before the control loads. Load runs
' btnAceptarClick with pProcesoDeOperacion at 0 to fill the screen, then sets the mode to 6, so
' the next Aceptar click marks the purchase instead of reloading it. Purchase totals are
' recomputed from the text boxes whenever they change, except while CargandoInformacion is set
' during loading. Aceptar stays disabled until the validation button finds no incomplete product.
Imports System.Data.OleDb
Partial Public Class ucIngresarCompra
    Inherits UserControl

    'Variables para recibir informacion
    Public WriteOnly Property Servidor As String
        Set(ByVal value As String)
            pServidor = value
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos As String
        Set(ByVal value As String)
            pBaseDeDatos = value
        End Set
    End Property
    Public WriteOnly Property DGyCP As DataSet
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property
    Public WriteOnly Property AlmacenCompra As Integer
        Set(ByVal value As Integer)
            pAlmacenCompra = value
        End Set
    End Property
    Public WriteOnly Property ProcesoDeOperacion As Integer
        Set(ByVal value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property
    Public WriteOnly Property IdCompraE As Integer
        Set(ByVal value As Integer)
            pIdCompraE = value
        End Set
    End Property
    ''' <summary>
    ''' Any id of zero or less blanks the box instead of showing the number. This setter does not
    ''' look up the supplier name; NombreProveedor must be set separately.
    ''' </summary>
    Public WriteOnly Property Proveedor As Integer
        Set(ByVal idProveedor As Integer)
            pProveedor = idProveedor
            If pProveedor > 0 Then
                tbProveedor.Text = pProveedor
            Else
                tbProveedor.Text = ""
            End If
        End Set
    End Property
    Public WriteOnly Property NombreProveedor As String
        Set(ByVal value As String)
            pNombreProveedor = value
            tbNombreProveedor.Text = pNombreProveedor
        End Set
    End Property
    Public WriteOnly Property NombreDeUsuario As String
        Set(ByVal value As String)
            pNombreDeUsuario = value
        End Set
    End Property

    'Variables del Form
    Private Const gp_PrecioMN As Integer = 13

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        btnAceptarClick()
    End Sub
    ''' <summary>
    ''' Refuses to run on an empty grid, because ComplementarInformacion works row by row and would
    ''' have nothing to process.
    ''' </summary>
    Private Sub btnComplementaInformacion_Click(sender As Object, e As EventArgs) Handles btnComplementaInformacion.Click
        If dgvProductos.Rows.Count > 0 Then
            ComplementarInformacion()
        Else
            MsgBox("Agregue algún producto para buscar su información en la base de datos.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "GRID SIN PRODUCTOS")
        End If
    End Sub
    ''' <summary>
    ''' Runs ValidarProducto over every grid row, passing the shared counter origenCorrecto, while a
    ''' progress window is kept on top. Application.DoEvents after each row keeps the window
    ''' repainting during the loop. Aceptar is enabled only when the counter is still zero after all
    ''' rows, so the purchase cannot be marked until every product passes.
    ''' </summary>
    Private Sub btnValidarInformacion_Click(sender As Object, e As EventArgs) Handles btnValidarInformacion.Click
        Dim origenCorrecto As Integer = 0
        Dim Procesados As Integer = 0
        Dim BarraDeProgreso As New frmProgressBar

        With BarraDeProgreso
            .ValorMinimo = 0
            .ValorMaximo = dgvProductos.Rows.Count
            .Valor = 0
            .lblProcesados.Text = 0
            .lblProcesar.Text = dgvProductos.Rows.Count

            .StartPosition = FormStartPosition.CenterScreen
            .TopMost = True
            .Show()
            Application.DoEvents()
            For Each Renglon As DataGridViewRow In dgvProductos.Rows
                ValidarProducto(Renglon.Index, origenCorrecto)
                Procesados += 1
                .Valor = Procesados
                Application.DoEvents()
            Next
            .Valor = dgvProductos.Rows.Count
        End With

        BarraDeProgreso.Hide()
        BarraDeProgreso.Dispose()

        If origenCorrecto > 0 Then
            MsgBox("Existen productos con información incompleta. Se señalan en color naranja." & vbCrLf &
                    "Complete la información presionando el botón [Producto] dentro del grid para procesar los productos de forma individual," & vbCrLf &
                   "o presione el boton [Completar información en todos los productos].", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "INFORMACÍON DE PRODUCTOS INCOMPLETA")
            btnAceptar.Enabled = False
        Else
            MsgBox("Productos con información completa. Dé click en el boton [ACEPTAR].", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "INFORMACÍON COMPLETA")
            btnAceptar.Enabled = True
        End If
    End Sub

    'Funciones
    Private Sub dgvProductos_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvProductos.CellBeginEdit
        ' Mode 7 cancels every cell edit in the products grid, whatever the column.
        If pProcesoDeOperacion = 7 Then
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Column 0 and the header row are excluded. Only the column named dgvProducto reacts, and only
    ''' in mode 6. In mode 7 the click is ignored.
    ''' </summary>
    Private Sub dgvProductos_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvProductos.CellClick
        If e.ColumnIndex > 0 AndAlso e.RowIndex >= 0 Then
            If dgvProductos.Columns.Item(e.ColumnIndex).Name = "dgvProducto" Then
                If pProcesoDeOperacion = 7 Then
                    Exit Sub
                ElseIf pProcesoDeOperacion = 6 Then
                    Dim origenCorrecto As Integer = 0
                    ' The grid is disabled during the per-row work so that no other click starts a
                    ' second completion while this one is still running.
                    dgvProductos.Enabled = False
                    Cursor = Cursors.WaitCursor
                    Application.DoEvents()

                    ' Column 0 holds the detail id and column 3 the value passed as the product
                    ' key. The row is completed first, then revalidated, then recorded as
                    ' processed, in that order. The local counter is not read afterwards, so this
                    ' path does not change the Aceptar button.
                    ComplementaCompraDetalle(dgvProductos.Item(0, e.RowIndex).Value, dgvProductos.Item(3, e.RowIndex).Value)
                    ValidarProducto(e.RowIndex, origenCorrecto)
                    ActualizarProductoProcesado(pIdCompraE, dgvProductos.Item(0, e.RowIndex).Value, e.RowIndex)

                    dgvProductos.Enabled = True
                    Cursor = Cursors.Default
                    Application.DoEvents()
                End If
            End If
        End If

        ' This runs for every click, including header clicks and clicks that return early.
        dgvProductos.AutoResizeColumns()
    End Sub
    Private Sub dgvProductos_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvProductos.CellEnter
        gColumna = e.ColumnIndex
    End Sub

    ''' <summary>
    ''' Highlights the field that has focus. CamposGenerales_LostFocus restores the white
    ''' background.
    ''' </summary>
    Private Sub CamposGenerales_GotFocus(sender As Object, e As EventArgs) Handles tbFlete.GotFocus, tbProveedor.GotFocus, tbTotalSurtido.GotFocus, tbTotalPedido.GotFocus, tbTipoCambio.GotFocus, tbOrdenDeCompra.GotFocus, tbSFactura.GotFocus, tbRemision.GotFocus, tbNFactura.GotFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow)
    End Sub
    Private Sub tbProveedor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbProveedor.KeyPress
        ' The character is upper-cased before it is converted to its code. SoloNumeros returns 0
        ' to reject a key, and setting e.Handled drops it from the box.
        Dim KeyAscii As Short = Asc(UCase(e.KeyChar))
        If KeyAscii = gp_PrecioMN Then
            CampoNumericoProveedor()
        Else
            KeyAscii = oProcGenerales.SoloNumeros(KeyAscii, False)
            If KeyAscii = 0 Then
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub CamposNumericosMoneda_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbTipoCambio.KeyPress, tbTotalSurtido.KeyPress, tbTotalPedido.KeyPress
        Dim KeyAscii As Short = Asc(UCase(e.KeyChar))
        ' The key equal to gp_PrecioMN is passed through untouched. Other keys go through
        ' SoloNumeros with True, unlike the supplier box, which passes False.
        If KeyAscii <> gp_PrecioMN Then
            KeyAscii = oProcGenerales.SoloNumeros(KeyAscii, True)
            If KeyAscii = 0 Then
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub CamposAlfanumericos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbOrdenDeCompra.KeyPress, tbSFactura.KeyPress, tbRemision.KeyPress, tbNFactura.KeyPress
        Dim KeyAscii As Short = Asc(UCase(e.KeyChar))
        If KeyAscii <> gp_PrecioMN Then
            ' Alphanumeric filter for document numbers. A key that comes back as 0 is discarded.
            KeyAscii = oProcGenerales.SoloLetrasYNumeros(KeyAscii, False, True, True, False)
            If KeyAscii = 0 Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub tbProveedor_Leave(sender As Object, e As EventArgs) Handles tbProveedor.Leave
        CampoNumericoProveedor()
    End Sub

    ''' <summary>
    ''' The order matters. Mode 0 makes btnAceptarClick load the purchase. ControlesAgregaModifica
    ''' then disables Aceptar until validation passes. Mode 6 turns the next Aceptar click into
    ''' marking the purchase as entered.
    ''' </summary>
    Private Sub ucCompra_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        tbIdCompraE.Text = pIdCompraE

        pProcesoDeOperacion = 0
        btnAceptarClick()
        ControlesAgregaModifica()
        pProcesoDeOperacion = 6
    End Sub
    Private Sub CamposGenerales_LostFocus(sender As Object, e As EventArgs) Handles tbFlete.LostFocus, tbProveedor.LostFocus, tbTotalSurtido.LostFocus, tbTotalPedido.LostFocus, tbTipoCambio.LostFocus, tbOrdenDeCompra.LostFocus, tbSFactura.LostFocus, tbRemision.LostFocus, tbNFactura.LostFocus
        ' Late-bound access to the sender's name and text. Money fields are reformatted with two
        ' decimals and thousands separators, for example 1234.5 becomes "1,234.50", and any
        ' non-numeric text becomes "0.00". Reformatting tbFlete or tbTotalSurtido changes its
        ' text, which fires their TextChanged handlers and recalculates the totals.
        Dim elControl = sender.name
        If elControl = "tbTipoCambio" Or elControl = "tbTotalPedido" Or elControl = "tbPorcentajeRESICO" Or elControl = "tbTotaPedido" Or elControl = "tbTotalSurtido" Or elControl = "tbFlete" Then
            If IsNumeric(sender.text) Then
                sender.text = Format(CDec(sender.text), "###,###,###,##0.00")
            Else
                sender.text = "0.00"
            End If
        End If

        oProcGenerales.PintaFondoDelObjeto(sender, Color.White)
    End Sub

    Private Sub ucIngresarCompra_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Try
            ' Centers the loading label inside the products tab. Any exception during resizing is
            ' swallowed.
            lblCargandoInformacion.Top = (tpDetalleDeProductos.Height - lblCargandoInformacion.Height) / 2
            lblCargandoInformacion.Left = (tpDetalleDeProductos.Width - lblCargandoInformacion.Width) / 2
            lblCargandoInformacion.Refresh()
            Application.DoEvents()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvProductos_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductos.RowEnter
        ' The current row is recorded even while the grid is loading. Only the tax-grid refresh is
        ' skipped during loading.
        gRenglon = e.RowIndex
        If CargandoGrid Then Exit Sub

        LimpiarGridsDeIntereses()
        ' The tax grids are cleared first, so a row whose column 1 is negative leaves them empty.
        If dgvProductos.Item(1, e.RowIndex).Value >= 0 Then MostrarImpuestosDelProducto(dgvProductos.Item(0, e.RowIndex).Value)
    End Sub

    Private Sub tbDescuento_TextChanged(sender As Object, e As EventArgs) Handles tbDescuento.TextChanged
        ' CargandoInformacion suppresses recalculation while btnAceptarClick fills the screen.
        If CargandoInformacion Then Exit Sub

        Dim ValorCasilla As Decimal = 0
        If IsNumeric(tbDescuento.Text) Then
            ValorCasilla = tbDescuento.Text
        End If

        ' A zero or positive discount triggers a recalculation. A non-numeric value counts
        ' as zero.
        If ValorCasilla >= 0 Then
            CalcularTotalCompra()
        End If
    End Sub
    Private Sub tbFlete_TextChanged(sender As Object, e As EventArgs) Handles tbFlete.TextChanged
        If CargandoInformacion Then Exit Sub

        Dim ValorCasilla As Decimal = 0
        If IsNumeric(tbFlete.Text) Then
            ValorCasilla = tbFlete.Text
        End If

        ' Zero or positive freight triggers a recalculation. A non-numeric value counts as
        ' zero.
        If ValorCasilla >= 0 Then
            CalcularTotalCompra()
        End If
    End Sub
    ''' <summary>
    ''' Despite its name, this handler serves only tbTotalSurtido. It converts the supplied total
    ''' into the MN box. A non-numeric exchange rate counts as 1, for example 100 becomes "100.00".
    ''' A rate of 17.5 gives 1750, shown as "1,750.00". The format keeps two decimals and up to four
    ''' more when they are present.
    ''' </summary>
    Private Sub CamposAlfanumericos_TextChanged(sender As Object, e As EventArgs) Handles tbTotalSurtido.TextChanged
        If CargandoInformacion Then Exit Sub

        Dim TipoCambio As Decimal = 1
        Dim TotalPedido As Decimal = 0
        Dim ImporteTotal As Decimal = 0

        If IsNumeric(tbTipoCambio.Text) Then
            TipoCambio = tbTipoCambio.Text
        End If
        If IsNumeric(tbTotalSurtido.Text) Then
            TotalPedido = tbTotalSurtido.Text
        End If

        ImporteTotal = TotalPedido * TipoCambio
        tbTotalSurtidoMN.Text = Format(ImporteTotal, "###,###,###,##0.00####")
    End Sub
    Private Sub tbSubTotal_TextChanged(sender As Object, e As EventArgs) Handles tbSubTotal.TextChanged
        If CargandoInformacion Then Exit Sub

        CalcularTotalCompra()
    End Sub

    ''' <summary>
    ''' Behaves by mode. In mode 0 it loads the purchase into every tab, and in mode 6 it marks the
    ''' purchase as entered and asks the host to close the control. Any other mode does nothing.
    ''' </summary>
    Private Sub btnAceptarClick()
        Dim Resultado As OleDbDataReader = Nothing
        Dim dsCompra As DataSet

        If pProcesoDeOperacion = 0 Then
            If pIdCompraE > 0 Then
                dsCompra = New DataSet
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()
                ' If CompraE is present but has no rows, nothing is loaded and no message appears.
                ' The message below is shown only when the table is missing.
                dsCompra = oMantCompras.DSConsultaCompraCompletaIngreso(pBaseDeDatos, pServidor, pIdCompraE)
                Me.Cursor = Cursors.Default
                Application.DoEvents()
                If dsCompra.Tables.Contains("CompraE") Then
                    If dsCompra.Tables("CompraE").Rows.Count > 0 Then
                        Me.Cursor = Cursors.WaitCursor
                        Application.DoEvents()
                        ' The flag is raised before the Mover* calls, so the TextChanged handlers
                        ' do not recalculate totals from half-filled boxes. It is cleared only
                        ' after the totals panel has been chosen.
                        CargandoInformacion = True
                        Me.MoverCompraALaPantalla(dsCompra)
                        Application.DoEvents()
                        MoverInformacionDeProductosAPantalla(dsCompra)
                        Application.DoEvents()
                        Me.MoverInformacionDeImpuestosAPantalla(dsCompra)
                        Application.DoEvents()
                        Me.MoverInformacionCXPAPantalla(dsCompra)
                        Application.DoEvents()
                        Me.MoverInformacionDePagosAPantalla(dsCompra)
                        Application.DoEvents()

                        ' The foreign-currency totals are shown only when the purchase currency
                        ' differs from pMON.
                        If tbMON.Text = pMON Then
                            MostrarTotalesME(False)
                        Else
                            MostrarTotalesME(True)
                        End If
                        CargandoInformacion = False

                        Me.Cursor = Cursors.Default
                        Application.DoEvents()
                    End If
                Else
                    MsgBox("El registro no existe.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "REGISTRO NO ENCONTRADO")
                End If
            End If
        ElseIf pProcesoDeOperacion = 6 Then
            ' Sends the flag "I" together with the user name and the current time. The stored
            ' result reports "NOK" on failure.
            Dim TipoDeBandera As String = "I"

            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            Resultado = oMantCompras.MarcarCompraIngresada(pBaseDeDatos, pServidor, pIdCompraE, TipoDeBandera, pNombreDeUsuario, Now)
            Me.Cursor = Cursors.Default
            Application.DoEvents()

            If Resultado.HasRows Then
                Resultado.Read()

                ' On "NOK" the reader is closed right here, because Exit Sub skips the Close at
                ' the end. The control stays open so the user can retry.
                If Resultado("Resultado") = "NOK" Then
                    MsgBox("Ocurrio un error al ingresar la compra [" + pIdCompraE.ToString.Trim() + "] en [AVI014COM]. Notifique a su administrador de sistemas.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR AL INGRESAR PRODUCTO")
                    Resultado.Close()
                    Exit Sub
                Else
                    MsgBox("Proceso Terminado", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "PROCESO TERMINADO")
                End If

                ' CerrarElControl is raised only after a non-NOK result. If the reader returns no
                ' rows, no message appears and the control stays open.
                RaiseEvent CerrarElControl()
            End If
            Resultado.Close()
        End If
    End Sub
    ''' <summary>
    ''' Counts the grid rows whose column 3 value matches an existing product. Rows with a blank
    ''' value are skipped but still advance the progress bar. The bar maximum is Rows.Count - 1
    ''' because the value is the zero-based index. For example, three rows, two filled, one of them
    ''' found, reports "[1]".
    ''' </summary>
    Private Sub btnBuscarCoincidenciasClick()
        Dim Coincidencias As Integer = 0
        Dim BarraDeProgreso As New frmProgressBar
        With BarraDeProgreso
            .ValorMinimo = 0
            .ValorMaximo = dgvProductos.Rows.Count - 1
            .Valor = 0

            .StartPosition = FormStartPosition.CenterScreen
            .TopMost = True
            .Show()
            For i As Integer = 0 To dgvProductos.Rows.Count - 1
                If dgvProductos.Rows.Item(i).Cells(3).Value.ToString.Trim > "" Then
                    Dim Resultado As OleDb.OleDbDataReader = Nothing
                    Resultado = oMantProductos.VerificaExistenciaDelProducto(pBaseDeDatos, pServidor, dgvProductos.Rows.Item(i).Cells(3).Value.ToString.Trim)
                    If Resultado.HasRows Then
                        Resultado.Read()
                        If Resultado("RegistroExistente") > 0 Then
                            Coincidencias += 1
                        End If
                    End If
                    Resultado.Close()
                End If
                .Valor = i
                Application.DoEvents()
            Next
        End With
        BarraDeProgreso.Hide()
        BarraDeProgreso.Dispose()

        dgvProductos.AutoResizeColumns()
        MsgBox("Se encontraron [" + Coincidencias.ToString + "] coincidencias en la base de datos.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "PRODUCTOS COINCIDENTES")
    End Sub
    ''' <summary>
    ''' Returns True only when the first returned row has RegistroExistente above zero. An empty
    ''' result gives False.
    ''' </summary>
    Private Function VerificaExistenciaDelProducto(ByVal NoIdentificacion As String) As Boolean
        Dim Resultado As Boolean = False
        Dim RsProductos As OleDb.OleDbDataReader = Nothing
        RsProductos = oMantProductos.VerificaExistenciaDelProducto(pBaseDeDatos, pServidor, NoIdentificacion)
        If RsProductos.HasRows Then
            RsProductos.Read()
            If RsProductos("RegistroExistente") > 0 Then Resultado = True
        End If
        RsProductos.Close()

        Return Resultado
    End Function
    ''' <summary>
    ''' Balance equals purchase total minus amount paid, each read as 0 when not numeric. For
    ''' example, 1,500.00 - 400.00 shows "1,100.00". A negative result is displayed as it is.
    ''' </summary>
    Private Sub CalcularSaldo()
        Dim TotalCompraMN As Decimal = Decimal.Zero
        Dim TotalPagadoMN As Decimal = Decimal.Zero
        Dim SaldoMN As Decimal = Decimal.Zero

        If IsNumeric(tbTotalCompraMN.Text) Then
            TotalCompraMN = tbTotalCompraMN.Text
        End If
        If IsNumeric(tbTotalPagadoMN.Text) Then
            TotalPagadoMN = tbTotalPagadoMN.Text
        End If

        SaldoMN = TotalCompraMN - TotalPagadoMN
        'pesos
        tbSaldoMN.Text = Format(SaldoMN, "###,###,###,##0.00")
    End Sub
    ''' <summary>
    ''' Total = (subtotal + transferred taxes + freight) - (discount + withheld taxes), with each
    ''' non-numeric box counted as 0. For example, (1000 + 160 + 50) - (100 + 40) = 1070, shown as
    ''' "1,070.00". The balance is not recalculated here.
    ''' </summary>
    Private Sub CalcularTotalCompra()
        Dim SubTotal As Decimal = 0
        Dim Descuento As Decimal = 0
        Dim TotalRET As Decimal = 0
        Dim TotalTRA As Decimal = 0
        Dim Flete As Decimal = 0
        Dim TotalMN As Decimal = 0

        If IsNumeric(tbSubTotal.Text) Then
            SubTotal = tbSubTotal.Text
        End If
        If IsNumeric(tbDescuento.Text) Then
            Descuento = tbDescuento.Text
        End If
        If IsNumeric(tbTotalImpRet.Text) Then
            TotalRET = tbTotalImpRet.Text
        End If
        If IsNumeric(tbTotalImpTra.Text) Then
            TotalTRA = tbTotalImpTra.Text
        End If
        If IsNumeric(tbFlete.Text) Then
            Flete = tbFlete.Text
        End If

        'Pesos
        TotalMN = (SubTotal + TotalTRA + Flete) - (Descuento + TotalRET)
        tbTotalCompraMN.Text = Format(TotalMN, "###,###,###,##0.00")
    End Sub

    'Auxiliares
    Private Sub CampoNumericoProveedor()
        ' Only a positive numeric id triggers the name lookup. A zero, blank or non-numeric id
        ' leaves the current name in place.
        Dim ValorCasilla As Integer = 0
        If IsNumeric(tbProveedor.Text) Then
            ValorCasilla = tbProveedor.Text
        End If
        If ValorCasilla > 0 Then
            tbNombreProveedor.Text = mdlProcesosGenerales.BuscarNombreDelProveedor(pBaseDeDatos, pServidor, ValorCasilla, RFC, RegimenFiscal, PersonaFoM)
        End If
    End Sub
    Private Sub CeldasDeProductosSoloLectura(ByVal Habilitar As Boolean)
    End Sub
    ''' <summary>
    ''' True makes the first column of both tax grids read-only, and False makes it editable.
    ''' </summary>
    Private Sub CeldasInteresesSoloLectura(ByVal Habilitar As Boolean)
        dgvImpuestosR.Columns(0).ReadOnly = Habilitar
        dgvImpuestosT.Columns(0).ReadOnly = Habilitar

    End Sub
    Private Sub ConsultaDatosGenerales()
        Dim RsGenerales As OleDbDataReader = Nothing

        RsGenerales = oMantGenerales.ConsultaDatosGenerales(pBaseDeDatos, pServidor)
        If RsGenerales.HasRows Then
            RsGenerales.Read()
        End If
        RsGenerales.Close()
    End Sub
    Private Sub ConsultaDatosAlmacen()
        Dim RsAlmacenes As OleDbDataReader = Nothing

        ' AlmacenPoliticas receives the trimmed name of warehouse pAlmacenCompra. It is left
        ' unchanged when the warehouse is not found.
        RsAlmacenes = oMantAlmacenes.ConsultaDatosAlmacen(pBaseDeDatos, pServidor, pAlmacenCompra)
        If RsAlmacenes.HasRows Then
            RsAlmacenes.Read()
            AlmacenPoliticas = RsAlmacenes("Nombre").ToString.Trim
        End If
        RsAlmacenes.Close()
    End Sub
    ''' <summary>
    ''' Used when the control loads. Aceptar starts disabled and is enabled only by the validation
    ''' button. The other two modes leave it enabled.
    ''' </summary>
    Private Sub ControlesAgregaModifica()
        HabilitarControlesTotalesDDP(False)

        CeldasDeProductosSoloLectura(False)
        CeldasInteresesSoloLectura(False)

        btnAceptar.Enabled = False
    End Sub
    Private Sub ControlesBorrarCompra()
        HabilitarControlesTotalesDDP(False)
        CeldasDeProductosSoloLectura(True)
        CeldasInteresesSoloLectura(True)
        btnAceptar.Enabled = True
    End Sub
    Private Sub ControlesConsultaCompra()
        HabilitarControlesTotalesDDP(False)
        CeldasDeProductosSoloLectura(True)
        CeldasInteresesSoloLectura(True)
        btnAceptar.Enabled = True
    End Sub

    ''' <summary>
    ''' Asks the database, row by row, whether each detail line is complete, and runs
    ''' ComplementaCompraDetalle only on rows reported as "NOK". Unlike the per-row button, this
    ''' does not revalidate or record the rows as processed, so the validation button must be run
    ''' again to enable Aceptar.
    ''' </summary>
    Private Sub ComplementarInformacion()
        For Each Renglon As DataGridViewRow In dgvProductos.Rows
            Dim RsValidacion As OleDbDataReader = Nothing
            Dim IdCompraDetalle As Integer = 0

            IdCompraDetalle = Renglon.Cells(0).Value
            RsValidacion = oMantCompras.ValidarInformacionProducto(pBaseDeDatos, pServidor, pIdCompraE, IdCompraDetalle)
            If RsValidacion.HasRows Then
                RsValidacion.Read()
                If RsValidacion("Resultado") = "NOK" Then
                    ComplementaCompraDetalle(Renglon.Cells(0).Value, Renglon.Cells(3).Value)
                End If
            End If
            RsValidacion.Close()
        Next
    End Sub
End Class

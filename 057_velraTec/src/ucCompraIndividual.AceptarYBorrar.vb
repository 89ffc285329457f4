Imports System.Data.OleDb
Imports clsAVI7N
Imports velraTec.frmFormaDePago
Partial Public Class ucCompraIndividual
    Inherits UserControl

#Region "METODOS"

#Region "PROCEDIMIENTOS"

#Region "Formularios"

    ''' <summary>
    ''' Handles the actions of a screen for one supplier purchase, and the value of
    ''' pProcesoDeOperacion picks the branch each action takes. In new-record mode, deleting
    ''' products touches only the in-memory grids and the totals on the form. In modify mode, the
    ''' database is called first, and the grids change only when the returned Resultado is not
    ''' "NOK". The products grid links to the withheld (dgvImpRet) and transferred (dgvImpTra) tax
    ''' grids through the sequence number in column 0. The Cargando flag stops CalcularTotalCompra
    ''' from running while a stored purchase is loaded, and the Controles* routines set which
    ''' controls are editable in each mode.
    ''' </summary>
    Private Sub BorrarProducto(ByVal Renglon As Integer)
        Dim IdCompraD As Integer = 0
        Dim BorradoP As String = ""
        Dim IdCompraE As Integer = 0
        Dim Item As Integer = 0

        'Buscamos el nombre del producto para visualizarlo en la confirmación de borrado
        If IsNumeric(dgvProductos.Item(0, Renglon).Value) Then Item = dgvProductos.Item(0, Renglon).Value

        ' Reads the product name from column 3 only for the confirmation text; if the cell is
        ' empty the message shows empty brackets, and Item stays 0 when column 0 is not numeric.
        If Not IsNothing(dgvProductos.Item(3, Renglon).Value) Then BorradoP = dgvProductos.Item(3, Renglon).Value

        ' DefaultButton2 makes No the default, so pressing Enter cancels the deletion.
        If MsgBox("Desea borrar el registro del producto [" & BorradoP.Trim & "] con número de secuencia[" & Item & "]..?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "BORRAR PRODUCTO DE LA COMPRA") = MsgBoxResult.Yes Then
            ' In a new record nothing is saved yet, so the deletion only edits grids and the
            ' running totals on screen.
            If pProcesoDeOperacion = OPERACION.NuevoRegistro Then
                'Si es una operacion nueva, borramos de los grids almacenes en el form
                For i As Integer = dgvImpRet.Rows.Count - 1 To 0 Step -1
                    Dim row As DataGridViewRow = dgvImpRet.Rows(i)
                    ' Tax rows belong to a product through the sequence in column 0; each matching
                    ' row's amount in column 5 is subtracted from the total before the row is
                    ' removed, e.g. 160.00 minus a 16.00 row leaves 144.00.
                    If row.Cells(0).Value = Item Then

                        Dim Importe As Decimal = 0
                        Dim TotalImporte As Decimal = 0

                        If IsNumeric(tbTotalImpRet.Text) Then TotalImporte = tbTotalImpRet.Text
                        If IsNumeric(row.Cells(5).Value) Then Importe = row.Cells(5).Value

                        ' The pattern shows two decimals with thousands separators, so 1234.5
                        ' becomes "1,234.50".
                        tbTotalImpRet.Text = Format(TotalImporte - Importe, "###,###,###,##0.00")

                        dgvImpRet.Rows.Remove(dgvImpRet.Rows(row.Index))
                    End If
                Next
                ' Same adjustment for the transferred-tax grid and its total, matched by the same
                ' sequence.
                For i As Integer = dgvImpTra.Rows.Count - 1 To 0 Step -1
                    Dim row As DataGridViewRow = dgvImpTra.Rows(i)
                    If row.Cells(0).Value = Item Then
                        Dim Importe As Decimal = 0
                        Dim TotalImporte As Decimal = 0

                        If IsNumeric(tbTotalImpTra.Text) Then TotalImporte = tbTotalImpTra.Text
                        If IsNumeric(row.Cells(5).Value) Then Importe = row.Cells(5).Value

                        tbTotalImpTra.Text = Format(TotalImporte - Importe, "###,###,###,##0.00")
                        dgvImpTra.Rows.Remove(dgvImpTra.Rows(row.Index))
                    End If
                Next
                ' The piece count box is reduced by the quantity in column 2 of the product being
                ' removed, kept to three decimals, e.g. 12.500 minus 2.000 gives 10.500.
                Dim PiezasPorSurtir As Decimal = 0
                Dim PiezasPorSurtido As Decimal = 0

                If IsNumeric(tbPiezasSurtidas.Text) Then PiezasPorSurtir = tbPiezasSurtidas.Text
                If IsNumeric(dgvProductos(2, Renglon).Value) Then PiezasPorSurtido = dgvProductos(2, Renglon).Value

                tbPiezasSurtidas.Text = Format(PiezasPorSurtir - PiezasPorSurtido, "###,###,###,##0.000")

                ' The product row is removed last, because Item and the quantity were read from it
                ' before.
                dgvProductos.Rows.Remove(dgvProductos.Rows(Renglon))

                ' The summary is recalculated from the rows that remain.
                SumarizaDetalleDeProductos(dgvProductos)
            ElseIf pProcesoDeOperacion = OPERACION.ModificaRegistro Then
                'Si no es una operacion nueva, ejecutamos las consultas de borrado directamente
                'a la base de datos y refrescamos el grid de impuestos y el de productos aquí en el Form
                Dim Resultado As OleDbDataReader = Nothing

                ' The header id comes from the text box; implicit conversion of non-numeric text
                ' to Integer raises an exception here.
                IdCompraE = tbIdCompraE.Text 'Mandamos llamar el Id de la Remisión en la Pantalla

                ' Deletes the product from the stored purchase by header id and sequence number;
                ' the reader returns a Resultado column.
                Resultado = oMantCompras.BorrarProductoDeCompra(pBaseDeDatos, pServidor, IdCompraE, Item)

                ' If the reader has no rows, the screen is left unchanged and no message is shown.
                If Resultado.HasRows Then
                    Resultado.Read()
                    ' Only the exact value "NOK" counts as failure; any other value removes the
                    ' rows. Unlike the new-record branch, the tax totals and piece count boxes are
                    ' not adjusted here.
                    If Resultado("Resultado") = "NOK" Then
                        MsgBox("Ocurrio un error al borrar el producto en la base de datos. Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL BORRAR PRODUCTO")
                    Else
                        'Borramos el producto de los grids de Impuestos
                        For i As Integer = dgvImpRet.Rows.Count - 1 To 0 Step -1
                            Dim row As DataGridViewRow = dgvImpRet.Rows(i)
                            If row.Cells(0).Value = Item Then
                                dgvImpRet.Rows.Remove(dgvImpRet.Rows(row.Index))
                            End If
                        Next
                        For i As Integer = dgvImpTra.Rows.Count - 1 To 0 Step -1
                            Dim row As DataGridViewRow = dgvImpTra.Rows(i)
                            If row.Cells(0).Value = Item Then
                                dgvImpTra.Rows.Remove(dgvImpTra.Rows(row.Index))
                            End If
                        Next
                        dgvProductos.Rows.Remove(dgvProductos.Rows(Renglon))

                        SumarizaDetalleDeProductos(dgvProductos)
                    End If
                End If
                Resultado.Close()
            End If 'Aquí termina la opción diferente a NuevoRegistro
        End If 'Aqui se cierra si quiere borrar o no el registro
    End Sub

    ''' <summary>
    ''' Runs the Accept button according to the current mode: it loads and shows a stored purchase,
    ''' opens the payment dialog for a new one, saves changes, or deletes after confirmation. The
    ''' consult branch does nothing while pIdCompraE is 0 or less.
    ''' </summary>
    Private Sub btnAceptarClick()
        ' The load (ucCompra_Load) runs this with the mode set to 0 to bring the purchase to the
        ' screen; frmFormaDePago's OPERACION.ConsultarRegistro is 7, the view mode it restores after.
        If pProcesoDeOperacion = 0 Then
            If pIdCompraE > 0 Then

                Dim oDSCompra As New DataSet
                Dim PaginasParaImportarDatos As Decimal = 0

                ' Products are fetched in pages of 50, e.g. 120 products gives Ceiling(2.4) = 3
                ' pages.
                PaginasParaImportarDatos = Math.Ceiling(TotalDeProductos / 50)


                ' DoEvents lets the wait cursor repaint before the blocking database call.
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()

                'Consultamos todos los datos de la compra y los pasamos a la Pantalla
                oDSCompra = oMantCompras.DSConsultaCompraImpuestosCXPyCalendario(pBaseDeDatos, pServidor, pIdCompraE)

                Me.Cursor = Cursors.Default
                Application.DoEvents()

                ' A missing "CompraE" table gives the not-found message, while a present but empty
                ' table silently shows nothing.
                If oDSCompra.Tables.Contains("CompraE") Then
                    If oDSCompra.Tables("CompraE").Rows.Count > 0 Then
                        Me.Cursor = Cursors.WaitCursor
                        Application.DoEvents()

                        ' Cargando stays True until every section is filled, so totals are not
                        ' recalculated from half-loaded controls.
                        Cargando = True

                        MoverCompraALaPantalla(oDSCompra)

                        Application.DoEvents()

                        ' The product set is cleared before paging so rows from a prior query do
                        ' not carry over.
                        dsProductos.Clear()

                        For ContadorPaginas As Integer = 1 To PaginasParaImportarDatos
                            ' Each page replaces dsProductos and is pushed to the screen right
                            ' away, so the screen builds up page by page.
                            dsProductos = oMantCompras.PaginarProductosXCompra(pServidor, pBaseDeDatos, pIdCompraE, PageSize, ContadorPaginas, PageCount)
                            MoverInformacionDeProductosAPantalla(dsProductos)
                        Next

                        Application.DoEvents()

                        'Pasamos las partidas de impuestos a la Pantalla
                        MoverInformacionDeImpuestosAPantalla(oDSCompra)

                        Application.DoEvents()

                        'Pasamos las Cuentas por Pagar a la Pantalla
                        MoverInformacionCXPAPantalla(oDSCompra)

                        Application.DoEvents()

                        MoverInformacionDePagosAPantalla(oDSCompra)

                        Application.DoEvents()

                        Cargando = False

                        Me.Cursor = Cursors.Default
                        Application.DoEvents()
                    End If
                Else
                    MsgBox("El registro no existe.", MsgBoxStyle.Exclamation, "REGISTRO NO ENCONTRADO")
                End If
            End If
        ElseIf pProcesoDeOperacion = OPERACION.NuevoRegistro Then

            ' The payment-term values start empty or zero, but for the method and form an XML gave,
            ' and are handed to frmFormaDePago, which collects them from the user.
            Dim MDP As Object = Me.MDP
            Dim FDP As Object = Me.FDP
            Dim Anticipo As Decimal = 0
            Dim CreditoPor As Decimal = 0
            Dim TotalCompra As Decimal = 0
            Dim CompraMN As Decimal = 0
            Dim TotalAPagar As Decimal = 0
            Dim FDPAnticipo As Object = Nothing
            Dim Abonos As Integer = 0
            Dim PeriodoDeTiempo As Integer = 0
            Dim APartirDe As Date = Nothing
            Dim CalendarioDePagos As Object(,) = Nothing


            If IsNumeric(tbTotalCompra.Text) Then TotalCompra = CDec(tbTotalCompra.Text)
            If IsNumeric(tbTotalCompraMN.Text) Then CompraMN = tbTotalCompraMN.Text

            Dim frmFPG As New frmFormaDePago
            frmFPG.BaseDeDatos = pBaseDeDatos
            frmFPG.Servidor = pServidor
            frmFPG.IdCompraE = pIdCompraE
            frmFPG.DGyCP = pDGyCP
            frmFPG.ProcesoDeOperacion = frmFormaDePago.OPERACION.NuevoRegistro
            ' ImporteCompra receives the raw text, while the national-currency amount is passed
            ' already converted, or 0 if the text is not numeric.
            frmFPG.ImporteCompra = tbTotalCompra.Text
            frmFPG.ImporteCompraMN = CompraMN
            frmFPG.ViaXML = ViaXML
            frmFPG.MDP = MDP
            frmFPG.FDP = FDP
            frmFPG.Moneda = pMonSel
            frmFPG.TipoCambio = pTdCSel
            frmFPG.Anticipo = Anticipo
            frmFPG.FDPAnticipo = FDPAnticipo
            frmFPG.Abonos = Abonos
            frmFPG.PeriodoDeTiempo = PeriodoDeTiempo
            frmFPG.APartirDe = APartirDe
            frmFPG.CalendarioDePagos = CalendarioDePagos
            frmFPG.NombreDeUsuario = pNombreDeUsuario
            ' InicializarControl is called after every property is set and before the dialog is
            ' shown.
            frmFPG.InicializarControl()
            frmFPG.WindowState = FormWindowState.Normal
            frmFPG.StartPosition = FormStartPosition.CenterScreen
            frmFPG.ShowDialog()

            ' The dialog signals acceptance by leaving "A" in tbSalir; any other value keeps this
            ' control open.
            If frmFPG.tbSalir.Text = "A" Then
                'Cierra el formulario de Compras o Facturar mandando llamar el Evento

                Dim OrdenDeCompra As Integer = 0

                If IsNumeric(tbOrdenDeCompra.Text) Then OrdenDeCompra = tbOrdenDeCompra.Text

                ' Reconciliation with the PSP sale runs only when a numeric purchase order greater
                ' than 0 is present.
                If OrdenDeCompra > 0 Then
                    'Mandamos ejecutar el Procedimiento almacenado para conciliar la Compra y venta PSP
                    Dim Resultado As OleDbDataReader = Nothing
                    Resultado = New clsALVIVIO.clsMantCompras().ConciliarOrdenDeCompraYVentaPSP(pBaseDeDatos, pServidor, pIdCompraE)

                    If Resultado.HasRows Then
                        Resultado.Read()
                        If Resultado("Resultado") = "NOK" Then
                            MsgBox("Ocurrio un error al Conciliar compra y venta PSP. Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL CONCILIAR OC Y V")
                        End If
                    End If
                    Resultado.Close()
                End If

                ' The close event is raised even when reconciliation reports "NOK"; the error only
                ' produces a message.
                RaiseEvent CerrarElControl()
            End If

            ' A form shown with ShowDialog is not disposed when it closes, so it is released here
            ' on every path.
            frmFPG.Dispose()

        ElseIf pProcesoDeOperacion = OPERACION.ModificaRegistro Then

            Dim ImporteCompra As Decimal = 0
            Dim ModuloDePago As String = Nothing
            Dim FormaDePago As String = Nothing
            Dim Anticipo As Decimal = 0
            Dim CreditoPor As Decimal = 0
            Dim AbonosPor As Decimal = 0
            Dim Abonos As Integer = 0
            Dim PeriodoDeTiempo As Integer = 0
            Dim APartirDe As Date = Nothing

            ' Non-numeric fields fall back to 0 and an invalid date leaves APartirDe at the Date
            ' default.
            If IsNumeric(tbTotalAPagar.Text) Then ImporteCompra = CDec(tbTotalAPagar.Text)
            ModuloDePago = tbMDP.Text
            FormaDePago = tbFDP.Text
            If IsNumeric(tbAnticipoDelPago.Text) Then Anticipo = CDec(tbAnticipoDelPago.Text)
            If IsNumeric(tbCreditoPor.Text) Then CreditoPor = tbCreditoPor.Text
            CreditoPor = CDec(ImporteCompra) - Anticipo

            If IsNumeric(tbAbonos.Text) Then Abonos = CInt(tbAbonos.Text)
            If IsNumeric(tbAPC.Text) Then PeriodoDeTiempo = tbAPC.Text
            If IsDate(tbAPartirDe.Text) Then APartirDe = tbAPartirDe.Text

            ' The control closes only when ModificarCompra returns True; otherwise it stays open
            ' for correction.
            If ModificarCompra(ModuloDePago, FormaDePago, Anticipo, AbonosPor, Abonos, PeriodoDeTiempo, APartirDe) Then
                MsgBox("El registro ha sido actualizado correctamente.", MsgBoxStyle.Information, "PROCESO TERMINADO")
                RaiseEvent CerrarElControl()
            End If

        ElseIf pProcesoDeOperacion = OPERACION.BorrarRegistro Then
            Dim Respuesta As Integer = 0
            ' The prompt identifies the document by pIdCompraE, the loaded header id.
            Dim Texto = "El registro de la REMISION/NOTA/FACTURA Numero [" & pIdCompraE.ToString.Trim & "] será borrado de la base de datos. Desea continuar..?"
            If MsgBox(Texto, MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "ELIMINAR REGISTRO") = MsgBoxResult.Yes Then
                ' The control closes only when BorrarCompra reports success.
                Dim DatoBorrado As Boolean = BorrarCompra()
                If DatoBorrado Then
                    MsgBox("El registro ha sido eliminado correctamente.", MsgBoxStyle.Information, "PROCESO TERMINADO")
                    RaiseEvent CerrarElControl()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes every product of the purchase. In a new record only the three grids are cleared; in
    ''' modify mode the database delete comes first, and the summary is recalculated only after it
    ''' succeeds.
    ''' </summary>
    Private Sub btnBorraTodoClick()
        Dim IdCompraE As Integer = 0

        If MsgBox("Desea borrar todos los productos de la REMISION/NOTA/FACTURA..?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "BORRAR PRODUCTOS DE LA COMPRA") = MsgBoxResult.Yes Then
            If pProcesoDeOperacion = OPERACION.NuevoRegistro Then
                dgvImpRet.Rows.Clear()
                dgvImpTra.Rows.Clear()
                dgvProductos.Rows.Clear()
            ElseIf pProcesoDeOperacion = OPERACION.ModificaRegistro Then

                Dim Resultado As OleDbDataReader = Nothing

                IdCompraE = tbIdCompraE.Text 'Mandamos llamar el Id de la Remisión en la Pantalla

                ' Deletes all detail rows of the header; as with single deletes, only "NOK" is
                ' treated as an error and an empty reader changes nothing.
                Resultado = oMantCompras.BorrarProductosDeCompra(pBaseDeDatos, pServidor, IdCompraE)

                If Resultado.HasRows Then
                    Resultado.Read()
                    If Resultado("Resultado") = "NOK" Then
                        MsgBox("Ocurrio un error al borrar el producto en la base de datos. Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL BORRAR PRODUCTO")
                    Else
                        dgvImpRet.Rows.Clear()
                        dgvImpTra.Rows.Clear()
                        dgvProductos.Rows.Clear()
                        SumarizaDetalleDeProductos(dgvProductos)
                    End If
                End If
                Resultado.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks whether the supplier already has this document, and only in new-record mode. Origen
    ''' defaults to "Leave", so leaving the field stays silent unless a duplicate is found, while
    ''' "Boton" also confirms a valid document.
    ''' </summary>
    Private Sub btnValidaDocumentoClick(Optional ByVal Origen As String = "Leave")
        Dim TipoDeDocumento As String = Nothing
        Dim IdProveedor As Integer = 0
        Dim Remision As String = Nothing
        Dim SFactura As String = Nothing
        Dim NFactura As String = Nothing
        Dim RecuperaRFC As Object = Nothing

        If pProcesoDeOperacion = OPERACION.NuevoRegistro Then
            If IsNumeric(tbProveedor.Text) Then IdProveedor = tbProveedor.Text
            ' Invoices ("F") are identified by series and number; every other type uses the
            ' Remision field, and the unused fields are passed as Nothing.
            If cmbTipoDeDocumento.SelectedValue = "F" Then
                TipoDeDocumento = cmbTipoDeDocumento.SelectedValue
                SFactura = tbSFactura.Text.Trim
                NFactura = tbNFactura.Text.Trim
            Else
                TipoDeDocumento = cmbTipoDeDocumento.SelectedValue
                Remision = tbRemision.Text.Trim
            End If

            Dim RtnValidaDocumento As Integer = oMantCompras.ValidarDocumento(pBaseDeDatos, pServidor, TipoDeDocumento, IdProveedor, Remision, SFactura, NFactura)

            ' A count above 0 means a duplicate; the user is only warned and nothing is blocked or
            ' cleared.
            If RtnValidaDocumento > 0 Then
                MsgBox("El documento que intenta ingresar ya existe en la base de datos. Verifique.", MsgBoxStyle.Critical, "DOCUMENTO YA REGISTRADO")
            Else
                If Origen = "Boton" Then MsgBox("Documento correcto. Continue.", MsgBoxStyle.OkOnly, "DOCUMENTO CORRECTO")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works out one tax for the product whose column 0 equals IdCompraD, using its subtotal in
    ''' column 16 and its national-currency total in gp_TotalMN. With taxes included, the tax is
    ''' extracted, e.g. 116 at 16% gives 116 − 116/1.16 = 16; with price plus taxes it is added on
    ''' top, e.g. 100 × 0.16 = 16. If neither option is checked, the ByRef results keep their
    ''' incoming values, and an unmatched product gives subtotals of 0.
    ''' </summary>
    Private Sub CalcularImpuestos(ByVal IdCompraD As Integer, ByVal Factor As String, ByVal Porcentaje As Decimal, ByRef Importe As Decimal, ByRef ImporteMN As Decimal)
        Dim Subtotal As Decimal = 0
        Dim SubtotalMN As Decimal = 0

        For Each row As DataGridViewRow In dgvProductos.Rows
            If Convert.ToInt32(row.Cells(0).Value) = IdCompraD Then
                Subtotal = Convert.ToDecimal(row.Cells(16).Value)
                SubtotalMN = Convert.ToDecimal(row.Cells(gp_TotalMN).Value)
                Exit For
            End If
        Next
        If rbtnImpuestosIncluidos.Checked Then
            Importe = Subtotal - (Subtotal / (1 + (Porcentaje / 100)))
            ImporteMN = SubtotalMN - (SubtotalMN / (1 + (Porcentaje / 100)))
        ElseIf rbtnPrecioMasImpuestos.Checked Then
            Importe = Subtotal * (Porcentaje / 100)
            ImporteMN = SubtotalMN * (Porcentaje / 100)
        End If
        'Vamos por el Importe Moneda Nacional
        For Each row As DataGridViewRow In dgvImpTra.Rows
            If Convert.ToInt32(row.Cells(0).Value) = IdCompraD Then
                row.Cells(5).Value = ImporteMN
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Turns a discount amount into a percentage, e.g. 15 off 300 gives 5; a subtotal of 0 or less
    ''' gives 0 and avoids dividing by zero. DSC is only read.
    ''' </summary>
    Private Sub CalculaPorcentajeDescuento(ByVal ST As Decimal, ByRef PD As Decimal, ByRef DSC As Decimal)
        If ST > 0 Then
            PD = DSC * 100 / ST
        Else
            PD = 0
        End If
    End Sub

    ''' <summary>
    ''' Inverse of CalculaPorcentajeDescuento: 5% of 300 gives 15.
    ''' </summary>
    Private Sub CalculaValorDescuento(ByVal ST As Decimal, ByRef PD As Decimal, ByRef DSC As Decimal)
        DSC = ST * (PD / 100)
    End Sub

    ''' <summary>
    ''' Fills in the supplier name only for a numeric id greater than 0, passing the RFC,
    ''' RegimenFiscal and PersonaFoM members with the lookup; otherwise the name box is left
    ''' unchanged.
    ''' </summary>
    Private Sub CampoNumericoProveedor()
        Dim RecuperaRFC As Object = Nothing
        Dim IdProveedor As Integer = 0

        If IsNumeric(tbProveedor.Text) Then IdProveedor = tbProveedor.Text

        If IdProveedor > 0 Then
            tbNombreProveedor.Text = BuscarNombreDelProveedor(pBaseDeDatos, pServidor, IdProveedor, RFC, RegimenFiscal, PersonaFoM)
        End If
    End Sub

    ''' <summary>
    ''' Passing True makes the first column of both tax grids read-only, so the read-only modes pass
    ''' True and the editing modes pass False.
    ''' </summary>
    Private Sub CeldasInteresesSoloLectura(ByVal Habilitar As Boolean)
        dgvImpuestosR.Columns(0).ReadOnly = Habilitar
        dgvImpuestosT.Columns(0).ReadOnly = Habilitar
    End Sub

    Private Sub CalcularTotalCompra()
        ' Skipped while Cargando is set, so loading a stored purchase does not overwrite its
        ' total.
        If Not Cargando Then
            Dim TipoCambio As Decimal = 0
            Dim SubTotal As Decimal = 0
            Dim Descuento As Decimal = 0
            Dim ImpRet As Decimal = 0
            Dim ImpTra As Decimal = 0
            Dim Flete As Decimal = 0
            Dim SubTotalMN As Decimal = 0
            Dim DescuentoMN As Decimal = 0
            Dim FleteMN As Decimal = 0
            Dim ImpRetMN As Decimal = 0
            Dim ImpTraMN As Decimal = 0
            Dim TotalCompra As Decimal = 0
            Dim TotalCompraMN As Decimal = 0

            ' TryParse leaves TipoCambio at 0 when parsing fails.
            If IsNumeric(tbTipoCambio.Text) Then Decimal.TryParse(tbTipoCambio.Text, TipoCambio)

            If IsNumeric(tbSubTotal.Text) Then SubTotal = tbSubTotal.Text
            If IsNumeric(tbDescuento.Text) Then Descuento = tbDescuento.Text
            If IsNumeric(tbTotalImpRet.Text) Then ImpRet = tbTotalImpRet.Text
            If IsNumeric(tbTotalImpTra.Text) Then ImpTra = tbTotalImpTra.Text
            If IsNumeric(tbFlete.Text) Then Flete = tbFlete.Text

            SubTotalMN = SubTotal * TipoCambio
            DescuentoMN = Descuento * TipoCambio
            ImpRetMN = ImpRet * TipoCambio
            ImpTraMN = ImpTra * TipoCambio
            FleteMN = Flete * TipoCambio

            ' Freight and transferred taxes add to the total and withheld taxes subtract, e.g.
            ' 1,000 + 160 + 50 − 40 = 1,170; only the foreign-currency total is written back to
            ' the screen.
            TotalCompra = SubTotal + ImpTra + Flete - ImpRet
            TotalCompraMN = SubTotalMN + ImpTraMN + FleteMN - ImpRetMN


            tbTotalCompra.Text = Format(TotalCompra, "###,###,###,##0.00")
        End If
    End Sub

    Private Sub ComplementarGridsImpuestos()
        ' For an empty grid the upper bound is −1 and the loop does not run; the key passed on is
        ' read from column 0, the detail id the tax rows are keyed on.
        Dim Registros As Integer = dgvProductos.Rows.Count - 1

        For X = 0 To Registros
            Dim IdCompraD As Integer = 0

            If IsNumeric(dgvProductos.Item(0, X).Value) Then IdCompraD = dgvProductos.Item(0, X).Value
            MostrarImpuestosDelProducto(IdCompraD)

        Next
    End Sub

    ''' <summary>
    ''' Editing setup for adding. For a new record the document type starts with no selection, so
    ''' the user must choose one, and Edit is disabled.
    ''' </summary>
    Private Sub ControlesAgrega()
        HabilitarControlesAgregaGenerales(True)
        HabilitarControlesTotalesDDP(True)
        CeldasInteresesSoloLectura(False)
        If ViaXML Then
            ProtegerCamposPorXML()
        End If
        If pProcesoDeOperacion = OPERACION.NuevoRegistro Then
            cmbTipoDeDocumento.SelectedIndex = -1
            btnEditar.Enabled = False
        End If
        btnAceptar.Enabled = True
    End Sub

    ''' <summary>
    ''' Same as ControlesAgrega, except that the general controls are enabled through the modify
    ''' variant.
    ''' </summary>
    Private Sub ControlesModifica()
        HabilitarControlesModificaGenerales(True)
        HabilitarControlesTotalesDDP(True)
        CeldasInteresesSoloLectura(False)
        If ViaXML Then
            ProtegerCamposPorXML()
        End If
        If pProcesoDeOperacion = OPERACION.NuevoRegistro Then
            cmbTipoDeDocumento.SelectedIndex = -1
            btnEditar.Enabled = False
        End If
        btnAceptar.Enabled = True
    End Sub

    ''' <summary>
    ''' Locks everything for deletion but keeps Accept enabled, because Accept carries out the
    ''' confirmed delete.
    ''' </summary>
    Private Sub ControlesBorrarCompra()
        InhabilitarControlesGenerales()
        HabilitarControlesTotalesDDP(False)
        CeldasInteresesSoloLectura(True)
        btnAceptar.Enabled = True
    End Sub

    ''' <summary>
    ''' Read-only view for consulting; Accept stays enabled because it starts the load of the
    ''' record.
    ''' </summary>
    Private Sub ControlesConsultaCompra()
        HabilitarControlesAgregaGenerales(False)
        HabilitarControlesTotalesDDP(False)
        CeldasInteresesSoloLectura(True)
        btnAceptar.Enabled = True
    End Sub

#End Region 'Formularios

#End Region 'PROCEDIMIENTOS


#Region "FUNCIONES"


#End Region 'FUNCIONES

#End Region 'METODOS

End Class

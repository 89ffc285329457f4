Imports clsAVI7N.clsDatosAVI7



Partial Public Class ucCompras
    Inherits System.Windows.Forms.UserControl

    'Renglon seleccionado del datagridview

    'Campos de dgvCompras

    ''' <summary>
    ''' Registers a supplier payment for the selected purchase. It gathers the amounts from the grid
    ''' row and refuses if ConsultaPagoCompra reports a payment already recorded. Otherwise it loads
    ''' any payable terms saved for the purchase and opens frmFormaDePago modally with them.
    ''' </summary>
    Private Sub btnPago_Click(sender As Object, e As System.EventArgs) Handles btnPago.Click
        '''DATOS DE LA COMPRA
        Dim Compra As Integer = 0
        ' This handler never sets ViaXML to True, so the dialog is always told the purchase did
        ' not arrive by XML.
        Dim ViaXML As Boolean = False
        Dim OrdenDeCompra As Object = Nothing
        Dim MetodoDePagoOC As Object = Nothing
        Dim FormaDePagoOC As Object = Nothing
        Dim ImporteCompra As Decimal = 0
        Dim ImporteCompraMN As Decimal = 0
        Dim TotalPagoOC As Decimal = 0
        Dim AnticipoOC As Decimal = 0
        Dim FormaDePagoAnticipoOC As Object = Nothing
        Dim Moneda As String = ""
        Dim TipoCambio As Decimal = 0
        Dim SituacionOC As Object = Nothing
        Dim CantidadDeAbonosP As Integer = 0
        Dim PeriodoDeTiempoP As Integer = 0
        ' CDate(Nothing) yields DateTime.MinValue, and that value is what APartirDe receives when
        ' no start date is known.
        Dim APartirDeP As Date = CDate(Nothing)
        ' Installment calendar with nine rows, indexes 0 to 8, and one column per installment. It
        ' stays Nothing when the purchase has no installment rows.
        Dim CalendarioDeOperacionesP(,) As Object = Nothing

        If dgvCompras.Rows.Count = 0 Then
            MsgBox("No hay ningun documumento registrado para registrar pago.", vbInformation, "SIN DOCUMENTOS REGISTRADOS")
            Exit Sub
        End If

        ' Each cell is read only when it is numeric, so a blank or DBNull cell leaves the default
        ' of 0. For example, an empty Anticipo cell sends 0 to the dialog unless saved terms
        ' replace it.
        If IsNumeric(dgvCompras(0, pRenglon).Value) Then
            Compra = CInt(dgvCompras(0, pRenglon).Value)
        End If

        If IsNumeric(dgvCompras(rc_OrdenDeCompra, pRenglon).Value) Then
            OrdenDeCompra = dgvCompras(rc_OrdenDeCompra, pRenglon).Value
        End If

        If IsNumeric(dgvCompras(rc_ImporteCompra, pRenglon).Value) Then
            ImporteCompra = CDec(dgvCompras(rc_ImporteCompra, pRenglon).Value)
        End If

        If IsNumeric(dgvCompras(rc_ImporteCompraMN, pRenglon).Value) Then
            ImporteCompraMN = CDec(dgvCompras(rc_ImporteCompraMN, pRenglon).Value)
        End If

        If IsNumeric(dgvCompras(rc_Anticipo, pRenglon).Value) Then
            AnticipoOC = CDec(dgvCompras(rc_Anticipo, pRenglon).Value)
        End If

        '''PAGO EN EFECTIVO
        If IsNumeric(dgvCompras(rc_ACredito, pRenglon).Value) Then
            TotalPagoOC = CDec(dgvCompras(rc_ACredito, pRenglon).Value)
        End If

        If Convert.ToString(dgvCompras(rc_Moneda, pRenglon).Value).Trim.Length > 0 Then
            Moneda = dgvCompras(rc_Moneda, pRenglon).Value
        End If

        If IsNumeric(dgvCompras(rc_TipoCambio, pRenglon).Value) Then
            TipoCambio = CDec(dgvCompras(rc_TipoCambio, pRenglon).Value)
        End If

        '''SITUACION
        SituacionOC = dgvCompras(6, pRenglon).Value

        ' The same instance serves the already-paid check and, later, the purchase order and sale
        ' reconciliation.
        Dim oMCom As clsALVIVIO.clsMantCompras = New clsALVIVIO.clsMantCompras

        '''VERIFICAR SI LA COMPRA SE PROCESO POR SP
        If Not oMCom.ConsultaPagoCompra(pBaseDeDatos, pServidor, Compra) Then
            ' Reached only while no payment is registered: the saved payable terms for the
            ' purchase are read into a table named Compra.
            Dim pCXP As DataSet = New DataSet
            Dim cmd As OleDb.OleDbDataReader = Nothing

            ' The reader from oMantCXP is consumed by DataTable.Load.
            cmd = oMantCXP.ConsultaPagosXCompra(pBaseDeDatos, pServidor, Compra)

            pCXP.Tables.Add("Compra")
            pCXP.Tables("Compra").Load(cmd)

            If pCXP.Tables.Contains("Compra") Then
                ' Rows present means terms were saved earlier, and the dialog is prefilled with
                ' them. No rows means the dialog opens with only the grid amounts, and the
                ' purchase order reconciliation may follow.
                If pCXP.Tables("Compra").Rows.Count > 0 Then
                    Dim PrimerRegistro As Boolean = True
                    Dim FilasEncontradas() As DataRow = Nothing

                    ' The row with IdAbonoE = 0 carries the header terms: method, form, number of
                    ' installments, start date, period and advance. Only the first such row is
                    ' read.
                    FilasEncontradas = pCXP.Tables("Compra").Select("IdAbonoE = 0")
                    If FilasEncontradas.Count > 0 Then
                        '-----ABONO NUMERO UNO---------------
                        MetodoDePagoOC = FilasEncontradas.ElementAt(0)("MetodoDePago")
                        FormaDePagoOC = FilasEncontradas.ElementAt(0)("FormaDePago")
                        CantidadDeAbonosP = FilasEncontradas.ElementAt(0)("CantidadDeAbonos")
                        ' A DBNull start date becomes DateTime.MinValue, the same value used when
                        ' no terms exist.
                        If IsDBNull(FilasEncontradas.ElementAt(0)("APartirDe")) Then
                            APartirDeP = CDate(Nothing)
                        Else
                            APartirDeP = FilasEncontradas.ElementAt(0)("APartirDe")
                        End If
                        PeriodoDeTiempoP = FilasEncontradas.ElementAt(0)("PeriodoDeTiempo")
                        ' The saved advance replaces the value already taken from the grid's
                        ' Anticipo column.
                        AnticipoOC = FilasEncontradas.ElementAt(0)("Anticipo")
                        FormaDePagoAnticipoOC = FilasEncontradas.ElementAt(0)("FormaDePagoAnticipo")
                    End If

                    FilasEncontradas = Nothing
                    ' Rows with IdAbonoE > 0 are individual installments, copied in the order
                    ' Select returns them.
                    FilasEncontradas = pCXP.Tables("Compra").Select("IdAbonoE > 0")
                    If FilasEncontradas.Count > 0 Then
                        For Each Row As DataRow In FilasEncontradas
                            If PrimerRegistro Then
                                ' The first installment creates the array with a single column,
                                ' and each later one adds a column. ReDim Preserve may only resize
                                ' the last dimension, which is why installments are columns and
                                ' fields are rows. Three installments give bounds (8, 2).
                                ReDim CalendarioDeOperacionesP(8, 0)
                                PrimerRegistro = False
                            Else
                                ReDim Preserve CalendarioDeOperacionesP(8, UBound(CalendarioDeOperacionesP, 2) + 1)
                            End If
                            ' Rows 0 to 3 hold the installment id, scheduled date, amount in MN
                            ' and form of payment. Rows 4 to 7 are set to empty strings, and row 8
                            ' is left Nothing.
                            CalendarioDeOperacionesP(0, UBound(CalendarioDeOperacionesP, 2)) = Row("IdAbonoE")
                            CalendarioDeOperacionesP(1, UBound(CalendarioDeOperacionesP, 2)) = Row("FechaProgramada")
                            CalendarioDeOperacionesP(2, UBound(CalendarioDeOperacionesP, 2)) = Row("TotalAPagarMN")
                            CalendarioDeOperacionesP(3, UBound(CalendarioDeOperacionesP, 2)) = Row("FormaDePago")
                            CalendarioDeOperacionesP(4, UBound(CalendarioDeOperacionesP, 2)) = ""
                            CalendarioDeOperacionesP(5, UBound(CalendarioDeOperacionesP, 2)) = ""
                            CalendarioDeOperacionesP(6, UBound(CalendarioDeOperacionesP, 2)) = ""
                            CalendarioDeOperacionesP(7, UBound(CalendarioDeOperacionesP, 2)) = ""
                        Next
                    End If

                    '''REALIZARA LA OPERACION DE PAGO DE CxP PREVIAMENTE REGISTRADAS
                    Dim oFormaDePago As New frmFormaDePago
                    ' Sets everything the dialog needs: connection, purchase id, amounts,
                    ' currency, the saved terms and the installment calendar.
                    With oFormaDePago
                        .BaseDeDatos = pBaseDeDatos
                        .Servidor = pServidor
                        .IdCompraE = Compra
                        .DGyCP = pDGyCP
                        'Variables de operacion en la recepcion
                        .ProcesoDeOperacion = 3
                        'Cargar crédito a pagar
                        .ImporteCompra = ImporteCompra
                        .ImporteCompraMN = ImporteCompraMN
                        .ViaXML = ViaXML
                        .MDP = MetodoDePagoOC
                        .FDP = FormaDePagoOC
                        .Moneda = Moneda
                        .TipoCambio = TipoCambio
                        .Anticipo = AnticipoOC
                        ' A DBNull advance form is turned into Nothing before it is handed over.
                        If IsDBNull(FormaDePagoAnticipoOC) Then
                            .FDPAnticipo = Nothing
                        Else
                            .FDPAnticipo = FormaDePagoAnticipoOC
                        End If
                        .Abonos = CantidadDeAbonosP
                        .PeriodoDeTiempo = PeriodoDeTiempoP
                        .APartirDe = APartirDeP
                        .CalendarioDePagos = CalendarioDeOperacionesP
                        .NombreDeUsuario = pUsuario
                        .Situacion = SituacionOC

                        ' Every property is assigned before InicializarControl and ShowDialog.
                        ' Because the dialog is modal, the lines after ShowDialog run only once it
                        ' closes.
                        .InicializarControl()
                        .WindowState = FormWindowState.Normal
                        .StartPosition = FormStartPosition.CenterScreen
                        .ShowDialog()
                    End With
                    ' A form shown with ShowDialog is not disposed when it closes, so it is
                    ' disposed here.
                    oFormaDePago.Dispose()

                    ' Runs only after the dialog has closed, so it sees whatever the dialog saved.
                    AccionPaginaEspecifica()

                Else
                    ' No saved terms exist, so method, form, installments, start date and calendar
                    ' still hold their initial values. Only the grid amounts reach the dialog.
                    Dim oFormaDePago As New frmFormaDePago
                    With oFormaDePago
                        .BaseDeDatos = pBaseDeDatos
                        .Servidor = pServidor
                        .IdCompraE = Compra
                        .DGyCP = pDGyCP
                        'Variables de operacion en la recepcion
                        .ProcesoDeOperacion = 3
                        .ImporteCompra = ImporteCompra
                        .ImporteCompraMN = ImporteCompraMN
                        .ViaXML = ViaXML
                        .MDP = MetodoDePagoOC
                        .FDP = FormaDePagoOC
                        .Moneda = Moneda
                        .TipoCambio = TipoCambio
                        .Anticipo = AnticipoOC
                        .FDPAnticipo = FormaDePagoAnticipoOC
                        .Abonos = CantidadDeAbonosP
                        .PeriodoDeTiempo = PeriodoDeTiempoP
                        .APartirDe = APartirDeP
                        .CalendarioDePagos = CalendarioDeOperacionesP
                        .NombreDeUsuario = pUsuario
                        .Situacion = SituacionOC

                        .InicializarControl()
                        .WindowState = FormWindowState.Normal
                        .StartPosition = FormStartPosition.CenterScreen
                        .ShowDialog()
                    End With

                    '''CONCILIAR COMPRA Y VENTA PSP

                    If OrdenDeCompra > 0 Then
                        ' Reconciliation runs after the dialog closes, whatever the user did in
                        ' it. It needs a purchase order on the row and at least one product of the
                        ' SP kind in the sale.
                        If oMCom.ExistenProductosSPEnLaVenta(pBaseDeDatos, pServidor, Compra) > 0 Then
                            Dim RESmcomp As OleDb.OleDbDataReader = Nothing

                            ' Only the first row's Resultado is checked. Any value other than NOK
                            ' counts as success, and an empty result shows no message.
                            RESmcomp = oMCom.ConciliarOrdenDeCompraYVentaPSP(pBaseDeDatos, pServidor, Compra)
                            If RESmcomp.HasRows Then
                                RESmcomp.Read()
                                If RESmcomp("Resultado") = "NOK" Then
                                    MsgBox("Ocurrio un error al Conciliar compra y venta PSP. Notifique a su administrador de sistemas.", vbCritical, "ERROR AL CONCILIAR OC Y V")
                                End If
                            End If
                            RESmcomp.Close()
                        End If
                    End If

                    ' Disposed only after the reconciliation, so the dialog is not disposed any
                    ' earlier in this branch.
                    oFormaDePago.Dispose()
                    AccionPaginaEspecifica()
                End If
            End If
        Else
            ' ConsultaPagoCompra returned True, so no dialog is opened.
            MsgBox("El pago ya ha sido registrado para la compra. Verifique.", vbCritical, "PAGO REGISTRADO")
        End If

    End Sub

    ''' <summary>
    ''' Sends changed payable terms to oMantCXP along with the user and today's date. It returns
    ''' False only when the first result row says NOK, so an empty result still counts as success.
    ''' </summary>
    Private Function ModificarCuentaPorPagar(IdCompra As Integer, MDP As String, FDP As String, ANT As Decimal,
                                             TAP As Decimal, PZO As Integer, PDT As Integer, APD As Date) As Boolean

        Dim cmd As OleDb.OleDbDataReader = Nothing
        Dim resultado As Boolean = True

        ' The date is sent as yyyy-MM-dd text, which keeps the same form whatever the machine's
        ' regional settings are.
        cmd = oMantCXP.ModificarCuentaPorPagar(pBaseDeDatos, pServidor, IdCompra, MDP, FDP, ANT, TAP, PZO, PDT, APD, pUsuario, Format(Now(), "yyyy-MM-dd"))
        If cmd.HasRows Then
            cmd.Read()
            If cmd("Resultado") = "NOK" Then
                MsgBox("Ha ocurrido un error al registrar el producto en CXP. Notifique a su administrador de sistemas.", vbExclamation, "PRODUCTO DE CUENTAS POR PAGAR")
                resultado = False
            End If
        End If
        cmd.Close()

        Return resultado

    End Function

    ''' <summary>
    ''' Opens frmIngresarCompra to bring the selected purchase into stock. It refuses when the grid
    ''' is empty or when column 6 of the row holds "I".
    ''' </summary>
    Private Sub btnIngresarCompra_Click(sender As Object, e As EventArgs) Handles btnIngresarCompra.Click

        Dim IdCompra As Integer = 0

        If dgvCompras.Rows.Count = 0 Then
            MsgBox("No hay ningun documumento registrado para ingresar existencia.", vbInformation, "SIN DOCUMENTOS REGISTRADOS")
            Exit Sub
        ElseIf dgvCompras(6, pRenglon).Value = "I" Then
            MsgBox("El documento ya ha sido ingresado a existencia.", vbInformation, "DOCUMENTO INGRESADO")
            Exit Sub
        End If

        If IsNumeric(dgvCompras(0, pRenglon).Value) Then
            IdCompra = CInt(dgvCompras(0, pRenglon).Value)
        End If

        Dim ProveedorIngreso As Integer = 0

        Dim ofrmIngresarCompra As New frmIngresarCompra

        With ofrmIngresarCompra.UcIngresarCompra1

            .BaseDeDatos = pBaseDeDatos
            .Servidor = pServidor
            .AlmacenCompra = pAlmacen
            ' The warehouse name is trimmed before it is passed.
            .AlmacenNombre = pAlmacenNombre.Trim

            .DGyCP = pDGyCP

            ' Like the 3 used by the payment and edit dialogs, this value is passed to the dialog
            ' as is.
            .ProcesoDeOperacion = 6
            .IdCompraE = IdCompra

            .NombreDeUsuario = pUsuario

            ' A supplier is passed only when the filter box holds a positive number. "15" passes
            ' 15 with the text of the name box, while "abc" or "0" pass 0 and an empty name.
            If tbProveedor.Text.Trim.Length > 0 Then
                If IsNumeric(tbProveedor.Text) Then
                    ProveedorIngreso = CInt(tbProveedor.Text)
                Else
                    ProveedorIngreso = 0
                End If

                If ProveedorIngreso > 0 Then
                    .Proveedor = ProveedorIngreso
                    .NombreProveedor = tbNombreProveedor.Text.Trim
                Else
                    .Proveedor = 0
                    .NombreProveedor = ""
                End If
            Else
                .Proveedor = 0
                .NombreProveedor = ""
            End If
            ' Called after all properties are set, and before the form is shown.
            .InicializarControl()

        End With

        ofrmIngresarCompra.WindowState = FormWindowState.Maximized
        ' Shown modally with this control as owner, so the refresh below waits until the stock
        ' entry is closed.
        ofrmIngresarCompra.ShowDialog(Me)
        AccionPaginaEspecifica()

        ofrmIngresarCompra.Dispose()
        ofrmIngresarCompra = Nothing

    End Sub

    ''' <summary>
    ''' Opens the selected purchase in frmCompraIndividual for editing. Documents already brought
    ''' into stock, marked "I" in column 6, cannot be modified.
    ''' </summary>
    Private Sub btnModificar_Click(sender As Object, e As System.EventArgs) Handles btnModificar.Click

        Dim IdCompra As Integer = 0

        If dgvCompras.Rows.Count = 0 Then
            MsgBox("No hay ningun documumento registrado para Modificar.", vbInformation, "SIN DOCUMENTOS REGISTRADOS")
            Exit Sub
        ElseIf dgvCompras(6, pRenglon).Value = "I" Then
            MsgBox("El documento ya ha sido ingresado a existencia. No se permite modificar.", vbInformation, "DOCUMENTO INGRESADO")
            Exit Sub
        End If
        If IsNumeric(dgvCompras(0, pRenglon).Value) Then
            IdCompra = CInt(dgvCompras(0, pRenglon).Value)
        End If

        Dim ofrmCompraI As New frmCompraIndividual
        With ofrmCompraI.UcCompraIndividual1
            .BaseDeDatos = pBaseDeDatos
            .Servidor = pServidor
            .AlmacenCompra = pAlmacen
            .AlmacenNombre = pAlmacenNombre
            .DGyCP = pDGyCP
            .ProcesoDeOperacion = 3
            .IdCompraE = IdCompra
            .NombreDeUsuario = pUsuario
            .InicializarControl()
        End With

        ofrmCompraI.WindowState = FormWindowState.Maximized
        ofrmCompraI.ShowDialog()
        ' Runs after the modal edit form closes, so any changes saved there are visible to it.
        AccionPaginaEspecifica()
        ofrmCompraI.Dispose()

    End Sub

    ''' <summary>
    ''' Runs the search first, then stores every filter value so that ucCompras_Load can restore
    ''' them next session. Any failure while saving is swallowed, so the search result stands either
    ''' way.
    ''' </summary>
    Private Sub btnProcesar_Click(sender As System.Object, e As System.EventArgs) Handles btnProcesar.Click

        btnProcesarClick()

        '''GUARDAR VARIABLES DE CONFIGURACION

        Try
            ' Settings go under application AVI7, section COM, one key per filter, matching the
            ' keys ucCompras_Load reads.
            SaveSetting("AVI7", "COM", "PRV", tbProveedor.Text.Trim)
            SaveSetting("AVI7", "COM", "NPRV", tbNombreProveedor.Text.Trim)
            SaveSetting("AVI7", "COM", "TDD", CStr(If(cmbTipoDeDocumento.SelectedValue, "")))
            SaveSetting("AVI7", "COM", "PAG", CStr(If(cmbPagos.SelectedValue, "")))
            SaveSetting("AVI7", "COM", "SIT", CStr(If(cmbEstadoRoF.SelectedValue, "")))
            ' CheckState is stored as its number: 0 unchecked, 1 checked, 2 indeterminate. On
            ' load, CBool turns 0 into False and 1 or 2 into True.
            SaveSetting("AVI7", "COM", "UF", CStr(CInt(chbPorFecha.CheckState)))
            ' Dates are stored as text in the current culture's format, and CDate in
            ' ucCompras_Load reads them back in that same culture.
            SaveSetting("AVI7", "COM", "FD", CStr(dtpFechaDesde.Value))
            SaveSetting("AVI7", "COM", "FH", CStr(dtpFechaHasta.Value))
            ' Stored as "True" or "False" text, which CBool in ucCompras_Load reads back.
            SaveSetting("AVI7", "COM", "FC", CStr(rbtnFechaCaptura.Checked))
            SaveSetting("AVI7", "COM", "FS", CStr(rbtnFechaSurtido.Checked))
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Hands a fixed video address to clsVideoTutorial and asks it to show the video.
    ''' </summary>
    Private Sub pbVideoTutorial_Click(sender As System.Object, e As System.EventArgs) Handles pbVideoTutorial.Click
        Dim oVideoTutorial As New clsVideoTutorial.clsVideoTutorial
        With oVideoTutorial
            .Video = "https://www.youtube.com/watch?v=TUTORIAL_VIDEO_ID"
            .VideoTutorial()
        End With


    End Sub

    ''' <summary>
    ''' Highlights the supplier box while it has focus; tbProveedor_LostFocus undoes the color.
    ''' </summary>
    Private Sub tbProveedor_GotFocus(sender As Object, e As System.EventArgs) Handles tbProveedor.GotFocus

        Try
            tbProveedor.BackColor = Color.Yellow
            tbProveedor.SelectAll()    'Selecciona todo el contenido del textbox
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Pressing Enter looks up the supplier name, and any other key goes through
    ''' NumerosSoloInteger.
    ''' </summary>
    Private Sub tbProveedor_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles tbProveedor.KeyPress

        ' Asc of the upper-cased character gives its code, and Enter arrives as 13, which matches
        ' Keys.Enter.
        Dim Tecla As Short = Asc(UCase(e.KeyChar))
        Dim NumeroProveedor As Integer = 0

        If Tecla = Keys.Enter Then
            ' The lookup happens only for a positive numeric entry; an empty box, text or 0 leaves
            ' the name box as it was.
            If IsNumeric(tbProveedor.Text) Then
                NumeroProveedor = CInt(tbProveedor.Text)
            End If

            If NumeroProveedor > 0 Then
                ' The name returned replaces the text in tbNombreProveedor, and RFC, RegimenFiscal
                ' and PersonaFoM are passed along with the call.
                tbNombreProveedor.Text = BuscarNombreDelProveedor(pBaseDeDatos, pServidor, NumeroProveedor, RFC, RegimenFiscal, PersonaFoM)
            End If
        Else
            Tecla = oProcGenerales.SoloNumeros(Tecla)       'Permitir solo capturar numeros o numeros mas un punto
            If Tecla = 0 Then       '0 cancela la acción de captura del teclado
                e.Handled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Restores the filters saved by btnProcesar_Click. Each restore sits in its own Try, so one
    ''' unreadable value does not stop the others. Missing keys default to an empty string, or to
    ''' "0" for the flags.
    ''' </summary>
    Private Sub ucCompras_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Dim SelProveedor As Object = Nothing
        Dim SelNombreDelProveedor As Object = Nothing
        Dim SelTipoDeDocumento As Object = Nothing
        Dim SelPagos As Object = Nothing
        Dim SelEstado As Object = Nothing
        Dim SelUsarFechas As Boolean = False
        Dim SelFechaDesde As Object = Nothing
        Dim SelFechaHasta As Object = Nothing
        Dim SelFechaDeCaptura As Boolean = False
        Dim SelFechaDeSurtido As Boolean = False

        '''VARIABLES
        SelProveedor = GetSetting("AVI7", "COM", "PRV", "")
        SelNombreDelProveedor = GetSetting("AVI7", "COM", "NPRV", "")
        SelTipoDeDocumento = GetSetting("AVI7", "COM", "TDD", "")
        SelPagos = GetSetting("AVI7", "COM", "PAG", "")
        SelEstado = GetSetting("AVI7", "COM", "SIT", "")
        ' CBool of "0" is False, and of "1" or "2" is True, matching how the check state was
        ' saved.
        SelUsarFechas = CBool(GetSetting("AVI7", "COM", "UF", "0"))
        SelFechaDesde = GetSetting("AVI7", "COM", "FD", "")
        SelFechaHasta = GetSetting("AVI7", "COM", "FH", "")
        SelFechaDeCaptura = CBool(GetSetting("AVI7", "COM", "FC", "0"))
        SelFechaDeSurtido = CBool(GetSetting("AVI7", "COM", "FS", "0"))

        '''CARGAR SELECCIONES ANTERIORES
        Try
            ' The saved name is restored only when a saved supplier number exists, so the two
            ' boxes stay paired.
            If SelProveedor.ToString.Trim.Length > 0 Then
                tbProveedor.Text = SelProveedor
            End If
            If SelProveedor.ToString.Trim.Length > 0 Then
                tbNombreProveedor.Text = SelNombreDelProveedor
            End If
        Catch ex As Exception

        End Try

        Try
            If SelTipoDeDocumento.ToString.Trim.Length > 0 Then
                cmbTipoDeDocumento.SelectedValue = SelTipoDeDocumento
            Else
                ' An empty saved document type leaves no selection, while payments and situation
                ' fall back to their first item.
                cmbTipoDeDocumento.SelectedIndex = -1
            End If
        Catch ex As Exception

        End Try
        Try
            If SelPagos.ToString.Trim.Length > 0 Then
                cmbPagos.SelectedValue = SelPagos
            Else
                cmbPagos.SelectedIndex = 0
            End If
        Catch ex As Exception

        End Try
        Try
            If SelEstado.ToString.Trim.Length > 0 Then
                cmbEstadoRoF.SelectedValue = SelEstado
            Else
                cmbEstadoRoF.SelectedIndex = 0
            End If
        Catch ex As Exception

        End Try
        Try
            ' SelUsarFechas is already a Boolean. Here it is converted to "True" or "False" text
            ' and parsed back to the same value.
            If Boolean.Parse(SelUsarFechas) Then
                chbPorFecha.Checked = True
                pnlFechas.Enabled = True
                ' If CDate cannot read a saved date, it throws here, and the Catch then skips
                ' AccionTeclaInicio as well.
                dtpFechaDesde.Value = CDate(SelFechaDesde)
                dtpFechaHasta.Value = CDate(SelFechaHasta)
            Else
                chbPorFecha.Checked = False
                pnlFechas.Enabled = False
                dtpFechaDesde.Value = Now()
                dtpFechaHasta.Value = Now()
            End If
            ' Called before the date-kind radio buttons below are restored, so at this point they
            ' still hold their designer state.
            AccionTeclaInicio()
        Catch ex As Exception

        End Try
        Try
            ' Both date-kind buttons are restored independently, so if both were saved False, both
            ' end up unchecked.
            If Boolean.Parse(SelFechaDeCaptura) Then
                rbtnFechaCaptura.Checked = True
            Else
                rbtnFechaCaptura.Checked = False
            End If
        Catch ex As Exception

        End Try
        Try
            If Boolean.Parse(SelFechaDeSurtido) Then
                rbtnFechaSurtido.Checked = True
            Else
                rbtnFechaSurtido.Checked = False
            End If
        Catch ex As Exception

        End Try

        Try
            ' Giving focus to the supplier box fires tbProveedor_GotFocus, which highlights it and
            ' selects its text.
            tbProveedor.Select()
            tbProveedor.Focus()
        Catch ex As Exception

        End Try


    End Sub

    Private Sub tbProveedor_LostFocus(sender As Object, e As System.EventArgs) Handles tbProveedor.LostFocus

        Try
            ' Puts back the color that tbProveedor_GotFocus changed.
            tbProveedor.BackColor = SystemColors.Control
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Records the row being entered so the button handlers act on it. pRenglon only changes here,
    ''' so it keeps its last value until another row is entered.
    ''' </summary>
    Private Sub dgvCompras_RowEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCompras.RowEnter

        pColumna = e.ColumnIndex
        pRenglon = e.RowIndex

    End Sub

End Class

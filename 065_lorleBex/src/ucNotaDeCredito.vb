Imports clsAVI7N.clsMantNotasDeCredito
Imports clsFactura.clsNotaDeCredito40

''' <summary>
''' Holds a credit-note editor whose mode is chosen by the value written to ProcesoDeOperacion
''' before InicializarControl runs. All database work goes through oMantNDC, and CerrarElControl
''' tells the host to close the control after a save, delete or consult finishes.
''' </summary>
Public Class ucNotaDeCredito
    '-------------------------------------------------
    'declaración de eventos
    Public Event CerrarElControl()
    '-------------------------------------------------
    'variables de propiedad

    Dim ArrProductos(,)                 As Object = Nothing
    ''' <summary>
    ''' Total of the selected return items as reported by the product picker; btnAgregaProducto only
    ''' accepts a selection when this is greater than zero.
    ''' </summary>
    Dim ValorNDC                        As Decimal = 0
    Dim pSRV                            As String = ""
    Dim pBDD                            As String = ""
    ''' <summary>
    ''' Passed unchanged to the product picker and to ConsultarVenta.
    ''' </summary>
    Dim pDGyCP                          As New DataSet
    ''' <summary>
    ''' Store number sent with every database, printing and lookup call.
    ''' </summary>
    Dim pAlmacen                        As Integer = 0
    Dim pUsuario                        As String = ""
    ''' <summary>
    ''' Note number given by the host; InicializarControl copies it into tbNDC for modes 3, 4 and 5.
    ''' </summary>
    Dim pIdNDC                          As Integer = 0
    ''' <summary>
    ''' Selects the mode in InicializarControl and btnAceptarClick: 2 starts a blank note and 3, 4
    ''' and 5 work on an existing one. With 5, btnNDCSimple reprints instead of saving; with 4 it
    ''' deletes.
    ''' </summary>
    Dim pProcesoDeOperacion             As Integer = 0
    ''' <summary>
    ''' Kept as Object so the host can write any value; the Load handler checks IsNumeric before
    ''' comparing it with zero.
    ''' </summary>
    Dim pCliente                        As Object = Nothing
    Dim pClienteNombre                  As String = ""
    ''' <summary>
    ''' Only the value "4.0" leads to any work in GenerarNotaDeCredito.
    ''' </summary>
    Dim pVersionFactura                 As String = ""
    Dim pVersionDemostracion            As Boolean = False
    ''' <summary>
    ''' Compared with tbMoneda when a note is loaded, to decide whether the foreign-currency amount
    ''' is shown.
    ''' </summary>
    Dim pMonedaNacional                 As String = ""

    ''' <summary>
    ''' Passed to GenerarCFDI_NDC4_0; a non-empty value afterwards makes GenerarNotaDeCredito show
    ''' the addenda notice.
    ''' </summary>
    Dim Addenda                         As String = ""


    ''' <summary>
    ''' Counts copied from the product picker together with ArrProductos.
    ''' </summary>
    Dim VNormales, VFacturadas          As Integer
    'datos de impresion de documentos
    Dim pMostrarImpresion               As Boolean = False
    ''' <summary>
    ''' The printer settings below are filled by LlenarInformacionDeImpresoras from the store's note
    ''' configuration and passed to clsImprimirNotaDeCredito on every print.
    ''' </summary>
    Dim pImpresora1                     As Object = Nothing
    Dim pEAITT                          As Boolean = False
    Dim pITT48                          As Boolean = False
    Dim pITT58                          As Boolean = False
    Dim pITT80                          As Boolean = False
    Dim pITTMAC                         As Object = False
    Dim pImpresora2                     As Object = Nothing
    Dim pIEIMT                          As Boolean = False
    Dim pEAIMT                          As Boolean = False
    Dim pIMT48                          As Boolean = False
    Dim pIMT58                          As Boolean = False
    Dim pIMT80                          As Boolean = False
    Dim pIMTMAC                         As Object = Nothing
    Dim pImpresoraD                     As Object = Nothing
    Dim pIDMAC                          As Object = Nothing
    Dim pPrefijo                        As Object = Nothing

    ''' <summary>
    ''' Row and column of the cell the user last entered, kept by CellEnter and RowEnter; CellClick
    ''' reads the sale number from RenglonP rather than from its own event arguments.
    ''' </summary>
    Dim RenglonP                        As Integer = 0
    Dim ColumnaP                        As Integer = 0

    ''' <summary>
    ''' Grid column positions; they must follow the order of the Columns.AddRange call in
    ''' InitializeComponent, because every cell is read and written by index.
    ''' </summary>
    Const dgv_PIdNDCD = 0
    Const dgv_PIdVentaE = 1
    Const dgv_PIdVentaD = 2
    Const dgv_PClaveProdServ = 3
    Const dgv_PProducto = 4
    Const dgv_PDescripcion = 5
    Const dgv_PCantidad = 6
    Const dgv_PCantidadDevuelta = 7
    Const dgv_PClaveUnidad = 8
    Const dgv_PMoneda = 9
    Const dgv_PPrecioFinal = 10
    Const dgv_PPrecioFinalMN = 11
    Const dgv_PPorcentajeDeDescuento = 12
    Const dgv_PImporteDeVenta = 13
    Const dgv_PImporteDeVentaMN = 14
    Const dgv_PListaDePrecios = 15
    Const dgv_PNumeroDeSerie = 16
    Const dgv_PCuentaPredial = 17

    ''' <summary>
    ''' Number of grid columns, one more than the last index above.
    ''' </summary>
    Const dgv_PColumnas = 18

    ''' <summary>
    ''' Single instance that saves, reads, rewrites and deletes notes for every method below.
    ''' </summary>
    Dim oMantNDC                        As New clsAVI7N.clsMantNotasDeCredito
    Dim rsDocumentos                    As System.Data.OleDb.OleDbDataReader = Nothing
    ''' <summary>
    ''' Created anew each time GenerarNotaDeCredito takes the 4.0 path.
    ''' </summary>
    Dim oNotaDeCredito40                As clsFactura.clsNotaDeCredito40

    ''' <summary>
    ''' The write-only properties below only store their value. The host must set them before
    ''' calling InicializarControl, which already uses the server, database and store to read the
    ''' printer settings.
    ''' </summary>
    WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            pSRV = value
        End Set
    End Property

    WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            pBDD = value
        End Set
    End Property

    WriteOnly Property DGyCP() As DataSet
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property

    WriteOnly Property Almacen() As Integer
        Set(ByVal value As Integer)
            pAlmacen = value
        End Set
    End Property

    WriteOnly Property NombreDeUsuario() As String
        Set(ByVal value As String)
            pUsuario = value
        End Set
    End Property

    WriteOnly Property IdNDC() As Integer
        Set(ByVal value As Integer)
            pIdNDC = value
        End Set
    End Property

    WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property

    WriteOnly Property Cliente() As Object
        Set(ByVal value As Object)
            pCliente = value
        End Set
    End Property

    WriteOnly Property ClienteNombre() As String
        Set(ByVal value As String)
            pClienteNombre = value
        End Set
    End Property

    WriteOnly Property VersionFactura() As String
        Set(ByVal value As String)
            pVersionFactura = value
        End Set
    End Property

    ''' <summary>
    ''' The String value is converted to Boolean on assignment, so text other than a Boolean literal
    ''' or a number raises InvalidCastException here.
    ''' </summary>
    WriteOnly Property VersionDemostracion() As String
        Set(ByVal value As String)
            pVersionDemostracion = value
        End Set
    End Property

    WriteOnly Property MonedaNacional() As String
        Set(ByVal value As String)
            pMonedaNacional = value
        End Set
    End Property

    ''' <summary>
    ''' Passed as the last argument of every print call.
    ''' </summary>
    WriteOnly Property Prefijo() As Object
        Set(ByVal value As Object)
            pPrefijo = value
        End Set
    End Property

    ''' <summary>
    ''' Only the sale-header button column reacts; the click hands that row's sale number to
    ''' ConsultarVenta when it is a positive number.
    ''' </summary>
    Private Sub dgvProductos_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProductos.CellClick
        ' Header clicks report -1 for the row or column and are ignored.
        If (e.ColumnIndex >= 0 And e.RowIndex >= 0) Then
            Select Case e.ColumnIndex
                Case dgv_PIdVentaE
                    Dim iNumeroDeVenta As Integer = 0
                    ' The grid stays disabled while ConsultarVenta runs, so a second click cannot
                    ' start another lookup.
                    dgvProductos.Enabled = False
                    ' Reads the row kept in RenglonP, which CellEnter and RowEnter set as the user
                    ' moves into the cell; a blank or non-numeric cell leaves the number at zero
                    ' and nothing opens.
                    If IsNumeric(dgvProductos.Item(dgv_PIdVentaE, RenglonP).Value) Then
                        iNumeroDeVenta = dgvProductos.Item(dgv_PIdVentaE, RenglonP).Value
                    End If

                    If iNumeroDeVenta > 0 Then
                        ConsultarVenta(pSRV, pBDD, pAlmacen, iNumeroDeVenta, pDGyCP, pUsuario)
                    End If
                    dgvProductos.Enabled = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Records the entered cell so CellClick knows which row is current.
    ''' </summary>
    Private Sub dgvProductos_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProductos.CellEnter
        RenglonP = e.RowIndex
        ColumnaP = e.ColumnIndex
    End Sub

    ''' <summary>
    ''' Opens the search dialog over table AVI023CLI and copies the chosen key and name into the
    ''' customer boxes. pCliente and pClienteNombre are not changed here; only the Enter path in
    ''' tbCliente_KeyPress and btnAgregaProducto update them.
    ''' </summary>
    Private Sub btnBuscarCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarCliente.Click

        Dim dgBuscador As New frmBuscar
        With dgBuscador
            With .UcBuscar1
                .Servidor = pSRV
                .BaseDeDatos = pBDD
                .TablaOVista = "AVI023CLI"
                .CampoLlave = "Cliente"
                .CampoDescripcion = "Nombre"
                .CampoFotografia = "Fotografia"
            End With
            ' ShowDialog raises an exception on a form that is already visible, so the dialog is
            ' hidden first.
            .Visible = False
            .ShowDialog(Me)

            Try
                ' A cancelled search or a key of zero or less leaves the boxes as they were; any
                ' exception while reading the result clears both.
                If IsNumeric(.UcBuscar1.Registro) Then
                    If .UcBuscar1.Registro > 0 Then
                        tbCliente.Text = .UcBuscar1.Registro
                        tbClienteNombre.Text = .UcBuscar1.Descripcion
                    End If
                End If
            Catch ex As Exception
                tbCliente.Text = ""
                tbClienteNombre.Text = ""
            End Try

        End With
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        dgBuscador.Dispose()

    End Sub

    Private Sub btnAgregarProducto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregarProducto.Click
        btnAgregaProducto()
    End Sub

    Private Sub btnNDCSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNDCSimple.Click
        btnGenerarNDCSimple()
    End Sub

    Private Sub btnNDCTimbrada_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNDCTimbrada.Click
        btnGenerarNDCTimbrada()
    End Sub

    ''' <summary>
    ''' The button's caption holds the applied sale number; a blank or non-positive caption opens
    ''' nothing.
    ''' </summary>
    Private Sub btnVerVentaDeAplicacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerVentaDeAplicacion.Click
        Dim iVentaAplicada As Integer = 0
        If IsNumeric(btnVerVentaDeAplicacion.Text) Then
            iVentaAplicada = btnVerVentaDeAplicacion.Text
        End If
        If iVentaAplicada > 0 Then
            ConsultarVenta(pSRV, pBDD, pAlmacen, iVentaAplicada, pDGyCP, pUsuario)
        End If

    End Sub

    ''' <summary>
    ''' Members are called late-bound on sender. DateTimePicker has no SelectAll, so for dtpFecha
    ''' the second call fails and its exception is ignored, while the yellow highlight still
    ''' applies.
    ''' </summary>
    Private Sub CamposAlfanumericos_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFecha.GotFocus, tbCliente.GotFocus, tbNDCDescripcion.GotFocus
        Try
            sender.backcolor = Color.Yellow
        Catch ex As Exception
        End Try
        Try
            sender.selectall()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' At KeyPress time the pressed character is not yet in the text, so iCliente holds the number
    ''' typed before this key.
    ''' </summary>
    Private Sub tbCliente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbCliente.KeyPress

        Dim KeyAscii As Short = CShort(Asc(UCase(e.KeyChar)))
        Dim iCliente As Integer = 0
        If IsNumeric(tbCliente.Text) Then
            iCliente = tbCliente.Text
        End If

        '13 = enter
        If KeyAscii = 13 Then
            ' Enter with a positive number looks up the customer name, then stores both number and
            ' name in the fields the product picker reads.
            If iCliente > 0 Then
                Me.Cursor = Cursors.WaitCursor
                BuscarInformacionDelCliente(pSRV, pBDD, iCliente, tbClienteNombre.Text)
                pCliente = iCliente
                pClienteNombre = tbClienteNombre.Text
                Me.Cursor = Cursors.Default
            End If
        Else
            ' Other keys go through oProcGrales.SoloNumeros; a zero result marks the key handled
            ' so it never reaches the box.
            KeyAscii = oProcGrales.SoloNumeros(KeyAscii, False)
            If KeyAscii = 0 Then
                e.Handled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shows the customer written by the host, if any. A zero or negative number blanks the box,
    ''' which through tbCliente_TextChanged also clears the name before any name from the host is
    ''' shown.
    ''' </summary>
    Private Sub ucNotaDeCredito_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If IsNumeric(pCliente) Then
            If pCliente > 0 Then
                tbCliente.Text = pCliente
            Else
                tbCliente.Text = ""
            End If
        End If
        If pClienteNombre.Trim.Length > 0 Then
            tbClienteNombre.Text = pClienteNombre.Trim
        End If
        dgvProductos.AutoResizeColumns()
    End Sub

    ''' <summary>
    ''' Restores the normal background that CamposAlfanumericos_GotFocus replaced with yellow.
    ''' </summary>
    Private Sub tbNDCDescripcion_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbNDCDescripcion.LostFocus, dtpFecha.LostFocus, tbCliente.LostFocus
        Try
            sender.backcolor = System.Drawing.SystemColors.Window
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvProductos_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProductos.RowEnter
        RenglonP = e.RowIndex
        ColumnaP = e.ColumnIndex
    End Sub

    ''' <summary>
    ''' Keeps the button usable only while its caption is a positive sale number;
    ''' ControlesInicioOperacion, ControlesAgregaModifica and MoverDatosRsAFormulario set the
    ''' caption.
    ''' </summary>
    Private Sub btnVerVentaDeAplicacion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVerVentaDeAplicacion.TextChanged
        Dim iVentaAplicada As Integer
        If IsNumeric(btnVerVentaDeAplicacion.Text) Then iVentaAplicada = btnVerVentaDeAplicacion.Text
        If iVentaAplicada > 0 Then
            btnVerVentaDeAplicacion.Enabled = True
        Else
            btnVerVentaDeAplicacion.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' A blank, non-numeric or zero customer number, or any change typed by the user, clears the
    ''' name box, so the box does not keep the previous customer's name.
    ''' </summary>
    Private Sub tbCliente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCliente.TextChanged
        Dim iCliente As Integer = 0
        If IsNumeric(tbCliente.Text) Then
            iCliente = tbCliente.Text
        End If
        If iCliente = 0 Or tbCliente.Focused Then
            tbClienteNombre.Text = ""
        End If
    End Sub

    Private Sub tbVentasFacturadas_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbVentasFacturadas.TextChanged, tbVentasNormales.TextChanged

    End Sub

    ''' <summary>
    ''' Fetches the name when focus leaves the box holding a positive number and the name is still
    ''' empty, so the lookup runs once rather than on every exit.
    ''' </summary>
    Private Sub tbCliente_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbCliente.Validating
        If IsNumeric(tbCliente.Text) Then
            Dim iCliente As Integer = 0
            If IsNumeric(tbCliente.Text) Then
                iCliente = tbCliente.Text
            End If
            If tbClienteNombre.Text.Trim.Length = 0 And iCliente > 0 Then
                Me.Cursor = Cursors.WaitCursor
                BuscarInformacionDelCliente(pSRV, pBDD, iCliente, tbClienteNombre.Text)
                Me.Cursor = Cursors.Default
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the note whose key is in tbIdNDC, set when MoverDatosRsAFormulario loaded it.
    ''' Returns 0 when the procedure answers "OK" and 1 for any other answer or an empty result, and
    ''' btnAceptarClick treats 1 as failure.
    ''' </summary>
    Private Function BorrarRegistro() As Integer
        Dim iRegreso As Integer = 0
        Dim rs As System.Data.OleDb.OleDbDataReader = Nothing
        rs = oMantNDC.BorrarNotaDeCredito(pBDD, pSRV, tbIdNDC.Text)
        If rs.HasRows Then
            rs.Read()
            If rs("Resultado") = "OK" Then
                iRegreso = 0
            Else
                iRegreso = 1
            End If
        Else
            iRegreso = 1
        End If
        rs.Close()

        Return iRegreso
    End Function

    ''' <summary>
    ''' Resets every field and reads the printer settings, then prepares the control for the mode in
    ''' pProcesoDeOperacion.
    ''' </summary>
    Public Sub InicializarControl()
        ' Printer settings are read first because both print paths depend on them.
        LlenarInformacionDeImpresoras()

        ControlesInicioOperacion()
        Select Case pProcesoDeOperacion
            Case 0

            ' New note: the fields are cleared again, the customer and product buttons are enabled
            ' and the cursor goes to the description.
            Case 2
                ControlesAgregaModifica()
                tbNDCDescripcion.Select()
                tbNDCDescripcion.Focus()

            ' Mode 3 copies the number and locks the customer and product buttons.
            ' ControlesModifica runs while the mode is 0, so its grid branch is skipped.
            Case 3
                tbNDC.Text = pIdNDC
                pProcesoDeOperacion = 0
                ControlesModifica()
                pProcesoDeOperacion = 3
            ' Modes 4 and 5 set the mode to 0 around btnAceptarClick so it takes its lookup branch
            ' and loads the note. The real mode is restored afterwards for later button clicks.
            Case 4
                tbNDC.Text = pIdNDC
                pProcesoDeOperacion = 0
                btnAceptarClick()
                ControlesBorrar()
                pProcesoDeOperacion = 4
            ' Consult mode loads the same way, then ControlesConsultar locks the fields; once the
            ' mode is back at 5, btnNDCSimple reprints instead of saving.
            Case 5
                tbNDC.Text = pIdNDC
                pProcesoDeOperacion = 0
                btnAceptarClick()
                ControlesConsultar()
                pProcesoDeOperacion = 5
        End Select
    End Sub

    ''' <summary>
    ''' Writes a new note header and one detail per grid row, then prints the note. Returns an empty
    ''' string on success or a short code naming the failed check, and btnGenerarNDCSimple uses it
    ''' to decide whether to close.
    ''' </summary>
    Private Function GenerarNDCSimple() As String
        Dim Habilitar                       As Boolean = True
        Dim rsDocumento                     As System.Data.OleDb.OleDbDataReader = Nothing
        Dim iNDC                            As Integer = 0
        Dim sDescripcion                    As String = ""
        Dim iCliente                        As Integer = 0
        Dim dtFecha                         As Date = dtpFecha.Value
        Dim sMoneda                         As String = ""
        Dim dcTipoDeCambio                  As Decimal = 1
        Dim cImporte, cImporteNDCNormal     As Decimal
        Dim iIdNDCD                         As Integer = 0
        Dim iIdVentaE                       As Integer = 0
        Dim iIdVentaD                       As Integer = 0
        Dim cCantidad                       As Decimal = 0
        Dim sControl                        As String = ""
        Dim sResultado                      As String = ""


        cImporte = 0

        ' A note number already in tbNDC means the note exists; the save block below then does
        ' nothing and an empty code is returned.
        If IsNumeric(tbNDC.Text) Then iNDC = tbNDC.Text
        If tbNDCDescripcion.Text.Trim.Length > 0 Then sDescripcion = tbNDCDescripcion.Text.Trim
        If IsNumeric(tbCliente.Text) Then iCliente = Integer.Parse(tbCliente.Text.Trim)
        If tbMoneda.Text.Trim.Length > 0 Then sMoneda = tbMoneda.Text.Trim
        ' An exchange rate that is not numeric leaves the default of 1.
        If IsNumeric(tbTipoCambio.Text) Then dcTipoDeCambio = Decimal.Parse(tbTipoCambio.Text)
        ' The amount boxes hold formatted text such as 1,234.50; any dollar sign is removed and
        ' Decimal.Parse accepts the thousands separator, giving 1234.50.
        If IsNumeric(tbImporteDeLaNota.Text) Then cImporte = Decimal.Parse(Replace(tbImporteDeLaNota.Text, "$", ""))

        If IsNumeric(tbImporteDeLaNotaMN.Text) Then cImporteNDCNormal = Decimal.Parse(Replace(tbImporteDeLaNotaMN.Text, "$", ""))

        ' The customer is checked before the amount, so only the first failing check is reported
        ' and its code returned.
        If iCliente = 0 Then
            MsgBox("Debe asignar un numero de cliente. Incluso [Venta publico].", MsgBoxStyle.Critical, "CLIENTE")
            Habilitar = False
            sControl = "NUMCLI"
            tbCliente.Select()
            tbCliente.Focus()
        End If
        If Habilitar Then
            If cImporte = 0 Then
                MsgBox("La nota de credito no puede tener valor cero", MsgBoxStyle.Critical, "NDC EN CERO")
                Habilitar = False
                sControl = "NDC=0"
                btnAgregarProducto.Select()
                btnAgregarProducto.Focus()
            End If
        End If
        ' The header is written only for a new note; when Resultado is "OK" the procedure returns
        ' the new note number in NotaDeCredito.
        If Habilitar And iNDC = 0 Then
            'grabar las ventas e ir a capturar los productos
            rsDocumento = oMantNDC.GrabarNotaDeCredito(pBDD, pSRV, sDescripcion, dtFecha, Now(), pAlmacen, iCliente, sMoneda, dcTipoDeCambio, pUsuario)

            If rsDocumento.HasRows Then
                rsDocumento.Read()
                If rsDocumento("Resultado") = "OK" Then
                    iNDC = rsDocumento("NotaDeCredito")
                    tbNDC.Text = iNDC
                Else
                    'error al grabar documento
                    Habilitar = False
                    sControl = "ERRGNDC"
                    sResultado = "Error al grabar datos nota de crédito"
                    MsgBox("Codigo de error: [" & rsDocumento("Error").ToString & "]. Mensaje de error: [" & sResultado & "]", MsgBoxStyle.OkOnly, "ERROR AL GRABAR DATOS NDC")
                End If
            Else
                Habilitar = False
                sControl = "ERRGNDC"
            End If
            rsDocumento.Close()

            If Habilitar Then
                Dim drCurrentRow As System.Windows.Forms.DataGridViewRow
                ' Each grid row becomes one detail line keyed by sale header, sale line and
                ' returned quantity; the other columns are only for display.
                For Each drCurrentRow In dgvProductos.Rows
                    iIdVentaE = drCurrentRow.Cells(dgv_PIdVentaE).Value
                    iIdVentaD = drCurrentRow.Cells(dgv_PIdVentaD).Value
                    cCantidad = drCurrentRow.Cells(dgv_PCantidadDevuelta).Value
                    rsDocumento = oMantNDC.GrabarNotaDeCreditoDetalle(pBDD, pSRV, iNDC, iIdVentaE, iIdVentaD, cCantidad, pUsuario, Now())
                    If rsDocumento.HasRows Then
                        rsDocumento.Read()
                        If rsDocumento("Resultado") = "OK" Then
                            iIdNDCD = rsDocumento("Llave")
                        Else
                            'error al grabar documento
                            Habilitar = False
                            sControl = "ERRGNDC"
                            sResultado = "Error al grabar datos nota de crédito"
                            MsgBox("Codigo de error: [" & rsDocumento("Error").ToString & "]. Mensaje de error: [" & sResultado & "]", MsgBoxStyle.OkOnly, "ERROR AL GRABAR DATOS NDC")
                        End If
                    End If
                    rsDocumento.Close()
                Next
            End If
            ' Printing happens only when the header and every detail were saved. The fifth
            ' argument is True here and False in ImprimirNotaDeCreditoSimple.
            If Habilitar Then
                Dim oImpresiones As New clsImprimirNotaDeCredito.clsImprimirNotaDeCredito
                oImpresiones.ImprimirNotaDeCredito(pSRV, pBDD, pAlmacen, iNDC, True, pImpresora1, pITT48, pITT58, pITT80, pImpresora2, pIMT48, pIMT58, pIMT80, 1, pPrefijo)
            End If
        End If
        Return sControl
    End Function

    Private Function GenerarNDCTimbrada() As String
        Dim iNDC                            As Integer = 0
        Dim sResultado                      As String = "0"
        'validar el numero de venta
        If IsNumeric(tbNDC.Text) Then iNDC = tbNDC.Text
        ' A new note is written (and printed) as the simple one is, then its CFDI is stamped; a note
        ' the stamping reversed is gone, and "0" keeps the control open.
        If iNDC = 0 AndAlso GenerarNDCSimple().Length = 0 AndAlso IsNumeric(tbNDC.Text) Then iNDC = tbNDC.Text
        If iNDC > 0 Then
            GenerarNotaDeCredito()
            If oMantNDC.DatosNotaDeCredito(pBDD, pSRV, iNDC).Tables.Contains("NDCE") Then sResultado = iNDC
        End If
        Return sResultado
    End Function


    ''' <summary>
    ''' Rewrites the description, date and customer of the note keyed by tbIdNDC, passing the picker
    ''' date for both date arguments, and reports the outcome itself. Returns 1 on success and 0
    ''' otherwise, the opposite convention from BorrarRegistro.
    ''' </summary>
    Private Function RegrabarRegistro()
        Dim iRegreso As Integer = 0
        Dim rs As System.Data.OleDb.OleDbDataReader = Nothing
        rs = oMantNDC.RegrabarDatosNotaDeCredito(pBDD, pSRV, tbIdNDC.Text, tbNDCDescripcion.Text.Trim, _
            dtpFecha.Value, dtpFecha.Value, tbCliente.Text, pUsuario)
        If rs.HasRows Then
            rs.Read()
            If rs("Resultado") = "OK" Then
                iRegreso = 1
                MsgBox("El registro [" & tbNDC.Text.Trim & "] se actualizo correctamente.", MsgBoxStyle.Information, "REGISTRO GRABADO")
            Else
                MsgBox("Ha ocurrido un error al actualizar el documento. Notifique a su administrador del sistema.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR DOCUMENTO")
            End If
        Else
            MsgBox("Ha ocurrido un error al actualizar el documento. Notifique a su administrador del sistema.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR DOCUMENTO")
        End If
        rs.Close()

        Return iRegreso
    End Function

    ''' <summary>
    ''' Requires a non-zero note amount. The text converts implicitly, so "1,234.50" gives 1234.50,
    ''' while a blank box gives zero and the warning.
    ''' </summary>
    Private Function ValidarInformacionIntroducida() As Boolean
        Dim Habilitar As Boolean = True

        Dim cImporte                        As Decimal = 0

        If IsNumeric(tbImporteDeLaNota.Text) Then cImporte = tbImporteDeLaNota.Text

        If cImporte = 0 Then
            MsgBox("Debe seleccionar productos de una venta para generar la nota de crédito.", MsgBoxStyle.Exclamation, "SIN PRODUCTOS")
            Habilitar = False
        End If

        Return Habilitar
    End Function

    ''' <summary>
    ''' Runs the action for the current mode: 0 loads the note in tbNDC into the fields and grid, 4
    ''' asks for confirmation and deletes, and 5 only closes.
    ''' </summary>
    Private Sub btnAceptarClick()
        Dim dsData As DataSet = New DataSet
        Dim iNDC As Integer = 0
        If IsNumeric(tbNDC.Text) Then iNDC = tbNDC.Text
        If pProcesoDeOperacion = 0 Then
            'consulta
            If iNDC > 0 Then
                'encontrar los datos
                dsData = oMantNDC.DatosNotaDeCredito(pBDD, pSRV, iNDC)
                ' A missing NDCE table and an empty one both mean the note number does not exist.
                If dsData.Tables.Contains("NDCE") Then
                    If dsData.Tables("NDCE").Rows.Count > 0 Then
                        MoverDatosRsAFormulario(dsData)
                        LlenarGridDeProductos(dsData)
                    Else
                        MsgBox("El registro no existe.", MsgBoxStyle.Exclamation, "REGISTRO NO ENCONTRADO")
                    End If
                Else
                    MsgBox("El registro no existe.", MsgBoxStyle.Exclamation, "REGISTRO NO ENCONTRADO")
                End If
            End If
        ElseIf pProcesoDeOperacion = 4 Then
            ' DefaultButton2 makes No the default, so pressing Enter does not delete.
            If MsgBox("La nota de crédito será eliminada de la base de datos. Desea continuar..?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "BORRAR NOTA DE CREDITO") = MsgBoxResult.Yes Then
                If BorrarRegistro() = 1 Then
                    MsgBox("Ocurrio un error al borrar la nota de credito. Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL BORRAR NOTA DE CREDITO")
                End If
                ' The control closes after a confirmed delete whether or not it succeeded;
                ' answering No leaves it open.
                RaiseEvent CerrarElControl()
            End If
        ElseIf pProcesoDeOperacion = 5 Then
            RaiseEvent CerrarElControl()
        End If
    End Sub

    ''' <summary>
    ''' In consult mode the saved note is reprinted and in delete mode it is deleted after its
    ''' confirmation (btnAceptarClick). Otherwise the inputs are checked and the note is saved and
    ''' printed, and the control closes only when GenerarNDCSimple returns an empty code.
    ''' </summary>
    Private Sub btnGenerarNDCSimple()
        Dim iNDC As Integer = 0
        If IsNumeric(tbNDC.Text) Then iNDC = tbNDC.Text
        If pProcesoDeOperacion = 5 Then
            ImprimirNotaDeCreditoSimple(iNDC)
        ElseIf pProcesoDeOperacion = 4 Then
            btnAceptarClick()
        Else
            If ValidarInformacionIntroducida() Then
                If GenerarNDCSimple.ToString.Trim.Length = 0 Then
                    RaiseEvent CerrarElControl()
                End If
            End If
        End If
    End Sub

    Private Sub btnGenerarNDCTimbrada()
        Dim iNDC As Integer = 0
        If IsNumeric(tbNDC.Text) Then iNDC = tbNDC.Text
        If pProcesoDeOperacion <> 5 Then
            If ValidarInformacionIntroducida() Then
                If CLng(GenerarNDCTimbrada()) > 0 Then
                    RaiseEvent CerrarElControl()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the product picker modally; when it returns a positive total, the returned items
    ''' replace the whole grid and the total is shown. A zero total leaves the previous selection
    ''' untouched.
    ''' </summary>
    Private Sub btnAgregaProducto()
        Dim dsResultado As DataSet = New DataSet
        Dim iColumnas As Integer = 0
        Dim ValoresAtornillados(19) As Object

        Dim oProductos As New frmSeleccionarProductos()
        With oProductos
            .UcSeleccionarProductos1.Servidor = pSRV
            .UcSeleccionarProductos1.BaseDeDatos = pBDD
            .UcSeleccionarProductos1.DGyCP = pDGyCP
            .UcSeleccionarProductos1.Almacen = pAlmacen
            ' Customer values come from the customer boxes when they hold a number; otherwise
            ' pCliente and pClienteNombre keep what the host set.
            If IsNumeric(tbCliente.Text) Then
                pCliente = Integer.Parse(tbCliente.Text.Trim)
                pClienteNombre = tbClienteNombre.Text
            End If
            .UcSeleccionarProductos1.Cliente = pCliente
            .UcSeleccionarProductos1.ClienteNombre = pClienteNombre

            .UcSeleccionarProductos1.InicializarControl()
            .ShowDialog()

            If .UcSeleccionarProductos1.ValorNDC > 0 Then
                ValorNDC = .UcSeleccionarProductos1.ValorNDC
                ArrProductos = .UcSeleccionarProductos1.ArrProductos
                VNormales = .UcSeleccionarProductos1.VentasNormales
                VFacturadas = .UcSeleccionarProductos1.VentasFacturadas

                ' The total is shown with two decimals and thousands separators; for example,
                ' 1234.5 becomes 1,234.50.
                tbImporteDeLaNota.Text = Format(ValorNDC, "###,###,###,##0.00")

                ' DataSource is cleared before Rows.Clear because the rows of a bound grid cannot
                ' be cleared directly.
                dgvProductos.DataSource = Nothing
                dgvProductos.Rows.Clear()
                ' The second dimension of ArrProductos runs over items. Array field k fills grid
                ' column k + 1 because the array carries no detail key; for example, field 9 goes
                ' to column 10 and field 16 to column 17.
                For i = 0 To UBound(ArrProductos, 2)

                    ' Each row is added blank and its cells are then set one by one.
                    dgvProductos.Rows.Add((ValoresAtornillados))
                    'dgv_PIdNDCD  IdNDCD
                    dgvProductos.Item(dgv_PIdNDCD, dgvProductos.Rows.Count - 1).Value = ""
                    'dgv_PIdVentaE  IdVentaE
                    dgvProductos.Item(dgv_PIdVentaE, dgvProductos.Rows.Count - 1).Value = ArrProductos(0, i)
                    'dgv_PIdVentaD  IdVentaD
                    dgvProductos.Item(dgv_PIdVentaD, dgvProductos.Rows.Count - 1).Value = ArrProductos(1, i)
                    'dgv_PClaveProdServ  ClaveProdServ
                    dgvProductos.Item(dgv_PClaveProdServ, dgvProductos.Rows.Count - 1).Value = ArrProductos(2, i)
                    'dgv_PProducto  Producto
                    dgvProductos.Item(dgv_PProducto, dgvProductos.Rows.Count - 1).Value = ArrProductos(3, i)
                    'dgv_PDescripcion  Descripcion
                    dgvProductos.Item(dgv_PDescripcion, dgvProductos.Rows.Count - 1).Value = ArrProductos(4, i)
                    'dgv_PCantidad  Cantidad
                    dgvProductos.Item(dgv_PCantidad, dgvProductos.Rows.Count - 1).Value = ArrProductos(5, i)
                    'dgv_PCantidadDevuelta  CantidadDevuelta
                    dgvProductos.Item(dgv_PCantidadDevuelta, dgvProductos.Rows.Count - 1).Value = ArrProductos(6, i)
                    'dgv_PClaveUnidad  ClaveUnidad
                    dgvProductos.Item(dgv_PClaveUnidad, dgvProductos.Rows.Count - 1).Value = ArrProductos(7, i)
                    'dgv_PMoneda  Moneda
                    dgvProductos.Item(dgv_PMoneda, dgvProductos.Rows.Count - 1).Value = ArrProductos(8, i)
                    'dgv_PPrecioFinal  PrecioFinal
                    dgvProductos.Item(dgv_PPrecioFinal, dgvProductos.Rows.Count - 1).Value = ArrProductos(9, i)
                    'dgv_PPrecioFinalMN  PrecioFinalMN
                    dgvProductos.Item(dgv_PPrecioFinalMN, dgvProductos.Rows.Count - 1).Value = ArrProductos(dgv_PPrecioFinal, i)
                    'dgv_PPorcentajeDescuento  PorcentajeDescuento
                    dgvProductos.Item(dgv_PPorcentajeDeDescuento, dgvProductos.Rows.Count - 1).Value = ArrProductos(dgv_PPrecioFinalMN, i)
                    'dgv_PImporteVenta  ImporteVenta
                    dgvProductos.Item(dgv_PImporteDeVenta, dgvProductos.Rows.Count - 1).Value = ArrProductos(dgv_PPorcentajeDeDescuento, i)
                    'dgv_PImporteVentaMN  ImporteVentaMN
                    dgvProductos.Item(dgv_PImporteDeVentaMN, dgvProductos.Rows.Count - 1).Value = ArrProductos(dgv_PImporteDeVenta, i)
                    'dgv_PListaDePrecios  Lista de precios
                    dgvProductos.Item(dgv_PListaDePrecios, dgvProductos.Rows.Count - 1).Value = ArrProductos(dgv_PImporteDeVentaMN, i)
                    'dgv_PNumeroDeSerie  Numero de serie
                    dgvProductos.Item(16, dgvProductos.Rows.Count - 1).Value = ArrProductos(dgv_PListaDePrecios, i).ToString
                    'dgv_PCuentaPredial
                    dgvProductos.Item(dgv_PCuentaPredial, dgvProductos.Rows.Count - 1).Value = ArrProductos(16, i)

                Next
                ' Column widths are recomputed once, after all rows are in.
                dgvProductos.AutoResizeColumns()
            End If
        End With
        oProductos.Dispose()
        oProductos = Nothing
    End Sub


    ''' <summary>
    ''' Clears the header fields for a new note and enables customer search and product selection;
    ''' when the mode is 2, the grid is emptied as well.
    ''' </summary>
    Private Sub ControlesAgregaModifica()
        tbNDC.Text = ""
        tbNDCDescripcion.Text = ""
        dtpFecha.Value = Now()
        btnBuscarCliente.Enabled = True
        tbCliente.Text = ""
        tbClienteNombre.Text = ""
        btnVerVentaDeAplicacion.Text = ""
        tbImporteDeLaNota.Text = ""
        tbImpuestosRetenidos.Text = ""
        tbImpuestosTrasladados.Text = ""
        btnAgregarProducto.Enabled = True
        If pProcesoDeOperacion = 2 Then
            dgvProductos.DataSource = Nothing
            dgvProductos.Rows.Clear()
        ElseIf pProcesoDeOperacion = 3 Then
        End If
        tbUsuario.Text = ""
    End Sub

    ''' <summary>
    ''' Locks customer search and product selection. InicializarControl calls it while the mode is
    ''' 0, so neither grid branch runs and the grid keeps its rows.
    ''' </summary>
    Private Sub ControlesModifica()

        btnBuscarCliente.Enabled = False
        btnAgregarProducto.Enabled = False
        If pProcesoDeOperacion = 2 Then
            dgvProductos.DataSource = Nothing
            dgvProductos.Rows.Clear()
        ElseIf pProcesoDeOperacion = 3 Then
        End If
    End Sub

    ''' <summary>
    ''' Locks all editable fields; the stamping button stays enabled only when the note has no
    ''' numeric applied sale.
    ''' </summary>
    Private Sub ControlesConsultar()
        tbNDCDescripcion.Enabled = False
        dtpFecha.Enabled = False
        btnBuscarCliente.Enabled = False
        tbCliente.Enabled = False
        btnAgregarProducto.Enabled = False
        If IsNumeric(btnVerVentaDeAplicacion.Text) = True Then
            btnNDCTimbrada.Enabled = False
        Else
            btnNDCTimbrada.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Applies the same locking as ControlesConsultar without touching the stamping button.
    ''' </summary>
    Private Sub ControlesBorrar()
        tbNDCDescripcion.Enabled = False
        dtpFecha.Enabled = False
        btnBuscarCliente.Enabled = False
        tbCliente.Enabled = False
        btnAgregarProducto.Enabled = False
    End Sub

    ''' <summary>
    ''' Returns every field to empty; blanking the applied-sale caption also fires its TextChanged
    ''' handler, which leaves the button disabled.
    ''' </summary>
    Private Sub ControlesInicioOperacion()
        tbNDC.Text = ""
        tbNDCDescripcion.Text = ""
        dtpFecha.Value = Now()
        tbCliente.Text = ""
        tbClienteNombre.Text = ""
        btnVerVentaDeAplicacion.Text = ""
        btnVerVentaDeAplicacion.Enabled = False
        tbImporteDeLaNota.Text = ""
        tbImpuestosRetenidos.Text = ""
        tbImpuestosTrasladados.Text = ""
        dgvProductos.DataSource = Nothing
        dgvProductos.Rows.Clear()
        tbUsuario.Text = ""
    End Sub
    ''' <summary>
    ''' Stamps the note in tbNDC through clsNotaDeCredito40 when pVersionFactura is "4.0"; the other
    ''' versions do nothing. An error code other than WARNING reverses the note, while an empty code
    ''' or WARNING lets the note be sent on through EnviarNDCAlServidor.
    ''' </summary>
    Private Sub GenerarNotaDeCredito()
        Dim Habilitar As Boolean = True
        Dim CodigoError As String = "", sTextoError As String = ""
        Dim sMoneda As String = ""
        Dim iImporteEnLetras2 As String = ""
        Dim iVentaEnLetra As String = ""
        Dim NDCE As Integer = 0
        Dim NDCD As Integer = 0
        Dim sDesdeReferencia As String = Nothing
        Dim sHastaReferencia As String = Nothing
        Dim sFechaDOC As String = Nothing
        Dim sHoraDOC As String = Nothing
        Dim sTD As String = Nothing
        Dim sTipoCFDI As String = Nothing
        Dim sSerieDOC As String = Nothing
        Dim sRFCCliente As String = Nothing
        Dim sNombreCliente As String = Nothing
        Dim sNombreAmbiente As String = Nothing
        Dim sBDD As String = Nothing
        Dim EnviarDocsAlServidorWE As Boolean = False
        Dim sNombrePDF As String = "", sArchivoPDF As String = "", sNombreXML As String = "", sArchivoXML As String = ""

        Select Case pVersionFactura
            Case "3.2"
            Case "3.3"
            Case "4.0"
                Dim bGenerarPDF As Boolean = False
                Dim bVisualizarFacturaEnPDF As Boolean = False
                oNotaDeCredito40 = New clsFactura.clsNotaDeCredito40

                With oNotaDeCredito40
                    ' The rest of this block runs only when the call returns 0; the error code,
                    ' error text, environment name and Addenda are read after it.
                    If .GenerarCFDI_NDC4_0(pSRV, pBDD, pAlmacen, tbNDC.Text, "E", pVersionDemostracion, Addenda, sNombrePDF, sArchivoPDF, sNombreXML, sArchivoXML, bGenerarPDF, _
                        bVisualizarFacturaEnPDF, Nothing, Habilitar, CodigoError, sTextoError, sNombreAmbiente, sMoneda, EnviarDocsAlServidorWE) = 0 Then

                        ' A string compared with "" is greater for any non-empty code. WARNING
                        ' only shows a notice, while every other code shows the error and reverses
                        ' the note.
                        If CodigoError.Trim > "" Then
                            If CodigoError = "WARNING" Then
                                MsgBox("Mensaje de advertencia: [" & sTextoError & "]", MsgBoxStyle.OkOnly, "ADVERTENCIA")
                            Else
                                MsgBox("Codigo de error: [" & CodigoError.Trim & "]. Mensaje de error: [" & sTextoError & "]", MsgBoxStyle.OkOnly, "ERROR AL GENERAR FACTURA ELECTRONICA")
                                .ReversarNotaDeCredito40(pSRV, pBDD, tbNDC.Text.Trim)
                            End If
                        End If

                        ' The addenda notice appears only for a non-empty Addenda after a clean or
                        ' warning result.
                        If Addenda > "" Then
                            If CodigoError.Trim = "" Or CodigoError.Trim = "WARNING" Then
                                MsgBox("El cliente requiere el llenado de una Addenda para su facturacion. Se mostrará la ventana correspondiente.", MsgBoxStyle.Information, "ADDENDA REQUERIDA")

                                Select Case sNombreAmbiente
                                    Case "1"
                                    Case "2"
                                End Select
                            End If
                        End If


                        ' The stamped note's PDF and XML are stored with it through
                        ' EnviarNDCAlServidor.
                        If CodigoError.Trim = "" Or CodigoError.Trim = "WARNING" Then
                            sDesdeReferencia = ""
                            sHastaReferencia = ""
                            sFechaDOC = ""
                            sHoraDOC = ""

                            EnviarNDCAlServidor(pBDD, pSRV, tbNDC.Text, 0, sNombrePDF, sArchivoPDF, sNombreXML, sArchivoXML, "", "", "", "")
                        End If

                    End If

                End With

        End Select
    End Sub

    ''' <summary>
    ''' Reprints an existing note with the same printer settings as GenerarNDCSimple; only the fifth
    ''' argument differs, being False here.
    ''' </summary>
    Private Sub ImprimirNotaDeCreditoSimple(NDC As Integer)
        Dim oImpresiones As New clsImprimirNotaDeCredito.clsImprimirNotaDeCredito
        oImpresiones.ImprimirNotaDeCredito(pSRV, pBDD, pAlmacen, NDC, False, pImpresora1, pITT48, pITT58, pITT80, pImpresora2, pIMT48, pIMT58, pIMT80, 1, pPrefijo)

    End Sub



    ''' <summary>
    ''' Rebuilds the grid from the NDCD table of a loaded note, one row per detail line. Quantities
    ''' are formatted to three decimals, so 2.5 becomes 2.500, and amounts to two.
    ''' </summary>
    Private Sub LlenarGridDeProductos(ByVal dsData As DataSet)
        Dim ValoresAtornillados(19) As Object
        dgvProductos.DataSource = Nothing
        dgvProductos.Rows.Clear()
        For Each oRegistroRow As DataRow In dsData.Tables("NDCD").Rows
            dgvProductos.Rows.Add(ValoresAtornillados)

            dgvProductos.Item(dgv_PIdNDCD, dgvProductos.Rows.Count - 1).Value = oRegistroRow("IdNDCD")
            dgvProductos.Item(dgv_PIdVentaE, dgvProductos.Rows.Count - 1).Value = oRegistroRow("IdVentaE")
            dgvProductos.Item(dgv_PIdVentaD, dgvProductos.Rows.Count - 1).Value = oRegistroRow("IdVentaD")
            dgvProductos.Item(dgv_PClaveProdServ, dgvProductos.Rows.Count - 1).Value = oRegistroRow("ClaveProdServ").ToString.Trim
            dgvProductos.Item(dgv_PProducto, dgvProductos.Rows.Count - 1).Value = oRegistroRow("Producto").ToString.Trim
            dgvProductos.Item(dgv_PDescripcion, dgvProductos.Rows.Count - 1).Value = oRegistroRow("Descripcion").ToString.Trim
            dgvProductos.Item(dgv_PCantidad, dgvProductos.Rows.Count - 1).Value = Format(oRegistroRow("Cantidad"), "###,###,###,##0.000")
            dgvProductos.Item(dgv_PCantidadDevuelta, dgvProductos.Rows.Count - 1).Value = Format(oRegistroRow("CantidadDevuelta"), "###,###,###,##0.000")
            dgvProductos.Item(dgv_PClaveUnidad, dgvProductos.Rows.Count - 1).Value = oRegistroRow("ClaveUnidad")
            dgvProductos.Item(dgv_PMoneda, dgvProductos.Rows.Count - 1).Value = oRegistroRow("Moneda")
            dgvProductos.Item(dgv_PPrecioFinal, dgvProductos.Rows.Count - 1).Value = oRegistroRow("PrecioFinal")
            dgvProductos.Item(dgv_PPrecioFinalMN, dgvProductos.Rows.Count - 1).Value = oRegistroRow("PrecioFinalMN")
            dgvProductos.Item(dgv_PPorcentajeDeDescuento, dgvProductos.Rows.Count - 1).Value = oRegistroRow("PorcentajeDescuento")
            dgvProductos.Item(dgv_PImporteDeVenta, dgvProductos.Rows.Count - 1).Value = Format(oRegistroRow("ImporteVenta"), "###,###,###,##0.00")
            dgvProductos.Item(dgv_PImporteDeVentaMN, dgvProductos.Rows.Count - 1).Value = Format(oRegistroRow("ImporteVentaMN"), "###,###,###,##0.00")
            ' Column names that contain spaces must match the query result exactly.
            dgvProductos.Item(dgv_PListaDePrecios, dgvProductos.Rows.Count - 1).Value = oRegistroRow("Lista de precios")
            dgvProductos.Item(dgv_PNumeroDeSerie, dgvProductos.Rows.Count - 1).Value = oRegistroRow("Numero de serie").ToString.Trim
            dgvProductos.Item(dgv_PCuentaPredial, dgvProductos.Rows.Count - 1).Value = oRegistroRow("CuentaPredial").ToString.Trim

        Next
        dgvProductos.AutoResizeColumns()
    End Sub

    ''' <summary>
    ''' Reads the store's note-printing configuration into the printer fields. An empty record, a
    ''' missing record or a failed read all show the same configuration message, and fields not yet
    ''' assigned keep their earlier values.
    ''' </summary>
    Private Sub LlenarInformacionDeImpresoras()
        Dim oConfigNDC As New clsGARLERA7N.clsMantNDCCliente()
        Dim rsConfigNDC As System.Data.OleDb.OleDbDataReader = Nothing

        Try
            rsConfigNDC = oConfigNDC.ConsultaConfiguracionNDC(pBDD, pSRV, pAlmacen)
            If rsConfigNDC.HasRows Then
                rsConfigNDC.Read()
                pMostrarImpresion = False
                ' Text columns pass through ToString.Trim so a null value becomes an empty string;
                ' Boolean columns are assigned directly, and a failed conversion falls into the
                ' Catch.
                pImpresora1 = rsConfigNDC("ImpresoraTermicaTickets").ToString.Trim
                pEAITT = rsConfigNDC("EspecificarAnchoITT")
                pITT48 = rsConfigNDC("ITT48")
                pITT58 = rsConfigNDC("ITT58")
                pITT80 = rsConfigNDC("ITT80")
                pITTMAC = rsConfigNDC("ITTMAC").ToString.Trim
                pImpresora2 = rsConfigNDC("ImpresoraMatrizTickets").ToString.Trim
                pIEIMT = rsConfigNDC("ImprimirEtiquetasIMT")
                pEAIMT = rsConfigNDC("EspecificarAnchoIMT")
                pIMT48 = rsConfigNDC("IMT48")
                pIMT58 = rsConfigNDC("IMT58")
                pIMT80 = rsConfigNDC("IMT80")
                pIMTMAC = rsConfigNDC("IMTMAC").ToString.Trim
                pImpresoraD = rsConfigNDC("ImpresoraDocumentos").ToString.Trim
                pIDMAC = rsConfigNDC("IDMAC").ToString.Trim
                ' All three printer names being empty counts as a missing configuration.
                If pImpresora1.ToString.Trim.Length = 0 And pImpresora2.ToString.Trim.Length = 0 And pImpresoraD.ToString.Trim.Length = 0 Then
                    MsgBox("No se encontro el registro de configuracion de impresion de las veldaza." & vbNewLine & _
                        "Ingrese a: Terceros-->Clientes-->Devoluciones-->Membrete y Leyenda." & vbNewLine & _
                        "Seleccione la pestaña Impresoras." & vbNewLine & "Seleccione la información, o copiela de alguna de las cajas ya establecidas.", MsgBoxStyle.Exclamation, "CONFIGURACION DE IMPRESION NDC")

                End If
            Else
                MsgBox("No se encontro el registro de configuracion de impresion de las veldaza." & vbNewLine & _
                        "Ingrese a: Terceros-->Clientes-->Devoluciones-->Membrete y Leyenda." & vbNewLine & _
                        "Seleccione la pestaña Impresoras." & vbNewLine & "Seleccione la información, o copiela de alguna de las cajas ya establecidas.", MsgBoxStyle.Exclamation, "CONFIGURACION DE IMPRESION NDC")
            End If
        Catch ex As Exception
            MsgBox("No se encontro el registro de configuracion de impresion de las veldaza." & vbNewLine & _
                        "Ingrese a: Terceros-->Clientes-->Devoluciones-->Membrete y Leyenda." & vbNewLine & _
                        "Seleccione la pestaña Impresoras." & vbNewLine & "Seleccione la información, o copiela de alguna de las cajas ya establecidas.", MsgBoxStyle.Exclamation, "CONFIGURACION DE IMPRESION NDC")
        Finally
            If rsConfigNDC IsNot Nothing Then rsConfigNDC.Close()
        End Try


    End Sub


    ''' <summary>
    ''' Copies the first NDCE row into the header fields. The note key goes both to tbIdNDC, which
    ''' delete and rewrite use, and to tbNDC, which the other methods read.
    ''' </summary>
    Private Sub MoverDatosRsAFormulario(ByVal dsData As DataSet)

        If dsData.Tables.Contains("NDCE") Then
            If dsData.Tables("NDCE").Rows.Count > 0 Then
                Dim oRegistroRow As DataRow = dsData.Tables("NDCE").Rows(0)
                tbIdNDC.Text = oRegistroRow("IdNDCE").ToString.Trim
                tbNDC.Text = oRegistroRow("IdNDCE").ToString.Trim
                tbNDCDescripcion.Text = oRegistroRow("Descripcion").ToString.Trim
                ' A null date shows the picker's minimum date.
                If IsDBNull(oRegistroRow("FechaNDC")) Then
                    dtpFecha.Value = dtpFecha.MinDate
                Else
                    dtpFecha.Value = oRegistroRow("FechaNDC")
                End If
                tbCliente.Text = oRegistroRow("Cliente").ToString.Trim
                tbClienteNombre.Text = oRegistroRow("Nombre").ToString.Trim
                ' The applied sale number becomes the button caption, which through TextChanged
                ' enables the button only for a positive number.
                btnVerVentaDeAplicacion.Text = oRegistroRow("IdVentaAplicada").ToString.Trim
                tbMoneda.Text = oRegistroRow("Moneda").ToString.Trim
                ' The exchange rate keeps two to six decimals: 17.5 shows as 17.50 and 17.1234567
                ' as 17.123457.
                tbTipoCambio.Text = Format(oRegistroRow("TipoCambio"), "###,###,###,##0.00####")
                tbImporteDeLaNota.Text = Format(oRegistroRow("ImporteDevolucion"), "###,###,###,##0.00")
                tbImporteDeLaNotaMN.Text = Format(oRegistroRow("ImporteDevolucionMN"), "###,###,###,##0.00")
                ' A note in national currency shows only the MN amount; any other currency shows
                ' both amounts.
                If tbMoneda.Text.Trim = pMonedaNacional Then
                    lblImporteDeLaNota.Visible = False
                    tbImporteDeLaNota.Visible = False
                Else
                    lblImporteDeLaNota.Visible = True
                    tbImporteDeLaNota.Visible = True
                End If
                tbUsuario.Text = oRegistroRow("Usuario").ToString.Trim

            End If
        End If


    End Sub

    Private Sub VisualizarInformacionDeCancelada(ByVal Visualizar As Boolean)

    End Sub
End Class

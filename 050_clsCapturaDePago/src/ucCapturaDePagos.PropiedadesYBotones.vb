Imports clsBuscarNDC
Imports System.Xml
Imports clsAVI7N
Imports clsImprimirNotaDeCredito

Partial Public Class ucCapturaDePagos
    Inherits System.Windows.Forms.UserControl

#Region " ::::::::::::::::::: PROPIEDADES [Sets] ::::::::::::::::::: "
    Public WriteOnly Property Servidor() As String
        Set(value As String)
            pServidor = value
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos() As String
        Set(value As String)
            pBaseDeDatos = value
        End Set
    End Property
    Public WriteOnly Property Almacen() As Integer
        Set(value As Integer)
            pAlmacen = value
        End Set
    End Property
    Public WriteOnly Property Caja() As Integer
        Set(value As Integer)
            pCaja = value
        End Set
    End Property
    ''' <summary>
    ''' Switches the screen between two layouts. "I" lets the user choose the payment method and
    ''' hides and disables the date and time pickers. "P" locks the method combo and shows and
    ''' enables both pickers. Any other value leaves the controls in their current state.
    ''' </summary>
    Public WriteOnly Property TipoDeDocumento() As String
        Set(value As String)
            pTipoDeDocumento = value
            ''Forma de pago
            If pTipoDeDocumento = "I" Then
                cmbMetodoDePago.Enabled = True
                lblFechaYHoraDePago.Visible = False
                dtpFechaDePago.Visible = False
                dtpHoraDePago.Visible = False
                dtpFechaDePago.Enabled = False
                dtpHoraDePago.Enabled = False
            ElseIf pTipoDeDocumento = "P" Then
                cmbMetodoDePago.Enabled = False
                lblFechaYHoraDePago.Visible = True
                dtpFechaDePago.Visible = True
                dtpHoraDePago.Visible = True
                dtpFechaDePago.Enabled = True
                dtpHoraDePago.Enabled = True
            End If
        End Set
    End Property
    Public WriteOnly Property FechaDeOperacion() As Date
        Set(value As Date)
            pFechaDeOperacion = value
        End Set
    End Property
    Public WriteOnly Property DGyCP() As DataSet
        Set(value As DataSet)
            pDGyCP = value
        End Set
    End Property
    Public WriteOnly Property MonedaNacional() As String
        Set(value As String)
            pMonedaNacional = value
        End Set
    End Property
    Public WriteOnly Property MonedaVenta() As String
        Set(value As String)
            pMonedaVenta = value
        End Set
    End Property
    Public WriteOnly Property TipoCambio() As Decimal
        Set(value As Decimal)
            pTipoCambio = value
        End Set
    End Property
    ''' <summary>
    ''' Reads pTipoDeDocumento, so TipoDeDocumento must be set before Cliente or the combo state is
    ''' decided against a stale document type.
    ''' </summary>
    Public WriteOnly Property Cliente() As Integer
        Set(value As Integer)
            pCliente = value
            ' A client of zero or less always disables the payment method combo, whatever the
            ' document type.
            If pCliente > 0 Then
                If pTipoDeDocumento = "I" Then
                    cmbMetodoDePago.Enabled = True
                ElseIf pTipoDeDocumento = "P" Then
                    cmbMetodoDePago.Enabled = False
                End If
            Else
                cmbMetodoDePago.Enabled = False
            End If
        End Set
    End Property
    ''' <summary>
    ''' Checks pCliente, so Cliente must be assigned first; if RFC is set while pCliente is still
    ''' zero, the third-party tab check is skipped.
    ''' </summary>
    Public WriteOnly Property RFC() As Object
        Set(value As Object)
            pRFC = value

            ' The third-party tab check only runs when a client is already known.
            If pCliente > 0 Then
                VerificaHabilitarTabACuentaDeTerceros()
            End If
        End Set
    End Property
    Public WriteOnly Property Regimen() As Object
        Set(value As Object)
            pRegimen = value
        End Set
    End Property
    Public WriteOnly Property IdVentaE() As Integer
        Set(value As Integer)
            pIdVentaE = value
        End Set
    End Property
    Public Property IdPagoE() As Integer
        Get
            IdPagoE = pIdPagoE
        End Get
        Set(value As Integer)
            pIdPagoE = value
        End Set
    End Property
    Public WriteOnly Property AbonosAPagar() As DataTable
        Set(value As DataTable)
            pAbonosAPagar = value
        End Set
    End Property
    ''' <summary>
    ''' Stores the amount and shows it with a dollar sign, thousands grouping and exactly two
    ''' decimals. For example, 1234.5 is shown as "$1,234.50" under a culture that groups with
    ''' commas.
    ''' </summary>
    Public WriteOnly Property TotalAPagar() As Decimal
        Set(value As Decimal)
            pTotalAPagar = value

            tbTotalAPagar.Text = Format(pTotalAPagar, "$###,###,###,##0.00")
        End Set
    End Property
    ''' <summary>
    ''' Unlike TotalAPagar, the "0.00##" tail keeps two to four decimals and adds no currency sign.
    ''' For example, 1234.5 gives "1,234.50" and 1234.56789 rounds to "1,234.5679".
    ''' </summary>
    Public WriteOnly Property TotalAPagarMN() As Decimal
        Set(value As Decimal)
            pTotalAPagarMN = value

            tbTotalAPagarMN.Text = Format(pTotalAPagarMN, "###,###,###,##0.00##")
        End Set
    End Property
    Public WriteOnly Property NombreDeUsuario() As String
        Set(value As String)
            pNombreDeUsuario = value
        End Set
    End Property
    Public WriteOnly Property ProgramaOrigen() As Object
        Set(value As Object)
            pProgramaOrigen = value
        End Set
    End Property
#End Region

#Region " ::::::::::::::::::: PROPIEDADES [Gets] ::::::::::::::::::: "
    Public ReadOnly Property FechaDePago() As Date
        Get
            FechaDePago = pFechaDePago
        End Get
    End Property
    Public ReadOnly Property HoraDePago() As Date
        Get
            HoraDePago = pHoraDePago
        End Get
    End Property
    ''' <summary>
    ''' Stores the remaining credit and shows it with two decimals and a dollar sign, the same way
    ''' TotalAPagar does.
    ''' </summary>
    Public WriteOnly Property SaldoACredito() As Decimal
        Set(value As Decimal)
            pSaldoACredito = value

            tbSaldoACredito.Text = Format(pSaldoACredito, "$###,###,###,##0.00")
        End Set
    End Property
    ''' <summary>
    ''' Shows the national-currency credit with the same "$" two-decimal mask as SaldoACredito, not
    ''' the four-decimal mask TotalAPagarMN uses.
    ''' </summary>
    Public WriteOnly Property SaldoACreditoMN() As Decimal
        Set(value As Decimal)
            pSaldoACreditoMN = value

            tbSaldoACreditoMN.Text = Format(pSaldoACreditoMN, "$###,###,###,##0.00")
        End Set
    End Property
    Public ReadOnly Property PagoInicial() As Decimal
        Get
            Return pPagoInicial
        End Get
    End Property
    Public ReadOnly Property PagoInicialMN() As Decimal
        Get
            Return pPagoInicialMN
        End Get
    End Property
    Public ReadOnly Property NumeroDePagos() As Integer
        Get
            Return pNumeroDePagos
        End Get
    End Property
    Public ReadOnly Property Cambio() As Decimal
        Get
            Return pCambio
        End Get
    End Property
    ''' <summary>
    ''' Set to "CANCELADO" by Escape or by disposal without registering, which lets the host tell a
    ''' cancelled capture from a completed one.
    ''' </summary>
    Public ReadOnly Property CodigoDeFin() As String
        Get
            Return pCodigoDeFin
        End Get
    End Property
#End Region

#Region " ::::::::::::::::::: EVENTOS DEL DATAGRID ::::::::::::::::::: "
    ''' <summary>
    ''' Handles clicks on the delete column of the documents grid. The row is painted red on yellow
    ''' while the confirmation is open, and it is either restored or removed depending on the
    ''' answer.
    ''' </summary>
    Private Sub dgvDocumentos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDocumentos.CellClick
        Dim Fila As Integer

        Fila = e.RowIndex
        ' Header clicks arrive with index -1, so they are filtered out before any row is touched.
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            If dgvDocumentos.Columns(e.ColumnIndex).Name = "dgvBorrarD" Then
                dgvDocumentos.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Red
                dgvDocumentos.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Yellow
                ' The document shown in the prompt comes from column 7 of the clicked row. Cancel
                ' is the default button, so pressing Enter keeps the document.
                If MsgBox("El documento: [" & dgvDocumentos.Item(7, Fila).Value.Trim & "] será eliminado del registro de documentos. Desea continuar?", MsgBoxStyle.Critical Or MsgBoxStyle.OkCancel Or MsgBoxStyle.DefaultButton2, "BORRAR DOCUMENTO DEL REGISTRO") = MsgBoxResult.Cancel Then
                    dgvDocumentos.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Empty
                    dgvDocumentos.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black
                Else
                    ' The totals must be summed again after removal, because the summary is
                    ' derived from the remaining rows.
                    dgvDocumentos.Rows.RemoveAt(e.RowIndex)
                    SumarizarValoresDelGridDeDocumentos()
                End If
            End If
        End If
    End Sub
#End Region

#Region " ::::::::::::::::::: BOTONES ::::::::::::::::::: "
    ''' <summary>
    ''' Opens the credit-note search dialog with the current server and database, then copies the
    ''' returned notes into the credit-note grid and sums that grid again.
    ''' </summary>
    Private Sub btnBuscarNDC_Click(sender As Object, e As EventArgs) Handles btnBuscarNDC.Click
        Dim frmNDC As New frmBuscarNDC
        Dim Registro As Integer

        With frmNDC
            .UcBuscarNDC1.Servidor = pServidor
            .UcBuscarNDC1.BaseDeDatos = pBaseDeDatos

            ' The search control needs the connection values before it is initialized, so the two
            ' assignments above must come first.
            .UcBuscarNDC1.InicializarControl()

            .ShowDialog(Me)

            ' Rows are added only when the search leaves a numeric Registro; otherwise the grid is
            ' left as it was.
            If IsNumeric(.UcBuscarNDC1.Registro) Then
                If Len(.UcBuscarNDC1.Registro) > 0 Then
                    pNotasDeCredito = .UcBuscarNDC1.NotasDeCredito

                    ' An empty row of 18 cells is added for each record in the second dimension of
                    ' pNotasDeCredito, and each pass of the loop below writes into the row it added.
                    Dim Fila(17) As Object

                    For Registro = 0 To UBound(pNotasDeCredito, 2)
                        dgvNotasDeCredito.Rows.Add(Fila)
                        dgvNotasDeCredito.Item(0, dgvNotasDeCredito.Rows.Count - 1).Value = pNotasDeCredito(0, Registro)
                        dgvNotasDeCredito.Item(1, dgvNotasDeCredito.Rows.Count - 1).Value = pNotasDeCredito(1, Registro)
                        dgvNotasDeCredito.Item(2, dgvNotasDeCredito.Rows.Count - 1).Value = pNotasDeCredito(2, Registro)
                        dgvNotasDeCredito.Item(3, dgvNotasDeCredito.Rows.Count - 1).Value = pNotasDeCredito(3, Registro)
                        dgvNotasDeCredito.Item(4, dgvNotasDeCredito.Rows.Count - 1).Value = pNotasDeCredito(4, Registro)
                        dgvNotasDeCredito.Item(5, dgvNotasDeCredito.Rows.Count - 1).Value = pNotasDeCredito(5, Registro)
                        dgvNotasDeCredito.Item(6, dgvNotasDeCredito.Rows.Count - 1).Value = pNotasDeCredito(6, Registro)
                        dgvNotasDeCredito.Item(7, dgvNotasDeCredito.Rows.Count - 1).Value = pNotasDeCredito(7, Registro)
                        dgvNotasDeCredito.Item(8, dgvNotasDeCredito.Rows.Count - 1).Value = pNotasDeCredito(8, Registro)
                        dgvNotasDeCredito.Item(9, dgvNotasDeCredito.Rows.Count - 1).Value = pNotasDeCredito(9, Registro)
                        dgvNotasDeCredito.Item(10, dgvNotasDeCredito.Rows.Count - 1).Value = pNotasDeCredito(10, Registro)
                        dgvNotasDeCredito.Item(11, dgvNotasDeCredito.Rows.Count - 1).Value = pNotasDeCredito(11, Registro)
                        dgvNotasDeCredito.Item(12, dgvNotasDeCredito.Rows.Count - 1).Value = pNotasDeCredito(12, Registro)
                        ' Columns 13 and 14 are not copied from the search result; column 15 takes
                        ' the search's NotaPorSobrante (its last, 13), and column 16 is cleared.
                        dgvNotasDeCredito.Item(15, dgvNotasDeCredito.Rows.Count - 1).Value = pNotasDeCredito(13, Registro)
                        dgvNotasDeCredito.Item(16, dgvNotasDeCredito.Rows.Count - 1).Value = ""
                    Next

                    SumarizarValoresDelGridDeNotasDeCredito()
                End If
            End If

            ' A form shown with ShowDialog is not disposed when it closes, so it is released here
            ' after its values have been read.
            .Dispose()
        End With
    End Sub
    Private Sub btnIngresarDocumento_Click(sender As Object, e As EventArgs) Handles btnIngresarDocumento.Click
        btnIngresarDocumentoClick()
    End Sub
    ''' <summary>
    ''' The button is disabled before registration starts, so a second click cannot start a second
    ''' registration while the first is running.
    ''' </summary>
    Private Sub btnRegistrar_Click(sender As Object, e As EventArgs) Handles btnRegistrar.Click
        btnRegistrar.Enabled = False

        btnRegistrarClick()
    End Sub
    ''' <summary>
    ''' The wait cursor covers only the launch of the default browser. Process.Start returns without
    ''' waiting for the page, so the cursor is restored right away.
    ''' </summary>
    Private Sub btnSPEI_Click(sender As Object, e As EventArgs) Handles btnSPEI.Click
        Cursor = Cursors.WaitCursor

        Process.Start("http://www.banxico.org.mx/cep/")

        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Lets the user pick a bank transfer receipt XML file, starting in the user's Downloads
    ''' folder.
    ''' </summary>
    Private Sub btnLeerCEP_Click(sender As Object, e As EventArgs) Handles btnLeerCEP.Click
        Dim dlgBuscar As New OpenFileDialog
        Dim NombreDeArchivoCEP As String = ""
        Dim TextoXML As String = ""
        Dim ArchivoXML As String = ""
        Dim Version As String = ""

        ''Inicializar y limpiar Globales.
        FechaOperacion = Nothing
        HoraOperacion = Nothing
        ClaveSPEI = Nothing
        TipoCadPago = "SPEI"
        CertPago = Nothing
        CadPago = Nothing
        SelloPago = Nothing
        EBanco = Nothing
        ENombre = Nothing
        ETipoCuenta = Nothing
        ECuenta = Nothing
        ERFC = Nothing
        RBanco = Nothing
        RNombre = Nothing
        RTipoCuenta = Nothing
        RCuenta = Nothing
        RRFC = Nothing
        RConcepto = Nothing
        RIVA = Nothing
        RMontoPago = Nothing

        With dlgBuscar
            .Title = "BUSCAR ARCHIVO CEP (xml)"
            .CheckFileExists = True
            .CheckPathExists = True
            .DefaultExt = "*.xml"
            .Filter = "XML (*.xml)|*.xml|Todos los archivos (*.*)|*.*"
            .FilterIndex = 1

            .InitialDirectory = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "Downloads")

            ' The dialog result is not checked. If the user cancels, FileName stays empty and
            ' ArchivoXML ends up as an empty string.
            .ShowDialog()

            ArchivoXML = dlgBuscar.FileName.Trim
            .Dispose()
        End With
    End Sub
#End Region

#Region " ::::::::::::::::::: LINK LABELS ::::::::::::::::::: "
#End Region

#Region " ::::::::::::::::::: PICTURE BOXES ::::::::::::::::::: "
    ''' <summary>
    ''' Builds the payment-method help text one paragraph per line, joined with vbCrLf, and shows it
    ''' in a modal message form. The form is disposed after it closes.
    ''' </summary>
    Private Sub pbFormaDePago_Click(sender As Object, e As EventArgs)
        Dim msg As String
        Dim msgForma As New frmMensaje
        Dim msgTextBox As TextBox

        msg = "Forma de pago: Seleccione la forma en que se recibió el pago. Algunas opciones pueden requerir información adicional." + vbCrLf
        msg += "SPEI: El tipo de cadena de pago actualmente maneja solo uno llamado SPEI. Si selecciona la opción será requerida mas información." + vbCrLf
        msg += "CEP: Cuando recibe una transferencia electronica SPEI, solicite el comprobante de la transferencia para poder descargar el archivo CEP de la pagina de BANXICO. Ingrese los datos, descargue el archivo y de clic en el botón leer CEP." + vbCrLf
        msg += "Operacion: Expresar el número de cheque, número de autorización, número de referencia, CLAVE DE RASTREO en caso de ser SPEI, línea de captura o algún número de referencia análogo que identifique la operación que ampara el pago efectuado." + vbCrLf
        msg += "Numero de cuenta Emisor: Número de la cuenta con la que se realiza el pago.(Considerar las reglas de obligatoriedad publicadas en la página del SAT.)" + vbCrLf
        msg += "Numero de cuenta receptor: El número de cuenta receptor darlo de alta En Almacen > Configurar > Pestaña Configuración. (Considerar las reglas de obligatoriedad publicadas en la página del SAT.)" + vbCrLf
        msg += "Institucion Financiera: Seleccione la institucion financiera que emite el pago (Emisor) y la institucion financiera que recibe el pago (Receptor). En este caso, el Emisor es nuestro cliente, y el Receptor es nuestra empresa o negocio."

        With msgForma
            msgTextBox = .tbMensaje
            ' Trim removes the outer whitespace of the joined text before it is displayed.
            msgTextBox.Text = msg.Trim
            .ShowDialog(Me)
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Explains the "starting from" field with a worked example: a fortnight period that begins on
    ''' 23 November counts 15 days, which puts the instalment on 8 December.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles pbDocumentos.Click
        Dim Mensaje As String
        Dim Titulo As String

        Mensaje = "Es la fecha de inicio del conteo de días de plazo. " + vbCrLf + vbCrLf
        Mensaje = Mensaje + "EJEMPLO: Si el periodo de tiempo asignado es [Quincena(s)] y el campo [A partir de:] se asigna a un 23 de noviembre de algun año," + vbCrLf
        Mensaje = Mensaje + "entonces, a partir de ese dia, se contarán 15 dias de la quincena. " + vbCrLf + vbCrLf
        Mensaje = Mensaje + "Esto es: 23 DE NOVIEMBRE + 15 (Días) = 8 DE DICIEMBRE PARA SU ABONO."
        Titulo = "USO DEL CAMPO [A PARTIR DE:]"

        MsgBox(Mensaje, MsgBoxStyle.Information, Titulo)
    End Sub
    ''' <summary>
    ''' Shows a hand cursor over the help icon so it reads as clickable. MouseLeave puts the default
    ''' cursor back.
    ''' </summary>
    Private Sub PictureBox1_MouseHover(sender As Object, e As EventArgs) Handles pbDocumentos.MouseHover
        Me.Cursor = Cursors.Hand
    End Sub
    Private Sub PictureBox1_MouseLeave(sender As Object, e As EventArgs) Handles pbDocumentos.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Opens the online help page for payment capture in the default browser. Starting a process
    ''' with a web address opens it through the shell.
    ''' </summary>
    Private Sub pbBELTAVEL_Click(sender As Object, e As EventArgs) Handles pbBELTAVEL.Click, pbG3S.Click
        Dim proc As New System.Diagnostics.Process
        With proc
            .StartInfo.FileName = "http://www.ayuda-soporte.example/Ayuda/CxC/CapturaDePago.php"
            .Start()
        End With
    End Sub
#End Region

#Region " ::::::::::::::::::: EVENTOS DEL CONTROL ::::::::::::::::::: "
    ''' <summary>
    ''' If the control is disposed without registration having been clicked, it leaves a zeroed
    ''' total and the "CANCELADO" code, so the host reads a cancel even when it closes the control
    ''' itself. No event is raised on this path.
    ''' </summary>
    Private Sub ucCapturaDePago_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        If Not ClickEnRegistrar Then
            tbTotalDelPago.Text = "0.00"

            pCodigoDeFin = "CANCELADO"
        End If
    End Sub
#End Region

#Region " ::::::::::::::::::: EVENTOS DE TECLADO :::::::::::::::::::: "
#Region " :::::::::::::::::::: Keypress :::::::::::::::::: "
    ''' <summary>
    ''' Enter in the period combo moves focus to the number of payments. Select and Focus are both
    ''' called so the numeric box is both active and focused.
    ''' </summary>
    Private Sub cmbPeriodosDeTiempo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbPeriodosDeTiempo.KeyPress
        Dim KeyAscii As Short = Asc(UCase(e.KeyChar))

        If KeyAscii = 13 Then
            nudNumeroDePagos.Select()
            nudNumeroDePagos.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Escape on the control cancels the capture. Chr(27) is unchanged by UCase, and its code
    ''' equals Keys.Escape, so the comparison holds.
    ''' </summary>
    Friend Sub frmCapturaDePago_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Short = Asc(UCase(e.KeyChar))

        If KeyAscii = Keys.Escape Then
            ' The total is zeroed and the cancel code set before the event is raised, so a handler
            ' that reads them sees the cancelled state.
            tbTotalDelPago.Text = "0.00"

            pCodigoDeFin = "CANCELADO"
            RaiseEvent SalirDePagos()
        End If
    End Sub
    ''' <summary>
    ''' Enter after the number of payments jumps to the observations box, continuing the Enter chain
    ''' that starts in the period combo.
    ''' </summary>
    Private Sub nudNumeroDePagos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles nudNumeroDePagos.KeyPress
        Dim KeyAscii As Short = Asc(UCase(e.KeyChar))

        If KeyAscii = 13 Then
            tbObservaciones.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Lets backspace (8), digits, commas and periods through. Enter adds the typed document, and
    ''' Escape falls through with no action.
    ''' </summary>
    Private Sub tbValorDeDocumento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbValor.KeyPress
        Dim KeyAscii As Short = Asc(UCase(e.KeyChar))

        If KeyAscii = 8 Then
        ElseIf (Chr(KeyAscii) >= "0" And Chr(KeyAscii) <= "9") Or Chr(KeyAscii) = "," Or Chr(KeyAscii) = "." Then
        Else
            ' Enter calls the same routine as the add-document button, so keyboard and mouse entry
            ' follow one path.
            If KeyAscii = 13 Then
                btnIngresarDocumentoClick()
            Else
                If KeyAscii = Keys.Escape Then
                Else
                    ' Every other key is suppressed.
                    KeyAscii = 0
                    e.Handled = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shared by four amount boxes: the national-currency amount, the voucher percentage, the
    ''' voucher amount and the exchange rate. Enter in any of them starts registration.
    ''' </summary>
    Private Sub tbImporteMN_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbImporteMN.KeyPress, tbPorcentajePorVales.KeyPress, tbImporteEnVales.KeyPress, tbTipoCambio.KeyPress
        Dim KeyAscii As Short = Asc(UCase(e.KeyChar))

        If KeyAscii = 13 Then
            ' This path calls the registration routine directly, without disabling btnRegistrar
            ' first the way the button click does.
            btnRegistrarClick()
        Else
            ' Any key other than Enter is passed through oProcGenerales.SoloNumeros with True, and
            ' the key is suppressed when the result is zero.
            KeyAscii = oProcGenerales.SoloNumeros(KeyAscii, True)
            e.Handled = (KeyAscii = 0)
        End If
    End Sub
#End Region
#End Region
End Class

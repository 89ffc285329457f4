' Exposes the settings and results of the payment capture control and handles its buttons. Most
' properties are write-only setters that store into private fields, and several also update
' controls: TipoDeDocumento toggles the payment method combo and the date pickers, the total and
' balance setters format their textboxes, and Cliente looks up pending credit notes. Call order
' matters: Servidor and BaseDeDatos must be set before Cliente, TipoDeDocumento before Cliente,
' and Cliente before RFC, because each later setter reads fields the earlier ones write. The
' handlers remove rows from the documents grid, add credit notes chosen in a search dialog, read a
' CEP XML file into shared fields and copy its amount into the capture fields, and hand
' registration to btnRegistrarClick; grid totals are recomputed after each grid change.
Imports clsCapturaDePago.mdlDefinicionesGlobales
Imports System.Xml

Partial Public Class ucCapturaDePagos
    Inherits System.Windows.Forms.UserControl


#Region "PROPIEDADES - LECTURA/ESCRITURA"
    ''' <summary>
    ''' Servidor and BaseDeDatos only store their values; the Cliente setter and the credit-note
    ''' search pass them on, so a host must set both before setting Cliente or opening that search.
    ''' </summary>
    Public WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            pServidor = value
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            pBaseDeDatos = value
        End Set
    End Property
    Public WriteOnly Property Almacen() As Integer
        Set(ByVal value As Integer)
            pAlmacen = value
        End Set
    End Property
    Public WriteOnly Property Caja() As Integer
        Set(ByVal value As Integer)
            pCaja = value
        End Set
    End Property
    ''' <summary>
    ''' Only "I" and "P" change controls; any other value is stored but leaves the combo and pickers
    ''' as they were. Under "I" the payment method can be chosen, and the payment date and time
    ''' pickers are hidden and disabled; under "P" it is the reverse.
    ''' </summary>
    Public WriteOnly Property TipoDeDocumento() As String
        Set(ByVal value As String)
            pTipoDeDocumento = value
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
    Public WriteOnly Property DGyCP() As DataSet
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property
    Public WriteOnly Property MonedaNacional() As String
        Set(ByVal value As String)
            pMonedaNacional = value
        End Set
    End Property
    Public WriteOnly Property MonedaVenta() As String
        Set(ByVal value As String)
            pMonedaVenta = value
        End Set
    End Property
    Public WriteOnly Property TipoCambio() As Decimal
        Set(ByVal value As Decimal)
            pTipoCambio = value
        End Set
    End Property
    Public WriteOnly Property Cliente() As Integer
        Set(ByVal value As Integer)
            Dim drFinal As OleDb.OleDbDataReader = Nothing
            Dim dr As OleDb.OleDbDataReader = Nothing
            Dim NotaVacia(17) As Object

            pCliente = value
            If pCliente > 0 Then

                ' This repeats the TipoDeDocumento rule, so TipoDeDocumento should be set first;
                ' if it is not yet "I" or "P", neither branch matches and the combo keeps its
                ' prior state.
                If pTipoDeDocumento = "I" Then
                    cmbMetodoDePago.Enabled = True
                ElseIf pTipoDeDocumento = "P" Then
                    cmbMetodoDePago.Enabled = False
                End If

                '---------------> VERIFICAR SI EL CLIENTE CUENTA CON NOTAS DE CREDITO VIGENTES
                drFinal = oMantNDC.NDCVigentesPorCliente(pBaseDeDatos, pServidor, pCliente)
                ' The reader's rows are loaded into a DataTable named "NDCVigentes" and added to
                ' dsNDC, where the pending notes stay available to the rest of the control. The
                ' prompt only informs the user, and its answer is not used.
                If drFinal.HasRows Then
                    Dim oTabla As New DataTable("NDCVigentes")
                    oTabla.Load(drFinal)
                    dsNDC.Tables.Add(oTabla)
                    If oTabla.Rows.Count > 0 Then
                        MsgBox("El cliente tiene Notas de crédito pendientes por aplicar. " & _
                            "Pregunte si desea pagar con Notas de Crédito", vbQuestion, "NOTAS DE CREDITO DISPONIBLES")
                    End If
                End If
                ' Close runs whether or not rows were found, releasing the reader returned by
                ' NDCVigentesPorCliente.
                drFinal.Close()
            Else
                ' A client of zero or less disables payment method selection and skips the
                ' credit-note lookup entirely.
                cmbMetodoDePago.Enabled = False
            End If
        End Set
    End Property
    Public WriteOnly Property RFC() As Object
        Set(ByVal value As Object)
            pRFC = value
            ' The third-party account check only runs once a positive client is stored, so Cliente
            ' must be set before RFC for it to take effect.
            If pCliente > 0 Then
                VerificaHabilitarTabACuentaDeTerceros()
            End If
        End Set
    End Property
    Public WriteOnly Property Regimen() As Object
        Set(ByVal value As Object)
            pRegimen = value
        End Set
    End Property
    Public WriteOnly Property IdVentaE() As Integer
        Set(ByVal value As Integer)
            pIdVentaE = value
        End Set
    End Property
    Public Property IdPagoE() As Integer
        Get
            Return pIdPagoE
        End Get
        Set(ByVal value As Integer)
            pIdPagoE = value
        End Set
    End Property
    Public WriteOnly Property AbonosAPagar() As Object
        Set(ByVal value As Object)
            pAbonosAPagar = value
        End Set
    End Property
    Public WriteOnly Property TotalAPagar() As Decimal
        Set(ByVal value As Decimal)
            pTotalAPagar = value
            ' The # digits print only where the value has them, so 1234.5 shows as "$1,234.50" and
            ' 0 shows as "$0.00".
            tbTotalAPagar.Text = Format(pTotalAPagar, "$###,###,###,##0.00")
        End Set
    End Property
    Public WriteOnly Property TotalAPagarMN() As Decimal
        Set(ByVal value As Decimal)
            pTotalAPagarMN = value
            ' The national-currency total has no dollar sign and shows two to four decimals:
            ' 1234.5 gives "1,234.50", and 1234.5678 gives "1,234.5678".
            tbTotalAPagarMN.Text = Format(pTotalAPagarMN, "###,###,###,##0.00##")
        End Set
    End Property
    Public WriteOnly Property NombreDeUsuario() As String
        Set(ByVal value As String)
            pNombreDeUsuario = value
        End Set
    End Property
    Public ReadOnly Property FechaDePago() As Date
        Get
            Return pFechaDePago
        End Get
    End Property
    Public ReadOnly Property HoraDePago() As Date
        Get
            Return pHoraDePago
        End Get
    End Property
    ''' <summary>
    ''' Both balance properties keep the field and the textbox in step: the getter returns the
    ''' stored value, and the setter also refreshes the display.
    ''' </summary>
    Public Property SaldoACredito() As Decimal
        Get
            Return pSaldoACredito
        End Get
        Set(ByVal value As Decimal)
            pSaldoACredito = value
            tbSaldoACredito.Text = Format(pSaldoACredito, "$###,###,###,##0.00")
        End Set
    End Property
    ''' <summary>
    ''' Unlike TotalAPagarMN, this national-currency balance is shown with a dollar sign and exactly
    ''' two decimals.
    ''' </summary>
    Public Property SaldoACreditoMN() As Decimal
        Get
            Return pSaldoACreditoMN
        End Get
        Set(ByVal value As Decimal)
            pSaldoACreditoMN = value
            tbSaldoACreditoMN.Text = Format(pSaldoACreditoMN, "$###,###,###,##0.00")
        End Set
    End Property
    Public ReadOnly Property Cambio() As Decimal
        Get
            Return pCambio
        End Get
    End Property
    Public ReadOnly Property CodigoDeFin() As String
        Get
            Return pCodigoDeFin
        End Get
    End Property

#End Region

    Private Sub dgvDocumentos_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDocumentos.CellClick
        ' Header clicks arrive with an index of -1, so both checks keep the handler to real cells.
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            If dgvDocumentos.Columns(e.ColumnIndex).Name = "dgvBorrarD" Then
                ' The row is painted yellow on red while the confirmation is open, so the user
                ' sees which document is meant; Cancel restores the default colours.
                dgvDocumentos.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Red
                dgvDocumentos.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Yellow
                ' Column 7 supplies the document text shown in the prompt. DefaultButton2 makes
                ' Cancel the default, so pressing Enter keeps the row.
                If MsgBox("El documento: [" & dgvDocumentos.Item(7, e.RowIndex).Value.Trim & _
                                "] será eliminado del registro de documentos. Desea continuar?", _
                                MsgBoxStyle.Critical Or MsgBoxStyle.OkCancel Or MsgBoxStyle.DefaultButton2, _
                                "BORRAR DOCUMENTO DEL REGISTRO") = MsgBoxResult.Cancel Then
                    dgvDocumentos.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Empty
                    dgvDocumentos.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black
                Else
                    ' After the removal, totals are recomputed from the remaining rows, so the
                    ' displayed sums drop the deleted document.
                    dgvDocumentos.Rows.RemoveAt(e.RowIndex)
                    SumarizarValoresDelGridDeDocumentos()
                End If
            End If
        End If
    End Sub
    Private Sub btnBuscarNDC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscarNDC.Click
        Dim frmBuscarNDC As New frmBuscarNDC
        With frmBuscarNDC
            ' The search control receives the connection values before InitializarControl. The
            ' dialog is modal, so Registro and NotasDeCredito are read only after the user closes
            ' it.
            .UcBuscarNDC1.Servidor = pServidor
            .UcBuscarNDC1.BaseDeDatos = pBaseDeDatos
            .UcBuscarNDC1.InicializarControl()
            .ShowDialog(Me)
            If IsNumeric(.UcBuscarNDC1.Registro) Then
                If Len(.UcBuscarNDC1.Registro) > 0 Then
                    ' pNotasDeCredito is two-dimensional: the first index selects the grid column
                    ' (0 to 16 are used here), and the second index, bounded by UBound(..., 2),
                    ' drives the loop.
                    pNotasDeCredito = .UcBuscarNDC1.NotasDeCredito
                    Dim objRowNDC(17) As Object
                    ' One blank row of 18 cells is appended, and Rows.Count - 1 then addresses
                    ' that new row in every assignment below. Columns 13 and 14 are never written
                    ' and keep their blank value, while column 16 is set to an empty string.
                    dgvNotasDeCredito.Rows.Add(objRowNDC)
                    Dim i As Integer
                    For i = 0 To UBound(pNotasDeCredito, 2)
                        dgvNotasDeCredito.Item(0, dgvNotasDeCredito.Rows.Count - 1).Value = pNotasDeCredito(0, i)
                        dgvNotasDeCredito.Item(1, dgvNotasDeCredito.Rows.Count - 1).Value = pNotasDeCredito(1, i)
                        dgvNotasDeCredito.Item(2, dgvNotasDeCredito.Rows.Count - 1).Value = pNotasDeCredito(2, i)
                        dgvNotasDeCredito.Item(3, dgvNotasDeCredito.Rows.Count - 1).Value = pNotasDeCredito(3, i)
                        dgvNotasDeCredito.Item(4, dgvNotasDeCredito.Rows.Count - 1).Value = pNotasDeCredito(4, i)

                        dgvNotasDeCredito.Item(5, dgvNotasDeCredito.Rows.Count - 1).Value = pNotasDeCredito(5, i)
                        dgvNotasDeCredito.Item(6, dgvNotasDeCredito.Rows.Count - 1).Value = pNotasDeCredito(6, i)

                        dgvNotasDeCredito.Item(7, dgvNotasDeCredito.Rows.Count - 1).Value = pNotasDeCredito(7, i)
                        dgvNotasDeCredito.Item(8, dgvNotasDeCredito.Rows.Count - 1).Value = pNotasDeCredito(8, i)

                        dgvNotasDeCredito.Item(9, dgvNotasDeCredito.Rows.Count - 1).Value = pNotasDeCredito(9, i)
                        dgvNotasDeCredito.Item(10, dgvNotasDeCredito.Rows.Count - 1).Value = pNotasDeCredito(10, i)
                        dgvNotasDeCredito.Item(11, dgvNotasDeCredito.Rows.Count - 1).Value = pNotasDeCredito(11, i)
                        dgvNotasDeCredito.Item(12, dgvNotasDeCredito.Rows.Count - 1).Value = pNotasDeCredito(12, i)

                        dgvNotasDeCredito.Item(15, dgvNotasDeCredito.Rows.Count - 1).Value = pNotasDeCredito(15, i)
                        dgvNotasDeCredito.Item(16, dgvNotasDeCredito.Rows.Count - 1).Value = ""
                    Next
                    ' Totals are recomputed after the grid is filled, so they include the added
                    ' credit note.
                    SumarizarValoresDelGridDeNotasDeCredito()
                End If
            End If
            ' A form shown with ShowDialog is not disposed when it closes, so it is released here
            ' explicitly.
            .Dispose()
        End With
    End Sub

    Private Sub btnIngresarDocumento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnIngresarDocumento.Click
        btnIngresarDocumentoClick()
    End Sub

    Private Sub btnRegistrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRegistrar.Click
        ' The button is disabled before the registration routine runs, so a second click cannot
        ' start it again while it is in progress; this handler does not re-enable it.
        btnRegistrar.Enabled = False
        btnRegistrarClick()
    End Sub
    Private Sub btnSPEI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles garveVex.Click
        ' The wait cursor covers only the call that hands the address to the shell to open in the
        ' default browser. It is restored as soon as Process.Start returns.
        Me.Cursor = Cursors.WaitCursor
        System.Diagnostics.Process.Start("http://www.banxico.org.mx/cep/")
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub btnLeerCEP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLeerCEP.Click
        Dim oFile As OpenFileDialog = New OpenFileDialog
        Dim CveRastreo As String = ""
        Dim Ruta As String = ""
        Dim Archivo As String = ""
        Dim NombRef As String = ""
        Dim extension As Integer
        Dim Flag As String = ""

        ' The CEP fields are shared with the rest of the control and are cleared first, so values
        ' from a previously read file cannot carry into this one. TipoCadPago is fixed to "SPEI",
        ' the only payment-chain type handled.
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

        oFile.Title = "BUSCAR ARCHIVO CEP (xml)"
        oFile.CheckFileExists = True
        oFile.CheckPathExists = True
        oFile.DefaultExt = "*.xml"
        oFile.Filter = "XML (*.xml)|*.xml|" + "Todos los archivos (*.*)|*.*"
        oFile.FilterIndex = 1
        ' The dialog opens in the Downloads folder under the user profile.
        oFile.InitialDirectory = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "Downloads")
        oFile.ShowDialog()

        ' A cancelled dialog leaves FileName empty, so the block below is skipped and nothing is
        ' read.
        Ruta = oFile.FileName.Trim


        If Ruta.Trim > "" Then
            ' extension holds the 1-based position of the last dot in the file name, or 0 when
            ' there is none; only that zero case is rejected here.
            extension = InStrRev(oFile.SafeFileName, ".", , vbTextCompare)
            NombRef = oFile.SafeFileName.Trim
            Archivo = oFile.SafeFileName.Trim
            If extension = 0 Then
                MsgBox("El archivo debe ser de tipos .xml.", MsgBoxStyle.Critical, "TIPO DE ARCHIVO NO VALIDO")
            Else


                Dim sReader As XmlTextReader = Nothing
                sReader = New XmlTextReader(Ruta)
                ' Clearing XmlResolver stops the reader from fetching external DTDs or entities
                ' that the file references.
                sReader.XmlResolver = Nothing
                Try
                ' Only attributes are captured; element text and end tags are merely echoed to the
                ' debug output. Flag records the last section element seen: "S" for SPEI_Tercero,
                ' "E" for Ordenante and "R" for Beneficiario.
                While sReader.Read()
                    Select Case sReader.NodeType
                        Case XmlNodeType.Element
                            Debug.Print("<" + sReader.Name)
                            ' Flag is not reset by end tags, so attributes of any later element
                            ' are assigned to the most recent section. This lets the shared names
                            ' Nombre, TipoCuenta, Cuenta and RFC go to the ordering party under
                            ' "E" and to the beneficiary under "R". A repeated attribute
                            ' overwrites the earlier value.
                            If sReader.Name = "SPEI_Tercero" Then
                                Flag = "S"
                            ElseIf sReader.Name = "Ordenante" Then
                                Flag = "E"
                            ElseIf sReader.Name = "Beneficiario" Then
                                Flag = "R"
                            End If

                            If sReader.HasAttributes Then
                                ' MoveToNextAttribute walks each attribute of the current element
                                ' in turn and returns False after the last one.
                                While sReader.MoveToNextAttribute()
                                    Debug.Print(" {0}='{1}'", sReader.Name, sReader.Value)
                                    If Flag = "S" Then
                                        Select Case sReader.Name
                                            Case "FechaOperacion"
                                                FechaOperacion = sReader.Value
                                            Case "Hora"
                                                HoraOperacion = sReader.Value
                                            Case "ClaveSPEI"
                                                ClaveSPEI = sReader.Value
                                            Case "numeroCertificado"
                                                CertPago = sReader.Value
                                            Case "cadenaCDA"
                                                CadPago = sReader.Value
                                            Case "sello"
                                                SelloPago = sReader.Value
                                        End Select
                                    ElseIf Flag = "E" Then
                                        Select Case sReader.Name
                                            Case "BancoEmisor"
                                                EBanco = sReader.Value
                                            Case "Nombre"
                                                ENombre = sReader.Value
                                            Case "TipoCuenta"
                                                ETipoCuenta = sReader.Value
                                            Case "Cuenta"
                                                ECuenta = sReader.Value
                                            Case "RFC"
                                                ERFC = sReader.Value
                                        End Select
                                    ElseIf Flag = "R" Then
                                        Select Case sReader.Name
                                            Case "BancoReceptor"
                                                RBanco = sReader.Value
                                            Case "Nombre"
                                                RNombre = sReader.Value
                                            Case "TipoCuenta"
                                                RTipoCuenta = sReader.Value
                                            Case "Cuenta"
                                                RCuenta = sReader.Value
                                            Case "RFC"
                                                RRFC = sReader.Value
                                            Case "Concepto"
                                                RConcepto = sReader.Value
                                            Case "IVA"
                                                RIVA = sReader.Value
                                            Case "MontoPago"
                                                RMontoPago = sReader.Value
                                        End Select
                                    End If


                                End While
                            End If
                            Debug.Print(">")
                        Case XmlNodeType.Text
                            Debug.Print(sReader.Value)
                        Case XmlNodeType.EndElement
                            Debug.Print("</" + sReader.Name)
                            Debug.Print(">")

                    End Select
                End While
                Catch ex As XmlException
                    ' On malformed XML the user is told and the handler exits. The Finally block
                    ' still closes the reader, and any fields filled before the error stay set.
                    MsgBox("El archivo no es un XML válido.", MsgBoxStyle.Critical, "ARCHIVO NO VALIDO")
                    Exit Sub
                Finally
                    sReader.Close()
                End Try

                ' Any attribute listed above that was not found in the file is still Nothing from
                ' the reset at the top and is shown empty.
                Dim Muestra As New frmMuestraInformacion
                ' TextoCEP turns each field into display text, so missing values show as blanks
                ' instead of failing on Nothing.
                Muestra.tbFecha.Text = TextoCEP(FechaOperacion)
                Muestra.tbHora.Text = TextoCEP(HoraOperacion)
                Muestra.tbSPEI.Text = TextoCEP(ClaveSPEI)
                Muestra.tbCertificado.Text = TextoCEP(CertPago)
                Muestra.tbCadena.Text = TextoCEP(CadPago)
                Muestra.tbSello.Text = TextoCEP(SelloPago)

                Muestra.tbEBanco.Text = TextoCEP(EBanco)
                Muestra.tbECuenta.Text = TextoCEP(ECuenta)
                Muestra.tbENombre.Text = TextoCEP(ENombre)
                Muestra.tbERFC.Text = TextoCEP(ERFC)
                Muestra.tbETipoDeCuenta.Text = TextoCEP(ETipoCuenta)

                Muestra.tbRBanco.Text = TextoCEP(RBanco)
                Muestra.tbRCuenta.Text = TextoCEP(RCuenta)
                Muestra.tbRNombre.Text = TextoCEP(RNombre)
                Muestra.tbRRFC.Text = TextoCEP(RRFC)
                Muestra.tbRTipoDeCuenta.Text = TextoCEP(RTipoCuenta)
                Muestra.tbRConcepto.Text = TextoCEP(RConcepto)
                Muestra.tbRMonto.Text = TextoCEP(RMontoPago)
                Muestra.tbRIVA.Text = TextoCEP(RIVA)

                ' The modal preview lets the user check the parsed CEP before its amount is put
                ' into the capture fields.
                Muestra.ShowDialog(Me)
                Muestra.Dispose()
                ' After the preview, the document number is cleared, the amount field takes
                ' MontoPago from the CEP, and SPEI is set to True for the rest of the control to
                ' see.
                tbNumeroDeDocumento.Text = ""
                tbValor.Text = TextoCEP(RMontoPago)
                SPEI = True
            End If
        End If
    End Sub

    Private Function TextoCEP(ByVal valor As Object) As String
        ' Nothing becomes an empty string; any other value is converted with ToString and trimmed,
        ' so " 150.00 " gives "150.00".
        If valor Is Nothing Then
            Return ""
        End If
        Return valor.ToString.Trim
    End Function

    Private Sub pbFormaDePago_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Mensaje As String = Nothing
        ' The help text is built line by line with vbCrLf separators and trimmed before it is
        ' shown in a modal frmMensaje, which is disposed afterwards.
        Mensaje = "Forma de pago: Seleccione la forma en que se recibió el pago. Algunas opciones pueden requerir información adicional." + vbCrLf
        Mensaje += "SPEI: El tipo de cadena de pago actualmente maneja solo uno llamado SPEI. Si selecciona la opción será requerida mas información." + vbCrLf
        Mensaje += "CEP: Cuando recibe una transferencia electronica SPEI, solicite el comprobante de la transferencia para poder descargar el archivo CEP de la pagina de BANXICO. Ingrese los datos, descargue el archivo y de clic en el botón leer CEP." + vbCrLf
        Mensaje += "Operacion: Expresar el número de cheque, número de autorización, número de referencia, CLAVE DE RASTREO en caso de ser SPEI, línea de captura o algún número de referencia análogo que identifique la operación que ampara el pago efectuado." + vbCrLf
        Mensaje += "Numero de cuenta Emisor: Número de la cuenta con la que se realiza el pago.(Considerar las reglas de obligatoriedad publicadas en la página del SAT.)" + vbCrLf
        Mensaje += "Numero de cuenta receptor: El número de cuenta receptor darlo de alta En Almacen > Configurar > Pestaña Configuración. (Considerar las reglas de obligatoriedad publicadas en la página del SAT.)" + vbCrLf
        Mensaje += "Institucion Financiera: Seleccione la institucion financiera que emite el pago (Emisor) y la institucion financiera que recibe el pago (Receptor). En este caso, el Emisor es nuestro cliente, y el Receptor es nuestra empresa o negocio."

        With New frmMensaje
            .tbMensaje.Text = Mensaje.Trim
            .ShowDialog(Me)
            .Dispose()
        End With
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbDocumentos.Click
        ' This is help for the "A partir de:" field. Its worked example adds 15 days for a
        ' fortnight, so 23 November becomes 8 December.
        MsgBox("Es la fecha de inicio del conteo de días de plazo. " + vbCrLf + vbCrLf + _
            "EJEMPLO: Si el periodo de tiempo asignado es [Quincena(s)] y el campo [A partir de:] se asigna a un 23 de noviembre de algun año," + vbCrLf + _
            "entonces, a partir de ese dia, se contarán 15 dias de la quincena. " + vbCrLf + vbCrLf + _
            "Esto es: 23 DE NOVIEMBRE + 15 (Días) = 8 DE DICIEMBRE PARA SU ABONO.", MsgBoxStyle.Information, "USO DEL CAMPO [A PARTIR DE:]")
    End Sub

    Private Sub PictureBox1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbDocumentos.MouseHover
        ' The cursor is set on the whole control, not on the picture box, so MouseLeave must
        ' restore the default or the hand cursor would remain.
        Me.Cursor = Cursors.Hand
    End Sub
    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbDocumentos.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub pbBELTAVEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbBELTAVEL.Click
        ' The help page address is passed to Process.Start, which opens it through the shell in
        ' the default browser.
        With New Process
            .StartInfo.FileName = "http://www.ayuda-sistemas.example/Ayuda/CxC/CapturaDePago.php"
            .Start()
        End With
    End Sub

End Class

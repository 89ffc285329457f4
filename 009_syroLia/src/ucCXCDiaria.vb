Imports System.Data.OleDb
Imports clsAVI7N
Imports clsCapturaDePago
Imports clsLevantaPDFXML

''' <summary>
''' UserControl that shows one row per credit, with fixed data columns followed by one button column
''' per date header, and turns a click on a dated cell into a payment. The host assigns the
''' write-only connection and context properties and calls InicializarControl to fill the caja list.
''' The Load handler restores the saved currency view. LlenarMatrizDeCXC rebuilds the grid for the
''' chosen day. A cell click reads printer settings from the caja row, runs the capture dialog
''' through MuestraLaVentanaDeRegistroDePago, offers printing on success and reloads the grid.
''' </summary>
Public Class ucCXCDiaria : Inherits UserControl

    'Variables de propiedades
    Private pServidor As String
    ''' <summary>
    ''' Server and database names go together into every data-access and printing call in this
    ''' control, so both must be set before InicializarControl or any search runs.
    ''' </summary>
    Private pBaseDeDatos As String
    ''' <summary>
    ''' Shared DataSet passed unchanged to the payment capture as DGyCP and to the print-selection
    ''' control as DGyPC; this control never reads it itself.
    ''' </summary>
    Private pDGyCP As New DataSet
    ''' <summary>
    ''' Store number used to list the cajas in InicializarControl and to fetch the selected caja's
    ''' printer row; it stays 0 until the host sets Almacen.
    ''' </summary>
    Private pAlmacen As Integer = 0
    Private pNombreDeUsuario As String
    Private pPrefijo As String
    ''' <summary>
    ''' Passed as VersionDeDemostracion when RegistrarElPagoDelAbono generates an invoice with
    ''' payment complement.
    ''' </summary>
    Private pFacturacionDePrueba As Boolean = False
    ''' <summary>
    ''' Forwarded to the capture dialog as MonedaNacional; it is empty unless the host sets it.
    ''' </summary>
    Private pMonedaNacional As String = ""

    'Variables generales
    Private Cargando As Boolean = True
    ''' <summary>
    ''' Set from dtpFechaDeOperacion each time a payment starts, together with CajaSeleccionada.
    ''' </summary>
    Private FechaDeOperacion As Date = Nothing
    ''' <summary>
    ''' Copied from the caja combo when a payment starts; the capture dialog reads the combo again
    ''' rather than this field.
    ''' </summary>
    Private CajaSeleccionada As Integer = 0
    Private Estatus As String
    ''' <summary>
    ''' Loaded from the caja row in the cell-click handler, along with the printer fields below.
    ''' </summary>
    Private MostrarImpresion As Boolean

    ''' <summary>
    ''' Printer settings come from the selected caja's stored row every time a payment starts, or
    ''' from frmSeleccionarImpresora when Configuración is pressed, whichever ran last.
    ''' GenerarTicket passes Impresora1, ITT48/58/80, Impresora2 and IMT48/58/80 to the ticket
    ''' printer.
    ''' </summary>
    Dim Impresora1 As Object
    Dim EAITT, ITT48, ITT58, ITT80 As Boolean
    Dim ITTMAC As Object
    Dim Impresora2 As Object
    Dim IEIMT, EAIMT, IMT48, IMT58, IMT80 As Boolean
    Dim IMTMAC As Object
    Dim Impresora3, IDMAC As Object
    ''' <summary>
    ''' Scale settings come only from the configuration dialog. The port values below are
    ''' overwritten only when the scale box was ticked; otherwise they keep their earlier values.
    ''' </summary>
    Dim UsarBascula As Boolean
    Dim Puerto As Object
    Dim BaudRate As Integer
    Dim Datos, Paridad, Handshake As Object

    'Declaracion de objetos
    Private oMantCXC As New clsALVIVIO.clsMantCXC
    ''' <summary>
    ''' Supplies the key filters used by the KeyPress handlers of the client and name boxes.
    ''' </summary>
    Private oProcGenerales As New clsProcGenerales.clsProcGenerales
    ''' <summary>
    ''' GenerarNota replaces this instance with a new one on every call.
    ''' </summary>
    Private oImpNota As New clsImprimirNota.clsImprimirNota
    'Variables utilizadas para la captura de los pagos
    Dim pFechaDePago As String = ""
    Dim pHoraDePago As String = ""
    Dim pMetodoDePago, pFormaDePago As Object
    Dim pImporteMN, pImporteEnVales As Decimal
    Dim pSumaMEMN, pSumaMEME As Decimal
    Dim pMonedaExtranjera As Object(,)
    Dim pSumaDeNDCMN, pSumaDeNDCME As Decimal
    Dim pNotasDeCredito As Object(,)
    Dim pSumaDeDocumentosMN, pSumaDeDocumentosME As Decimal
    Dim pDocumentos As Object(,)
    Dim pPagoInicial As Decimal
    Dim pCantidadDeAbonos As Integer = 0
    Dim pSaldoACredito As Decimal
    Dim pPeriodoDeTiempo As Integer = 0
    Dim pAPartirDe As Object = ""
    Dim pObservaciones As String = ""
    Dim pPagos As Object(,)
    Dim pRFCACT, pNombreACT, pRegimenACT, pDomicilioACT As Object
    ''' <summary>
    ''' pCambio is read from the capture control after it finishes.
    ''' </summary>
    Dim pTotalDelPago, pCambio As Decimal
    ''' <summary>
    ''' Starts as CANCELADO, but the reset routine sets it to an empty string, so after the first
    ''' payment attempt its idle value is empty.
    ''' </summary>
    Dim pCodigoDeFin As String = "CANCELADO"

    ''' <summary>
    ''' Holds the trimmed Nombre of each loaded row in grid order. It is sized with ReDim using the
    ''' row count, so one trailing slot stays Nothing.
    ''' </summary>
    Dim ArrClientes() As String = Nothing

    ''' <summary>
    ''' Fixed column positions in the Matriz table. LlenarMatrizDeCXC creates grid columns in the
    ''' order the query returns them, so these indexes hold only while the query keeps that order;
    ''' moving a column in the query means changing these too.
    ''' </summary>
    Private Const dgv_Cliente As Integer = 0
    Private Const dgv_Nombre As Integer = 1
    Private Const dgv_Credito As Integer = 2
    Private Const dgv_ImporteVenta As Integer = 3
    Private Const dgv_ImporteVentaMN As Integer = 4
    Private Const dgv_Anticipo As Integer = 5
    Private Const dgv_AnticipoMN As Integer = 6
    Private Const dgv_ACredito As Integer = 7
    Private Const dgv_ACreditoMN As Integer = 8
    Private Const dgv_IdAbonoE As Integer = 9
    Private Const dgv_VFactura As Integer = 10
    Private Const dgv_LFactura As Integer = 11
    Private Const dgv_NFactura As Integer = 12
    Private Const dgv_TotalACobrar As Integer = 13
    Private Const dgv_TotalACobrarMN As Integer = 14
    ''' <summary>
    ''' Index of the first date column. Columns below it are built as text columns and columns from
    ''' it on as buttons. The click handler acts only on indexes at or above it.
    ''' </summary>
    Private Const dgv_Columnas As Integer = 15
    ''' <summary>
    ''' The colouring check compares against this with greater-than-or-equal, so that check starts
    ''' at index 15.
    ''' </summary>
    Private Const dgv_ColsFijas As Integer = 15

    Private Const gdm_Moneda As Integer = 0
    Private Const gdm_Importe As Integer = 2
    Private Const gdm_TipoDeCambio As Integer = 3
    Private Const gdm_ValorMXN As Integer = 4

    Public Const gd_FecOper As Integer = 0
    Public Const gd_HorOper As Integer = 1
    Public Const gd_CveSPEI As Integer = 2
    Public Const gd_TipoCadenaPago As Integer = 3
    Public Const gd_CertPago As Integer = 4
    Public Const gd_CadPago As Integer = 5
    Public Const gd_SelloPago As Integer = 6
    Public Const gd_Documento As Integer = 7
    Public Const gd_CveFormaPago As Integer = 8
    Public Const gd_FormaPago As Integer = 9
    Public Const gd_ENumInst As Integer = 10
    Public Const gd_ENomInst As Integer = 11
    Public Const gd_ENombre As Integer = 12
    Public Const gd_ERFC As Integer = 13
    Public Const gd_ETpoDeCta As Integer = 14
    Public Const gd_ECuenta As Integer = 15
    Public Const gd_RNumInst As Integer = 16
    Public Const gd_RNomInst As Integer = 17
    Public Const gd_RNombre As Integer = 18
    Public Const gd_RRFC As Integer = 19
    Public Const gd_RTpoDeCta As Integer = 20
    Public Const gd_RCuenta As Integer = 21
    Public Const gd_RConcepto As Integer = 22
    Public Const gd_RIVA As Integer = 23
    Public Const gd_RValor As Integer = 24
    Public Const gd_Moneda As Integer = 25
    Public Const gd_TipoDeCambio As Integer = 26
    Public Const gd_ReqValLoc As Integer = 27
    Public Const gd_Borrar As Integer = 28
    Public Const gd_Columnas As Integer = 29

    ''' <summary>
    ''' The dynamic column headers and the values in their cells are compared as text in this form.
    ''' Because year, month and day are zero-padded and in that order, text order matches date
    ''' order.
    ''' </summary>
    Private Const MascaraDeFecha As String = "yyyy-MM-dd"
    ''' <summary>
    ''' Format mask for the three balance boxes: 1234567.5 shows as 1,234,567.50 and 0 as 0.00.
    ''' </summary>
    Private Const MascaraDeMoneda As String = "###,###,###,###,##0.00"

    Private Event CerrarElControl()

    ''' <summary>
    ''' The write-only properties only store their values. The host must set them before
    ''' InicializarControl and before the first search, because the queries read the fields
    ''' directly.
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
    Public WriteOnly Property NombreDeUsuario As String
        Set(value As String)
            pNombreDeUsuario = value
        End Set
    End Property
    Public WriteOnly Property Prefijo As String
        Set(value As String)
            pPrefijo = value
        End Set
    End Property
    Public WriteOnly Property FacturacionDePrueba As Boolean
        Set(value As Boolean)
            pFacturacionDePrueba = value
        End Set
    End Property
    Public WriteOnly Property MonedaNacional As String
        Set(value As String)
            pMonedaNacional = value
        End Set
    End Property

    ''' <summary>
    ''' Starts a payment for the clicked instalment. It loads the selected caja's printer settings,
    ''' reads the credit keys from the row, looks up the client, runs the capture dialog and, when
    ''' capture ends as NORMAL, offers ticket printing. It then clears the capture results. After
    ''' any Yes answer it reloads the grid through btnBuscar_Click, so balances refresh and every
    ''' row comes back visible.
    ''' </summary>
    Private Sub dgvMatrizCXC_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMatrizCXC.CellClick

        'Variables de objetos
        Dim oMantClientes As New clsMantClientes
        Dim drCliente As OleDbDataReader = Nothing
        Dim CodigoDeFin As Object = Nothing
        Dim RFCDelCliente As Object = Nothing
        Dim VAbonoSeleccionado As Object = Nothing
        Dim PersonaFoM As Object = Nothing
        Dim UsoCFDIDelCliente As String = ""

        'Variables de documentos
        Dim IdCliente As Integer = 0
        Dim IdCredito As Integer = 0
        Dim IdAbonoE As Integer = 0
        Dim TotalACobrar As Decimal = 0
        Dim TotalACobrarMN As Decimal = 0
        Dim VersionFactura As Object = Nothing

        'Suponiendo que la columna y la fila seleccionada no son la del encabezado
        If e.ColumnIndex >= dgv_Columnas AndAlso e.RowIndex > -1 AndAlso dgvMatrizCXC(e.ColumnIndex, e.RowIndex).Value.ToString.Trim > "" Then
            ' Only non-header rows in date columns whose cell holds text reach this prompt; clicks
            ' on fixed columns or blank date cells are ignored. vbDefaultButton2 makes No the
            ' default, so Enter does not start a payment, and answering No skips both the payment
            ' and the reload.
            Select Case MsgBox("Desea realizar el pago de este abono..?", vbInformation + vbYesNo + vbDefaultButton2, "PAGAR ABONO")
                Case MsgBoxResult.Yes

                    'Guardar las variables de la impresora
                    'Obtener la informacion de la caja que se selecciono
                    Dim DSDatosImpresora As New DataSet
                    ' BuscarInformacionDeLaCaja returns an empty DataSet when no caja is selected
                    ' or the caja has no row. Both checks below must pass before anything is read;
                    ' otherwise only the reload runs.
                    DSDatosImpresora = BuscarInformacionDeLaCaja()
                    If DSDatosImpresora.Tables.Contains("Cajas") Then 'Si tiene cajas cargadas en la tabla
                        If DSDatosImpresora.Tables("Cajas").Rows.Count > 0 Then 'Si hay registros
                            Dim drDatosImpresora As DataRow = DSDatosImpresora.Tables("Cajas").Rows(0)

                            'Guardar informacion de las impresoras
                            FechaDeOperacion = dtpFechaDeOperacion.Value
                            ' SelectedValue is converted implicitly to Integer.
                            CajaSeleccionada = cmbCaja.SelectedValue

                            ' These assignments overwrite any printer choice made earlier in the
                            ' configuration dialog, so each payment prints with the caja's stored
                            ' settings.
                            MostrarImpresion = drDatosImpresora("MostrarImpresion")
                            Impresora1 = drDatosImpresora("ImpresoraTickets1")
                            EAITT = drDatosImpresora("EspecificarAnchoITT")
                            ITT48 = drDatosImpresora("ITT48")
                            ITT58 = drDatosImpresora("ITT58")
                            ITT80 = drDatosImpresora("ITT80")
                            ITTMAC = drDatosImpresora("ITTMAC")
                            Impresora2 = drDatosImpresora("ImpresoraTickets2")
                            IEIMT = drDatosImpresora("ImprimirEtiquetasIMT")
                            EAIMT = drDatosImpresora("EspecificarAnchoIMT")
                            IMT48 = drDatosImpresora("IMT48")
                            IMT58 = drDatosImpresora("IMT58")
                            IMT80 = drDatosImpresora("IMT80")
                            IMTMAC = drDatosImpresora("IMTMAC")
                            Impresora3 = drDatosImpresora("ImpresoraDocumentos")
                            IDMAC = drDatosImpresora("IDMAC")

                            'Obtener las variables del credito
                            IdCliente = dgvMatrizCXC(dgv_Cliente, e.RowIndex).Value
                            ' Keys and amounts are converted implicitly from the clicked row's
                            ' fixed columns. TotalACobrar and TotalACobrarMN come from columns 13
                            ' and 14.
                            IdCredito = dgvMatrizCXC(dgv_Credito, e.RowIndex).Value
                            IdAbonoE = dgvMatrizCXC(dgv_IdAbonoE, e.RowIndex).Value
                            TotalACobrar = dgvMatrizCXC(dgv_TotalACobrar, e.RowIndex).Value
                            TotalACobrarMN = dgvMatrizCXC(dgv_TotalACobrarMN, e.RowIndex).Value
                            VAbonoSeleccionado = dgvMatrizCXC(e.ColumnIndex, e.RowIndex).Value
                            ' An empty invoice version means the client's RFC, PersonaFisicaOMoral
                            ' and UsoCFDI are not read below, so those values stay Nothing or
                            ' empty.
                            VersionFactura = dgvMatrizCXC(dgv_VFactura, e.RowIndex).Value.ToString.Trim

                            'Obtener datos del cliente
                            drCliente = oMantClientes.ConsultaDatosClientes(pBaseDeDatos, pServidor, IdCliente)

                            'Si el cliente fue encontrado
                            If drCliente.HasRows Then
                                ' HasRows was checked first, so this Read is known to land on the
                                ' client row before the columns are read.
                                drCliente.Read() 'Leer la informacion del cliente
                                'Traer los datos del registro
                                If VersionFactura > "" Then 'Si se ha encontrado la version
                                    RFCDelCliente = drCliente("RFC").ToString.Trim
                                    PersonaFoM = drCliente("PersonaFisicaOMoral")
                                    UsoCFDIDelCliente = drCliente("UsoCFDI").ToString.Trim
                                End If
                            Else 'Si el cliente no ha sido encontrado
                                ' A missing client only shows this message; the capture dialog
                                ' below still opens with the same row keys.
                                MsgBox("El cliente no ha sido localizado", vbCritical, "CLIENTE NO LOCALIZADO [CXCDIARIA]")
                            End If
                            drCliente.Close()

                            'Ir a la función para registrar el pago del abono
                            MuestraLaVentanaDeRegistroDePago(IdCliente, RFCDelCliente, IdCredito, IdAbonoE, TotalACobrar, TotalACobrarMN, IdCredito, IdAbonoE, CodigoDeFin)
                            ' CodigoDeFin comes back ByRef from MuestraLaVentanaDeRegistroDePago.
                            ' That call receives IdCredito both as the credit and as IdVentaE, and
                            ' IdAbonoE both as NumeroDeAbono and as IdAbonoE. Only a NORMAL result
                            ' leads to printing.
                            If CodigoDeFin = "NORMAL" Then
                                ' The credit key is the value SeleccionarImpresion receives as
                                ' IdVentaE.
                                SeleccionarImpresion(IdCredito)
                            End If
                            'Limpiar los campos del resultado del control de captura de pagos 
                            LimpiarCamposResultadoDeCapturaPago()
                        End If
                    End If

                    'Actualizar la matriz de Credito y Clientes del Día
                    btnBuscar_Click(sender, e)
            End Select

        End If

    End Sub

    ''' <summary>
    ''' One handler serves the three radio buttons. A change raises CheckedChanged on both the
    ''' button turned off and the one turned on, so each case acts only when its own button is
    ''' checked. sender.name is resolved late-bound. Columns change only when the grid has rows.
    ''' </summary>
    Private Sub rbtnTodo_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnTodo.CheckedChanged, rbtnMonedaNacional.CheckedChanged, rbtnMonedaExtranjera.CheckedChanged

        'La moneda por default es MXN
        Select Case sender.name
            Case "rbtnTodo"
                If rbtnTodo.Checked Then
                    MostrarMonedaExtranjera(True)
                    MostrarMonedaNacional(True)
                End If
            Case "rbtnMonedaExtranjera"
                If rbtnMonedaExtranjera.Checked Then
                    MostrarMonedaExtranjera(True)
                    MostrarMonedaNacional(False)
                End If
            Case "rbtnMonedaNacional"
                If rbtnMonedaNacional.Checked Then
                    MostrarMonedaExtranjera(False)
                    MostrarMonedaNacional(True)
                End If
        End Select

    End Sub


    ''' <summary>
    ''' Freezing column 14 in a DataGridView also freezes every column to its left, so the 15 fixed
    ''' columns stay in place while date columns scroll. The same toggle shows the MN amount and
    ''' invoice columns when checked and hides them when unchecked. For columns 4, 6 and 8 this
    ''' overrides the currency radio until the next reload.
    ''' </summary>
    Private Sub chbCongelarColumnas_CheckedChanged(sender As Object, e As EventArgs) Handles chbCongelarColumnas.CheckedChanged

        If chbCongelarColumnas.Checked Then 'Congelar las columnas
            chbCongelarColumnas.Text = "Si"
            ' Columns exist only after a fill; on an empty grid Columns(14) would not exist.
            If dgvMatrizCXC.ColumnCount > 0 Then
                dgvMatrizCXC.Columns(14).Frozen = True
                OcultarColumnasPrioritarias(True)
            End If

        Else 'Descongelar las columnas
            chbCongelarColumnas.Text = "No"
            If dgvMatrizCXC.ColumnCount > 0 Then
                dgvMatrizCXC.Columns(14).Frozen = False
                OcultarColumnasPrioritarias(False)
            End If
        End If

    End Sub

    ''' <summary>
    ''' The cell-click handler also calls this directly to refresh the grid after a payment.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        'Llenar el grid con la información producto de la búsqueda
        LlenarMatrizDeCXC()
    End Sub

    ''' <summary>
    ''' Opens the search dialog over table AVI023CLI, with key field Cliente and description
    ''' Nombre. The code reads Valor1 and Valor2 back after the call as the chosen key and name.
    ''' Filling tbCliente and tbNombre raises their TextChanged handlers, so the name filter applies
    ''' at once. The grid itself reloads only when the client box is left or Enter is pressed there.
    ''' </summary>
    Private Sub btnBuscarCliente_Click(sender As Object, e As EventArgs) Handles btnBuscarCliente.Click

        Dim oBusquedaDeClientes As New clsBuscarCliente.clsBuscarCliente
        Dim Tabla1 As Object = "AVI023CLI"
        Dim CampoCVE1 As Object = "Cliente"
        Dim CampoDes1 As Object = "Nombre"
        Dim Valor1 As Object = Nothing
        Dim Valor2 As Object = Nothing

        'Mostrar la ventana para busqueda de clientes
        oBusquedaDeClientes.BuscarCliente(pServidor, pBaseDeDatos, Tabla1, CampoCVE1, CampoDes1, Valor1, Valor2)

        ' When Valor1 is Nothing or blank there was no selection, and both boxes keep their text.
        If Not IsNothing(Valor1) Then
            If Valor1.ToString.Trim.Length > 0 Then
                tbCliente.Text = Valor1.ToString.Trim
                If Not IsNothing(Valor2) Then
                    tbNombre.Text = Valor2.ToString.Trim
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shows the printer configuration for the current store and caja, then copies every setting
    ''' back into the fields. The values are read however the dialog was closed, and must be read
    ''' before it is disposed. The next payment overwrites them again from the caja's stored row.
    ''' </summary>
    Private Sub btnConfiguracion_Click(sender As Object, e As EventArgs) Handles btnConfiguracion.Click

        'Abrir el formulario de configuracion de impresoras
        Dim FormularioConfiguracion As New frmSeleccionarImpresora

        'Enviar las propiedades de comunicacion
        FormularioConfiguracion.SVR = pServidor
        FormularioConfiguracion.BDD = pBaseDeDatos
        FormularioConfiguracion.Almacen = pAlmacen
        FormularioConfiguracion.Caja = cmbCaja.SelectedValue

        'Mostrar el formulario de configuraciones de impresoras
        FormularioConfiguracion.StartPosition = FormStartPosition.CenterParent
        ' ShowDialog blocks until the form closes, so the reads below see the user's final
        ' choices.
        FormularioConfiguracion.ShowDialog(Me)

        'Guardar configuraciones
        Impresora1 = FormularioConfiguracion.cmbImpresoraT1.Text.Trim
        EAITT = FormularioConfiguracion.chbAnchoITT.Checked
        ITT48 = FormularioConfiguracion.rbtnITT48.Checked
        ITT58 = FormularioConfiguracion.rbtnITT58.Checked
        ITT80 = FormularioConfiguracion.rbtnITT80.Checked

        Impresora2 = FormularioConfiguracion.cmbImpresoraT2.Text.Trim
        IEIMT = FormularioConfiguracion.chbImprimirEtiquetasIMT.Checked
        EAIMT = FormularioConfiguracion.chbAnchoIMT.Checked
        IMT48 = FormularioConfiguracion.rbtnIMT48.Checked
        IMT58 = FormularioConfiguracion.rbtnIMT58.Checked
        IMT80 = FormularioConfiguracion.rbtnIMT80.Checked

        Impresora3 = FormularioConfiguracion.cmbImpresoraD.Text.Trim

        'Guardar configuraciones de bascula solo si se debe de usar
        UsarBascula = FormularioConfiguracion.chbUsarBascula.Checked
        ' When the scale box is unticked, the port, baud rate, data, parity and handshake fields
        ' keep whatever they held before.
        If UsarBascula Then
            Puerto = FormularioConfiguracion.cmbPuertos.Text.Trim
            BaudRate = FormularioConfiguracion.cmbBaudRate.Text.Trim
            Datos = FormularioConfiguracion.cmbDatos.Text.Trim
            Paridad = FormularioConfiguracion.cmbParidad.Text.Trim
            Handshake = FormularioConfiguracion.cmbHandshake.Text.Trim
        End If

        'Cerrar el formulario
        FormularioConfiguracion.Dispose()
        ' Every value was copied out above, so the form can be disposed and released here.
        FormularioConfiguracion = Nothing

    End Sub

    Private Sub ucCXCDiaria_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed

        'Guardar la acción del control Ver para cuando vuelvan a entrar
        Dim poBoton As Integer = 0

        If rbtnTodo.Checked Then
            poBoton = 0
        ElseIf rbtnMonedaExtranjera.Checked Then
            poBoton = 1
        ElseIf rbtnMonedaNacional.Checked Then
            poBoton = 2
        End If

        SaveSetting("AVI7", "CXCD", "CXCD", poBoton)

    End Sub

    ''' <summary>
    ''' Highlights the box and selects its text so the next keystroke replaces it. The empty Catch
    ''' ignores any sender without these members.
    ''' </summary>
    Private Sub CamposDeTexto_GotFocus(sender As Object, e As EventArgs) Handles tbNombre.GotFocus, tbCliente.GotFocus
        'Seleccionar todo el texto al recibir el foco
        Try
            sender.BackColor = Color.Yellow
            sender.SelectAll()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Enter runs the client lookup and reloads the grid. Any other key is upper-cased and passed
    ''' through SoloNumeros, and a result of 0 marks it handled so it is not typed. With MaxLength
    ''' 7, a typed key stays within Integer range, at most 9999999.
    ''' </summary>
    Private Sub tbCliente_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbCliente.KeyPress
        'Acciones al presionar una tecla
        Dim KeyEntrada As Short
        KeyEntrada = Asc(UCase(e.KeyChar))
        If KeyEntrada = Keys.Enter Then 'Evento que se dispara al presionar la tecla Entrar (Enter)
            CampoNumericoCliente()
        Else 'Evento que se dispara al presionar cualquier tecla
            'Números
            KeyEntrada = oProcGenerales.SoloNumeros(KeyEntrada, False)
            'Caracteres no validos
            If KeyEntrada = 0 Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The name box drives the row filter, so typing is blocked entirely while the grid is empty.
    ''' Otherwise SoloLetrasYNumeros decides, with 0 meaning the key is rejected.
    ''' </summary>
    Private Sub tbNombre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbNombre.KeyPress
        'Acciones al presionar una tecla
        Dim KeyEntrada As Short
        KeyEntrada = Asc(UCase(e.KeyChar))
        'si el grid tiene datos
        If dgvMatrizCXC.Rows.Count > 0 Then
            'Letras y números
            KeyEntrada = oProcGenerales.SoloLetrasYNumeros(KeyEntrada, False, False, False, False)
            'Caracteres no validos
            If KeyEntrada = 0 Then
                e.Handled = True
            End If
        Else
            e.Handled = True
        End If
        ' Enter and Escape are always marked handled, whatever the checks above decided.
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        End If
    End Sub

    Private Sub tbCliente_Leave(sender As Object, e As EventArgs) Handles tbCliente.Leave
        ' Leaving the box runs the same lookup and reload as Enter, so pressing Enter and then
        ' moving focus reloads twice.
        CampoNumericoCliente()
    End Sub

    ''' <summary>
    ''' Sets the reference date and restores the saved currency view while Cargando is still True,
    ''' so the date change does not query the database. The grid stays empty until the user searches
    ''' or changes the date, and the radio changes here do not touch columns because there are no
    ''' rows yet.
    ''' </summary>
    Private Sub ucCXCDiaria_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Hacer cambio de icono de desplegando información
        Cursor = Cursors.WaitCursor
        Application.DoEvents()

        'Establecer fecha de operacion para referencia
        dtpFechaActual.Value = Now

        'Limpiar los cuadros de texto
        tbNombre.Text = ""

        'De los valores guardados en la llave del registro traer cual estaba seleccionado
        Dim poBoton As Integer = GetSetting("AVI7", "CXCD", "CXCD", "0")

        'Inicializar los botones
        Select Case poBoton
            ' The saved setting is converted implicitly to Integer. A value other than 0, 1 or 2
            ' leaves every radio button unchecked.
            Case 0
                rbtnTodo.Checked = True
            Case 1
                rbtnMonedaExtranjera.Checked = True
            Case 2
                rbtnMonedaNacional.Checked = True
        End Select

        'Restaurar icono del cursor
        Cursor = Cursors.Default
        ' Cargando is cleared only after this point, so the earlier picker assignment could not
        ' trigger a reload.
        Application.DoEvents()

        'Reestablecer variable para evitar llamar llenado del grid durante la carga
        Cargando = False

    End Sub

    Private Sub CamposDeTexto_LostFocus(sender As Object, e As EventArgs) Handles tbNombre.LostFocus, tbCliente.LostFocus
        'Recuperar el color de fondo original
        Try
            ' Restores the standard window colour that the yellow highlight replaced.
            sender.BackColor = System.Drawing.SystemColors.Window
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Clearing the key clears the name, and through tbNombre_TextChanged every row becomes visible
    ''' again.
    ''' </summary>
    Private Sub tbCliente_TextChanged(sender As Object, e As EventArgs) Handles tbCliente.TextChanged
        'Limpiar nombre al borrar la clave
        If tbCliente.Text.Trim.Length = 0 Then
            tbNombre.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Every change to the name, whether typed or set by code, filters the grid again.
    ''' </summary>
    Private Sub tbNombre_TextChanged(sender As Object, e As EventArgs) Handles tbNombre.TextChanged
        'Aplicar filtro al grid
        FiltrarGrid()
    End Sub

    ''' <summary>
    ''' The Cargando check keeps the assignment in the Load handler from triggering a query; later
    ''' changes reload the grid for the new day.
    ''' </summary>
    Private Sub dtpFechaActual_ValueChanged(sender As Object, e As EventArgs) Handles dtpFechaActual.ValueChanged
        'Recargar el grid con el nuevo dia seleccionado
        If Not Cargando Then
            'Llenar el grid con la información de los cambios producto de la búsqueda
            LlenarMatrizDeCXC()
        End If
    End Sub

    ''' <summary>
    ''' Returns a DataSet holding a Cajas table with the selected caja's row, or an empty DataSet
    ''' when no caja is selected or the query finds nothing. Callers must check for the table before
    ''' reading it.
    ''' </summary>
    Private Function BuscarInformacionDeLaCaja() As DataSet

        Dim DSDatosImpresora As New DataSet
        Dim oMantCajas As New clsMantCajas
        Dim drDatos As OleDbDataReader = Nothing
        ' With no selection SelectedValue is Nothing, which converts to 0 and skips the query.
        Dim ClaveDeCaja As Integer = 0

        'Obtener el valor para la clave de la caja
        ClaveDeCaja = cmbCaja.SelectedValue

        'Si se ha seleccionado una clave de caja
        If ClaveDeCaja > 0 Then
            ' DoEvents lets the wait cursor paint before the blocking query runs.
            Cursor = Cursors.WaitCursor
            Application.DoEvents()
            drDatos = oMantCajas.ConsultaCajasPorAlmacenYCaja(pBaseDeDatos, pServidor, pAlmacen, ClaveDeCaja)
            Cursor = Cursors.Default
            Application.DoEvents()

            'Si se encontraron registros en la tabla cajas
            If drDatos.HasRows Then
                DSDatosImpresora.Tables.Add("Cajas")
                DSDatosImpresora.Tables("Cajas").Load(drDatos)
            End If
            drDatos.Close()
        End If

        Return DSDatosImpresora

    End Function

    ''' <summary>
    ''' Finds the instalment due on Fecha for a credit and refuses to skip unpaid ones. While
    ''' reading the instalments it remembers the number of the last paid one. At the row whose
    ''' FechaDeCobro text equals Fecha, it accepts that row if it is the first instalment or the one
    ''' right after the last paid, and fills IdVentaE and both amounts ByRef. Example: with 1 and 2
    ''' paid and row 3 matching, 3 - 1 = 2, so 3 is returned; with only 1 paid, 2 differs from 1, a
    ''' message shows and 0 is returned.
    ''' </summary>
    Private Function ObtenerInformacionDeAbono(Credito As Integer, ByVal Fecha As Object, VersionCFDI As Object, ByRef IdVentaE As Integer, ByRef ImporteDeAbono As Decimal, ByRef ImporteDeAbonoMN As Decimal) As Integer

        Dim SiguienteAbono As Integer = 0
        Dim drPagosC As OleDbDataReader = Nothing
        Dim IdUltimoAbonoC As Integer = 0

        drPagosC = oMantCXC.ConsultaAbonosXCredito(pBaseDeDatos, pServidor, Credito)
        If drPagosC.HasRows Then
            ' Only rows read before the matching one count toward the last paid instalment, so the
            ' order in which the reader returns rows decides the result.
            While drPagosC.Read
                'Para el caso de la matriz de cobranza si version CFDI esta definida
                If VersionCFDI.trim > "" Then
                    ' With an invoice version, an instalment counts as paid only when invoice
                    ' letter, invoice number, payment date and payment hour are filled and the
                    ' amount is positive. Without a version, any positive Abono counts, keyed by
                    ' IdAbonoE instead of NumeroDeAbono.
                    If drPagosC("Letra de factura").ToString.Trim > "" And drPagosC("Factura").ToString.Trim > "" And drPagosC("Fecha de abono").ToString.Trim > "" And drPagosC("Hora de abono").ToString.Trim > "" AndAlso drPagosC("Importe de abono") > 0 Then
                        IdUltimoAbonoC = drPagosC("NumeroDeAbono")
                    End If
                Else 'El caso del CXC Vigente
                    If drPagosC("Abono") > 0 Then
                        IdUltimoAbonoC = drPagosC("IdAbonoE")
                    End If
                End If

                'Buscando el siguiente abono a pagar
                If drPagosC("FechaDeCobro").ToString.Trim = Fecha.ToString.Trim Then
                    ' An IdAbonoE of 1 or less has no earlier instalment to check and is accepted
                    ' directly.
                    If (drPagosC("IdAbonoE") - 1 <= 0) Then
                        IdVentaE = drPagosC("IdVentaE")
                        ImporteDeAbono = drPagosC("TotalACobrar")
                        ImporteDeAbonoMN = drPagosC("TotalACobrarMN")
                        SiguienteAbono = drPagosC("IdAbonoE")
                        Exit While
                    ElseIf (drPagosC("IdAbonoE") - 1 = IdUltimoAbonoC) Then
                        IdVentaE = drPagosC("IdVentaE")
                        ImporteDeAbono = drPagosC("TotalACobrar")
                        ImporteDeAbonoMN = drPagosC("TotalACobrarMN")
                        SiguienteAbono = drPagosC("IdAbonoE")
                        Exit While
                    Else
                        MsgBox("No se permite saltarse abonos no pagados. Seleccione el primer abono no pagado", vbCritical, "ABONOS OMITIDOS")
                        SiguienteAbono = 0
                        Exit While
                    End If
                End If
            End While
        End If

        ' 0 means either no row matched Fecha or the match was refused.
        Return SiguienteAbono

    End Function

    'Si se ha capturado un elemento en el campo de cliente
    Private Sub CampoNumericoCliente()

        ' Converts the client box to a number, fills the name for a positive key, and reloads the
        ' grid in every case, even for an empty or non-numeric box. Setting tbNombre also runs
        ' FiltrarGrid on the rows present before the reload.
        Dim ClaveDelCliente As Integer = 0
        Dim ApellidoPaternoDelCliente As String = Nothing
        Dim ApellidoMaternoDelCliente As Integer = 0
        Dim NombreDelCliente As String = ""

        If IsNumeric(tbCliente.Text) Then
            ClaveDelCliente = CType(tbCliente.Text, Integer)
        End If

        If ClaveDelCliente > 0 Then
            'Buscar el nombre del cliente con la clave capturada
            tbNombre.Text = BuscarNombreDelCliente(pBaseDeDatos, pServidor, ClaveDelCliente, ApellidoPaternoDelCliente, ApellidoMaternoDelCliente, NombreDelCliente)
        End If

        'Volver a ejecutar la consulta
        LlenarMatrizDeCXC()

    End Sub

    ''' <summary>
    ''' Stores the client's UsoCFDI through the client maintenance class. Only a Resultado of NOK is
    ''' reported; an empty result passes silently.
    ''' </summary>
    Private Sub ActualizaUsoCFDIxCliente(Cliente As Integer, UsoCFDI As String)

        Dim oMantClientes As New clsMantClientes
        Dim drResult As OleDbDataReader = Nothing

        drResult = oMantClientes.ActualizaUsoCFDIxCliente(pBaseDeDatos, pServidor, Cliente, UsoCFDI)
        If drResult.HasRows Then
            drResult.Read()
            If drResult("Resultado") = "NOK" Then
                MsgBox("Ocurrio un error al actualizar el uso del CFDI en la base de datos. Notifique al encargado del sistema.", vbCritical, "ERROR AL ACTUALIZAR USO DEL CFDI EN LA BASE DE DATOS")
            End If
        End If
        drResult.Close()

    End Sub

    ''' <summary>
    ''' Hands the generated PDF, XML and CXML names and paths to clsLevantaPDFyXML for the given
    ''' IdFacturaE and IdAbonoE. The pBaseDeDatos and pServidor parameters hide the fields of the
    ''' same name, and the caller passes those fields. Actualizar = True is the last assignment,
    ''' after every key and file value, and nothing here checks a result.
    ''' </summary>
    Private Sub EnviarFacturasAlServidor(pBaseDeDatos As String, pServidor As String, IdFacturaE As Integer, IdAbonoE As Integer, pNombrePDF As String, pArchivoPDF As String, pNombreXML As String, pArchivoXML As String, pNombreCXML As String, pArchivoCXML As String)

        'Actualizar los datos para los archivos PDF y XML
        Dim oLevantarPDFXML As New clsLevantaPDFyXML
        'Indicar base de datos y servidor
        oLevantarPDFXML.BaseDeDatos = pBaseDeDatos
        oLevantarPDFXML.Servidor = pServidor
        'Indicar el ID del abono
        oLevantarPDFXML.IdFacturaE = IdFacturaE
        oLevantarPDFXML.IdAbonoE = IdAbonoE
        'Cargar informacion del pdf
        oLevantarPDFXML.NombrePDF = pNombrePDF
        oLevantarPDFXML.ArchivoPDF = pArchivoPDF
        oLevantarPDFXML.NombreXML = pNombreXML
        oLevantarPDFXML.ArchivoXML = pArchivoXML
        oLevantarPDFXML.NombreCXML = pNombreCXML
        oLevantarPDFXML.ArchivoCXML = pArchivoCXML
        'Actualizar la informacion en el campo del abonoE y facturaE
        oLevantarPDFXML.Actualizar = True

    End Sub

    ''' <summary>
    ''' Hides every row, then shows the rows whose Nombre contains the trimmed name text; an empty
    ''' text shows all rows. Contains is case-sensitive and tbNombre upper-cases input, so typing
    ''' GAR matches names stored in capitals that contain GAR.
    ''' </summary>
    Private Sub FiltrarGrid()
        'Variables
        Dim IValor As Integer = 0
        'Filtrar lo que se encontro
        If tbNombre.Text.Trim > "" Then
            If dgvMatrizCXC.Rows.Count > 0 Then
                'Primero sacar del filtro todo lo anterior a lo que es capturado
                For IValor = 0 To dgvMatrizCXC.Rows.Count - 1
                    dgvMatrizCXC.Rows(IValor).Visible = False
                Next

                'Buscar lo que se ha encontrado
                For IValor = 0 To dgvMatrizCXC.Rows.Count - 1
                    ' Nombre cell values are read late-bound, and Contains is called on each one.
                    If dgvMatrizCXC(dgv_Nombre, IValor).Value.Contains(tbNombre.Text.Trim) Then
                        dgvMatrizCXC.Rows(IValor).Visible = True
                    End If
                Next

            End If
        Else
            'Regresar todo a visible
            For IValor = 0 To dgvMatrizCXC.Rows.Count - 1
                dgvMatrizCXC.Rows(IValor).Visible = True
            Next
        End If
    End Sub

    ''' <summary>
    ''' Generates the payment receipt for the credit and shows it on screen instead of sending it
    ''' straight to a printer.
    ''' </summary>
    Private Sub GenerarComprobanteDePago(Ruta As String, Credito As Integer)

        Dim oImprimirComprobante As New clsImprimirComprobantePago.clsImprimirComprobantePago

        Dim PCodigoDeError As String = ""
        Dim PMensajeDeAdvertencia As String = ""
        Dim ImprimirDirecto As Boolean = False
        Dim MostrarComprobante As Boolean = False

        ImprimirDirecto = False
        MostrarComprobante = True
        oImprimirComprobante.ImprimirComprobanteP(pServidor, pBaseDeDatos, Credito, ImprimirDirecto, MostrarComprobante, "", "", "")

        'Se ha generado un error?
        If PCodigoDeError.Trim > "" Then
            If PCodigoDeError = "WARNING" Then
                MsgBox("Mensaje de advertencia: [" & PMensajeDeAdvertencia & "]", vbOKOnly, "ADVERTENCIA")
            Else 'Si hubo un error
                MsgBox("Codigo de error: [" & PCodigoDeError.Trim & "]. Mensaje de error: [" & PMensajeDeAdvertencia & "]", vbOKOnly, "ERROR AL GENERAR FACTURA ELECTRONICA")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Generates the invoice with payment complement for one instalment and then uploads its files.
    ''' A real error shows its code and rolls back the 4.0 document for the credit and instalment,
    ''' while a WARNING only shows the message. The upload below runs when the generator returned no
    ''' code at all or only WARNING.
    ''' </summary>
    Private Sub GenerarFacturaConComplementoDePago(Credito As Integer, NumeroDeAbono As Integer, VersionDeDemostracion As Boolean, VersionCFDI As String)

        Dim oProcedimientoFacturas As New clsFactura.clsFactura40PPD
        Dim oRollBackFactura40 As New clsAVI7N.clsRollBackFactura40
        Dim pMensajeDeError As String = ""
        Dim pMensajeDeAdvertencia As String = ""
        Dim NombreDelArchivoCFDI As String = Nothing
        Dim NombreDelArchivoCFDIXML As String = Nothing
        Dim RutaDelArchivoPDF As String = Nothing
        Dim RutaDelArchivoXML As String = Nothing
        Dim RutaDelArchivoCXML As String = Nothing
        Dim NombreDelArchivoCFDICXML As String = Nothing

        ' Only 4.0 has a branch. Any other version skips generation, leaves pMensajeDeError empty
        ' and reaches the upload with every path still Nothing.
        Select Case VersionCFDI
            Case "4.0"
                Dim oManejadorFactura40 As New clsFactura.clsFactura40PPD
                ' The PDF, XML and CXML paths, the CFDI file name and the error and warning texts
                ' come back through the ByRef arguments. "P" is the same document type the capture
                ' uses as TipoDeDocumento.
                oManejadorFactura40.GenerarCFDI40PPD(pServidor, pBaseDeDatos, Credito, NumeroDeAbono, "P", VersionDeDemostracion, RutaDelArchivoPDF, RutaDelArchivoXML, RutaDelArchivoCXML, NombreDelArchivoCFDI, 0, 0, False, pMensajeDeError, pMensajeDeAdvertencia)
                'Se ha generado un error?
                If pMensajeDeError.Trim > "" Then
                    If pMensajeDeError = "WARNING" Then
                        MsgBox("Mensaje de advertencia: [" & pMensajeDeAdvertencia & "]", vbOKOnly, "ADVERTENCIA")
                    Else 'Si hubo un error
                        MsgBox("Codigo de error: [" & pMensajeDeError.Trim & "]. Mensaje de error: [" & pMensajeDeAdvertencia & "]", vbOKOnly, "ERROR AL GENERAR FACTURA ELECTRONICA")
                        ' The rollback uses the same credit and instalment keys as generation, and
                        ' runs only on the error branch, never on WARNING.
                        oRollBackFactura40.RollBackFactura40PPD(pBaseDeDatos, pServidor, Credito, NumeroDeAbono)
                    End If
                End If

        End Select

        'Si no hubo problemas
        If pMensajeDeError.Trim = "" OrElse pMensajeDeError = "WARNING" Then
            ' The XML and CXML file names are sent empty; only the PDF pair carries the file name
            ' returned by the generator.
            NombreDelArchivoCFDIXML = ""
            NombreDelArchivoCFDICXML = ""
            'Enviar la informacion del PDF y el XML al servidor
            EnviarFacturasAlServidor(pBaseDeDatos, pServidor, Credito, NumeroDeAbono, RutaDelArchivoPDF, NombreDelArchivoCFDI, RutaDelArchivoXML, NombreDelArchivoCFDIXML, RutaDelArchivoCXML, NombreDelArchivoCFDICXML)
        End If

    End Sub

    Private Sub GenerarNota(Ruta As String, IdVentaE As Integer)
        ' A new note printer replaces the field instance on each call. The note is printed for the
        ' sale key with the store prefix.
        oImpNota = New clsImprimirNota.clsImprimirNota
        oImpNota.ImprimirNota(pServidor, pBaseDeDatos, IdVentaE, pPrefijo)
    End Sub

    Private Sub GenerarTicket(Ruta As String, IdVentaE As Integer)

        ' Prints the sale ticket with the printer names and width flags currently held in the
        ' fields, so it follows whichever of the caja row or the configuration dialog set them
        ' last.
        Dim oImprimirTicket As New clsImprimirTicket.clsImprimirTicket
        Dim PCodigoDeError As String = ""
        Dim PMensajeDeAdvertencia As String = ""

        'Impresion del ticket de venta directa creado al vuelo utilizando la funcion
        oImprimirTicket.ImprimirTicket(pServidor, pBaseDeDatos, IdVentaE, False, Impresora1, ITT48, ITT58, ITT80, Impresora2, IMT48, IMT58, IMT80, 1, pPrefijo)
        'Si se ha reportado un error o una advertencia
        If PCodigoDeError.Trim > "" Then
            If PCodigoDeError = "WARNING" Then
                MsgBox("Mensaje de advertencia: [" & PMensajeDeAdvertencia & "]", vbOKOnly, "ADVERTENCIA")
            Else 'Si hubo un error
                MsgBox("Codigo de error: [" & PCodigoDeError.Trim & "]. Mensaje de error: [" & PMensajeDeAdvertencia & "]", vbOKOnly, "ERROR AL GENERAR FACTURA ELECTRONICA")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Public entry point that the host calls after setting Servidor, BaseDeDatos and Almacen. It
    ''' binds the caja combo to the store's Cajas table, using the Caja column as both text and
    ''' value, and binding selects the first caja. With no rows the combo stays unbound and
    ''' SelectedValue is Nothing, so every payment click stops at the caja check.
    ''' </summary>
    Public Sub InicializarControl()

        'Definir resultado de la primer consulta
        Dim drDatos As OleDbDataReader = Nothing
        Dim oMantCajas As New clsMantCajas
        Dim ds As New DataSet

        'Inicializar el control del combobox con el listado de las cajas
        drDatos = oMantCajas.ConsultaCajasPorAlmacen(pBaseDeDatos, pServidor, pAlmacen)
        If drDatos.HasRows Then
            ds.Tables.Add("Cajas")
            ds.Tables("Cajas").Load(drDatos)
            cmbCaja.DataSource = ds.Tables("Cajas")
            cmbCaja.DisplayMember = "Caja"
            cmbCaja.ValueMember = "Caja"
        End If

    End Sub

    ''' <summary>
    ''' Resets only the capture results; the printer settings and the grid are left as they are.
    ''' </summary>
    Private Sub LimpiarCamposResultadoDeCapturaPago()

        'Limpiar variables utilizadas para la captura de los pagos
        pFechaDePago = ""
        pHoraDePago = ""
        pMetodoDePago = Nothing
        pFormaDePago = Nothing
        pImporteMN = 0
        pImporteEnVales = 0
        pSumaMEMN = 0
        pSumaMEME = 0
        pMonedaExtranjera = Nothing
        pSumaDeNDCMN = 0
        pSumaDeNDCME = 0
        pNotasDeCredito = Nothing
        pSumaDeDocumentosMN = 0
        pSumaDeDocumentosME = 0
        pDocumentos = Nothing
        pSaldoACredito = 0
        pObservaciones = ""
        pPagoInicial = 0
        pPeriodoDeTiempo = 0
        pAPartirDe = Nothing
        pCantidadDeAbonos = 0
        pPagos = Nothing
        pTotalDelPago = 0
        pCambio = 0
        ' Set to empty rather than to the initial CANCELADO.
        pCodigoDeFin = ""

    End Sub

    ''' <summary>
    ''' Rebuilds the grid for the date in dtpFechaActual. It clears the grid, loads the Resumen and
    ''' Matriz tables, fills the three balance boxes, creates 15 fixed text columns and one button
    ''' column per remaining header, and copies the rows in. It then colours date cells, scrolls
    ''' near the chosen date, hides date columns blank in every row, reapplies the currency view and
    ''' autosizes. With no Matriz table it only shows a message.
    ''' </summary>
    Private Sub LlenarMatrizDeCXC()

        Dim ds As DataSet = Nothing
        Dim arCampos As String() = Nothing
        ' Index of the header equal to the chosen date; Array.IndexOf gives -1 when no column
        ' matches. arCampos is sized with the column count, so its one extra slot stays Nothing
        ' and does not affect the search.
        Dim posFechaActual As Integer = 0
        ' The same text serves as the query parameter and as the header to look for among the date
        ' columns.
        Dim pFechaActual As String = Format(dtpFechaActual.Value, MascaraDeFecha)

        ' DataSource is cleared first because Rows.Clear is not allowed on a data-bound grid.
        ' Clearing the columns then removes the previous day's date columns.
        dgvMatrizCXC.DataSource = Nothing
        dgvMatrizCXC.Rows.Clear()
        dgvMatrizCXC.Columns.Clear()
        dgvMatrizCXC.AllowUserToResizeColumns = True

        'Obtener los datos del buscador
        ds = oMantCXC.DSInformacionDeCobranza(pBaseDeDatos, pServidor, pFechaActual)

        'Informar saldo actual por cobrar
        If ds.Tables("Resumen").Rows.Count > 0 Then
            ' Balances come from the first Resumen row. When that table has no rows, the boxes
            ' keep their previous values.
            txtSXCR.Text = Format(ds.Tables("Resumen").Rows(0)("TotalPorPagarRetrasado"), MascaraDeMoneda)
            txtSXCH.Text = Format(ds.Tables("Resumen").Rows(0)("TotalAPagarHoy"), MascaraDeMoneda)
            txtSXCF.Text = Format(ds.Tables("Resumen").Rows(0)("TotalPorPagarFuturo"), MascaraDeMoneda)
        End If

        'Si se obtuvieron los datos
        If ds.Tables.Contains("Matriz") Then
            'Si se obtuvieron registros
            If ds.Tables("Matriz").Rows.Count > 0 Then

                'Inicializar el arreglo que almacenara los campos [Dimension x 1]
                ReDim arCampos(ds.Tables("Matriz").Columns.Count)
                'Recorrido de los campos que se han encontrado
                For Ic As Integer = 0 To ds.Tables("Matriz").Columns.Count - 1
                    'Asignar el valor del titulo de la columna
                    arCampos(Ic) = ds.Tables("Matriz").Columns(Ic).ColumnName
                Next

                'Buscar el valor de la posicion del array donde se encuentra el valor de la fecha
                posFechaActual = Array.IndexOf(arCampos, pFechaActual)

                'Definir la forma del array de renglon
                Dim UltimoRenglon As Integer = ds.Tables("Matriz").Rows.Count - 1
                'Recorrido de los campos por pintar
                For IC As Integer = 0 To ds.Tables("Matriz").Columns.Count - 1
                    'Pintar las columnas fijas
                    If IC < dgv_Columnas Then
                        Dim TextColumn = New DataGridViewTextBoxColumn
                        With TextColumn
                            .HeaderText = arCampos(IC)
                            ' Fixed columns are frozen or not according to the checkbox at the
                            ' moment the grid is built.
                            If chbCongelarColumnas.Checked Then
                                .Frozen = True
                            Else
                                .Frozen = False
                            End If
                            .Resizable = DataGridViewTriState.True
                            ' The eight amount columns get the current culture's currency format
                            ' with two decimals and are right-aligned; the code and invoice
                            ' columns keep the default format.
                            If IC = dgv_ImporteVenta Or IC = dgv_ImporteVentaMN Or IC = dgv_Anticipo Or IC = dgv_AnticipoMN Or IC = dgv_ACredito Or IC = dgv_ACreditoMN Or IC = dgv_TotalACobrar Or IC = dgv_TotalACobrarMN Then
                                .DefaultCellStyle.Format = "c2"
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                            End If
                        End With
                        dgvMatrizCXC.Columns.Add(TextColumn)
                    ElseIf IC >= dgv_Columnas Then 'Columnas dinámicas
                        'Columna de pago
                        Dim ButtonColumn = New DataGridViewButtonColumn
                        ' Date columns are button columns, so clicking one raises CellClick; each
                        ' button shows its cell's text.
                        With ButtonColumn
                            .HeaderText = arCampos(IC)
                            .Frozen = False
                        End With
                        dgvMatrizCXC.Columns.Add(ButtonColumn)
                    End If
                Next

                'Buscando en todos los registros
                Dim IFColumn As Integer = 0

                'Redimensionando los elementos de la matriz de clientes
                ReDim ArrClientes(ds.Tables("Matriz").Rows.Count)

                'Recorrido de los registros contenidos en el dataset a la tabla de registros
                For Each dr As DataRow In ds.Tables("Matriz").Rows
                    ArrClientes(IFColumn) = dr("Nombre").ToString.Trim
                    ' Values are placed by position, so the columns just created must match the
                    ' table's column count and order.
                    dgvMatrizCXC.Rows.Add(dr.ItemArray)
                    IFColumn = IFColumn + 1
                Next

                'Pintar las celdas
                'Dibujar los colores que indican la fecha vencida
                If ds.Tables("Matriz").Rows.Count > 0 Then
                    'Obtener la fecha actual
                    Dim pFechaActualString = Format(Now, MascaraDeFecha)
                    ' Places the chosen date about six columns into the scrolling area: a date
                    ' header at index 40 makes 34 the first scrolling column. When the date has no
                    ' column the index is -7, the grid rejects it, and the empty Catch leaves the
                    ' scroll position unchanged.
                    Try
                        'Mostrar la fecha actual al inicio del control
                        dgvMatrizCXC.FirstDisplayedScrollingColumnIndex = posFechaActual - 6
                    Catch ex As Exception
                    End Try

                    'Recorrido de las filas que se han encontrado
                    For IFila As Integer = 0 To dgvMatrizCXC.Rows.Count - 1
                        'Recorrido de las columnas que se han encontrado
                        For IC As Integer = 0 To dgvMatrizCXC.Columns.Count - 1
                            'Si existe dato no es nulo, y es una columna dinámica
                            If dgvMatrizCXC(IC, IFila).Value.ToString.Trim > "" And IC >= dgv_ColsFijas Then 'Columnas de fechas operativas
                                ' Cells in columns from index 15 on that hold text are compared as
                                ' text with the machine's current date, not with dtpFechaActual.
                                ' Earlier is overdue and turns OrangeRed, equal is due today and
                                ' turns LightBlue, and later is upcoming and turns LightGreen.
                                ' Picking another day therefore changes which columns load but not
                                ' which cells count as overdue.
                                If dgvMatrizCXC(IC, IFila).Value.ToString.Trim < pFechaActualString Then
                                    dgvMatrizCXC(IC, IFila).Style.BackColor = Color.OrangeRed
                                ElseIf dgvMatrizCXC(IC, IFila).Value.ToString.Trim = pFechaActualString Then
                                    dgvMatrizCXC(IC, IFila).Style.BackColor = Color.LightBlue
                                ElseIf dgvMatrizCXC(IC, IFila).Value.ToString.Trim > pFechaActualString Then
                                    dgvMatrizCXC(IC, IFila).Style.BackColor = Color.LightGreen
                                End If
                            End If
                        Next
                    Next
                End If

            Else 'No hay valores, limpiar el control
                ' Matriz came back without rows; the columns were already removed above.
                dgvMatrizCXC.Rows.Clear()
            End If

            'Ocultar las columnas vacias al final de las fechas
            OcultaColumnasVacias(True)

            'Mostrar la moneda nacional o extranjera, segun esta definido
            If rbtnTodo.Checked Then
                ' New columns are created visible, so the currency view is applied again after
                ' every reload, just after blank date columns are hidden.
                MostrarMonedaExtranjera(True)
                MostrarMonedaNacional(True)
            ElseIf rbtnMonedaExtranjera.Checked Then
                MostrarMonedaExtranjera(True)
                MostrarMonedaNacional(False)
            ElseIf rbtnMonedaNacional.Checked Then
                MostrarMonedaExtranjera(False)
                MostrarMonedaNacional(True)
            End If

            'Autoajustar el ancho de las columnas [puede tardar]
            dgvMatrizCXC.AutoResizeColumns()
            ' AutoResizeColumns just above sizes every column to its content, which can take a
            ' while on wide date ranges; Refresh and DoEvents then let the grid repaint.
            dgvMatrizCXC.Refresh()
            Application.DoEvents()
        Else
            ' Without a Matriz table the grid stays empty from the clear above, while the balance
            ' boxes show the Resumen values.
            MsgBox("No se encontro informacion de creditos.", vbInformation, "NO HAY PAGOS PENDIENTES")
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the four foreign-currency amount columns 3, 5, 7 and 13. The guard uses the
    ''' row count, so nothing changes while the grid has columns but no rows.
    ''' </summary>
    Private Sub MostrarMonedaExtranjera(ByVal Mostrar As Boolean)
        'Ocultar las columnas de moneda extranjera
        If dgvMatrizCXC.Rows.Count > 0 Then
            dgvMatrizCXC.Columns(dgv_ImporteVenta).Visible = Mostrar
            dgvMatrizCXC.Columns(dgv_Anticipo).Visible = Mostrar
            dgvMatrizCXC.Columns(dgv_ACredito).Visible = Mostrar
            dgvMatrizCXC.Columns(dgv_TotalACobrar).Visible = Mostrar
        End If
    End Sub

    ''' <summary>
    ''' Same as above for the national-currency columns 4, 6, 8 and 14.
    ''' </summary>
    Private Sub MostrarMonedaNacional(ByVal Mostrar As Boolean)
        'Ocultar las columnas de moneda nacional
        If dgvMatrizCXC.Rows.Count > 0 Then
            dgvMatrizCXC.Columns(dgv_ImporteVentaMN).Visible = Mostrar
            dgvMatrizCXC.Columns(dgv_AnticipoMN).Visible = Mostrar
            dgvMatrizCXC.Columns(dgv_ACreditoMN).Visible = Mostrar
            dgvMatrizCXC.Columns(dgv_TotalACobrarMN).Visible = Mostrar
        End If
    End Sub

    ''' <summary>
    ''' Loads the instalment for the client, operation date, sale and instalment keys, copies its
    ''' first row into a table shaped by DefinirTablaAbonos, and hands that table to
    ''' clsCapturaDePagos with connection, caja and amount data. Afterwards it returns the end code
    ''' through CodigoDeFin, keeps the change amount and releases the capture control. If no row is
    ''' found the capture still opens, with an empty instalment table.
    ''' </summary>
    Private Sub MuestraLaVentanaDeRegistroDePago(Cliente As Integer, RFCCliente As Object, Credito As Integer, NumeroDeAbono As Integer, TotalAPagar As Decimal, TotalAPagarMN As Decimal, IdVentaE As Integer, IdAbonoE As Integer, ByRef CodigoDeFin As Object)

        Dim ds As New DataSet
        Dim LaFechaActual = dtpFechaDeOperacion.Value
        Dim dtAbonos As New DataTable
        Dim MonedaVenta As String = Nothing
        ' The capture takes the instalment's currency and rate from the row found below.
        Dim TipoDeCambio As Decimal = 1D
        Dim dtAbonosTemporal As New DataTable

        'Obtener la informacion del abono a pagar
        ds = oMantCXC.DSConsultaInformacionBaseXClienteCXCVyA(pBaseDeDatos, pServidor, Cliente, LaFechaActual, IdVentaE, IdAbonoE)

        'Si se encuentra información en el dataset
        If ds.Tables.Contains("AbonosCXC") Then
            'Si se encontraron registros
            If ds.Tables("AbonosCXC").Rows.Count > 0 Then
                'Definir la tabla que va a alojar los datos
                DefinirTablaAbonos(dtAbonosTemporal)
                'Obtener el registro a pagar
                Dim drA1 As DataRow = ds.Tables("AbonosCXC").Rows(0)
                ' Fields are copied one by one into the table built by DefinirTablaAbonos;
                ' MonedaVenta in the source becomes Moneda here.
                Dim drA2 As DataRow = dtAbonosTemporal.NewRow
                drA2("IdVentaE") = drA1("IdVentaE")
                drA2("IdAbonoE") = drA1("IdAbonoE")
                drA2("FechaDeCobro") = drA1("FechaDeCobro")
                drA2("TotalACobrar") = drA1("TotalACobrar")
                drA2("TotalACobrarMN") = drA1("TotalACobrarMN")
                drA2("Moneda") = drA1("MonedaVenta")
                drA2("TipoCambio") = drA1("TipoCambio")
                drA2("DiasVencidos") = drA1("DiasVencidos")
                drA2("Abono") = drA1("Abono")
                drA2("AbonoMN") = drA1("AbonoMN")
                drA2("Interes") = drA1("Interes")
                drA2("InteresMN") = drA1("InteresMN")
                drA2("InteresMoratorio") = drA1("InteresMoratorio")
                drA2("InteresMoratorioMN") = drA1("InteresMoratorioMN")
                drA2("GastosCobranza") = drA1("GastosCobranza")
                drA2("GastosCobranzaMN") = drA1("GastosCobranzaMN")
                drA2("BonificacionI") = drA1("BonificacionI")
                drA2("BonificacionIMN") = drA1("BonificacionIMN")
                drA2("BonificacionIM") = drA1("BonificacionIM")
                drA2("BonificacionIMMN") = drA1("BonificacionIMMN")
                drA2("BonificacionGC") = drA1("BonificacionGC")
                drA2("BonificacionGCMN") = drA1("BonificacionGCMN")
                drA2("Saldo") = drA1("Saldo")
                drA2("SaldoMN") = drA1("SaldoMN")
                drA2("VersionFactura") = drA1("VersionFactura")
                MonedaVenta = drA1("MonedaVenta")
                TipoDeCambio = drA1("TipoCambio")

                dtAbonosTemporal.Rows.Add(drA2)

                'Asignar el registro modificado a la tabla original
                dtAbonos = dtAbonosTemporal
            End If
        Else
            ' A missing table only warns; the capture below still runs.
            MsgBox("No se ha encontrado informacion del cliente especificado.", vbOKOnly + vbExclamation, "CREDITOS VIGENTES")
        End If

        'Mostrar la ventana para realizar capturas de pagos
        Dim ctlCapturaDePago As New clsCapturaDePagos

        'Configuracion de conexcion con la base de datos
        ctlCapturaDePago.Servidor = pServidor
        ctlCapturaDePago.BaseDeDatos = pBaseDeDatos
        ctlCapturaDePago.Almacen = pAlmacen
        ' The caja is read again from the combo rather than from CajaSeleccionada.
        ctlCapturaDePago.Caja = cmbCaja.SelectedValue

        'Configuracion de variables de captura
        ctlCapturaDePago.TipoDeDocumento = "P"
        ctlCapturaDePago.DGyCP = pDGyCP
        ctlCapturaDePago.MonedaNacional = pMonedaNacional
        ctlCapturaDePago.MonedaVenta = MonedaVenta
        ctlCapturaDePago.TipoCambio = TipoDeCambio
        ctlCapturaDePago.Cliente = Cliente
        ' The RFCCliente argument is not forwarded; RFC and Regimen are sent as Nothing.
        ctlCapturaDePago.RFC = Nothing
        ctlCapturaDePago.Regimen = Nothing

        'Propiedades Nuevas
        ctlCapturaDePago.IdVentaE = IdVentaE
        ctlCapturaDePago.IdPagoE = NumeroDeAbono
        ctlCapturaDePago.NombreDeUsuario = pNombreDeUsuario
        ctlCapturaDePago.ProgramaOrigen = "CD"

        'Variables de captura
        ctlCapturaDePago.AbonosAPagar = dtAbonos
        ctlCapturaDePago.TotalAPagar = TotalAPagar
        ctlCapturaDePago.TotalAPagarMN = TotalAPagarMN

        'Solicitar que se ejecute el proceso de captura
        ctlCapturaDePago.CapturarInformacion()

        'Actualizar el codigo de retorno del proceso
        CodigoDeFin = ctlCapturaDePago.CodigoDeFin

        'Evaluar el proceso que regresa la informacion
        If CodigoDeFin = "CANCELADO" Then
            ' Finalizar runs on every path. An end code other than CANCELADO and NORMAL also sets
            ' Me.Tag to ERROR, where the host can see it.
            ctlCapturaDePago.Finalizar()
        Else
            pCambio = ctlCapturaDePago.Cambio
            If CodigoDeFin <> "NORMAL" Then
                Me.Tag = "ERROR"
            End If
            ctlCapturaDePago.Finalizar()
        End If

        'Dependiendo del valor de regreso desplegar un mensaje
        If CodigoDeFin = "NORMAL" Then
            ' Only NORMAL stores the end code in pCodigoDeFin, and the change is read again after
            ' Finalizar.
            pCambio = ctlCapturaDePago.Cambio
            pCodigoDeFin = CodigoDeFin
            Select Case CodigoDeFin
                Case "CANCELADO"
                Case "NORMAL"
                Case "CREDITO"
                Case "GNDC"
            End Select
        End If

        'Liberar la memoria del control
        ctlCapturaDePago = Nothing

    End Sub

    'Ocultar en el grid aquellas columnas.
    Private Sub OcultaColumnasVacias(ByVal Ocultar As Boolean)
        'Recorrido de campos
        For IC As Integer = dgv_Columnas To dgvMatrizCXC.Columns.Count - 1
            'Bandera general
            Dim BanderaGeneral = True
            'Recorrido de las filas que se han encontrado
            For IFila As Integer = 0 To dgvMatrizCXC.Rows.Count - 1
                'Si existe dato no es nulo, y es una columna dinámica
                If dgvMatrizCXC(IC, IFila).Value.ToString.Trim > "" And IC >= dgv_ColsFijas Then 'Columnas de fechas operativas
                    ' A single non-blank cell in any row keeps the column out of the hide step.
                    BanderaGeneral = False 'No ocultar la columna
                End If
            Next
            ' Columns blank in every row are hidden when Ocultar is True and shown when it is
            ' False; columns with data are left as they are. The scan starts at index 15. For
            ' example, with three rows all blank in one date column, that column is hidden.
            If BanderaGeneral Then
                If Ocultar Then
                    dgvMatrizCXC.Columns(IC).Visible = False
                Else
                    dgvMatrizCXC.Columns(IC).Visible = True
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sets the three national-currency amount columns and the invoice columns 10 to 12 visible to
    ''' the argument itself, so True shows them and False hides them. It has no guard of its own;
    ''' the freeze handler checks ColumnCount before calling it.
    ''' </summary>
    Private Sub OcultarColumnasPrioritarias(ByVal Ocultar As Boolean)
        dgvMatrizCXC.Columns(dgv_ImporteVentaMN).Visible = Ocultar
        dgvMatrizCXC.Columns(dgv_AnticipoMN).Visible = Ocultar
        dgvMatrizCXC.Columns(dgv_ACreditoMN).Visible = Ocultar
        dgvMatrizCXC.Columns(dgv_VFactura).Visible = Ocultar
        dgvMatrizCXC.Columns(dgv_LFactura).Visible = Ocultar
        dgvMatrizCXC.Columns(dgv_NFactura).Visible = Ocultar
    End Sub

    ''' <summary>
    ''' Offers receipt, note or invoice output for a paid instalment through
    ''' frmSeleccionDeImpresion. The client, regime, CFDI version and use are sent first, and the
    ''' dialog's answer selects the output.
    ''' </summary>
    Private Sub RegistrarElPagoDelAbono(Cliente As Integer, PersonaFoM As String, UsoCFDICliente As String, ImprimirTicket As String, Credito As Integer, NumeroDeAbono As Integer, TotalAPagar As Decimal, VersionCFDI As Object, IdVentaE As Integer)

        Dim oConsCatSAT As New clsGARLERA7N.clsConsCatSAT
        Dim TipoDeRelacionCFDI As String = ""
        Dim UUIDsRelacionados(,) As Object
        Dim IdVentaR As Integer = 0

        'Ventana para seleccionar los que se van a imprimir        
        Dim VentanaDeSeleccionDeImpresion As New frmSeleccionDeImpresion

        'Enviar la clave del cliente, la versión del cfdi, el regimen fiscal del cliente y el uso del cfdi
        With VentanaDeSeleccionDeImpresion

            'Configuracion de la conexion
            .UcSeleccionDeImpresion1.Servidor = pServidor
            .UcSeleccionDeImpresion1.BaseDeDatos = pBaseDeDatos
            .UcSeleccionDeImpresion1.DGyPC = pDGyCP

            'Estructura de la venta
            .UcSeleccionDeImpresion1.VentaOAbono = "A"
            .UcSeleccionDeImpresion1.Cliente = Cliente
            ' Sends the field pRegimenACT as the regime.
            .UcSeleccionDeImpresion1.RegimenFiscal = pRegimenACT
            .UcSeleccionDeImpresion1.VersionCFDI = VersionCFDI
            .UcSeleccionDeImpresion1.UsoCFDI = UsoCFDICliente
            'Centrar el formulario de seleccion de impresora
            .StartPosition = FormStartPosition.CenterScreen
            ' ShowDialog blocks, so the values read below are the user's final choices.
            .ShowDialog()
            'Recuperar los UUID si fuera necesario
            TipoDeRelacionCFDI = .UcSeleccionDeImpresion1.TipoDeRelacion
            ' The relation type, the related UUIDs and a possibly edited UsoCFDI are read back
            ' after the dialog closes and feed the invoice branch.
            UUIDsRelacionados = .UcSeleccionDeImpresion1.UUIDRelacionados
            UsoCFDICliente = .UcSeleccionDeImpresion1.UsoCFDI
            'Analizar la respesta
            Select Case .UcSeleccionDeImpresion1.Respuesta
                Case 1 'Solo comprobante
                    ' Answer 1 produces the payment receipt for the credit.
                    GenerarComprobanteDePago(Application.StartupPath, Credito)
                Case 2 'Solo nota
                    ' Answer 2 prints the note for the sale key.
                    GenerarNota(Application.StartupPath, IdVentaE)
                Case 3 'Facturacion con CFDI40 y Complementos de Pago
                    Select Case VersionCFDI
                        Case "3.3", "4.0"
                            ' Both 3.3 and 4.0 take this branch. The use and the UUID rows are
                            ' written before the invoice is generated.
                            Dim VersionDeDemostracion As Boolean = pFacturacionDePrueba
                            'Actualizar Uso del CFDI por cliente
                            ActualizaUsoCFDIxCliente(Cliente, UsoCFDICliente)
                            'Actualizar el UUID de forma global y en la base de datos
                            UUIDRelacionados(TipoDeRelacionCFDI, UUIDsRelacionados, IdVentaE, IdVentaR)
                            'Emitir la factura con complemento de pago
                            GenerarFacturaConComplementoDePago(Credito, NumeroDeAbono, VersionDeDemostracion, VersionCFDI)
                        ' Any other version falls back to the payment receipt.
                        Case Else
                            GenerarComprobanteDePago(Application.StartupPath, Credito)
                    End Select

                Case 0 'Cancelado
            End Select
        End With

    End Sub

    ''' <summary>
    ''' Offers ticket printing after a successful payment, then prints according to the dialog's
    ''' answer.
    ''' </summary>
    Private Sub SeleccionarImpresion(IdVentaE As Integer)

        Dim FormaPagoDelCliente As Integer = 0  'Esta en 0 porque no hay cliente seleccionado

        'VentanaDeSeleccionDeImpresion
        Dim frmSeleccionDeImpresion1 As New frmSeleccionDeImpresion
        With frmSeleccionDeImpresion1
            'Configuracion de la conexion
            .UcSeleccionDeImpresion1.Servidor = pServidor
            .UcSeleccionDeImpresion1.BaseDeDatos = pBaseDeDatos
            .UcSeleccionDeImpresion1.DGyPC = pDGyCP
            'Estructura de la venta
            .UcSeleccionDeImpresion1.VentaOAbono = "A"
            ' Cliente receives 0 here.
            .UcSeleccionDeImpresion1.Cliente = FormaPagoDelCliente
            ' Only the ticket option is enabled, although answer 2 is still handled below.
            .UcSeleccionDeImpresion1.HabilitarSinImpresion = False
            .UcSeleccionDeImpresion1.HabilitarTicket = True
            .UcSeleccionDeImpresion1.HabilitarNota = False
            .UcSeleccionDeImpresion1.HabilitarFactura = False
            .StartPosition = FormStartPosition.CenterParent 'Focus al formulario al crearse en un ventana independiente
            .ShowDialog() 'Control modal, impidiendo continuar hasta que la ventana sea cerrada
            'Analizar la respesta
            Select Case .UcSeleccionDeImpresion1.Respuesta
                Case 1 'Solo ticket y factura electrónica de publico en general
                    ' Answer 1 prints the ticket for the key received, which the cell-click
                    ' handler takes from the credit column.
                    GenerarTicket(Application.StartupPath, IdVentaE)
                Case 2 'Solo nota
                    GenerarNota(Application.StartupPath, IdVentaE)
                ' Answers 0 and 3 take no action.
                Case 0 'Cancelado
                Case 3 'Facturacion
            End Select
        End With

    End Sub

    ''' <summary>
    ''' Writes one relation row per related document. The array holds the document in its second
    ''' dimension: element (0, i) is the related sale, (3, i) is its UUID, and i itself is sent as
    ''' the sequence. With three related documents UBound gives 2 and three rows are written. A NOK
    ''' result shows a message but the loop continues, and because IdVentaR is ByVal the caller
    ''' never sees the value set here.
    ''' </summary>
    Private Sub UUIDRelacionados(TipoDeRelacionCFDI As Object, UUIDsRelacionados As Object, IdVentaE As Integer, IdVentaR As Integer)

        Dim oMantOpCaja As New clsMantOpCaja
        Dim drResult As OleDbDataReader = Nothing
        Dim UUIDActual As String = ""

        ' Nothing means the dialog returned no related documents, and no row is written.
        If Not IsNothing(UUIDsRelacionados) Then
            For IUUID = 0 To UBound(UUIDsRelacionados, 2)
                IdVentaR = UUIDsRelacionados(0, IUUID)
                UUIDActual = UUIDsRelacionados(3, IUUID)
                drResult = oMantOpCaja.UUIDsRelacionados(pBaseDeDatos, pServidor, IdVentaE, IUUID, TipoDeRelacionCFDI, IdVentaR, UUIDActual)
                If drResult.HasRows Then
                    drResult.Read()
                    If drResult("Resultado") = "NOK" Then
                        MsgBox("Ocurrio un error al actualizar UUIDs relacionados en la base de datos. Notifique al encargado del sistema.", vbCritical, "ERROR AL ACTUALIZAR UUIDs RELACIONADOS EN LA BASE DE DATOS")
                    End If
                End If
                drResult.Close()
            Next
        End If

    End Sub

End Class

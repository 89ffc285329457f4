Imports System.IO.Ports
Imports System.Drawing.Printing
Imports clsAVI7N

Partial Public Class ucCaja
    Inherits System.Windows.Forms.UserControl

#Region "     DATOS GENERALES ALMACENADOS EN EL PERFIL XML PARA OPERACION DEL UC            "


    Public Property FechaDeOperacion() As Date
        Get
            Return (pFechaDeOperacion)
        End Get
        Set(ByVal value As Date)
            pFechaDeOperacion = value
        End Set
    End Property
    ''' <summary>
    ''' Write-only; the setter also shows the number in tbAlmacen through an implicit
    ''' Integer-to-String conversion.
    ''' </summary>
    Public WriteOnly Property Almacen() As Integer
        Set(ByVal value As Integer)
            pAlmacen = value
            tbAlmacen.Text = pAlmacen
        End Set
    End Property
    Public WriteOnly Property AlmacenNombre() As String
        Set(ByVal value As String)
            pAlmacenNombre = value
        End Set
    End Property

    ''' <summary>
    ''' Readable, unlike Almacen; the setter echoes the register number into tbCaja the same way.
    ''' </summary>
    Public Property Caja() As Integer
        Get
            Return (pCaja)
        End Get
        Set(ByVal value As Integer)
            pCaja = value
            tbCaja.Text = pCaja
        End Set
    End Property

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
    Public WriteOnly Property MonedaNacional() As String
        Set(ByVal value As String)
            pMonedaNacional = value
        End Set
    End Property
    ''' <summary>
    ''' Write-only; stores the DataSet reference in pDGyCP.
    ''' </summary>
    Public WriteOnly Property DGyCP() As DataSet
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property
    Public WriteOnly Property NombreDeUsuario() As String
        Set(ByVal value As String)
            pNombreDeUsuario = value
        End Set
    End Property
    Public WriteOnly Property ManejaSistemaDePuntos() As Boolean
        Set(ByVal value As Boolean)
            pManejaSistemaDePuntos = value
        End Set
    End Property
    Public WriteOnly Property VersionDeDemostracion() As Boolean
        Set(ByVal value As Boolean)
            pVersionDeDemostracion = value
        End Set
    End Property
    Public WriteOnly Property Usuario() As String
        Set(ByVal value As String)
            pUsuario = value
        End Set
    End Property
    Public WriteOnly Property Password() As String
        Set(ByVal value As String)
            pPassword = value
        End Set
    End Property
    Public WriteOnly Property Prefijo() As String
        Set(ByVal value As String)
            pPrefijo = value
        End Set
    End Property
    Public WriteOnly Property RutaDeReportes() As String
        Set(ByVal value As String)
            pRutaDeReportes = value
        End Set
    End Property

    Public WriteOnly Property VigenciaDeCotizacionesEnDias() As Integer
        Set(ByVal value As Integer)
            pVigenciaDeCotizacionesEnDias = value
        End Set
    End Property
    Public WriteOnly Property ClienteGenerico() As Integer
        Set(ByVal value As Integer)
            pClienteGenerico = value
        End Set
    End Property

    Public WriteOnly Property VersionFactura() As String
        Set(ByVal value As String)
            pVersionFactura = value
        End Set
    End Property
    Public Property ImpresoraT1() As String
        Get
            Return (pImpresoraT1)
        End Get
        Set(ByVal value As String)
            pImpresoraT1 = value
        End Set
    End Property

    Public Property ITT48() As Boolean
        Get
            Return (pITT48)
        End Get
        Set(ByVal value As Boolean)
            pITT48 = value
        End Set
    End Property
    Public Property ITT58() As Boolean
        Get
            Return (pITT58)
        End Get
        Set(ByVal value As Boolean)
            pITT58 = value
        End Set
    End Property
    Public Property ITT80() As Boolean
        Get
            Return (pITT80)
        End Get
        Set(ByVal value As Boolean)
            pITT80 = value
        End Set
    End Property
    Public Property ITTMAC()
        Get
            Return (pITTMAC)
        End Get
        Set(ByVal value)
            pITTMAC = value
        End Set
    End Property
    ''' <summary>
    ''' Second thermal printer name; per-product labels can only be turned on when this is non-blank
    ''' after trimming, so a name of only spaces counts as empty.
    ''' </summary>
    Public Property ImpresoraT2() As String
        Get
            Return (pImpresoraT2)
        End Get
        Set(ByVal value As String)
            pImpresoraT2 = value
        End Set
    End Property
    Public Property IEIMT() As Boolean
        Get
            Return (pIEIMT)
        End Get
        Set(ByVal value As Boolean)
            pIEIMT = value
        End Set
    End Property
    Public Property IMT48() As Boolean
        Get
            Return (pIMT48)
        End Get
        Set(ByVal value As Boolean)
            pIMT48 = value
        End Set
    End Property
    Public Property IMT58() As Boolean
        Get
            Return (pIMT58)
        End Get
        Set(ByVal value As Boolean)
            pIMT58 = value
        End Set
    End Property
    Public Property IMT80() As Boolean
        Get
            Return (pIMT80)
        End Get
        Set(ByVal value As Boolean)
            pIMT80 = value
        End Set
    End Property
    Public Property IMTMAC()
        Get
            Return (pIMTMAC)
        End Get
        Set(ByVal value)
            pIMTMAC = value
        End Set
    End Property
    Public Property ImpresoraD() As String
        Get
            Return (pImpresoraD)
        End Get
        Set(ByVal value As String)
            pImpresoraD = value
        End Set
    End Property
    Public Property IDMAC()
        Get
            Return (pIDMAC)
        End Get
        Set(ByVal value)
            pIDMAC = value
        End Set
    End Property
    Public Property UsarBascula() As Boolean
        Get
            Return (pUsarBascula)
        End Get
        Set(ByVal value As Boolean)
            pUsarBascula = value
        End Set
    End Property
    Public Property Puerto()
        Get
            Return (pPuerto)
        End Get
        Set(ByVal value)
            pPuerto = value
        End Set
    End Property
    Public Property VendorId() As Integer
        Get
            Return (pVendorId)
        End Get
        Set(ByVal value As Integer)
            pVendorId = value
        End Set
    End Property
    Public Property ProductId() As Integer
        Get
            Return (pProductId)
        End Get
        Set(ByVal value As Integer)
            pProductId = value
        End Set
    End Property
    Public Property BaudRate() As Integer
        Get
            Return (pBaudRate)
        End Get
        Set(ByVal value As Integer)
            pBaudRate = value
        End Set
    End Property
    Public Property Datos()
        Get
            Return (pDatos)
        End Get
        Set(ByVal value)
            pDatos = value
        End Set
    End Property
    Public Property NStopBits() As Integer
        Get
            Return (pStopBits)
        End Get
        Set(ByVal value As Integer)
            pStopBits = value
        End Set
    End Property

    Public Property Paridad()
        Get
            Return (pParidad)
        End Get
        Set(ByVal value)
            pParidad = value
        End Set
    End Property
    Public Property Handshake()
        Get
            Return (pHandshake)
        End Get
        Set(ByVal value)
            pHandshake = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Per-product label toggle: turning it on needs a label printer in ImpresoraT2, and every
    ''' outcome is saved as a preference.
    ''' </summary>
    Private Sub chbEtiquetaPorProducto_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbEtiquetaPorProducto.CheckedChanged
        If chbEtiquetaPorProducto.Checked Then

            If ImpresoraT2.Trim.Length > 0 Then
                chbEtiquetaPorProducto.BackColor = Color.LightGreen
                pEtiquetaXP = True
                dgvCaja.Columns(36).Visible = True
            Else
                ' With no printer, the user is warned and the box is unchecked. Setting Checked to
                ' False re-enters this handler, whose Else branch resets the colour and saves
                ' state 0 before this call continues and saves 0 again.
                MsgBox("Debe especificar una impresora de etiquetas como impresora termica 2", MsgBoxStyle.Exclamation, "IMPRESORA DE ETIQUETAS")
                chbEtiquetaPorProducto.Checked = False
                pEtiquetaXP = False
                dgvCaja.Columns(36).Visible = False
            End If

        Else
            chbEtiquetaPorProducto.BackColor = SystemColors.Control
            pEtiquetaXP = False
            dgvCaja.Columns(36).Visible = False
        End If
        ' Saved under application AVI7, section CAJ, key EPP, so it runs whether the toggle was
        ' accepted, refused or cleared.
        SaveSetting("AVI7", "CAJ", "EPP", chbEtiquetaPorProducto.CheckState)

    End Sub
    ''' <summary>
    ''' Switches between national and foreign-currency sales and sets pMonedaVenta and pTdCSel for
    ''' the rest of the sale.
    ''' </summary>
    Private Sub chbMonedaNacional_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbMonedaNacional.CheckedChanged
        If chbMonedaNacional.Checked = True Then
            cmbMoneda.Enabled = False
            cmbMoneda.Visible = False
            ' Clearing the selection leaves no foreign currency chosen while the combo is hidden.
            cmbMoneda.SelectedIndex = -1

            tbMonedaNacional.Visible = True
            pMonedaVenta = pMON
            ' National currency always uses a rate of 1.
            pTdCSel = 1
        Else
            cmbMoneda.Enabled = True
            cmbMoneda.Visible = True
            ' Selecting the first item makes SelectedValue available for the lookup below, so
            ' unchecking always starts from the first listed currency.
            If cmbMoneda.Items.Count > 0 Then cmbMoneda.SelectedIndex = 0
            tbMonedaNacional.Visible = False
            If cmbMoneda.Items.Count > 0 Then
                Dim Hmo As New clsALVIVIO.clsMantHistoricoMonedas
                Dim ConsultaCmd As OleDb.OleDbDataReader = Nothing
                ' Only the first row of the returned reader is read. If it has no rows,
                ' pMonedaVenta and pTdCSel keep whatever values they held before.
                ConsultaCmd = Hmo.TipoDeCambioPorMoneda(pBaseDeDatos, pServidor, cmbMoneda.SelectedValue)

                If ConsultaCmd.HasRows = True Then
                    ConsultaCmd.Read()
                    Dim Fecha = ConsultaCmd("Fecha")
                    Dim hora = ConsultaCmd("Hora")
                    Dim TcC As Decimal = ConsultaCmd("ValorDeCompra")
                    Dim TcV As Decimal = ConsultaCmd("ValorDeVenta")
                    Dim TcP As Decimal = ConsultaCmd("ValorPromedio")
                    pMonedaVenta = ConsultaCmd("Moneda").ToString.Trim
                    ' Flags are tested in order buy, sell, average, so the first true one wins.
                    ' For example, UsarVC false, UsarVV true and ValorDeVenta 17.25 gives pTdCSel
                    ' = 17.25. If none is true, pTdCSel is left unchanged.
                    If ConsultaCmd("UsarVC") Then
                        pTdCSel = ConsultaCmd("ValorDeCompra")
                    ElseIf ConsultaCmd("UsarVV") Then
                        pTdCSel = ConsultaCmd("ValorDeVenta")
                    ElseIf ConsultaCmd("UsarVP") Then
                        pTdCSel = ConsultaCmd("ValorPromedio")
                    End If

                End If
                ConsultaCmd.Close()
                ' The warning is shown whenever currencies exist, even if no rate row was found.
                ' The format gives group separators and two to four decimals: 17.5 shows as 17.50
                ' and 1234.56789 as 1,234.5679.
                MsgBox("Verifique el tipo de cambio si su venta sera en moneda extranjera." & vbNewLine & vbNewLine & _
                       "Moneda seleccionada [" & pMonedaVenta.trim & "]. TipoDeCambio [" & Format(pTdCSel, "###,###,###,##0.00##") & "]", vbExclamation, "VENTA EN MONEDA EXTRANJERA")
            Else
                ' With an empty currency list, the sale falls back to national currency at rate 1
                ' even though the box is unchecked.
                pMonedaVenta = pMON
                pTdCSel = 1
            End If
        End If

    End Sub

    ''' <summary>
    ''' Manual-entry toggle; orange-red marks manual mode.
    ''' </summary>
    Private Sub chbProcesarManual_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbProcesarManual.CheckedChanged
        ' Stored under AVI7, section OPVIS, key manual, before the mode field and colours are
        ' updated.
        SaveSetting("AVI7", "OPVIS", "manual", chbProcesarManual.CheckState)
        ModoDeOperacion = chbProcesarManual.CheckState
        If chbProcesarManual.Checked = True Then
            chbProcesarManual.BackColor = Color.OrangeRed

        Else
            chbProcesarManual.BackColor = SystemColors.Control
        End If
        ' Focus is handed back to the capture box, or to the price combo if capture is disabled,
        ' so entry can continue without leaving focus on the checkbox.
        If tbCaptura.Enabled = True Then
            tbCaptura.Select()
            tbCaptura.Focus()
        ElseIf cboPrecio.Enabled = True Then
            cboPrecio.Select()
            cboPrecio.Focus()
        End If


    End Sub

    ''' <summary>
    ''' Checking only sets the flag and colour; the keyboards are not shown here. Unchecking hides
    ''' and disables all three keyboards at once.
    ''' </summary>
    Private Sub chbTecladoEnPantalla_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbTecladoEnPantalla.CheckedChanged
        If chbTecladoEnPantalla.Checked = True Then
            pTecladoEnPantalla = True
            chbTecladoEnPantalla.BackColor = Color.LightGreen
        Else
            pTecladoEnPantalla = False

            chbTecladoEnPantalla.BackColor = SystemColors.Control
            UcTecladoNumerico1.Visible = False
            UcTecladoNumerico1.Enabled = False
            UcTecladoAlfanumerico1.Visible = False
            UcTecladoAlfanumerico1.Enabled = False
            UcTeclaEnter1.Visible = False
            UcTeclaEnter1.Enabled = False
        End If
        ' Stored under AVI7, section COT, key TEP.
        SaveSetting("AVI7", "COT", "TEP", chbTecladoEnPantalla.CheckState)
        ' Runs on both branches so each keyboard control's own flag always matches the toggle.
        UcTecladoNumerico1.TecladoNEP = chbTecladoEnPantalla.Checked
        UcTecladoAlfanumerico1.TecladoANEP = chbTecladoEnPantalla.Checked
        UcTeclaEnter1.TecladoEEP = chbTecladoEnPantalla.Checked
    End Sub

End Class

Imports MiveRa
Imports pr = clsProcGenerales.ProcGeneralesCls
Imports clsAVI7N
Imports System.Drawing.Printing

Partial Public Class ucCotizador
    Inherits System.Windows.Forms.UserControl

    Private WithEvents serialPort As New System.IO.Ports.SerialPort
    Private WithEvents timer As New System.Windows.Forms.Timer

#Region "PARAMETROS Y PROPIEDADES"

    ''' <summary>
    ''' Stores the operating date and shows it in tbFechaOperacion as a two-digit day, a two-digit
    ''' month and a four-digit year separated by dashes. Only the text box is formatted; the stored
    ''' Date keeps its time part.
    ''' </summary>
    Public Property FechaDeOperacion() As Date
        Get
            Return pFechaDeOperacion
        End Get
        Set(ByVal value As Date)
            pFechaDeOperacion = value
            tbFechaOperacion.Text = Format(pFechaDeOperacion, "dd-MM-yyyy")
        End Set
    End Property
    ''' <summary>
    ''' The Integer is assigned straight to tbAlmacen.Text and converted to its digits implicitly,
    ''' which compiles only with Option Strict off. The property is write-only, so the value can be
    ''' set from outside but not read back.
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
    ''' Works like Almacen, writing the number into tbCotizador, but it can also be read back.
    ''' </summary>
    Public Property Cotizador() As Integer
        Get
            Return pCotizador
        End Get
        Set(ByVal value As Integer)
            pCotizador = value
            tbCotizador.Text = pCotizador
        End Set
    End Property
    ''' <summary>
    ''' Servidor and BaseDeDatos are passed to TipoDeCambioPorMoneda when chbMonedaNacional is
    ''' unchecked. They must be set before that happens, or the exchange-rate lookup gets empty
    ''' connection data.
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
    Public WriteOnly Property MonedaNacional() As String
        Set(ByVal value As String)
            pMonedaNacional = value
        End Set
    End Property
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
    Public Property ImpresoraT1() As String
        Get
            Return pImpresoraT1
        End Get
        Set(ByVal value As String)
            pImpresoraT1 = value
        End Set
    End Property
    Public Property TipoDeImpresoraTT() As String
        Get
            Return pTipoDeImpresoraTT
        End Get
        Set(ByVal value As String)
            pTipoDeImpresoraTT = value
        End Set
    End Property
    Public Property ITT48() As Boolean
        Get
            Return pITT48
        End Get
        Set(ByVal value As Boolean)
            pITT48 = value
        End Set
    End Property
    Public Property ITT58() As Boolean
        Get
            Return pITT58
        End Get
        Set(ByVal value As Boolean)
            pITT58 = value
        End Set
    End Property
    Public Property ITT80() As Boolean
        Get
            Return pITT80
        End Get
        Set(ByVal value As Boolean)
            pITT80 = value
        End Set
    End Property

    ''' <summary>
    ''' chbEtiquetaPorProducto calls Trim on this name when checked, so the name must not be Nothing
    ''' by then. An empty or all-space name makes the handler refuse label-per-product mode.
    ''' </summary>
    Public Property ImpresoraT2() As String
        Get
            Return pImpresoraT2
        End Get
        Set(ByVal value As String)
            pImpresoraT2 = value
        End Set
    End Property
    Public Property TipoDeImpresoraMT() As String
        Get
            Return pTipoDeImpresoraMT
        End Get
        Set(ByVal value As String)
            pTipoDeImpresoraMT = value
        End Set
    End Property
    Public Property IEIMT() As Boolean
        Get
            Return pIEIMT
        End Get
        Set(ByVal value As Boolean)
            pIEIMT = value
        End Set
    End Property
    Public Property IMT48() As Boolean
        Get
            Return pIMT48
        End Get
        Set(ByVal value As Boolean)
            pIMT48 = value
        End Set
    End Property
    Public Property IMT58() As Boolean
        Get
            Return pIMT58
        End Get
        Set(ByVal value As Boolean)
            pIMT58 = value
        End Set
    End Property
    Public Property IMT80() As Boolean
        Get
            Return pIMT80
        End Get
        Set(ByVal value As Boolean)
            pIMT80 = value
        End Set
    End Property
    Public Property ImpresoraD() As String
        Get
            Return pImpresoraD
        End Get
        Set(ByVal value As String)
            pImpresoraD = value
        End Set
    End Property
    Public Property TipoDeImpresoraD() As String
        Get
            Return pTipoDeImpresoraD
        End Get
        Set(ByVal value As String)
            pTipoDeImpresoraD = value
        End Set
    End Property
    Public Property UsarBascula() As Boolean
        Get
            Return pUsarBascula
        End Get
        Set(ByVal value As Boolean)
            pUsarBascula = value
        End Set
    End Property
    ''' <summary>
    ''' Puerto, Datos, Paridad and Handshake have no As clause, so they store Object and accept any
    ''' value. BaudRate alone is typed as Integer.
    ''' </summary>
    Property Puerto()
        Get
            Return pPuerto
        End Get
        Set(value)
            pPuerto = value
        End Set
    End Property
    Property BaudRate() As Integer
        Get
            Return pBaudRate
        End Get
        Set(ByVal value As Integer)
            pBaudRate = value
        End Set
    End Property
    Property Datos()
        Get
            Return pDatos
        End Get
        Set(value)
            pDatos = value
        End Set
    End Property
    Property Paridad()
        Get
            Return pParidad
        End Get
        Set(value)
            pParidad = value
        End Set
    End Property
    Property Handshake()
        Get
            Return pHandshake
        End Get
        Set(value)
            pHandshake = value
        End Set
    End Property

#End Region

#Region "CONTROLES USUARIO"

#Region "CheckBox: Etiqueta por Producto"

    ''' <summary>
    ''' Turns label-per-product mode on or off and shows or hides grid column 36 to match. The mode
    ''' is allowed only when ImpresoraT2 names a printer.
    ''' </summary>
    Private Sub chbEtiquetaPorProducto_CheckedChanged(sender As Object, e As EventArgs) Handles chbEtiquetaPorProducto.CheckedChanged
        If chbEtiquetaPorProducto.Checked Then
            If ImpresoraT2.Trim.Length > 0 Then
                chbEtiquetaPorProducto.BackColor = Drawing.Color.LightGreen
                pEtiquetaXP = True
                dgvCaja.Columns.Item(36).Visible = True 'Columna de Conteo de Etiquetas
            Else
                MsgBox("Debe especificar una impresora de etiquetas como impresora termica 2", MsgBoxStyle.Exclamation, "IMPRESORA DE ETIQUETAS")
                ' Clearing Checked inside its own handler raises CheckedChanged again. That nested
                ' call runs the Else branch and saves the unchecked state before this call
                ' continues, so the state is saved twice.
                chbEtiquetaPorProducto.Checked = False
                pEtiquetaXP = False
                dgvCaja.Columns.Item(36).Visible = False 'Columna de Conteo de Etiquetas
            End If
        Else
            chbEtiquetaPorProducto.BackColor = SystemColors.Control
            pEtiquetaXP = False
            dgvCaja.Columns.Item(36).Visible = False 'Columna de Conteo de Etiquetas
        End If

        ' SaveSetting writes the CheckState as an integer (0 unchecked, 1 checked) under
        ' application AVI7, section COT, key EPP. It is saved on every change, including when a
        ' check was refused.
        SaveSetting("AVI7", "COT", "EPP", chbEtiquetaPorProducto.CheckState)

    End Sub

#End Region

#Region "CheckBox: Moneda Nacional"

    ''' <summary>
    ''' Checked means the quote uses the national currency at a rate of 1. Unchecked shows the
    ''' currency list, selects its first entry and loads that currency's latest exchange rate from
    ''' the database.
    ''' </summary>
    Private Sub chbMonedaNacional_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbMonedaNacional.CheckedChanged

        If chbMonedaNacional.Checked Then 'MON
            cmbMoneda.Enabled = False
            cmbMoneda.Visible = False
            ' Index -1 clears the selection while the list is hidden and disabled.
            cmbMoneda.SelectedIndex = -1

            tbMonedaNacional.Visible = True

            pMonedaCotizacion = pMON
            pTdCSel = 1

        Else
            cmbMoneda.Enabled = True
            cmbMoneda.Visible = True
            ' The rate lookup below uses the first listed currency only, because SelectedValue is
            ' read right after index 0 is chosen.
            If cmbMoneda.Items.Count > 0 Then cmbMoneda.SelectedIndex = 0

            tbMonedaNacional.Visible = False

            If cmbMoneda.Items.Count > 0 Then

                Dim TC As New clsALVIVIO.clsMantHistoricoMonedas
                Dim drDS As OleDb.OleDbDataReader

                drDS = Nothing
                drDS = TC.TipoDeCambioPorMoneda(pBaseDeDatos, pServidor, cmbMoneda.SelectedValue)

                Dim dFecha, tHora As Object, dvenR, dveNt, dPromedioR As Decimal
                ' When the reader has no rows, pMonedaCotizacion and pTdCSel keep their earlier
                ' values, and the message below shows those old values.
                If drDS.HasRows Then
                    drDS.Read()
                    dFecha = drDS.Item("Fecha")
                    tHora = drDS.Item("Hora")
                    dvenR = drDS.Item("ValorDeCompra")
                    dveNt = drDS.Item("ValorDeVenta")
                    dPromedioR = drDS.Item("ValorPromedio")

                    pMonedaCotizacion = drDS.Item("Moneda").ToString.Trim
                    ' The flags are tested in a fixed order: purchase, then sale, then average.
                    ' For example, UsarVC false and UsarVV true selects ValorDeVenta even if
                    ' UsarVP is also true. If all three are false, pTdCSel is left unchanged.
                    If CBool(drDS.Item("UsarVC")) Then
                        pTdCSel = drDS.Item("ValorDeCompra")
                    ElseIf CBool(drDS.Item("UsarVV")) Then
                        pTdCSel = drDS.Item("ValorDeVenta")
                    ElseIf CBool(drDS.Item("UsarVP")) Then
                        pTdCSel = drDS.Item("ValorPromedio")
                    End If
                End If
                drDS.Close()

                ' Shown whenever at least one currency is listed, whether or not a rate row was
                ' found. The format uses thousands separators with two to six decimals, so 17.5
                ' shows as "17.50" and 1234.123456 as "1,234.123456".
                MsgBox("Verifique el tipo de cambio si su venta sera en moneda extranjera." & vbNewLine & vbNewLine & _
                        "Moneda seleccionada [" & pMonedaCotizacion.trim & "]. TipoDeCambio [" & Format(pTdCSel, "###,###,###,##0.00####") & "]" _
                       , MsgBoxStyle.Exclamation, "VENTA EN MONEDA EXTRANJERA")
            Else
                ' With an empty currency list the quote falls back to the national currency at
                ' rate 1, even though chbMonedaNacional stays unchecked.
                pMonedaCotizacion = pMON
                pTdCSel = 1
            End If
        End If

    End Sub

#End Region

#Region "CheckBox: Manual/Automatico"

    ''' <summary>
    ''' Switches between the two capture modes, saves the choice and then returns focus to the
    ''' capture field, or to the price selector if capture is disabled.
    ''' </summary>
    Private Sub chbProcesarManual_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbProcesarManual.CheckedChanged

        ' Saved under section OPVIS rather than COT, before ModoDeOperacion is updated.
        SaveSetting("AVI7", "OPVIS", "manual", chbProcesarManual.CheckState)

        ' CheckState converts to 0 or 1 for the two modes. An indeterminate state would give 2,
        ' which neither mode covers.
        ModoDeOperacion = chbProcesarManual.CheckState

        If chbProcesarManual.Checked Then chbProcesarManual.BackColor = Drawing.Color.OrangeRed Else chbProcesarManual.BackColor = SystemColors.Control

        ' Focus goes to tbCaptura when it is enabled, otherwise to cboPrecio. If neither is
        ' enabled, focus stays on the check box.
        If tbCaptura.Enabled Then
            tbCaptura.Select() : tbCaptura.Focus()
        Else
            If cboPrecio.Enabled Then
                cboPrecio.Select() : cboPrecio.Focus()
            End If

        End If

    End Sub

#End Region

#Region "CheckBox: Seleccionar Precio"

    ''' <summary>
    ''' Saved under COT key SP alongside the flag, so the registry and pSeleccionarP always agree
    ''' after a change.
    ''' </summary>
    Private Sub chbSeleccionarPrecio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbSeleccionarPrecio.CheckedChanged

        pSeleccionarP = chbSeleccionarPrecio.Checked
        SaveSetting("AVI7", "COT", "SP", chbSeleccionarPrecio.CheckState)

    End Sub

#End Region

#Region "CheckBox Teclado en Pantalla"

    ''' <summary>
    ''' Unchecking hides and disables all three on-screen keyboards. Checking only sets the flag and
    ''' the color; it does not make any keyboard visible.
    ''' </summary>
    Private Sub chbTecladoEnPantalla_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbTecladoEnPantalla.CheckedChanged

        If chbTecladoEnPantalla.Checked Then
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

        SaveSetting("AVI7", "COT", "TEP", chbTecladoEnPantalla.CheckState)

        ' Each keyboard control gets the new checked state in both branches, under its own
        ' property name.
        UcTecladoNumerico1.TecladoNEP = chbTecladoEnPantalla.Checked
        UcTecladoAlfanumerico1.TecladoANEP = chbTecladoEnPantalla.Checked
        UcTeclaEnter1.TecladoEEP = chbTecladoEnPantalla.Checked

    End Sub

#End Region

#End Region

End Class

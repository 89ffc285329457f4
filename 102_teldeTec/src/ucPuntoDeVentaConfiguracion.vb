' Lists the tills of one warehouse in a grid and, once the user opens one, copies that till's
' printer and scale settings into read-only properties for the host to read. The host sets the
' connection, warehouse, group and program properties, then calls IniciarControl, which queries
' the tills, binds them to dgvCajas and paints the rows that have a cashier. RowEnter and
' CellEnter keep pRenglon on the current row, and every later step reads that row by fixed column
' index. Opening a till by double-click, button or Enter checks the operating date and, for
' program "OC", the scale's serial port, fills the properties, sets Salir to "A" or "S" and raises
' SalirDelControl. The printer dialog can rewrite the row's printer and scale cells before the
' till is opened.
Imports System.Data
Imports System.Data.OleDb
Imports clsPrtrOL.clsPrtrOL
Imports clsAVI7N
Imports clsProcGenerales

Public Class ucPuntoDeVentaConfiguracion

#Region " DELEGADOS "

    ''' <summary>
    ''' Raised by AbrirCaja after the properties are filled, whether Salir ends up "A" or "S"; the
    ''' handler reads Salir to learn whether the till may be used.
    ''' </summary>
    Public Event SalirDelControl()

#End Region

#Region " DECLARACION DE VARIABLES PRIVADAS "

    ''' <summary>
    ''' True until the Load handler runs. While it is set, CellEnter ignores cell changes, so
    ''' binding the grid does not touch the textbox or the status label.
    ''' </summary>
    Private pCargando As Boolean = True
    ''' <summary>
    ''' Index of the grid row that every handler and MoverInformacionAParametros work on, set by
    ''' RowEnter and CellEnter. It starts at 0, so the button and the Enter key act on the first row
    ''' until the user moves.
    ''' </summary>
    Private pRenglon As Integer = 0
    Private pColumna As Integer = 0
    ''' <summary>
    ''' Taken from tbCajaSeleccionada when a till is opened; Load resets it to 0.
    ''' </summary>
    Private pCajaSeleccionada As Integer = 0

    Private pBDD As String = Nothing
    Private pSVR As String = Nothing
    Private pDGyCP As New DataSet
    ''' <summary>
    ''' Changed here only when the user confirms a picker date that differs from today; otherwise it
    ''' keeps whatever the host set.
    ''' </summary>
    Private pFechaDeOperacion As Date = Nothing
    ''' <summary>
    ''' Values above 2 disable the printer button on Load.
    ''' </summary>
    Private pGrupo As Integer = 0
    Private pAlmacen As Integer = 0
    ''' <summary>
    ''' Only "OC" makes AbrirCaja check the scale's serial port.
    ''' </summary>
    Private pPrograma As String = ""

    Private pEstatus As String = ""

    ''' <summary>
    ''' This field and those below it are copied from the current grid row by
    ''' MoverInformacionAParametros and exposed through the read-only properties.
    ''' </summary>
    Private pMostrarImpresion As Boolean = False

    Private pImpresoraT1 As String = Nothing
    Private pITT48 As Boolean = False
    Private pITT58 As Boolean = False
    Private pITT80 As Boolean = False

    Private pImpresoraT2 As String = Nothing
    Private pIEIMT As Boolean = False
    Private pIMT48 As Boolean = False
    Private pIMT58 As Boolean = False
    Private pIMT80 As Boolean = False

    Private pImpresoraD As String = Nothing

    ''' <summary>
    ''' Puerto, Datos, Paridad and Handshake are untyped and hold the grid cells' values as they
    ''' stand, DBNull included.
    ''' </summary>
    Private pUsarBascula As Boolean = False
    Private pPuerto = Nothing
    Private pBaudRate As Integer = 0
    Private pDatos = Nothing
    Private pParidad = Nothing
    Private pHandshake = Nothing
    Private pVendorId As Integer = 0
    Private pProductId As Integer = 0
    Private pStopBits As Integer = 0
    ' What 046 reads besides the printers: each printer's type, the ticket printers' description,
    ' letterhead and legend, the width flags and the MAC addresses, as the till's row holds them.
    Private pTipoDeImpresoraTT As Object = Nothing
    Private pDescripcionTT As Object = Nothing
    Private pMembreteTT As Object = Nothing
    Private pLeyendaTT As Object = Nothing
    Private pEAITT As Boolean = False
    Private pITTMAC As Object = Nothing
    Private pTipoDeImpresoraMT As Object = Nothing
    Private pDescripcionMT As Object = Nothing
    Private pMembreteMT As Object = Nothing
    Private pLeyendaMT As Object = Nothing
    Private pEAIMT As Boolean = False
    Private pIMTMAC As Object = Nothing
    Private pTipoDeImpresoraD As Object = Nothing
    Private pIDMAC As Object = Nothing

    ''' <summary>
    ''' "A" when the till may be used and "S" when it may not. It starts at "S" and only AbrirCaja
    ''' changes it.
    ''' </summary>
    Private pSalir As String = "S"

#End Region

#Region " DECLARACION DE CONSTANTES "

    ' The columns in the order sp_CajasPorAlmacen gives them (042 ConsultaCajasPorAlmacen, as 060's
    ' list of tills reads them); Cajero comes last.
    Const dgv_Almacen As Integer = 0
    Const dgv_Caja As Integer = 1
    Const dgv_Descripcion As Integer = 2
    Const dgv_MostrarCodigo As Integer = 3
    Const dgv_FolioVenta As Integer = 4
    Const dgv_FolioPagos As Integer = 5

    ''' <summary>
    ''' Indices 6 to 16 and 41 have no constant. The grid is read by position, so the query's column
    ''' order must keep these numbers in place.
    ''' </summary>
    Const dgv_MostrarImpresion As Integer = 17
    Const dgv_ImpresoraT1 As Integer = 18
    Const dgv_TipoDeImpresoraTT As Integer = 19
    Const dgv_DescripcionTT As Integer = 20
    Const dgv_MembreteTT As Integer = 21
    Const dgv_LeyendaTT As Integer = 22
    Const dgv_EAITT As Integer = 23

    Const dgv_ITT48 As Integer = 24
    Const dgv_ITT58 As Integer = 25
    Const dgv_ITT80 As Integer = 26
    Const dgv_ITTMAC As Integer = 27

    Const dgv_ImpresoraT2 As Integer = 28
    Const dgv_TipoDeImpresoraMT As Integer = 29
    Const dgv_DescripcionMT As Integer = 30
    Const dgv_MembreteMT As Integer = 31
    Const dgv_LeyendaMT As Integer = 32
    Const dgv_IEIMT As Integer = 33
    Const dgv_EAIMT As Integer = 34

    Const dgv_IMT48 As Integer = 35
    Const dgv_IMT58 As Integer = 36
    Const dgv_IMT80 As Integer = 37
    Const dgv_IMTMAC As Integer = 38

    Const dgv_ImpresoraD As Integer = 39
    Const dgv_TipoDeImpresoraD As Integer = 40
    Const dgv_IDMAC As Integer = 42

    Const dgv_UsarBascula As Integer = 43
    Const dgv_Puerto As Integer = 44
    Const dgv_VendorId As Integer = 45
    Const dgv_ProductId As Integer = 46
    Const dgv_BaudRate As Integer = 47
    Const dgv_Datos As Integer = 48
    Const dgv_StopBits As Integer = 49
    Const dgv_Paridad As Integer = 50
    Const dgv_Handshake As Integer = 51

    Const dgv_Usuario As Integer = 52
    Const dgv_FechaActualizacion As Integer = 53
    Const dgv_Cajero As Integer = 54
    ''' <summary>
    ''' Count of the query's columns, one past dgv_Cajero.
    ''' </summary>
    Const dgv_Columnas As Integer = 55

#End Region

    ''' <summary>
    ''' Supplies the till list read in BuscarInformacionRegistrada.
    ''' </summary>
    Private oMantCajas As New clsAVI7N.clsMantCajas
    ''' <summary>
    ''' Provides SoloNumeros, the keystroke filter of tbCajaSeleccionada.
    ''' </summary>
    Private oProcGenerales As New clsProcGenerales.clsProcGenerales

#Region " PROPIEDADES DE ACCESO PUBLICO "

    ''' <summary>
    ''' Database and server names, passed to the till query and to the printer dialog.
    ''' </summary>
    Public WriteOnly Property BDD() As String
        Set(ByVal Value As String)
            pBDD = Value
        End Set
    End Property

    Public WriteOnly Property SVR() As String
        Set(ByVal Value As String)
            pSVR = Value
        End Set
    End Property

    Public WriteOnly Property DGyCP() As DataSet
        Set(ByVal Value As DataSet)
            pDGyCP = Value
        End Set
    End Property

    Public Property FechaDeOperacion() As Date
        Get
            FechaDeOperacion = pFechaDeOperacion
        End Get
        Set(ByVal date1 As Date)
            pFechaDeOperacion = date1
        End Set
    End Property

    Public WriteOnly Property Grupo() As Integer
        Set(ByVal Value As Integer)
            pGrupo = Value
        End Set
    End Property

    ''' <summary>
    ''' Warehouse whose tills are queried; it is also passed to the printer dialog.
    ''' </summary>
    Public WriteOnly Property Almacen() As Integer
        Set(ByVal Value As Integer)
            pAlmacen = Value
        End Set
    End Property

    Public WriteOnly Property Programa() As String
        Set(ByVal Value As String)
            pPrograma = Value
        End Set
    End Property

    ''' <summary>
    ''' Set by AbrirCaja from the textbox.
    ''' </summary>
    Public ReadOnly Property CajaSeleccionada() As Integer
        Get
            CajaSeleccionada = pCajaSeleccionada
        End Get
    End Property

    Public ReadOnly Property Estatus() As String
        Get
            Estatus = pEstatus
        End Get
    End Property

    ''' <summary>
    ''' This property and those that follow return what MoverInformacionAParametros copied from the
    ''' opened till's row. Before a till is opened they hold their initial values.
    ''' </summary>
    Public ReadOnly Property MostrarImpresion() As Boolean
        Get
            MostrarImpresion = pMostrarImpresion
        End Get
    End Property

    Public ReadOnly Property ImpresoraT1() As String
        Get
            ImpresoraT1 = pImpresoraT1
        End Get
    End Property

    Public ReadOnly Property ITT48() As Boolean
        Get
            ITT48 = pITT48
        End Get
    End Property

    Public ReadOnly Property ITT58() As Boolean
        Get
            ITT58 = pITT58
        End Get
    End Property

    Public ReadOnly Property ITT80() As Boolean
        Get
            ITT80 = pITT80
        End Get
    End Property

    Public ReadOnly Property ImpresoraT2() As String
        Get
            ImpresoraT2 = pImpresoraT2
        End Get
    End Property

    Public ReadOnly Property IEIMT() As Boolean
        Get
            IEIMT = pIEIMT
        End Get
    End Property

    Public ReadOnly Property IMT48() As Boolean
        Get
            IMT48 = pIMT48
        End Get
    End Property

    Public ReadOnly Property IMT58() As Boolean
        Get
            IMT58 = pIMT58
        End Get
    End Property

    Public ReadOnly Property IMT80() As Boolean
        Get
            IMT80 = pIMT80
        End Get
    End Property

    Public ReadOnly Property ImpresoraD() As String
        Get
            ImpresoraD = pImpresoraD
        End Get
    End Property

    Public ReadOnly Property UsarBascula() As Boolean
        Get
            UsarBascula = pUsarBascula
        End Get
    End Property

    Public ReadOnly Property Puerto()
        Get
            Puerto = pPuerto
        End Get
    End Property

    Public ReadOnly Property BaudRate() As Integer
        Get
            BaudRate = pBaudRate
        End Get
    End Property

    Public ReadOnly Property Datos()
        Get
            Datos = pDatos
        End Get
    End Property

    Public ReadOnly Property Paridad()
        Get
            Paridad = pParidad
        End Get
    End Property

    Public ReadOnly Property Handshake()
        Get
            Handshake = pHandshake
        End Get
    End Property

    Public ReadOnly Property TipoDeImpresoraTT() As Object
        Get
            Return pTipoDeImpresoraTT
        End Get
    End Property

    Public ReadOnly Property DescripcionTT() As Object
        Get
            Return pDescripcionTT
        End Get
    End Property

    Public ReadOnly Property MembreteTT() As Object
        Get
            Return pMembreteTT
        End Get
    End Property

    Public ReadOnly Property LeyendaTT() As Object
        Get
            Return pLeyendaTT
        End Get
    End Property

    Public ReadOnly Property EAITT() As Boolean
        Get
            Return pEAITT
        End Get
    End Property

    Public ReadOnly Property ITTMAC() As Object
        Get
            Return pITTMAC
        End Get
    End Property

    Public ReadOnly Property TipoDeImpresoraMT() As Object
        Get
            Return pTipoDeImpresoraMT
        End Get
    End Property

    Public ReadOnly Property DescripcionMT() As Object
        Get
            Return pDescripcionMT
        End Get
    End Property

    Public ReadOnly Property MembreteMT() As Object
        Get
            Return pMembreteMT
        End Get
    End Property

    Public ReadOnly Property LeyendaMT() As Object
        Get
            Return pLeyendaMT
        End Get
    End Property

    Public ReadOnly Property EAIMT() As Boolean
        Get
            Return pEAIMT
        End Get
    End Property

    Public ReadOnly Property IMTMAC() As Object
        Get
            Return pIMTMAC
        End Get
    End Property

    Public ReadOnly Property TipoDeImpresoraD() As Object
        Get
            Return pTipoDeImpresoraD
        End Get
    End Property

    Public ReadOnly Property IDMAC() As Object
        Get
            Return pIDMAC
        End Get
    End Property

    Public ReadOnly Property VendorId() As Integer
        Get
            Return pVendorId
        End Get
    End Property

    Public ReadOnly Property ProductId() As Integer
        Get
            Return pProductId
        End Get
    End Property

    Public ReadOnly Property StopBits() As Integer
        Get
            Return pStopBits
        End Get
    End Property

    ''' <summary>
    ''' Read by the host after SalirDelControl.
    ''' </summary>
    Public ReadOnly Property Salir() As String
        Get
            Salir = pSalir
        End Get
    End Property

#End Region
#Region " METODOS DE ACCESO PRIVADO "

    ''' <summary>
    ''' Shows the entered row's till number and whether the till is in use. Any non-blank Cajero
    ''' cell means it is in use. A DBNull cashier becomes an empty string through ToString and
    ''' counts as available.
    ''' </summary>
    Private Sub dgvCajas_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCajas.CellEnter

        If Not pCargando Then
            pRenglon = e.RowIndex
            pColumna = e.ColumnIndex

            tbCajaSeleccionada.Text = dgvCajas.Item(dgv_Caja, pRenglon).Value

            If dgvCajas.Item(dgv_Cajero, pRenglon).Value.ToString.Trim > "" Then
                lblEstadoDeLaCaja.Text = "Caja en Uso"
                lblEstadoDeLaCaja.ForeColor = Color.Red
            Else
                lblEstadoDeLaCaja.Text = "Caja disponible"
                lblEstadoDeLaCaja.ForeColor = Color.Blue
            End If
        End If

    End Sub

    ''' <summary>
    ''' Header cells give RowIndex -1 and are ignored.
    ''' </summary>
    Private Sub dgvCajas_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCajas.CellDoubleClick
        If e.RowIndex >= 0 Then
            AbrirCaja(CInt(dgvCajas.Item(dgv_Caja, e.RowIndex).Value))
        End If
    End Sub

    ''' <summary>
    ''' Acts on pRenglon, the current row.
    ''' </summary>
    Private Sub btnAbrirCaja_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbrirCaja.Click
        If dgvCajas.Rows.Count > 0 Then
            AbrirCaja(CInt(dgvCajas.Item(dgv_Caja, pRenglon).Value))
        Else
            MsgBox("No existen cajas asignadas para este almacen.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "CAJAS")
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick printers and scale for the current till in frmSeleccionarImpresora and
    ''' writes the choices into that grid row. Only the bound row changes here.
    ''' MoverInformacionAParametros reads those edited cells later, when the till is opened.
    ''' </summary>
    Private Sub btnSeleccionarImpresoras_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarImpresoras.Click

        If dgvCajas.Rows.Count > 0 Then

            Dim lImprT1 As String = Nothing
            Dim lIEITT As Boolean = False
            Dim lITT48 As Boolean = False
            Dim lITT58 As Boolean = False
            Dim lITT80 As Boolean = False
            Dim lImprT2 As String = Nothing
            Dim lIEIMT As Boolean = False
            Dim lEAIMT As Boolean = False
            Dim lIMT48 As Boolean = False
            Dim lIMT58 As Boolean = False
            Dim lIMT80 As Boolean = False
            Dim lImprD As String = Nothing
            Dim lUsarBascula As Boolean = False
            Dim lPuerto = Nothing
            Dim lBaudRate As Integer = 0
            Dim lDatos = Nothing
            Dim lParidad = Nothing
            Dim lHandShake = Nothing

            Dim oFrmSeleccionarImpresora As New frmSeleccionarImpresora

            oFrmSeleccionarImpresora.SVR = pSVR
            oFrmSeleccionarImpresora.BDD = pBDD
            oFrmSeleccionarImpresora.Almacen = pAlmacen
            ' CInt on the textbox needs CellEnter to have filled it with a till number.
            oFrmSeleccionarImpresora.Caja = CInt(tbCajaSeleccionada.Text)
            oFrmSeleccionarImpresora.StartPosition = FormStartPosition.CenterParent
            oFrmSeleccionarImpresora.ShowDialog(Me)

            ' The choices are read from the dialog's controls while it still exists, before the
            ' Dispose call below. They are read however the dialog was closed.
            lImprT1 = oFrmSeleccionarImpresora.cmbImpresoraT1.Text.Trim
            lIEITT = oFrmSeleccionarImpresora.chbAnchoITT.Checked
            lITT48 = oFrmSeleccionarImpresora.rbtnITT48.Checked
            lITT58 = oFrmSeleccionarImpresora.rbtnITT58.Checked
            lITT80 = oFrmSeleccionarImpresora.rbtnITT80.Checked

            lImprT2 = oFrmSeleccionarImpresora.cmbImpresoraT2.Text.Trim
            lIEIMT = oFrmSeleccionarImpresora.chbImprimirEtiquetasIMT.Checked
            lEAIMT = oFrmSeleccionarImpresora.chbAnchoIMT.Checked
            lIMT48 = oFrmSeleccionarImpresora.rbtnIMT48.Checked
            lIMT58 = oFrmSeleccionarImpresora.rbtnIMT58.Checked
            lIMT80 = oFrmSeleccionarImpresora.rbtnIMT80.Checked
            lImprD = oFrmSeleccionarImpresora.cmbImpresoraD.Text.Trim
            lUsarBascula = oFrmSeleccionarImpresora.chbUsarBascula.Checked
            ' Serial settings are read only when the scale box is checked; otherwise these locals
            ' stay Nothing and 0.
            If lUsarBascula = True Then
                lPuerto = oFrmSeleccionarImpresora.cmbPuertos.Text.Trim
                lBaudRate = oFrmSeleccionarImpresora.cmbBaudRate.Text.Trim
                lDatos = oFrmSeleccionarImpresora.cmbDatos.Text.Trim
                lParidad = oFrmSeleccionarImpresora.cmbParidad.Text.Trim
                lHandShake = oFrmSeleccionarImpresora.cmbHandshake.Text.Trim
            End If

            oFrmSeleccionarImpresora.Dispose()
            oFrmSeleccionarImpresora = Nothing

            ' "Ninguna" clears the printer name and every width and option flag of that printer,
            ' so opening the till later gives an empty name and all flags False. Any other name is
            ' stored together with the flags as chosen.
            If lImprT1 = "Ninguna" Then
                dgvCajas.Item(dgv_ImpresoraT1, pRenglon).Value = ""
                dgvCajas.Item(dgv_EAITT, pRenglon).Value = False
                dgvCajas.Item(dgv_ITT48, pRenglon).Value = False
                dgvCajas.Item(dgv_ITT58, pRenglon).Value = False
                dgvCajas.Item(dgv_ITT80, pRenglon).Value = False
            Else

                dgvCajas.Item(dgv_ImpresoraT1, pRenglon).Value = lImprT1
                dgvCajas.Item(dgv_EAITT, pRenglon).Value = lIEITT
                dgvCajas.Item(dgv_ITT48, pRenglon).Value = lITT48
                dgvCajas.Item(dgv_ITT58, pRenglon).Value = lITT58
                dgvCajas.Item(dgv_ITT80, pRenglon).Value = lITT80
            End If

            ' The second printer follows the same rule, with its label flag cleared as well.
            If lImprT2 = "Ninguna" Then
                dgvCajas.Item(dgv_ImpresoraT2, pRenglon).Value = ""
                dgvCajas.Item(dgv_IEIMT, pRenglon).Value = False
                dgvCajas.Item(dgv_EAIMT, pRenglon).Value = False
                dgvCajas.Item(dgv_IMT48, pRenglon).Value = False
                dgvCajas.Item(dgv_IMT58, pRenglon).Value = False
                dgvCajas.Item(dgv_IMT80, pRenglon).Value = False
            Else

                dgvCajas.Item(dgv_ImpresoraT2, pRenglon).Value = lImprT2
                dgvCajas.Item(dgv_IEIMT, pRenglon).Value = lIEIMT
                dgvCajas.Item(dgv_EAIMT, pRenglon).Value = lEAIMT
                dgvCajas.Item(dgv_IMT48, pRenglon).Value = lIMT48
                dgvCajas.Item(dgv_IMT58, pRenglon).Value = lIMT58
                dgvCajas.Item(dgv_IMT80, pRenglon).Value = lIMT80
            End If

            ' The third printer has no flags, only its name.
            If lImprD = "Ninguna" Then
                dgvCajas.Item(dgv_ImpresoraD, pRenglon).Value = ""
            Else
                dgvCajas.Item(dgv_ImpresoraD, pRenglon).Value = lImprD
            End If

            ' The scale columns are written only when the scale box is checked. Otherwise only the
            ' scale flag is cleared.
            If lUsarBascula = True Then
                dgvCajas.Item(dgv_UsarBascula, pRenglon).Value = lUsarBascula
                dgvCajas.Item(dgv_Puerto, pRenglon).Value = lPuerto
                dgvCajas.Item(dgv_BaudRate, pRenglon).Value = lBaudRate
                dgvCajas.Item(dgv_Datos, pRenglon).Value = lDatos
                dgvCajas.Item(dgv_Paridad, pRenglon).Value = lParidad
                dgvCajas.Item(dgv_Handshake, pRenglon).Value = lHandShake
            Else
                dgvCajas.Item(dgv_UsarBascula, pRenglon).Value = False
            End If
        Else
            MsgBox("No existen cajas asignadas para este almacen.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "CAJAS")
        End If

    End Sub

    ''' <summary>
    ''' Escape hides the control without raising SalirDelControl; Enter opens the current till.
    ''' </summary>
    Private Sub frmPuntoVentaConfiguracion_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.Escape Then
            Me.Hide()
        ElseIf e.KeyCode = Keys.Enter Then
            btnAbrirCaja_Click(sender, e)
        End If

    End Sub

    Private Sub tbCajaSeleccionada_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbCajaSeleccionada.KeyPress
        Dim lAscii As Short

        ' Keys.Escape and Keys.Return have the same values as ASCII 27 and 13, so they can be
        ' compared with the typed character's code.
        lAscii = Asc(UCase(e.KeyChar))
        Select Case lAscii
            Case Keys.Escape ' Pulso tecla <ESC>
            Case Keys.Return ' Pulso tecla <ENTER>; abrir la caja
                btnAbrirCaja_Click(sender, e)
            Case Else
                ' Any other key is dropped when SoloNumeros returns a different code from the one
                ' typed.
                If lAscii <> oProcGenerales.SoloNumeros(lAscii, False) Then
                    e.Handled = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Ends the loading phase so CellEnter starts tracking the user's moves, and puts tbSalir back
    ''' at "S".
    ''' </summary>
    Private Sub frmPuntoVentaConfiguracion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        dtpFechaDeOperacion.Value = Now
        pCajaSeleccionada = 0
        tbSalir.Text = "S"

        pCargando = False
        dgvCajas.AutoResizeColumns()
        dgvCajas.Focus()

        '*** Solamente amenos que sea administrador o gerente, se le habilita el botón para el cambio de impresoras
        If pGrupo > 2 Then
            ' Groups 1 and 2 keep the button enabled; a group of 3 or more loses it.
            btnSeleccionarImpresoras.Enabled = False
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Entry point for the host once BDD, SVR and Almacen are set. If the query returns no rows,
    ''' the DataSet comes back without a "Cajas" table, and the grid is left as it was with no
    ''' message.
    ''' </summary>
    Public Sub IniciarControl()
        Dim lDS As DataSet = Nothing

        dtpFechaDeOperacion.Value = Now

        lDS = BuscarInformacionRegistrada()
        If lDS.Tables.Contains("Cajas") Then
            If lDS.Tables("Cajas").Rows.Count > 0 Then
                MoverInformacionAPantalla(lDS)
            Else
                MsgBox("No se encontro informacion de cajas para utilizar. ")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps pRenglon on the current row even while pCargando is set, unlike CellEnter.
    ''' </summary>
    Private Sub dgvCajas_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCajas.RowEnter
        pRenglon = e.RowIndex
        pColumna = e.ColumnIndex
    End Sub

    ''' <summary>
    ''' Runs the till query for pAlmacen under a wait cursor; DoEvents lets the cursor change paint
    ''' before and after the call. With rows, it returns a "Cajas" table loaded from the reader.
    ''' With none, it closes the reader and returns an empty DataSet.
    ''' </summary>
    Private Function BuscarInformacionRegistrada() As DataSet
        Dim lDS As New DataSet
        Dim lDR As OleDbDataReader = Nothing


        Cursor = Cursors.WaitCursor
        Application.DoEvents()
        lDR = oMantCajas.ConsultaCajasPorAlmacen(pBDD, pSVR, pAlmacen)
        Cursor = Cursors.Default
        Application.DoEvents()
        If lDR.HasRows Then
            lDS.Tables.Add("Cajas")
            lDS.Tables("Cajas").Load(lDR)
        Else
            lDR.Close()
        End If

        Return lDS
    End Function

    ''' <summary>
    ''' Opens the current till: confirms the date, decides Salir, copies the row into the properties
    ''' and raises SalirDelControl. Only a "No" to the date question ends it without the event. A
    ''' missing scale port still raises the event, with Salir at "S".
    ''' </summary>
    Private Sub AbrirCaja(Caja As Integer)
        Dim lExisteBascula As Boolean = False
        Dim lPuerto = Nothing

        ' The till number comes from the textbox, which CellEnter keeps on the same row as
        ' pRenglon.
        pCajaSeleccionada = CInt(tbCajaSeleccionada.Text)

        ' Dates are compared as yyyy-MM-dd text, so only the day counts. A picker set to today at
        ' any hour passes without a question. The default button is No.
        If Format(dtpFechaDeOperacion.Value, "yyyy-MM-dd") <> Format(Now, "yyyy-MM-dd") Then
            If MsgBox("La fecha de operación de la caja no es igual a la fecha de operacion actual. Desea operar con la fecha " & Format(dtpFechaDeOperacion.Value, "yyyy-MM-dd") & "...?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "FECHA DE CAJA NO COINCIDE CON FECHA ACTUAL.") = MsgBoxResult.No Then
                Exit Sub
            Else
                pFechaDeOperacion = dtpFechaDeOperacion.Value
            End If
        End If

        lExisteBascula = CBool(dgvCajas.Item(dgv_UsarBascula, pRenglon).Value)
        lPuerto = dgvCajas.Item(dgv_Puerto, pRenglon).Value.ToString.Trim
        If pPrograma = "OC" Then
            If lExisteBascula Then
                ' The row's port name must equal one of this machine's serial port names. i serves
                ' as a found flag: 0 if no name matched, 1 if any did.
                Dim ArrList As String() = IO.Ports.SerialPort.GetPortNames
                Dim i As Integer = 0

                i = 0
                For Each lNombrePuerto As String In ArrList
                    If lNombrePuerto = dgvCajas.Item(dgv_Puerto, pRenglon).Value Then
                        i = 1
                    End If
                Next

                If i = 0 Then
                    ' "S" tells the host that the till cannot be used, yet the properties are
                    ' still filled and the event is still raised.
                    MsgBox("El puerto asignado [" & lPuerto.ToString.Trim & "]. No esta disponible." & vbCrLf & "Revise:" & vbCrLf & "        1.- Báscula encendida y funcionando. " & vbCrLf & "        2.- Cables de conexion PC/Bascula conectados. " & vbCrLf & "        3.- Cables de conexion PC/Bascula en buen estado. " & vbCrLf & "        4.- Cable USB en el puerto en que se configuró. " & vbCrLf & "Si todo esta bien," & vbCrLf & "        1.- Intente configurar de nuevo." & vbCrLf & "        2.- Quite la marca [Usar báscula].", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "PUERTO SERIAL NO DISPONIBLE")
                    tbSalir.Text = "S"
                    pSalir = "S"
                Else
                    tbSalir.Text = "A"
                    pSalir = "A"
                End If
            Else
                tbSalir.Text = "A"
                pSalir = "A"
            End If
        Else
            ' Programs other than "OC" skip the scale check and always get "A".
            tbSalir.Text = "A"
            pSalir = "A"
        End If
        MoverInformacionAParametros()
        RaiseEvent SalirDelControl()

    End Sub

    ''' <summary>
    ''' Binds the "Cajas" table to the grid and paints OrangeRed every row whose Cajero cell is not
    ''' blank. This is the same test CellEnter uses for "Caja en Uso".
    ''' </summary>
    Private Sub MoverInformacionAPantalla(DS As DataSet)
        Dim lRenglon As Integer = 0
        Dim lColor As Color = Color.White

        If DS.Tables.Contains("Cajas") AndAlso DS.Tables("Cajas").Rows.Count > 0 Then
            dgvCajas.DataSource = DS.Tables("Cajas")

            For lRenglon = 0 To dgvCajas.Rows.Count - 1
                lColor = dgvCajas.Rows(lRenglon).DefaultCellStyle.BackColor
                If dgvCajas.Item(dgv_Cajero, lRenglon).Value.ToString.Trim > "" Then
                    dgvCajas.Rows(lRenglon).DefaultCellStyle.BackColor = Color.OrangeRed
                    Application.DoEvents()
                End If
            Next
            dgvCajas.AutoResizeColumns()
            dgvCajas.Refresh()

            dgvCajas.Focus()

        End If

    End Sub

    ''' <summary>
    ''' Copies every configuration cell of row pRenglon into the fields behind the read-only
    ''' properties. It then calls ImprimirMensajeDeConfiguracionDeImpresoras at most once per
    ''' calendar day for the current user's settings.
    ''' </summary>
    Private Sub MoverInformacionAParametros()
        Dim lString As String = Nothing
        Dim lDate As Date = Nothing
        Dim lAnchoITT As Integer = 0
        Dim lAnchoIMT As Integer = 0

        pMostrarImpresion = CType(dgvCajas.Item(dgv_MostrarImpresion, pRenglon).Value, Boolean)
        pImpresoraT1 = dgvCajas.Item(dgv_ImpresoraT1, pRenglon).Value.ToString.Trim
        ' Width and label flags fall back to False when the cell is DBNull or Nothing, since CType
        ' cannot convert DBNull to Boolean.
        If IsDBNull(dgvCajas.Item(dgv_ITT48, pRenglon).Value) Or IsNothing(dgvCajas.Item(dgv_ITT48, pRenglon).Value) Then
            pITT48 = False
        Else
            pITT48 = CType(dgvCajas.Item(dgv_ITT48, pRenglon).Value, Boolean)
        End If
        If IsDBNull(dgvCajas.Item(dgv_ITT58, pRenglon).Value) Or IsNothing(dgvCajas.Item(dgv_ITT58, pRenglon).Value) Then
            pITT58 = False
        Else
            pITT58 = CType(dgvCajas.Item(dgv_ITT58, pRenglon).Value, Boolean)
        End If
        If IsDBNull(dgvCajas.Item(dgv_ITT80, pRenglon).Value) Or IsNothing(dgvCajas.Item(dgv_ITT80, pRenglon).Value) Then
            pITT80 = False
        Else
            pITT80 = CType(dgvCajas.Item(dgv_ITT80, pRenglon).Value, Boolean)
        End If
        pImpresoraT2 = dgvCajas.Item(dgv_ImpresoraT2, pRenglon).Value.ToString.Trim

        If IsDBNull(dgvCajas.Item(dgv_IEIMT, pRenglon).Value) Or IsNothing(dgvCajas.Item(dgv_IEIMT, pRenglon).Value) Then
            pIEIMT = False
        Else
            pIEIMT = CType(dgvCajas.Item(dgv_IEIMT, pRenglon).Value, Boolean)
        End If

        If IsDBNull(dgvCajas.Item(dgv_IMT48, pRenglon).Value) Or IsNothing(dgvCajas.Item(dgv_IMT48, pRenglon).Value) Then
            pIMT48 = False
        Else
            pIMT48 = CType(dgvCajas.Item(dgv_IMT48, pRenglon).Value, Boolean)
        End If
        If IsDBNull(dgvCajas.Item(dgv_IMT58, pRenglon).Value) Or IsNothing(dgvCajas.Item(dgv_IMT58, pRenglon).Value) Then
            pIMT58 = False
        Else
            pIMT58 = CType(dgvCajas.Item(dgv_IMT58, pRenglon).Value, Boolean)
        End If
        If IsDBNull(dgvCajas.Item(dgv_IMT80, pRenglon).Value) Or IsNothing(dgvCajas.Item(dgv_IMT80, pRenglon).Value) Then
            pIMT80 = False
        Else
            pIMT80 = CType(dgvCajas.Item(dgv_IMT80, pRenglon).Value, Boolean)
        End If

        pImpresoraD = dgvCajas.Item(dgv_ImpresoraD, pRenglon).Value.ToString.Trim

        pUsarBascula = CType(dgvCajas.Item(dgv_UsarBascula, pRenglon).Value, Boolean)
        pPuerto = dgvCajas.Item(dgv_Puerto, pRenglon).Value

        ' Non-numeric baud rates, DBNull among them, become 0; "9600" becomes 9600.
        If IsNumeric(dgvCajas.Item(dgv_BaudRate, pRenglon).Value) Then
            pBaudRate = CType(dgvCajas.Item(dgv_BaudRate, pRenglon).Value, Integer)
        Else
            pBaudRate = 0
        End If
        pDatos = dgvCajas.Item(dgv_Datos, pRenglon).Value
        pParidad = dgvCajas.Item(dgv_Paridad, pRenglon).Value
        pHandshake = dgvCajas.Item(dgv_Handshake, pRenglon).Value
        ' Val reads the leading number of the text and gives 0 for empty text. A DBNull cell,
        ' empty after ToString, therefore yields 0, and "1" yields 1.
        pVendorId = Val(dgvCajas.Item(dgv_VendorId, pRenglon).Value.ToString)
        pProductId = Val(dgvCajas.Item(dgv_ProductId, pRenglon).Value.ToString)
        pStopBits = Val(dgvCajas.Item(dgv_StopBits, pRenglon).Value.ToString)
        pTipoDeImpresoraTT = dgvCajas.Item(dgv_TipoDeImpresoraTT, pRenglon).Value
        pDescripcionTT = dgvCajas.Item(dgv_DescripcionTT, pRenglon).Value
        pMembreteTT = dgvCajas.Item(dgv_MembreteTT, pRenglon).Value
        pLeyendaTT = dgvCajas.Item(dgv_LeyendaTT, pRenglon).Value
        ' Comparing the text with "True" turns DBNull, which is empty text, and False into False
        ' without a cast.
        pEAITT = dgvCajas.Item(dgv_EAITT, pRenglon).Value.ToString = "True"
        pITTMAC = dgvCajas.Item(dgv_ITTMAC, pRenglon).Value
        pTipoDeImpresoraMT = dgvCajas.Item(dgv_TipoDeImpresoraMT, pRenglon).Value
        pDescripcionMT = dgvCajas.Item(dgv_DescripcionMT, pRenglon).Value
        pMembreteMT = dgvCajas.Item(dgv_MembreteMT, pRenglon).Value
        pLeyendaMT = dgvCajas.Item(dgv_LeyendaMT, pRenglon).Value
        pEAIMT = dgvCajas.Item(dgv_EAIMT, pRenglon).Value.ToString = "True"
        pIMTMAC = dgvCajas.Item(dgv_IMTMAC, pRenglon).Value
        pTipoDeImpresoraD = dgvCajas.Item(dgv_TipoDeImpresoraD, pRenglon).Value
        pIDMAC = dgvCajas.Item(dgv_IDMAC, pRenglon).Value

        ' CFGPRT under AVI7/AJUSTES holds, as yyyy-MM-dd, the last day on which
        ' ImprimirMensajeDeConfiguracionDeImpresoras was called.
        lString = GetSetting("AVI7", "AJUSTES", "CFGPRT", "")
        lDate = Now

        ' The first flag that is set wins, checked in the order 48, 58, 80, and with none set the
        ' width stays 0. For example, ITT58 and ITT80 both True give 58.
        If pITT48 Then
            lAnchoITT = 48
        ElseIf pITT58 Then
            lAnchoITT = 58
        ElseIf pITT80 Then
            lAnchoITT = 80
        End If

        If pIMT48 Then
            lAnchoIMT = 48
        ElseIf pIMT58 Then
            lAnchoIMT = 58
        ElseIf pIMT80 Then
            lAnchoIMT = 80
        End If

        ' An empty setting, or one holding another day, leads to the call with the raw printer
        ' cells and the computed widths, and then today's date is stored. A second till opened on
        ' the same day skips the call.
        If lString.Trim = "" Then
            ImprimirMensajeDeConfiguracionDeImpresoras(dgvCajas.Item(dgv_ImpresoraT1, pRenglon).Value, lAnchoITT, dgvCajas.Item(dgv_ImpresoraT2, pRenglon).Value, pIEIMT, lAnchoIMT)
            SaveSetting("AVI7", "AJUSTES", "CFGPRT", Format(lDate, "yyyy-MM-dd"))
        Else
            If lString <> Format(Now, "yyyy-MM-dd") Then
                ImprimirMensajeDeConfiguracionDeImpresoras(dgvCajas.Item(dgv_ImpresoraT1, pRenglon).Value, lAnchoITT, dgvCajas.Item(dgv_ImpresoraT2, pRenglon).Value, pIEIMT, lAnchoIMT)
                SaveSetting("AVI7", "AJUSTES", "CFGPRT", Format(lDate, "yyyy-MM-dd"))
            End If
        End If

    End Sub

End Class

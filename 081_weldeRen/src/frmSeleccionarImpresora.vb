Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports clsGARLERA7N
Public Class frmSeleccionarImpresora
    ''' <summary>
    ''' Set by the caller before the form loads, because Load reads it. Together with pBDD, pAlmacen
    ''' and pCotizador it is passed unchanged to both clsMantCotizadores calls, so the same four
    ''' values select the row that is read and the row that is written.
    ''' </summary>
    Private pSVR As String = Nothing
    Public WriteOnly Property SVR As String
        Set(ByVal value As String)
            pSVR = value
        End Set
    End Property
    Private pBDD As String = Nothing
    Public WriteOnly Property BDD As String
        Set(ByVal value As String)
            pBDD = value
        End Set
    End Property
    Private pAlmacen As Int32 = 0
    Public WriteOnly Property Almacen As Int32
        Set(ByVal value As Int32)
            pAlmacen = value
        End Set
    End Property
    ''' <summary>
    ''' pCotizador is also shown in lblCotizador. Because it is Int32, a value of 3 appears as "3".
    ''' </summary>
    Private pCotizador As Int32 = 0
    Public WriteOnly Property Cotizador As Int32
        Set(ByVal value As Int32)
            pCotizador = value
        End Set
    End Property
    ''' <summary>
    ''' Declared without a type, so the field is Object. That lets btnRegistrarClick store
    ''' DBNull.Value in it for the database call instead of a printer name.
    ''' </summary>
    Private pImpresoraT1 = Nothing
    Public Property ImpresoraT1 As Object
        Get
            Return pImpresoraT1
        End Get
        Set(ByVal value As Object)
            pImpresoraT1 = value
        End Set
    End Property
    ''' <summary>
    ''' Holds a one-letter code, not the combo text: "E" for Escritorio and "P" for Portatil. It
    ''' holds DBNull.Value when the ticket printer is "Ninguna".
    ''' </summary>
    Private pTipoDeImpresoraTT = Nothing
    Public Property TipoDeImpresoraTT As String
        Get
            Return pTipoDeImpresoraTT
        End Get
        Set(ByVal value As String)
            pTipoDeImpresoraTT = value
        End Set
    End Property
    Private pMembreteTT = Nothing
    Public WriteOnly Property MembreteTT As String
        Set(ByVal value As String)
            pMembreteTT = value
        End Set
    End Property
    Private pLeyendaTT = Nothing
    Public WriteOnly Property LeyendaTT As String
        Set(ByVal value As String)
            pLeyendaTT = value
        End Set
    End Property
    ''' <summary>
    ''' Mirrors chbAnchoITT. The three ITT width flags that follow mirror the radio buttons. Values
    ''' taken from the form have at most one True, since the buttons share a panel. Values read from
    ''' the database may arrive in any combination.
    ''' </summary>
    Private pEAITT As Boolean = False
    Public Property EstablecerAnchoITT As Boolean
        Get
            Return pEAITT
        End Get
        Set(ByVal value As Boolean)
            pEAITT = value
        End Set
    End Property
    Private pITT48 As Boolean = False
    Public Property ITT48 As Boolean
        Get
            Return pITT48
        End Get
        Set(ByVal value As Boolean)
            pITT48 = value
        End Set
    End Property
    Private pITT58 As Boolean = False
    Public Property ITT58 As Boolean
        Get
            Return pITT58
        End Get
        Set(ByVal value As Boolean)
            pITT58 = value
        End Set
    End Property
    Private pITT80 As Boolean = False
    Public Property ITT80 As Boolean
        Get
            Return pITT80
        End Get
        Set(ByVal value As Boolean)
            pITT80 = value
        End Set
    End Property
    ''' <summary>
    ''' Read from the ITTMAC column and passed back unchanged on save. No control on this form edits
    ''' it, so it simply round-trips. IMTMAC and IDMAC behave the same way.
    ''' </summary>
    Private pITTMAC = Nothing
    Public Property ITTMAC As Object
        Get
            Return pITTMAC
        End Get
        Set(ByVal value As Object)
            pITTMAC = value
        End Set
    End Property
    Private pImpresoraT2 = Nothing
    Public Property ImpresoraT2 As Object
        Get
            Return pImpresoraT2
        End Get
        Set(ByVal value As Object)
            pImpresoraT2 = value
        End Set
    End Property
    Private pTipoDeImpresoraMT = Nothing
    Public Property TipoDeImpresoraMT As String
        Get
            Return pTipoDeImpresoraMT
        End Get
        Set(ByVal value As String)
            pTipoDeImpresoraMT = value
        End Set
    End Property
    Private pMembreteMT = Nothing
    Public WriteOnly Property MembreteMT As String
        Set(ByVal value As String)
            pMembreteMT = value
        End Set
    End Property
    Private pLeyendaMT = Nothing
    Public WriteOnly Property LeyendaMT As String
        Set(ByVal value As String)
            pLeyendaMT = value
        End Set
    End Property
    ''' <summary>
    ''' Mirrors chbImprimirEtiquetasIMT. It is saved with the secondary printer and also passed to
    ''' the test print.
    ''' </summary>
    Private pIEIMT As Boolean = False
    Public Property ImprimirEtiquetasIMT As Boolean
        Get
            Return pIEIMT
        End Get
        Set(ByVal value As Boolean)
            pIEIMT = value
        End Set
    End Property
    Private pEAIMT As Boolean = False
    Public Property EstablecerAnchoIMT As Boolean
        Get
            Return pEAIMT
        End Get
        Set(ByVal value As Boolean)
            pEAIMT = value
        End Set
    End Property
    Private pIMT48 As Boolean = False
    Public Property IMT48 As Boolean
        Get
            Return pIMT48
        End Get
        Set(ByVal value As Boolean)
            pIMT48 = value
        End Set
    End Property
    Private pIMT58 As Boolean = False
    Public Property IMT58 As Boolean
        Get
            Return pIMT58
        End Get
        Set(ByVal value As Boolean)
            pIMT58 = value
        End Set
    End Property
    Private pIMT80 As Boolean = False
    Public Property IMT80 As Boolean
        Get
            Return pIMT80
        End Get
        Set(ByVal value As Boolean)
            pIMT80 = value
        End Set
    End Property
    Private pIMTMAC = Nothing
    Public Property IMTMAC As Object
        Get
            Return pIMTMAC
        End Get
        Set(ByVal value As Object)
            pIMTMAC = value
        End Set
    End Property
    Private pImpresoraD = Nothing
    Public Property ImpresoraD As Object
        Get
            Return pImpresoraD
        End Get
        Set(ByVal value As Object)
            pImpresoraD = value
        End Set
    End Property
    Private pTipoDeImpresoraD = Nothing
    Public Property TipoDeImpresoraD As Object
        Get
            Return pTipoDeImpresoraD
        End Get
        Set(ByVal value As Object)
            pTipoDeImpresoraD = value
        End Set
    End Property
    Private pIDMAC = Nothing
    Public Property IDMAC As Object
        Get
            Return pIDMAC
        End Get
        Set(ByVal value As Object)
            pIDMAC = value
        End Set
    End Property
    ''' <summary>
    ''' Loaded from the UsarBascula column and set from chbUsarBascula at save time. Load also uses
    ''' it to decide whether to show the stored scale parameters.
    ''' </summary>
    Private pUsarBascula As Boolean = False
    Public Property UsarBascula As Boolean
        Get
            Return pUsarBascula
        End Get
        Set(ByVal value As Boolean)
            pUsarBascula = value
        End Set
    End Property
    Private pPuerto = Nothing
    Public Property Puerto As Object
        Get
            Return pPuerto
        End Get
        Set(ByVal value As Object)
            pPuerto = value
        End Set
    End Property
    ''' <summary>
    ''' The field is untyped. Load stores the trimmed column text in it, and the Integer property
    ''' converts that text when it is read.
    ''' </summary>
    Private pVendorId = Nothing
    Public Property VendorId As Integer
        Get
            Return pVendorId
        End Get
        Set(ByVal value As Integer)
            pVendorId = value
        End Set
    End Property
    Private pProductId = Nothing
    Public Property ProductId As Integer
        Get
            Return pProductId
        End Get
        Set(ByVal value As Integer)
            pProductId = value
        End Set
    End Property
    ''' <summary>
    ''' Nothing on an Integer gives 0, so a BaudRate of 0 means no stored value. When assigned from
    ''' cmbBaudRate.Text, text like "9600" is converted to 9600.
    ''' </summary>
    Private pBaudRate As Integer = Nothing
    Public Property BaudRate As Integer
        Get
            Return pBaudRate
        End Get
        Set(ByVal value As Integer)
            pBaudRate = value
        End Set
    End Property
    Private pDatos = Nothing
    Public Property Datos As Object
        Get
            Return pDatos
        End Get
        Set(ByVal value As Object)
            pDatos = value
        End Set
    End Property
    ''' <summary>
    ''' As with BaudRate, Nothing here gives 0.
    ''' </summary>
    Private pStopBits As Int32 = Nothing
    Public Property StopBits As Int32
        Get
            Return pStopBits
        End Get
        Set(ByVal value As Int32)
            pStopBits = value
        End Set
    End Property
    Private pParidad = Nothing
    Public Property Paridad As Object
        Get
            Return pParidad
        End Get
        Set(ByVal value As Object)
            pParidad = value
        End Set
    End Property
    Private pHandshake = Nothing
    Public Property Handshake As Object
        Get
            Return pHandshake
        End Get
        Set(ByVal value As Object)
            pHandshake = value
        End Set
    End Property
    '=================================================================
    '                               Objetos
    '=================================================================
    Dim oMantCotizadores As New clsAVI7N.clsMantCotizadores
    '=================================================================
    '                               Métodos
    '=================================================================
    Private Sub chbAnchoIMT_CheckedChanged(sender As Object, e As EventArgs) Handles chbAnchoIMT.CheckedChanged
        ' Checking the box shows and enables the 48/58/80 radio buttons. Unchecking it hides and
        ' disables them but leaves their Checked state, and btnRegistrarClick reads that state
        ' either way. The designer starts with 80 checked.
        If chbAnchoIMT.Checked Then
            chbAnchoIMT.Text = "Si"
            rbtnIMT48.Visible = True
            rbtnIMT58.Visible = True
            rbtnIMT80.Visible = True
            rbtnIMT48.Enabled = True
            rbtnIMT58.Enabled = True
            rbtnIMT80.Enabled = True
        Else
            chbAnchoIMT.Text = "No"
            rbtnIMT48.Visible = False
            rbtnIMT58.Visible = False
            rbtnIMT80.Visible = False
            rbtnIMT48.Enabled = False
            rbtnIMT58.Enabled = False
            rbtnIMT80.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Same behaviour as the secondary printer width, applied to the ticket printer's radio buttons
    ''' in pnlAnchoTicketTermico.
    ''' </summary>
    Private Sub chbAnchoITT_CheckedChanged(sender As Object, e As EventArgs) Handles chbAnchoITT.CheckedChanged
        If chbAnchoITT.Checked Then
            chbAnchoITT.Text = "Si"
            rbtnITT48.Visible = True
            rbtnITT58.Visible = True
            rbtnITT80.Visible = True
            rbtnITT48.Enabled = True
            rbtnITT58.Enabled = True
            rbtnITT80.Enabled = True
        Else
            chbAnchoITT.Text = "No"
            rbtnITT48.Visible = False
            rbtnITT58.Visible = False
            rbtnITT80.Visible = False
            rbtnITT48.Enabled = False
            rbtnITT58.Enabled = False
            rbtnITT80.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Only the caption changes between "Si" and "No". The Checked value is what gets saved.
    ''' </summary>
    Private Sub chbImprimirEtiquetasIMT_CheckedChanged(sender As Object, e As EventArgs) Handles chbImprimirEtiquetasIMT.CheckedChanged
        If chbImprimirEtiquetasIMT.Checked Then
            chbImprimirEtiquetasIMT.Text = "Si"
        Else
            chbImprimirEtiquetasIMT.Text = "No"
        End If
    End Sub
    ''' <summary>
    ''' The serial scale panel is both shown and enabled only while the box is checked. Its combos
    ''' therefore cannot be edited when the scale is off.
    ''' </summary>
    Private Sub chbUsarBascula_CheckedChanged(sender As Object, e As EventArgs) Handles chbUsarBascula.CheckedChanged
        If chbUsarBascula.Checked Then
            chbUsarBascula.Text = "Si"
            pnlParametrosBascula.Visible = True
            pnlParametrosBascula.Enabled = True
        Else
            chbUsarBascula.Text = "No"
            pnlParametrosBascula.Visible = False
            pnlParametrosBascula.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Clears every secondary-printer control. Setting chbAnchoIMT to False fires its handler,
    ''' which hides the width buttons. The buttons are then unchecked, so none of 48/58/80 remains
    ''' selected.
    ''' </summary>
    Private Sub btnQuitarImpresora2_Click(sender As Object, e As EventArgs) Handles btnQuitarImpresora2.Click
        chbImprimirEtiquetasIMT.Checked = False
        cmbImpresoraT2.SelectedIndex = 0
        cmbTipoDeImpresoraMT.SelectedIndex = -1
        chbAnchoIMT.Checked = False
        rbtnIMT48.Checked = False
        rbtnIMT58.Checked = False
        rbtnIMT80.Checked = False
    End Sub
    ''' <summary>
    ''' Clears both the printer name and the type of the documents printer. No width controls exist
    ''' for this printer.
    ''' </summary>
    Private Sub btnQuitarImpresoraD_Click(sender As Object, e As EventArgs) Handles btnQuitarImpresoraD.Click
        cmbImpresoraD.SelectedIndex = 0
        cmbTipoDeImpresoraD.SelectedIndex = -1
    End Sub
    ''' <summary>
    ''' All saving logic lives in btnRegistrarClick.
    ''' </summary>
    Private Sub btnRegistrar_Click(sender As Object, e As EventArgs) Handles btnRegistrar.Click
        btnRegistrarClick()
    End Sub
    ''' <summary>
    ''' Fills the combos first, then reads the stored device row into the backing fields, then
    ''' pushes those fields into the controls. Controls keep their defaults when no row exists or
    ''' the read fails.
    ''' </summary>
    Private Sub frmSeleccionarImpresora_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Lists the serial port names present on this machine. With no ports the array is empty
        ' and cmbPuertos stays empty.
        Dim AllPorts() As String = IO.Ports.SerialPort.GetPortNames()
        cmbPuertos.Items.AddRange(AllPorts)
        ' Index 0 picks the first designer item in each combo. That is 1200 baud, "8 bit", and
        ' "Ninguno" for stop bits, parity and handshake.
        cmbBaudRate.SelectedIndex = 0
        cmbDatos.SelectedIndex = 0
        cmbStopBits.SelectedIndex = 0
        cmbParidad.SelectedIndex = 0
        cmbHandshake.SelectedIndex = 0
        Dim defaultPrinter As Printing.PrinterSettings = New PrinterSettings
        Dim impresoraPredeterminada As String = defaultPrinter.PrinterName
        Dim myOleDbDataReader As OleDbDataReader = Nothing
        lblCotizador.Text = pCotizador
        ' "Ninguna" sits at index 0 of all three printer lists. It is the fallback when a stored
        ' name is not found, and it is the exact text btnRegistrarClick tests to store
        ' DBNull.Value.
        cmbImpresoraT1.Items.Add("Ninguna")
        cmbImpresoraT2.Items.Add("Ninguna")
        cmbImpresoraD.Items.Add("Ninguna")
        ' Printers are added in the same order to all three lists, so a given index means the same
        ' printer in each.
        For Each PrinterName As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            cmbImpresoraT1.Items.Add(PrinterName.ToString)
            cmbImpresoraT2.Items.Add(PrinterName.ToString)
            cmbImpresoraD.Items.Add(PrinterName.ToString)
        Next
        ' Setting Text to an item's text selects that item, so each list starts on "Ninguna" at
        ' index 0.
        If cmbImpresoraT1.SelectedIndex < 0 Then cmbImpresoraT1.Text = "Ninguna"
        If cmbImpresoraT2.SelectedIndex < 0 Then cmbImpresoraT2.Text = "Ninguna"
        If cmbImpresoraD.SelectedIndex < 0 Then cmbImpresoraD.Text = "Ninguna"
        ' Returns a reader over the device settings stored for this database, server, warehouse
        ' and terminal.
        myOleDbDataReader = oMantCotizadores.BuscarDispositivosPorCotizador(pBDD, pSVR, pAlmacen, pCotizador)
        ' Any exception in this block is caught and ignored, including a Nothing reader or a
        ' missing column. Fields read before the failure keep their new values, and the rest keep
        ' their previous ones.
        Try
            If myOleDbDataReader.HasRows Then
                ' The reader is loaded into a DataTable so columns can be read by name. Only row 0
                ' is used, and any further rows are ignored.
                Dim dsDispositivos As New DataSet
                dsDispositivos.Tables.Add("Dispositivos")
                dsDispositivos.Tables("Dispositivos").Load(myOleDbDataReader)
                If dsDispositivos.Tables("Dispositivos").Rows.Count > 0 Then
                    Dim drDispositivos As DataRow = Nothing
                    drDispositivos = dsDispositivos.Tables("Dispositivos").Rows.Item(0)
                    ' ToString turns a DBNull name into "", which the Length > 0 checks further
                    ' down treat as "no printer stored".
                    pImpresoraT1 = drDispositivos.Item("ImpresoraTickets1").ToString.Trim
                    pTipoDeImpresoraTT = drDispositivos.Item("TipoDeImpresoraTT").ToString.Trim
                    ' Boolean columns are assigned without a DBNull check. A null value raises an
                    ' InvalidCastException, which jumps to Catch and leaves every later column
                    ' unread.
                    pEAITT = drDispositivos.Item("EspecificarAnchoITT")
                    pITT48 = drDispositivos.Item("ITT48")
                    pITT58 = drDispositivos.Item("ITT58")
                    pITT80 = drDispositivos.Item("ITT80")
                    pITTMAC = drDispositivos.Item("ITTMAC")
                    pImpresoraT2 = drDispositivos.Item("ImpresoraTickets2").ToString.Trim
                    pTipoDeImpresoraMT = drDispositivos.Item("TipoDeImpresoraMT").ToString.Trim
                    pIEIMT = drDispositivos.Item("ImprimirEtiquetasIMT")
                    pEAIMT = drDispositivos.Item("EspecificarAnchoIMT")
                    pIMT48 = drDispositivos.Item("IMT48")
                    pIMT58 = drDispositivos.Item("IMT58")
                    pIMT80 = drDispositivos.Item("IMT80")
                    pIMTMAC = drDispositivos.Item("IMTMAC")
                    pImpresoraD = drDispositivos.Item("ImpresoraDocumentos").ToString.Trim
                    pTipoDeImpresoraD = drDispositivos.Item("TipoDeImpresoraD").ToString.Trim
                    pIDMAC = drDispositivos.Item("IDMAC")
                    pUsarBascula = drDispositivos.Item("UsarBascula")
                    pPuerto = drDispositivos.Item("Puerto").ToString.Trim
                    pVendorId = drDispositivos.Item("VendorId").ToString.Trim
                    pProductId = drDispositivos.Item("ProductId").ToString.Trim
                    ' A null BaudRate leaves pBaudRate at 0. A stored 9600 is kept as 9600.
                    If IsDBNull(drDispositivos.Item("BaudRate")) Or IsNothing(drDispositivos.Item("BaudRate")) Then
                        pBaudRate = Nothing
                    Else
                        pBaudRate = drDispositivos.Item("BaudRate")
                    End If
                    pDatos = drDispositivos.Item("Datos").ToString.Trim
                    ' A null StopBits leaves pStopBits at 0, the same as BaudRate.
                    If IsDBNull(drDispositivos.Item("StopBits")) Or IsNothing(drDispositivos.Item("StopBits")) Then
                        pStopBits = Nothing
                    Else
                        pStopBits = drDispositivos.Item("StopBits")
                    End If
                    pParidad = drDispositivos.Item("Paridad").ToString.Trim
                    pHandshake = drDispositivos.Item("Handshake").ToString.Trim
                End If
            End If
        Catch ex As Exception

        Finally
            If myOleDbDataReader IsNot Nothing Then myOleDbDataReader.Close()
        End Try
        ' FindStringExact returns the item equal to the text, ignoring case. With no match it
        ' returns -1, and the IIf falls back to index 0, "Ninguna". IIf evaluates both branches,
        ' so FindStringExact runs twice.
        If pImpresoraT1 IsNot Nothing AndAlso pImpresoraT1.Trim.Length > 0 Then
            cmbImpresoraT1.SelectedIndex = IIf(cmbImpresoraT1.FindStringExact(pImpresoraT1.Trim) < 0, 0, cmbImpresoraT1.FindStringExact(pImpresoraT1.Trim))
            If pTipoDeImpresoraTT.Trim = "E" Then cmbTipoDeImpresoraTT.SelectedIndex = 0
            ' Maps the stored code to the designer items: "E" selects 0 (Escritorio), "P" selects
            ' 1 (Portatil), and any other value clears the selection.
            Select Case pTipoDeImpresoraTT
                Case "E"
                    cmbTipoDeImpresoraTT.SelectedIndex = 0
                Case "P"
                    cmbTipoDeImpresoraTT.SelectedIndex = 1
                Case Else
                    cmbTipoDeImpresoraTT.SelectedIndex = -1
            End Select
            ' Setting the checkbox first fires its handler, which reveals the width buttons.
            ' Setting one radio button to True unchecks its siblings. Setting all three to False
            ' also clears the designer default of 80.
            chbAnchoITT.Checked = pEAITT
            rbtnITT48.Checked = pITT48
            rbtnITT58.Checked = pITT58
            rbtnITT80.Checked = pITT80
        End If
        ' The secondary printer follows the same name lookup and E/P mapping as the ticket
        ' printer. It also restores the label-printing checkbox.
        If pImpresoraT2 IsNot Nothing AndAlso pImpresoraT2.Trim.Length > 0 Then
            cmbImpresoraT2.SelectedIndex = IIf(cmbImpresoraT2.FindStringExact(pImpresoraT2.Trim) < 0, 0, cmbImpresoraT2.FindStringExact(pImpresoraT2.Trim))
            Select Case pTipoDeImpresoraMT
                Case "E"
                    cmbTipoDeImpresoraMT.SelectedIndex = 0
                Case "P"
                    cmbTipoDeImpresoraMT.SelectedIndex = 1
                Case Else
                    cmbTipoDeImpresoraMT.SelectedIndex = -1
            End Select
            chbImprimirEtiquetasIMT.Checked = pIEIMT
            chbAnchoIMT.Checked = pEAIMT
            rbtnIMT48.Checked = pIMT48
            rbtnIMT58.Checked = pIMT58
            rbtnIMT80.Checked = pIMT80
        End If
        ' "B", "L" and "R" map to indexes 0, 1 and 2, matching the designer order Bluetooth, Local
        ' and Red.
        If pImpresoraD IsNot Nothing AndAlso pImpresoraD.Trim.Length > 0 Then
            cmbImpresoraD.SelectedIndex = IIf(cmbImpresoraD.FindStringExact(pImpresoraD.Trim) < 0, 0, cmbImpresoraD.FindStringExact(pImpresoraD.Trim))
            Select Case pTipoDeImpresoraD
                Case "B"
                    cmbTipoDeImpresoraD.SelectedIndex = 0
                Case "L"
                    cmbTipoDeImpresoraD.SelectedIndex = 1
                Case "R"
                    cmbTipoDeImpresoraD.SelectedIndex = 2
                Case Else
                    cmbTipoDeImpresoraD.SelectedIndex = -1
            End Select
        End If
        ' Reads pUsarBascula as loaded above. Assigning Text selects the item that matches the
        ' stored value. pBaudRate is converted to text, so 9600 becomes "9600".
        chbUsarBascula.Checked = pUsarBascula
        If UsarBascula Then
            tbVendorId.Text = pVendorId
            tbProductId.Text = pProductId
            cmbPuertos.Text = pPuerto
            cmbBaudRate.Text = CStr(pBaudRate)
            cmbDatos.Text = pDatos
            cmbStopBits.Text = CStr(pStopBits)
            cmbParidad.Text = pParidad
            cmbHandshake.Text = pHandshake
        Else
            ' When the scale is off, the same defaults used at the start of Load are applied again
            ' and the port is left unselected.
            tbVendorId.Text = ""
            tbProductId.Text = ""
            cmbPuertos.SelectedIndex = -1
            cmbBaudRate.SelectedIndex = 0
            cmbDatos.SelectedIndex = 0
            cmbParidad.SelectedIndex = 0
            cmbHandshake.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Turns the control state into the database codes held in the backing fields, saves them in
    ''' one call, optionally sends a test print, and then hides the form.
    ''' </summary>
    Private Sub btnRegistrarClick()
        ' "Ninguna" sends nulls for the ticket printer name and type. Its Boolean flags become
        ' Nothing, which is False.
        If cmbImpresoraT1.Text = "Ninguna" Then
            pImpresoraT1 = DBNull.Value
            pTipoDeImpresoraTT = DBNull.Value
            pEAITT = Nothing
            pITT48 = Nothing
            pITT58 = Nothing
            pITT80 = Nothing
        Else
            pImpresoraT1 = cmbImpresoraT1.Text.Trim
            ' Any text other than "Escritorio" becomes "P", including an empty selection. For
            ' example, no type chosen is saved as "P".
            pTipoDeImpresoraTT = IIf(cmbTipoDeImpresoraTT.Text.Trim = "Escritorio", "E", "P")
            pEAITT = chbAnchoITT.Checked
            pITT48 = rbtnITT48.Checked
            pITT58 = rbtnITT58.Checked
            pITT80 = rbtnITT80.Checked
        End If
        ' The secondary printer uses the same mapping as the ticket printer, with pIEIMT carrying
        ' the label-printing choice.
        If cmbImpresoraT2.Text = "Ninguna" Then
            pImpresoraT2 = DBNull.Value
            pTipoDeImpresoraMT = DBNull.Value
            pIEIMT = Nothing
            pEAIMT = Nothing
            pIMT48 = Nothing
            pIMT58 = Nothing
            pIMT80 = Nothing
        Else
            pImpresoraT2 = cmbImpresoraT2.Text.Trim
            pTipoDeImpresoraMT = IIf(cmbTipoDeImpresoraMT.Text.Trim = "Escritorio", "E", "P")
            pIEIMT = chbImprimirEtiquetasIMT.Checked
            pEAIMT = chbAnchoIMT.Checked
            pIMT48 = rbtnIMT48.Checked
            pIMT58 = rbtnIMT58.Checked
            pIMT80 = rbtnIMT80.Checked
        End If
        ' For the documents printer, the type code is set only when the combo text is Bluetooth,
        ' Local or Red. Otherwise pTipoDeImpresoraD keeps the value it already had.
        If cmbImpresoraD.Text = "Ninguna" Then
            pImpresoraD = DBNull.Value
            pTipoDeImpresoraD = DBNull.Value
        Else
            pImpresoraD = cmbImpresoraD.Text.Trim
            If cmbTipoDeImpresoraD.Text.Trim = "Bluetooth" Then
                pTipoDeImpresoraD = "B"
            ElseIf cmbTipoDeImpresoraD.Text.Trim = "Local" Then
                pTipoDeImpresoraD = "L"
            ElseIf cmbTipoDeImpresoraD.Text.Trim = "Red" Then
                pTipoDeImpresoraD = "R"
            End If
        End If
        ' Scale fields are overwritten only when the box is checked. When it is unchecked,
        ' pUsarBascula becomes False and every other scale field keeps the value loaded in Load.
        ' pBaudRate is converted from the combo text, so "9600" becomes 9600.
        If chbUsarBascula.Checked Then
            pUsarBascula = True
            pVendorId = tbVendorId.Text.Trim
            pProductId = tbProductId.Text.Trim
            pPuerto = cmbPuertos.Text.Trim
            pBaudRate = cmbBaudRate.Text.Trim
            pDatos = cmbDatos.Text.Trim
            Int32.TryParse(cmbStopBits.Text.Trim, pStopBits)
            pParidad = cmbParidad.Text.Trim
            pHandshake = cmbHandshake.Text.Trim
        Else
            pUsarBascula = False
        End If
        ' Arguments are positional and must stay in the order RegistraDispositivosParaUnCotizador
        ' expects. A result of 0 or less leaves the form open with no message.
        If oMantCotizadores.RegistraDispositivosParaUnCotizador(pBDD, pSVR, pAlmacen, pCotizador, pImpresoraT1, pTipoDeImpresoraTT, pEAITT, pITT48, pITT58, pITT80, pITTMAC, pImpresoraT2, pTipoDeImpresoraMT, pIEIMT, pEAIMT, pIMT48, pIMT58, pIMT80, pIMTMAC, pImpresoraD, pTipoDeImpresoraD, pIDMAC, pUsarBascula, pVendorId, pProductId, pPuerto, pBaudRate, pDatos, pStopBits, pParidad, pHandshake) > 0 Then
            ' Answering No skips the test print, but the form is still hidden because the save
            ' already succeeded.
            If MsgBox("Se enviará una impresion de prueba a la(s) impresora(s) seleccionada(s).", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "SELECCION DE IMPRESORAS") = MsgBoxResult.Yes Then
                ' The widths come from the properties backed by the fields set above. The first
                ' True flag wins in the order 48, 58, 80; if ITT58 and ITT80 are both True, 58 is
                ' used. With no flag set, the width stays 0.
                Dim pAnchoImpresoraT1 As Integer
                If ITT48 Then
                    pAnchoImpresoraT1 = 48
                ElseIf ITT58 Then
                    pAnchoImpresoraT1 = 58
                ElseIf ITT80 Then
                    pAnchoImpresoraT1 = 80
                End If
                Dim pAnchoImpresoraT2 As Integer
                If IMT48 Then
                    pAnchoImpresoraT2 = 48
                ElseIf IMT58 Then
                    pAnchoImpresoraT2 = 58
                ElseIf IMT80 Then
                    pAnchoImpresoraT2 = 80
                End If
                ' The print call is given "" instead of the DBNull.Value used for the database
                ' when a printer is "Ninguna".
                pImpresoraT1 = IIf(cmbImpresoraT1.Text.Trim = "Ninguna", "", cmbImpresoraT1.Text.Trim)
                pImpresoraT2 = IIf(cmbImpresoraT2.Text.Trim = "Ninguna", "", cmbImpresoraT2.Text.Trim)
                ' Only the two ticket printers, their widths and the label flag are passed. The
                ' documents printer is not part of the test print.
                ImprimirMensajeDeConfiguracionDeImpresoras(pImpresoraT1, pAnchoImpresoraT1, pImpresoraT2, pIEIMT, pAnchoImpresoraT2)
            End If
            ' Hidden and closed (Mono ends a modal dialog only when it closes); a dialog shown modally
            ' is not disposed on closing, so the caller can still read its properties after the save.
            Me.Hide()
            Me.Close()
        End If
    End Sub
End Class

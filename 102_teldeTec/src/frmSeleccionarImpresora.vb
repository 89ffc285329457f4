' Lets a user choose the ticket printer, second ticket printer and document printer for one
' register, along with paper widths and an optional serial scale, and saves the choice through
' clsMantCajas. The caller sets SVR, BDD, Almacen and Caja before the form loads. Load lists the
' installed printers and serial ports, reads the register's stored device row into the private
' fields, and copies those fields into the controls. The register button copies the controls back
' into the same fields, writes them to the database, can send a test print, and closes the form.
' The fields carry state between these steps and stay readable through the properties afterwards.
Imports System.Drawing.Printing
Imports System.IO.Ports

Public Class frmSeleccionarImpresora

    ''' <summary>
    ''' Connection and register key, set only through the write-only properties below. Load and
    ''' btnRegistrarClick both pass all four to clsMantCajas, so they must be set before the form is
    ''' shown.
    ''' </summary>
    Private pSVR As String = Nothing
    Private pBDD As String = Nothing
    Private pAlmacen As Integer = 0
    Private pCaja As Integer = 0
    ''' <summary>
    ''' Fields declared without As are Object. That lets btnRegistrarClick store DBNull.Value in the
    ''' printer fields for "Ninguna", and lets Load store whatever the database column returns.
    ''' </summary>
    Private pImpresoraT1 = Nothing
    Private pEAITT As Boolean = False
    Private pITT48 As Boolean = False
    Private pITT58 As Boolean = False
    Private pITT80 As Boolean = False
    Private pITTMAC = Nothing
    Private pImpresoraT2 = Nothing
    Private pIEIMT As Boolean = False
    Private pEAIMT As Boolean = False
    Private pIMT48 As Boolean = False
    Private pIMT58 As Boolean = False
    Private pIMT80 As Boolean = False
    Private pIMTMAC = Nothing
    Private pImpresoraD = Nothing
    Private pIDMAC = Nothing
    Private pUsarBascula As Boolean = False
    Private pPuerto = Nothing
    ''' <summary>
    ''' Nothing converts to 0 for an Integer, and Load also falls back to 0 when the stored baud
    ''' rate is null.
    ''' </summary>
    Private pBaudRate As Integer = Nothing
    Private pDatos = Nothing
    Private pParidad = Nothing
    Private pHandshake = Nothing

    ''' <summary>
    ''' One instance serves both the read in Load and the write in btnRegistrarClick.
    ''' </summary>
    Dim oMantCajas As New clsAVI7N.clsMantCajas

    Public WriteOnly Property SVR() As String
        Set(ByVal sSVR As String)
            pSVR = sSVR
        End Set
    End Property

    Public WriteOnly Property BDD() As String
        Set(ByVal sBDD As String)
            pBDD = sBDD
        End Set
    End Property

    Public WriteOnly Property Almacen() As Integer
        Set(ByVal iAlmacen As Integer)
            pAlmacen = iAlmacen
        End Set
    End Property

    Public WriteOnly Property Caja() As Integer
        Set(ByVal iCaja As Integer)
            pCaja = iCaja
        End Set
    End Property

    ''' <summary>
    ''' The String getter converts the Object field. After a save without a test print, the field
    ''' can still hold DBNull.Value; the test-print branch replaces that with an empty string first.
    ''' </summary>
    Public Property ImpresoraT1() As String
        Get
            Return pImpresoraT1
        End Get
        Set(value As String)
            pImpresoraT1 = value
        End Set
    End Property

    Public Property EstablecerAnchoITT() As Boolean
        Get
            Return pEAITT
        End Get

        Set(ByVal value As Boolean)
            pEAITT = value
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
    ''' The three MAC values are assigned only in Load, from the stored row. No control on the form
    ''' edits them, so they are written back unchanged unless a caller sets them through these
    ''' properties.
    ''' </summary>
    Public Property ITTMAC()
        Get
            Return pITTMAC
        End Get

        Set(ByVal value)
            pITTMAC = value
        End Set
    End Property

    Public Property ImpresoraT2() As String
        Get
            Return pImpresoraT2
        End Get
        Set(value As String)
            pImpresoraT2 = value
        End Set
    End Property

    Public Property ImprimirEtiquetasT2() As Boolean
        Get
            Return pIEIMT
        End Get

        Set(ByVal value As Boolean)
            pIEIMT = value
        End Set
    End Property

    Public Property EstablecerAnchoIMT() As Boolean
        Get
            Return pEAIMT
        End Get

        Set(ByVal value As Boolean)
            pEAIMT = value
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

    Public Property IMTMAC()
        Get
            Return pIMTMAC
        End Get

        Set(ByVal value)
            pIMTMAC = value
        End Set
    End Property

    Public Property ImpresoraD()
        Get
            Return pImpresoraD
        End Get

        Set(ByVal value)
            pImpresoraD = value
        End Set
    End Property
    Public Property IDMAC()
        Get
            Return pIDMAC
        End Get

        Set(ByVal value)
            pIDMAC = value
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

    Public Property Puerto()
        Get
            Return pPuerto
        End Get

        Set(ByVal value)
            pPuerto = value
        End Set
    End Property

    Public Property BaudRate() As Integer
        Get
            Return pBaudRate
        End Get

        Set(ByVal value As Integer)
            pBaudRate = value
        End Set
    End Property

    Public Property Datos()
        Get
            Return pDatos
        End Get

        Set(ByVal value)
            pDatos = value
        End Set
    End Property

    Public Property Paridad()
        Get
            Return pParidad
        End Get

        Set(ByVal value)
            pParidad = value
        End Set
    End Property

    Public Property Handshake()
        Get
            Return pHandshake
        End Get

        Set(ByVal value)
            pHandshake = value
        End Set
    End Property

    ''' <summary>
    ''' Checked shows and enables the three width options for the second printer. Unchecked hides
    ''' and disables them but leaves their Checked state, which btnRegistrarClick still saves.
    ''' </summary>
    Private Sub chbAnchoIMT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbAnchoIMT.CheckedChanged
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
    ''' Same toggle for the first printer's width options. Load triggers it when it assigns
    ''' chbAnchoITT.Checked a different value.
    ''' </summary>
    Private Sub chbAnchoITT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbAnchoITT.CheckedChanged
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
    ''' Only relabels the box; its value is read in btnRegistrarClick when a second printer is
    ''' chosen.
    ''' </summary>
    Private Sub chbImprimirEtiquetasIMT_CheckedChanged(sender As Object, e As EventArgs) Handles chbImprimirEtiquetasIMT.CheckedChanged
        If chbImprimirEtiquetasIMT.Checked Then
            chbImprimirEtiquetasIMT.Text = "Si"
        Else
            chbImprimirEtiquetasIMT.Text = "No"
        End If
    End Sub
    ''' <summary>
    ''' The scale parameter panel is visible and enabled only while the scale is in use.
    ''' </summary>
    Private Sub chbUsarBascula_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbUsarBascula.CheckedChanged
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
    ''' Delegates to btnRegistrarClick, which does the save.
    ''' </summary>
    Private Sub btnRegistrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegistrar.Click
        btnRegistrarClick()
    End Sub

    ''' <summary>
    ''' Order matters here. The combos are filled before the stored row is read, so the later
    ''' FindStringExact lookups and Text assignments have items to match.
    ''' </summary>
    Private Sub frmSeleccionarImpresora_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim puertos As String()
        puertos = SerialPort.GetPortNames
        cmbPuertos.Items.AddRange(puertos)
        cmbBaudRate.SelectedIndex = 0
        cmbDatos.SelectedIndex = 0
        cmbParidad.SelectedIndex = 0
        cmbHandshake.SelectedIndex = 0

        Dim objtemporal As New System.Drawing.Printing.PrinterSettings
        Dim impresoraDefault As String = objtemporal.PrinterName
        Dim lector As OleDb.OleDbDataReader = Nothing
        lblCaja.Text = pCaja

        ' "Ninguna" is added first so it sits at index 0, the fallback index used when a stored
        ' printer is not found.
        cmbImpresoraT1.Items.Add("Ninguna")
        cmbImpresoraT2.Items.Add("Ninguna")
        cmbImpresoraD.Items.Add("Ninguna")
        For Each impresoras As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            cmbImpresoraT1.Items.Add(impresoras.ToString)
            cmbImpresoraT2.Items.Add(impresoras.ToString)
            cmbImpresoraD.Items.Add(impresoras.ToString)
        Next

        If cmbImpresoraT1.SelectedIndex < 0 Then
            cmbImpresoraT1.Text = "Ninguna"
        End If

        If cmbImpresoraT2.SelectedIndex < 0 Then
            cmbImpresoraT2.Text = "Ninguna"
        End If

        If cmbImpresoraD.SelectedIndex < 0 Then
            cmbImpresoraD.Text = "Ninguna"
        End If


        ' The lookup is keyed by database, server, warehouse and register. If it returns Nothing,
        ' HasRows below throws inside the Try, and the Finally then skips Close.
        lector = oMantCajas.BuscarDispositivosPorCaja(pBDD, pSVR, pAlmacen, pCaja)

        Try

            If lector.HasRows Then

                Dim tabla As DataSet = New DataSet()

                tabla.Tables.Add("Dispositivos")
                ' Loading the reader into a DataTable reads all of its rows, but only row 0 is
                ' used.
                tabla.Tables("Dispositivos").Load(lector)

                If tabla.Tables("Dispositivos").Rows.Count > 0 Then
                    Dim fila As DataRow = Nothing
                    fila = tabla.Tables("Dispositivos").Rows(0)

                    ' Printer names go through ToString.Trim, so a null column becomes an empty
                    ' string and that printer counts as not set below. Boolean columns are
                    ' converted directly, so a null one throws and ends the read in the Catch.
                    pImpresoraT1 = fila("ImpresoraTickets1").ToString.Trim
                    pEAITT = fila("EspecificarAnchoITT")
                    pITT48 = fila("ITT48")
                    pITT58 = fila("ITT58")
                    pITT80 = fila("ITT80")
                    pITTMAC = fila("ITTMAC")
                    pImpresoraT2 = fila("ImpresoraTickets2").ToString.Trim
                    pIEIMT = fila("ImprimirEtiquetasIMT")
                    pEAIMT = fila("EspecificarAnchoIMT")
                    pIMT48 = fila("IMT48")
                    pIMT58 = fila("IMT58")
                    pIMT80 = fila("IMT80")
                    pIMTMAC = fila("IMTMAC")
                    pImpresoraD = fila("ImpresoraDocumentos").ToString.Trim
                    pIDMAC = fila("IDMAC")
                    pUsarBascula = fila("UsarBascula")
                    pPuerto = fila("Puerto").ToString.Trim

                    ' Example: a null BaudRate column gives pBaudRate = 0, which later shows as
                    ' "0" in cmbBaudRate.
                    If IsDBNull(fila("BaudRate")) Or IsNothing(fila("BaudRate")) Then
                        pBaudRate = 0
                    Else
                        pBaudRate = fila("BaudRate")
                    End If

                    pDatos = fila("Datos").ToString.Trim
                    pParidad = fila("Paridad").ToString.Trim
                    pHandshake = fila("Handshake").ToString.Trim

                End If

            End If

        Catch ex As Exception

        Finally
            ' Any exception in the read is caught without a message, leaving the fields as
            ' assigned up to that point. The reader is closed whenever one was returned.
            If lector IsNot Nothing Then lector.Close()
        End Try

        If pImpresoraT1 IsNot Nothing AndAlso pImpresoraT1.Trim.Length > 0 Then
            ' FindStringExact matches a whole item, ignoring case. A stored name that is no
            ' longer installed falls back to index 0, "Ninguna", so saving again clears it.
            cmbImpresoraT1.SelectedIndex = IIf(cmbImpresoraT1.FindStringExact(pImpresoraT1.Trim) < 0, 0, cmbImpresoraT1.FindStringExact(pImpresoraT1.Trim))
            ' Width settings are applied only when a first printer name was stored. Assigning
            ' Checked raises the CheckedChanged handlers above, which update labels and
            ' visibility.
            chbAnchoITT.Checked = pEAITT
            rbtnITT48.Checked = pITT48
            rbtnITT58.Checked = pITT58
            rbtnITT80.Checked = pITT80
        End If

        ' Same pattern for the second printer, including its label-printing flag.
        If pImpresoraT2 IsNot Nothing AndAlso pImpresoraT2.Trim.Length > 0 Then
            cmbImpresoraT2.SelectedIndex = IIf(cmbImpresoraT2.FindStringExact(pImpresoraT2.Trim) < 0, 0, cmbImpresoraT2.FindStringExact(pImpresoraT2.Trim))
            chbImprimirEtiquetasIMT.Checked = pIEIMT
            chbAnchoIMT.Checked = pEAIMT
            rbtnIMT48.Checked = pIMT48
            rbtnIMT58.Checked = pIMT58
            rbtnIMT80.Checked = pIMT80
        End If

        ' The document printer has no extra options, only the selection.
        If pImpresoraD IsNot Nothing AndAlso pImpresoraD.Trim.Length > 0 Then
            cmbImpresoraD.SelectedIndex = IIf(cmbImpresoraD.FindStringExact(pImpresoraD.Trim) < 0, 0, cmbImpresoraD.FindStringExact(pImpresoraD.Trim))
        End If

        ' This reads pUsarBascula as loaded from the row. Assigning Text selects the item that
        ' matches it.
        chbUsarBascula.Checked = pUsarBascula
        If UsarBascula Then
            cmbPuertos.Text = pPuerto
            ' CStr turns the stored Integer into text, for example 9600 into "9600", so it can
            ' match a baud-rate item.
            cmbBaudRate.Text = CStr(pBaudRate)
            cmbDatos.Text = pDatos
            cmbParidad.Text = pParidad
            cmbHandshake.Text = pHandshake
        Else
            ' -1 leaves no port selected; the other combos go back to their first items, as set at
            ' the start of Load.
            cmbPuertos.SelectedIndex = -1
            cmbBaudRate.SelectedIndex = 0
            cmbDatos.SelectedIndex = 0
            cmbParidad.SelectedIndex = 0
            cmbHandshake.SelectedIndex = 0

        End If


    End Sub

    ''' <summary>
    ''' Copies the controls into the fields and saves them. On success it can send a test print and
    ''' then closes; if the save returns 0 or less, the form stays open with the edited fields kept.
    ''' </summary>
    Private Sub btnRegistrarClick()
        ' "Ninguna" stores DBNull.Value and clears the width flags, so the saved row has no
        ' printer and no widths for that slot.
        If cmbImpresoraT1.Text = "Ninguna" Then
            pImpresoraT1 = DBNull.Value
            pEAITT = False
            pITT48 = False
            pITT58 = False
            pITT80 = False
        Else
            pImpresoraT1 = cmbImpresoraT1.Text.Trim
            pEAITT = chbAnchoITT.Checked
            pITT48 = rbtnITT48.Checked
            pITT58 = rbtnITT58.Checked
            pITT80 = rbtnITT80.Checked
        End If

        If cmbImpresoraT2.Text = "Ninguna" Then
            pImpresoraT2 = DBNull.Value
            pIEIMT = False
            pEAIMT = False
            pIMT48 = False
            pIMT58 = False
            pIMT80 = False
        Else
            pImpresoraT2 = cmbImpresoraT2.Text.Trim
            pIEIMT = chbImprimirEtiquetasIMT.Checked
            pEAIMT = chbAnchoIMT.Checked
            pIMT48 = rbtnIMT48.Checked
            pIMT58 = rbtnIMT58.Checked
            pIMT80 = rbtnIMT80.Checked

        End If

        If cmbImpresoraD.Text = "Ninguna" Then
            pImpresoraD = DBNull.Value
        Else
            pImpresoraD = cmbImpresoraD.Text.Trim
        End If

        ' With the scale off, only the flag changes. Port, baud rate and the rest keep the values
        ' read in Load and are still passed to the save.
        If chbUsarBascula.Checked Then
            pUsarBascula = True
            pPuerto = cmbPuertos.Text.Trim
            ' The trimmed text is converted implicitly to Integer for pBaudRate.
            pBaudRate = cmbBaudRate.Text.Trim
            pDatos = cmbDatos.Text.Trim
            pParidad = cmbParidad.Text.Trim
            pHandshake = cmbHandshake.Text.Trim
        Else
            pUsarBascula = False
        End If

        ' The scale values are passed through their properties, which return the same fields set
        ' just above. A result greater than 0 counts as saved.
        If oMantCajas.RegistraDispositivosParaUnaCaja(pBDD, pSVR, pAlmacen, pCaja, pImpresoraT1, pEAITT, pITT48, pITT58, pITT80, pITTMAC, pImpresoraT2, pIEIMT, pEAIMT, pIMT48, pIMT58, pIMT80, pIMTMAC, pImpresoraD, pIDMAC, UsarBascula, Puerto, BaudRate, Datos, Paridad, Handshake) > 0 Then
            If MsgBox("Se enviará una impresion de prueba a la(s) impresora(s) seleccionada(s).", vbInformation + vbYesNo, "SELECCION DE IMPRESORAS") = vbYes Then
                ' The first true flag among 48, 58 and 80 wins. Example: with only rbtnITT58
                ' checked, T48 becomes 58; with none checked, it stays 0. IMT48 is derived the
                ' same way from the second printer's flags.
                Dim T48 As Integer = 0
                Dim IMT48 As Integer = 0
                If Me.ITT48() Then
                    T48 = 48
                Else
                    If Me.ITT58() Then
                        T48 = 58
                    Else
                        If Me.ITT80() Then
                            T48 = 80
                        End If
                    End If
                End If

                If Me.IMT48 Then
                    IMT48 = 48
                Else
                    If Me.IMT58 Then
                        IMT48 = 58
                    Else
                        If Me.IMT80 Then
                            IMT48 = 80
                        End If
                    End If
                End If

                ' Replaces DBNull.Value with an empty string for "Ninguna", so the print routine
                ' receives a String. A named printer is simply set again to the same trimmed text.
                Me.ImpresoraT1 = IIf(cmbImpresoraT1.Text.Trim = "Ninguna", "", cmbImpresoraT1.Text.Trim)
                Me.ImpresoraT2 = IIf(cmbImpresoraT2.Text.Trim = "Ninguna", "", cmbImpresoraT2.Text.Trim)

                ' The print routine receives both printer names, their widths and the second
                ' printer's label flag; the document printer is not passed.
                mdlProcesosGenerales.ImprimirMensajeDeConfiguracionDeImpresoras(pImpresoraT1, T48, pImpresoraT2, pIEIMT, IMT48)
            End If
            ' Hidden and closed (Mono ends a modal dialog only when it closes); a dialog shown modally
            ' is not disposed on closing, so the caller can still read the properties after it returns.
            Me.Hide()
            Me.Close()
        End If

    End Sub


End Class

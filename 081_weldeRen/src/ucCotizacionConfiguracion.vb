Imports clsGARLERA7N
Imports clsProcGenerales

''' <summary>
''' Lists a warehouse's quotation stations in dgvCotizadores and lets the user edit one station's
''' printers and scale through frmSeleccionarImpresora. When a station is opened, its row is copied
''' into read-only properties and SalirDelControl is raised. The host sets the write-only inputs,
''' calls IniciarControl to fill the grid, and after the event reads Salir and the printer and scale
''' properties.
''' </summary>
Public Class ucCotizacionConfiguracion
    '|   Variables de acceso a la base de datos
    '|       - Nombre de la Base de Datos
    '|       - Nombre del Servidor
    Public WriteOnly Property BDD As String
        Set(value As String)
            ' pBDD and pSVR are read by BuscarInformacionRegistrada and passed to the membrete,
            ' leyenda and printer dialogs. They must therefore be set before IniciarControl and
            ' before any cell or button click.
            pBDD = value
        End Set
    End Property
    Public WriteOnly Property SVR As String
        Set(value As String)
            pSVR = value
        End Set
    End Property
    '|
    Public WriteOnly Property DGyCP As DataSet
        Set(value As DataSet)
            pDGyCP = value
        End Set
    End Property

    ''' <summary>
    ''' Grupo is checked only in the Load handler: a value above 2 disables the configure button,
    ''' while 0, 1 or 2 leave it enabled.
    ''' </summary>
    Public WriteOnly Property Grupo As Integer
        Set(value As Integer)
            pGrupo = value
        End Set
    End Property
    ''' <summary>
    ''' Almacen chooses which warehouse's stations the query returns and is also passed to
    ''' frmSeleccionarImpresora, so it must be set before IniciarControl.
    ''' </summary>
    Public WriteOnly Property Almacen As Integer
        Set(value As Integer)
            pAlmacen = value
        End Set
    End Property
    ''' <summary>
    ''' Programa changes the outcome of AbrirCotizador. Only the exact value "OC" runs the serial
    ''' port check; any other value, including the default empty string, sets Salir to "A" without
    ''' checking.
    ''' </summary>
    Public WriteOnly Property Programa As String
        Set(value As String)
            pPrograma = value
        End Set
    End Property
    '|   Nombre del Usuario del sistema
    Public WriteOnly Property Usuario As String
        Set(value As String)
            ' Usuario is passed as NombreDeUsuario to the membrete and leyenda editors opened from
            ' the grid's button cells.
            pUsuario = value
        End Set
    End Property
    ''' <summary>
    ''' Holds the number parsed from tbCotizadorSeleccionado in AbrirCotizador. Load resets it to 0,
    ''' so a host that reads it before a station is opened gets 0.
    ''' </summary>
    Public ReadOnly Property CotizadorSeleccionado As Integer
        Get
            Return pCotizadorSeleccionado
        End Get
    End Property
    Public ReadOnly Property Estatus As String
        Get
            Return pEstatus
        End Get
    End Property
    ''' <summary>
    ''' ImpresoraT1 through TipoDeImpresoraD, UsarBascula, Puerto, BaudRate, Datos, Paridad and
    ''' Handshake are filled only by MoverInformacionAParametros. They hold the opened station's row
    ''' values only once SalirDelControl has been raised; until then they keep their field defaults.
    ''' </summary>
    Public ReadOnly Property ImpresoraT1 As String
        Get
            Return pImpresoraT1
        End Get
    End Property
    Public ReadOnly Property TipoDeImpresoraTT As String
        Get
            Return pTipoDeImpresoraTT
        End Get
    End Property
    ''' <summary>
    ''' ITT48, ITT58 and ITT80 are copied from the grid's check cells as they stand, so more than
    ''' one may be True. The width sent with the configuration message takes the first True one in
    ''' the order 48, 58, 80.
    ''' </summary>
    Public ReadOnly Property ITT48 As Boolean
        Get
            Return pITT48
        End Get
    End Property
    Public ReadOnly Property ITT58 As Boolean
        Get
            Return pITT58
        End Get
    End Property
    Public ReadOnly Property ITT80 As Boolean
        Get
            Return pITT80
        End Get
    End Property
    Public ReadOnly Property ImpresoraT2 As String
        Get
            Return pImpresoraT2
        End Get
    End Property
    Public ReadOnly Property TipoDeImpresoraMT As String
        Get
            Return pTipoDeImpresoraMT
        End Get
    End Property
    Public ReadOnly Property IEIMT As Boolean
        Get
            Return pIEIMT
        End Get
    End Property
    Public ReadOnly Property IMT48 As Boolean
        Get
            Return pIMT48
        End Get
    End Property
    Public ReadOnly Property IMT58 As Boolean
        Get
            Return pIMT58
        End Get
    End Property
    Public ReadOnly Property IMT80 As Boolean
        Get
            Return pIMT80
        End Get
    End Property
    Public ReadOnly Property ImpresoraD As String
        Get
            Return pImpresoraD
        End Get
    End Property
    Public ReadOnly Property TipoDeImpresoraD As String
        Get
            Return pTipoDeImpresoraD
        End Get
    End Property
    Public ReadOnly Property UsarBascula As Boolean
        Get
            Return pUsarBascula
        End Get
    End Property
    ''' <summary>
    ''' Puerto, Datos, Paridad and Handshake are Object because they are copied straight from grid
    ''' cells, which the query can fill with strings or with DBNull.
    ''' </summary>
    Public ReadOnly Property Puerto As Object
        Get
            Return pPuerto
        End Get
    End Property
    Public ReadOnly Property VendorId As Integer
        Get
            Return pVendorId
        End Get
    End Property
    Public ReadOnly Property ProductId As Integer
        Get
            Return pProductId
        End Get
    End Property
    ''' <summary>
    ''' BaudRate falls back to 0 when the grid cell is not numeric, for example DBNull for a station
    ''' with no baud rate stored.
    ''' </summary>
    Public ReadOnly Property BaudRate As Integer
        Get
            Return pBaudRate
        End Get
    End Property
    Public ReadOnly Property Datos As Object
        Get
            Return pDatos
        End Get
    End Property
    Public ReadOnly Property StopBits As Integer
        Get
            Return pStopBits
        End Get
    End Property
    Public ReadOnly Property Paridad As Object
        Get
            Return pParidad
        End Get
    End Property
    Public ReadOnly Property Handshake As Object
        Get
            Return pHandshake
        End Get
    End Property
    '|   ABANDONAR ESTE CONTROL
    Public ReadOnly Property Salir As String
        Get
            ' Salir is "S" from the start, and also after a missing scale port. AbrirCotizador
            ' sets it to "A" when the program is not "OC" or the station does not use the scale.
            Return pSalir
        End Get
    End Property
    ''' <summary>
    ''' Raised by AbrirCotizador once the parsed station number is positive and the output
    ''' properties are filled. It is raised on both the "S" and the "A" paths, so a listener has to
    ''' read Salir to tell a failed port check from a normal open.
    ''' </summary>
    Public Event SalirDelControl()

    ' DATOS PARA BASE DE DATOS
    Dim pCargando As Boolean = True
    ''' <summary>
    ''' pRenglon is the grid row that every read and write in this control uses. RowEnter and
    ''' CellEnter keep it current; it starts at 0, so the buttons act on the first row until the
    ''' user moves.
    ''' </summary>
    Dim pRenglon As Integer = 0
    Dim pColumna As Integer = 0
    ''' <summary>
    ''' The default 0 means no station is chosen. AbrirCotizador continues only when the parsed
    ''' value is above 0.
    ''' </summary>
    Dim pCotizadorSeleccionado As Integer = 0
    '|   Datos de Servidor y Base de Datos
    Dim pBDD As String = Nothing
    Dim pSVR As String = Nothing
    Dim pDGyCP As New DataSet
    Dim pGrupo As Integer = 0
    Dim pAlmacen As Integer = 0
    Dim pPrograma As String = ""
    Dim pUsuario As String = ""
    ' DATOS DE SALIDA LOS DATOS DE CADA IMPRESORA'CONFIGURADA'EN PANTALLA
    ' - Estatus
    ' PARA TKT1
    ' - ImpresoraT1 -- STRING nombre de la Impresora 1
    ' - TipoDeImpresoraTT 
    ' - ITT48
    ' - ITT58
    ' - ITT80
    ' PARA TKT2
    ' - ImpresoraT2 -- STRING nombre de la Impresora 2
    ' - TipoDeImpresoraMT
    ' - IEIMT
    ' - IMT48
    ' - IMT58
    ' - IMT80
    ' PARA DOCUMENTOS
    ' - ImpresoraD
    ' - TipoDeImpresoraD
    '   DATOS DE SALIDA ESPECIFICO PARA CADA IMPRESORA'CONFIGURADA'EN PANTALLA
    Dim pEstatus As String = ""
    Dim pImpresoraT1 As String = Nothing
    Dim pTipoDeImpresoraTT As String = Nothing
    Dim pITT48 As Boolean = False
    Dim pITT58 As Boolean = False
    Dim pITT80 As Boolean = False
    Dim pImpresoraT2 As String = Nothing
    Dim pTipoDeImpresoraMT As String = Nothing
    Dim pIEIMT As Boolean = False
    Dim pIMT48 As Boolean = False
    Dim pIMT58 As Boolean = False
    Dim pIMT80 As Boolean = False
    Dim pImpresoraD As String = Nothing
    Dim pTipoDeImpresoraD As String = Nothing
    Dim pUsarBascula As Boolean = False
    Dim pPuerto = Nothing
    Dim pVendorId As Integer = 0
    Dim pProductId As Integer = 0
    Dim pBaudRate As Integer = 0
    Dim pDatos = Nothing
    Dim pStopBits As Integer = 0
    Dim pParidad = Nothing
    Dim pHandshake = Nothing
    ''' <summary>
    ''' pSalir starts as "S", the same value Load writes into the hidden tbSalir. It changes only
    ''' inside AbrirCotizador.
    ''' </summary>
    Dim pSalir As String = "S"
    ''' <summary>
    ''' Each constant is a column's position in the Columns collection, in the order the designer's
    ''' AddRange adds them. Inserting or moving a column in the designer shifts every later index
    ''' and must be matched here. AllowUserToOrderColumns lets users drag columns, but a drag
    ''' changes only DisplayIndex, so these collection indexes stay valid.
    ''' </summary>
    Const dgv_Almacen = 0
    Const dgv_Cotizador = 1
    Const dgv_Descripcion = 2
    Const dgv_MostrarCodigo = 3
    Const dgv_FolioCotizacion = 4
    Const dgv_UsarConsecutivoGeneral = 5
    Const dgv_ImpresoraT1 = 6
    Const dgv_TipoDeImpresoraTT = 7
    Const dgv_DescripcionITT = 8
    Const dgv_MembreteTT = 9
    Const dgv_LeyendaTT = 10
    Const dgv_EAITT = 11
    Const dgv_ITT48 = 12
    Const dgv_ITT58 = 13
    Const dgv_ITT80 = 14
    Const dgv_ITTMAC = 15
    Const dgv_ImpresoraT2 = 16
    Const dgv_TipoDeImpresoraMT = 17
    Const dgv_DescripcionMT = 18
    Const dgv_MembreteMT = 19
    Const dgv_LeyendaMT = 20
    Const dgv_IEIMT = 21
    Const dgv_EAIMT = 22
    Const dgv_IMT48 = 23
    Const dgv_IMT58 = 24
    Const dgv_IMT80 = 25
    Const dgv_IMTMAC = 26
    Const dgv_ImpresoraD = 27
    Const dgv_TipoDeImpresoraD = 28
    Const dgv_IDMAC = 29
    Const dgv_UsarBascula = 30
    Const dgv_Puerto = 31
    Const dgv_VendorId = 32
    Const dgv_ProductId = 33
    Const dgv_BaudRate = 34
    Const dgv_Datos = 35
    Const dgv_StopBits = 36
    Const dgv_Paridad = 37
    Const dgv_Handshake = 38
    Const dgv_Usuario = 39
    Const dgv_FechaActualizacion = 40
    ''' <summary>
    ''' dgv_Columnas is the column count and serves as the array bound when a grid row is built in
    ''' MoverInformacionAPantalla.
    ''' </summary>
    Const dgv_Columnas = 41

    ''' <summary>
    ''' oMantCotizadores runs the per-warehouse station query; oProcGenerales supplies SoloNumeros
    ''' for key filtering.
    ''' </summary>
    Dim oMantCotizadores As New clsAVI7N.clsMantCotizadores
    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales

    ''' <summary>
    ''' Handles clicks on the ticket printer's membrete and leyenda button columns; header clicks
    ''' have index -1 and fail the first test. The cell holds a record number, and only a numeric
    ''' value above 0 opens a modal editor for that record, while DBNull, text or 0 do nothing.
    ''' Clicks on the MT button columns match neither name and are ignored.
    ''' </summary>
    Private Sub dgvCotizadores_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCotizadores.CellClick
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            If dgvCotizadores.Columns(e.ColumnIndex).Name = "dgvMembreteTT" Then
                Dim vMembrete As Integer = 0
                ' The literal 9 is the same index as dgv_MembreteTT.
                If IsNumeric(dgvCotizadores(9, e.RowIndex).Value) Then
                    vMembrete = dgvCotizadores(9, e.RowIndex).Value
                End If
                If vMembrete > 0 Then
                    ' The editor receives the same server, database and user as this control, plus
                    ' this control's Tag. ShowDialog(Me) blocks until it closes, and nothing in
                    ' this handler refreshes the grid afterwards.
                    Dim NewMDI As New frmMembretes
                    With NewMDI.UcMembretes1
                        .Servidor = pSVR
                        .BaseDeDatos = pBDD
                        .NombreDeUsuario = pUsuario
                        .Registro = vMembrete
                        .ProcesoDeOperacion = 7
                    End With
                    NewMDI.UcMembretes1.InicializarControl()
                    NewMDI.WindowState = FormWindowState.Normal
                    NewMDI.StartPosition = FormStartPosition.CenterParent
                    NewMDI.Tag = Me.Tag
                    NewMDI.ShowDialog(Me)
                End If
            ElseIf dgvCotizadores.Columns(e.ColumnIndex).Name = "dgvLeyendaTT" Then
                ' Same flow as the membrete branch, here for the leyenda record held in
                ' dgv_LeyendaTT.
                Dim vLeyenda As Integer = 0
                If IsNumeric(dgvCotizadores(dgv_LeyendaTT, e.RowIndex).Value) Then
                    vLeyenda = dgvCotizadores(dgv_LeyendaTT, e.RowIndex).Value
                End If

                If vLeyenda > 0 Then
                    Dim NewLeyendas As New frmLeyendas
                    With NewLeyendas.UcLeyendas1
                        .Servidor = pSVR
                        .BaseDeDatos = pBDD
                        .NombreDeUsuario = pUsuario
                        .Registro = vLeyenda
                        .ProcesoDeOperacion = 7     'MODIFICAR registro
                    End With
                    NewLeyendas.UcLeyendas1.InicializarControl()
                    NewLeyendas.WindowState = FormWindowState.Normal
                    NewLeyendas.StartPosition = FormStartPosition.CenterParent
                    NewLeyendas.Tag = Me.Tag
                    NewLeyendas.ShowDialog(Me)
                End If
            End If
        End If
    End Sub
    '|   Cambio de renglones en el GRID
    Private Sub dgvCotizadors_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCotizadores.CellEnter
        ' pCargando stays True until the Load handler runs, so cell entries raised while rows are
        ' added before then leave the selection alone. After Load, entering any cell copies that
        ' row's Cotizador value (column 1, dgv_Cotizador) into tbCotizadorSeleccionado, which both
        ' AbrirCotizador and the configure button read.
        If Not pCargando Then
            pRenglon = e.RowIndex
            pColumna = e.ColumnIndex
            tbCotizadorSeleccionado.Text = dgvCotizadores(1, pRenglon).Value
        End If
    End Sub
    ''' <summary>
    ''' A double click on a data row opens that station; header double clicks have RowIndex -1 and
    ''' are skipped.
    ''' </summary>
    Private Sub dgvCotizadors_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCotizadores.CellDoubleClick
        If e.RowIndex >= 0 Then
            AbrirCotizador(dgvCotizadores(1, e.RowIndex).Value)
        End If
    End Sub
    '|
    Private Sub btnAbrirCotizador_Click(sender As System.Object, e As System.EventArgs) Handles btnAbrirCotizador.Click
        ' With rows present, the open uses the row in pRenglon. An empty grid shows a warning
        ' instead, so no missing row is ever indexed.
        If dgvCotizadores.Rows.Count > 0 Then
            AbrirCotizador(dgvCotizadores(1, pRenglon).Value)
        Else
            MsgBox("No existen cotizadores asignados para este almacen.",
                   MsgBoxStyle.Exclamation,
                   "COTIZADORES")
        End If
    End Sub
    ''' <summary>
    ''' Reads the current row's printer and scale values, passes them to frmSeleccionarImpresora as
    ''' starting values and shows it modally. It then writes what the dialog returns back into the
    ''' same grid row. The grid is EditProgrammatically with read-only columns, so this is the only
    ''' way rows change, and this method writes the results only to the grid.
    ''' </summary>
    Private Sub btnSeleccionarImpresoras_Click(sender As System.Object, e As System.EventArgs) Handles btnSeleccionarImpresoras.Click
        If dgvCotizadores.Rows.Count > 0 Then
            '| DEFINIR TODAS LAS VARIABLES A EVALUAR
            '| PARA IMPRESORA DE TICKETS 01
            Dim vImpresoraT1 = Nothing
            Dim vTipoDeImpresoraTT = Nothing
            Dim vEstablecerAnchoITT = False
            Dim vITT48 = False
            Dim vITT58 = False
            Dim vITT80 = False
            Dim vITTMAC = Nothing
            '| PARA IMPRESORA DE TICKETS 02
            Dim vImpresoraT2 = Nothing
            Dim vTipoDeImpresoraMT = Nothing
            Dim vImprimirEtiquetasIMT = False
            Dim vEstablecerAnchoIMT = False
            Dim vIMT48 = False
            Dim vIMT58 = False
            Dim vIMT80 = False
            Dim vIMTMAC = Nothing
            '| PARA IMPRESORA DE DOCUMENTOS
            Dim vImpresoraD As String = Nothing
            Dim vTipoDeImpresoraD As String = Nothing
            Dim vIDMAC = Nothing
            '| PARA LA BASCULA
            Dim vUsarBascula As Boolean = False
            Dim vPuerto = Nothing
            Dim vVendorId As Integer = 0
            Dim vProductId As Integer = 0
            Dim vBaudRate As Integer = 0
            Dim vDatos = Nothing
            Dim vStopBits As Integer = 0
            Dim vParidad = Nothing
            Dim vHandshake = Nothing

            ' PERO, vImpresoraT1 se requiere para saber si se LIMPIA EL CAMPO
            '|   Del GRID se obtiene la siguiente informacion:
            '|       Nombre del POS., ya no es necesaria
            '|       Numeroe de caja, ya no es necesaria
            '|       ImpresoraT1
            '|       TipoDeImpresora
            '|
            vImpresoraT1 = dgvCotizadores(dgv_ImpresoraT1, pRenglon).Value.ToString.Trim
            ' Text values are read with ToString.Trim, which turns DBNull into an empty string.
            ' Check and MAC values are taken as the raw cell object, so they may still be DBNull.
            vTipoDeImpresoraTT = dgvCotizadores(dgv_TipoDeImpresoraTT, pRenglon).Value.ToString.Trim
            vEstablecerAnchoITT = dgvCotizadores(dgv_EAITT, pRenglon).Value
            vITT48 = dgvCotizadores(dgv_ITT48, pRenglon).Value
            vITT58 = dgvCotizadores(dgv_ITT58, pRenglon).Value
            vITT80 = dgvCotizadores(dgv_ITT80, pRenglon).Value
            vITTMAC = dgvCotizadores(dgv_ITTMAC, pRenglon).Value
            vImpresoraT2 = dgvCotizadores(dgv_ImpresoraT2, pRenglon).Value.ToString.Trim
            vTipoDeImpresoraMT = dgvCotizadores(dgv_TipoDeImpresoraMT, pRenglon).Value.ToString.Trim
            vImprimirEtiquetasIMT = dgvCotizadores(dgv_IEIMT, pRenglon).Value
            vEstablecerAnchoIMT = dgvCotizadores(dgv_EAIMT, pRenglon).Value
            vIMT48 = dgvCotizadores(dgv_IMT48, pRenglon).Value
            vIMT58 = dgvCotizadores(dgv_IMT58, pRenglon).Value
            vIMT80 = dgvCotizadores(dgv_IMT80, pRenglon).Value
            vIMTMAC = dgvCotizadores(dgv_IMTMAC, pRenglon).Value
            vImpresoraD = dgvCotizadores(dgv_ImpresoraD, pRenglon).Value.ToString.Trim
            vTipoDeImpresoraD = dgvCotizadores(dgv_TipoDeImpresoraD, pRenglon).Value.ToString.Trim
            vIDMAC = dgvCotizadores(dgv_IDMAC, pRenglon).Value
            vUsarBascula = dgvCotizadores(dgv_UsarBascula, pRenglon).Value
            vPuerto = dgvCotizadores(dgv_Puerto, pRenglon).Value
            ' BaudRate is the only numeric value guarded against DBNull here; a station with none
            ' stored is passed to the dialog as 0.
            If IsDBNull(dgvCotizadores(dgv_BaudRate, pRenglon).Value) Then
                vBaudRate = 0
            Else
                vBaudRate = dgvCotizadores(dgv_BaudRate, pRenglon).Value
            End If
            ' vVendorId, vProductId and vStopBits are not read from the row, so the dialog
            ' receives the 0 they were declared with.
            vDatos = dgvCotizadores(dgv_Datos, pRenglon).Value
            vParidad = dgvCotizadores(dgv_Paridad, pRenglon).Value
            vHandshake = dgvCotizadores(dgv_Handshake, pRenglon).Value
            '| FIN DE LA OBTENCION EN CASO DE SER NECESARIO
            Dim NewConfImps As New frmSeleccionarImpresora With {
                .SVR = pSVR,
                .BDD = pBDD,
                .Almacen = pAlmacen,
                .Cotizador = CInt(tbCotizadorSeleccionado.Text),
                .ImpresoraT1 = vImpresoraT1,
                .TipoDeImpresoraTT = vTipoDeImpresoraTT,
                .EstablecerAnchoITT = vEstablecerAnchoITT,
                .ITT48 = vITT48,
                .ITT58 = vITT58,
                .ITT80 = vITT80,
                .ITTMAC = vITTMAC,
                .ImpresoraT2 = vImpresoraT2,
                .TipoDeImpresoraMT = vTipoDeImpresoraMT,
                .ImprimirEtiquetasIMT = vImprimirEtiquetasIMT,
                .EstablecerAnchoIMT = vEstablecerAnchoIMT,
                .IMT48 = vIMT48,
                .IMT58 = vIMT58,
                .IMT80 = vIMT80,
                .IMTMAC = vIMTMAC,
                .ImpresoraD = vImpresoraD,
                .TipoDeImpresoraD = vTipoDeImpresoraD,
                .IDMAC = vIDMAC,
                .UsarBascula = vUsarBascula,
                .Puerto = vPuerto,
                .VendorId = vVendorId,
                .ProductId = vProductId,
                .BaudRate = vBaudRate,
                .Datos = vDatos,
                .StopBits = vStopBits,
                .Paridad = vParidad,
                .Handshake = vHandshake,
                .StartPosition = FormStartPosition.CenterParent
            }

            ' ShowDialog blocks until the dialog closes, and its properties are read afterwards
            ' however it was closed. The dialog's own values at close therefore decide the result.
            NewConfImps.ShowDialog(Me)
            ' A DBNull ImpresoraT1 from the dialog means there is no ticket 1 printer: its name
            ' and type become "", every flag False and ITTMAC Nothing. Otherwise the names are
            ' trimmed and the MAC is converted to text.
            If IsDBNull(NewConfImps.ImpresoraT1) Then
                vImpresoraT1 = ""
                vTipoDeImpresoraTT = ""
                vEstablecerAnchoITT = False
                vITT48 = False
                vITT58 = False
                vITT80 = False
                vITTMAC = Nothing
            Else
                vImpresoraT1 = NewConfImps.ImpresoraT1.Trim
                vTipoDeImpresoraTT = NewConfImps.TipoDeImpresoraTT.Trim
                vEstablecerAnchoITT = NewConfImps.EstablecerAnchoITT
                vITT48 = NewConfImps.ITT48
                vITT58 = NewConfImps.ITT58
                vITT80 = NewConfImps.ITT80
                vITTMAC = NewConfImps.ITTMAC.ToString
            End If
            ' Same rule for ticket printer 2, with the test written the other way round.
            If Not IsDBNull(NewConfImps.ImpresoraT2) Then
                vImpresoraT2 = NewConfImps.ImpresoraT2.Trim
                vTipoDeImpresoraMT = NewConfImps.TipoDeImpresoraMT.Trim
                vImprimirEtiquetasIMT = NewConfImps.ImprimirEtiquetasIMT
                vEstablecerAnchoIMT = NewConfImps.EstablecerAnchoIMT
                vIMT48 = NewConfImps.IMT48
                vIMT58 = NewConfImps.IMT58
                vIMT80 = NewConfImps.IMT80
                vIMTMAC = NewConfImps.IMTMAC.ToString
            Else
                vImpresoraT2 = ""
                vTipoDeImpresoraMT = ""
                vImprimirEtiquetasIMT = False
                vEstablecerAnchoIMT = False
                vIMT48 = False
                vIMT58 = False
                vIMT80 = False
                vIMTMAC = Nothing
            End If
            ' For the document printer, DBNull gives an empty name and type. IDMAC is converted to
            ' text in both cases, outside this test.
            If Not IsDBNull(NewConfImps.ImpresoraD) Then
                vImpresoraD = NewConfImps.ImpresoraD.Trim
                vTipoDeImpresoraD = NewConfImps.TipoDeImpresoraD.Trim
            Else
                vImpresoraD = ""
                vTipoDeImpresoraD = ""
            End If
            vIDMAC = NewConfImps.IDMAC.ToString

            ' Scale settings come from the dialog only when it returns UsarBascula True. If it
            ' returns False, the port, baud rate, data, parity and handshake keep the values read
            ' from the grid before the dialog opened, and only the flag changes.
            vUsarBascula = NewConfImps.UsarBascula
            If vUsarBascula Then
                vPuerto = NewConfImps.Puerto.ToString.Trim
                vVendorId = NewConfImps.VendorId
                vProductId = NewConfImps.ProductId
                vBaudRate = NewConfImps.BaudRate
                vDatos = NewConfImps.Datos.ToString.Trim
                vStopBits = NewConfImps.StopBits
                vParidad = NewConfImps.Paridad.ToString.Trim
                vHandshake = NewConfImps.Handshake.ToString.Trim
            End If
            '| LIBERAR FORMA
            NewConfImps.Dispose()
            NewConfImps = Nothing
            '| 
            dgvCotizadores(dgv_ImpresoraT1, pRenglon).Value = vImpresoraT1
            ' This first pass writes every returned value into the row, including a bare "Ninguna"
            ' name; the blocks below then rewrite the ticket and document columns.
            dgvCotizadores(dgv_TipoDeImpresoraTT, pRenglon).Value = vTipoDeImpresoraTT
            dgvCotizadores(dgv_EAITT, pRenglon).Value = vEstablecerAnchoITT
            dgvCotizadores(dgv_ITT48, pRenglon).Value = vITT48
            dgvCotizadores(dgv_ITT58, pRenglon).Value = vITT58
            dgvCotizadores(dgv_ITT80, pRenglon).Value = vITT80
            dgvCotizadores(dgv_ITTMAC, pRenglon).Value = vITTMAC

            dgvCotizadores(dgv_ImpresoraT2, pRenglon).Value = vImpresoraT2
            dgvCotizadores(dgv_TipoDeImpresoraMT, pRenglon).Value = vTipoDeImpresoraMT
            dgvCotizadores(dgv_IEIMT, pRenglon).Value = vImprimirEtiquetasIMT
            dgvCotizadores(dgv_EAIMT, pRenglon).Value = vEstablecerAnchoIMT
            dgvCotizadores(dgv_IMT48, pRenglon).Value = vIMT48
            dgvCotizadores(dgv_IMT58, pRenglon).Value = vIMT58
            dgvCotizadores(dgv_IMT80, pRenglon).Value = vIMT80
            dgvCotizadores(dgv_IMTMAC, pRenglon).Value = vIMTMAC

            dgvCotizadores(dgv_ImpresoraD, pRenglon).Value = vImpresoraD
            dgvCotizadores(dgv_TipoDeImpresoraD, pRenglon).Value = vTipoDeImpresoraD
            dgvCotizadores(dgv_IDMAC, pRenglon).Value = vIDMAC

            dgvCotizadores(dgv_UsarBascula, pRenglon).Value = vUsarBascula
            dgvCotizadores(dgv_Puerto, pRenglon).Value = vPuerto
            dgvCotizadores(dgv_BaudRate, pRenglon).Value = vBaudRate
            dgvCotizadores(dgv_Datos, pRenglon).Value = vDatos
            dgvCotizadores(dgv_Paridad, pRenglon).Value = vParidad
            dgvCotizadores(dgv_Handshake, pRenglon).Value = vHandshake
            '|   Quitar seleccion en todas las impresoras
            dgvCotizadores.Columns(dgv_ImpresoraT1).ReadOnly = False
            ' The columns are made writable around the second write and set read-only again
            ' afterwards, so the grid ends in the read-only state the designer gave it.
            dgvCotizadores.Columns(dgv_TipoDeImpresoraTT).ReadOnly = False
            dgvCotizadores.Columns(dgv_EAITT).ReadOnly = False
            dgvCotizadores.Columns(dgv_ITT48).ReadOnly = False
            dgvCotizadores.Columns(dgv_ITT58).ReadOnly = False
            dgvCotizadores.Columns(dgv_ITT80).ReadOnly = False
            '|   Si la descripcion de la impresora es NINGUNA
            '|   entonces limpiar todos los campos
            If vImpresoraT1 = "Ninguna" Then
                ' Worked case: the dialog returns "Ninguna" for ticket 1. The name, type and MAC
                ' become "" and every width flag False, so the row names no printer.
                dgvCotizadores(dgv_ImpresoraT1, pRenglon).Value = ""
                dgvCotizadores(dgv_TipoDeImpresoraTT, pRenglon).Value = ""
                dgvCotizadores(dgv_EAITT, pRenglon).Value = False
                dgvCotizadores(dgv_ITT48, pRenglon).Value = False
                dgvCotizadores(dgv_ITT58, pRenglon).Value = False
                dgvCotizadores(dgv_ITT80, pRenglon).Value = False
                dgvCotizadores(dgv_ITTMAC, pRenglon).Value = ""
            Else
                ' For any name other than "Ninguna", these writes repeat the first pass and leave
                ' the row as it already was.
                dgvCotizadores(dgv_ImpresoraT1, pRenglon).Value = vImpresoraT1
                dgvCotizadores(dgv_TipoDeImpresoraTT, pRenglon).Value = vTipoDeImpresoraTT
                dgvCotizadores(dgv_EAITT, pRenglon).Value = vEstablecerAnchoITT
                dgvCotizadores(dgv_ITT48, pRenglon).Value = vITT48
                dgvCotizadores(dgv_ITT58, pRenglon).Value = vITT58
                dgvCotizadores(dgv_ITT80, pRenglon).Value = vITT80
                dgvCotizadores(dgv_ITTMAC, pRenglon).Value = vITTMAC
            End If
            '|   Poner grid en solo lectura para impresora de tickets
            dgvCotizadores.Columns(dgv_ImpresoraT1).ReadOnly = True
            dgvCotizadores.Columns(dgv_TipoDeImpresoraTT).ReadOnly = True
            dgvCotizadores.Columns(dgv_EAITT).ReadOnly = True
            dgvCotizadores.Columns(dgv_ITT48).ReadOnly = True
            dgvCotizadores.Columns(dgv_ITT58).ReadOnly = True
            dgvCotizadores.Columns(dgv_ITT80).ReadOnly = True
            dgvCotizadores.Columns(dgv_ITTMAC).ReadOnly = True

            '| Grid Impresora de Etiquetas
            '|   Quitar seleccion en todas las impresoras 
            dgvCotizadores.Columns(dgv_ImpresoraT2).ReadOnly = False
            dgvCotizadores.Columns(dgv_TipoDeImpresoraMT).ReadOnly = False
            dgvCotizadores.Columns(dgv_IEIMT).ReadOnly = False
            dgvCotizadores.Columns(dgv_EAIMT).ReadOnly = False
            dgvCotizadores.Columns(dgv_IMT48).ReadOnly = False
            dgvCotizadores.Columns(dgv_IMT58).ReadOnly = False
            dgvCotizadores.Columns(dgv_IMT80).ReadOnly = False
            dgvCotizadores.Columns(dgv_IMTMAC).ReadOnly = False
            '|   Si la descripcion de la impresora es NINGUNA
            '|   entonces limpiar todos los campos
            If vImpresoraT2 = "Ninguna" Then
                dgvCotizadores(dgv_ImpresoraT2, pRenglon).Value = ""
                dgvCotizadores(dgv_TipoDeImpresoraMT, pRenglon).Value = ""
                dgvCotizadores(dgv_IEIMT, pRenglon).Value = False
                dgvCotizadores(dgv_EAIMT, pRenglon).Value = False
                dgvCotizadores(dgv_IMT48, pRenglon).Value = False
                dgvCotizadores(dgv_IMT58, pRenglon).Value = False
                dgvCotizadores(dgv_IMT80, pRenglon).Value = False
                dgvCotizadores(dgv_IMTMAC, pRenglon).Value = ""
            Else
                ' As with ticket 1, a real printer name leaves the row exactly as the first pass
                ' wrote it.
                dgvCotizadores(dgv_ImpresoraT2, pRenglon).Value = vImpresoraT2
                dgvCotizadores(dgv_TipoDeImpresoraMT, pRenglon).Value = vTipoDeImpresoraMT
                dgvCotizadores(dgv_IEIMT, pRenglon).Value = vImprimirEtiquetasIMT
                dgvCotizadores(dgv_EAIMT, pRenglon).Value = vEstablecerAnchoIMT
                dgvCotizadores(dgv_IMT48, pRenglon).Value = vIMT48
                dgvCotizadores(dgv_IMT58, pRenglon).Value = vIMT58
                dgvCotizadores(dgv_IMT80, pRenglon).Value = vIMT80
                dgvCotizadores(dgv_IMTMAC, pRenglon).Value = vIMTMAC
            End If
            '|   Poner grid en solo lectura para impresora de etiquetas
            dgvCotizadores.Columns(dgv_ImpresoraT2).ReadOnly = True
            dgvCotizadores.Columns(dgv_TipoDeImpresoraMT).ReadOnly = True
            dgvCotizadores.Columns(dgv_IEIMT).ReadOnly = True
            dgvCotizadores.Columns(dgv_EAIMT).ReadOnly = True
            dgvCotizadores.Columns(dgv_IMT48).ReadOnly = True
            dgvCotizadores.Columns(dgv_IMT58).ReadOnly = True
            dgvCotizadores.Columns(dgv_IMT80).ReadOnly = True
            dgvCotizadores.Columns(dgv_IMTMAC).ReadOnly = True

            '|   Quitar seleccion en todas las impresoras 
            dgvCotizadores.Columns(dgv_ImpresoraD).ReadOnly = False
            dgvCotizadores.Columns(dgv_TipoDeImpresoraD).ReadOnly = False
            dgvCotizadores.Columns(dgv_IDMAC).ReadOnly = False
            '|   Si la descripcion de la impresora es NINGUNA
            '|   entonces limpiar todos los campos
            If vImpresoraD = "Ninguna" Then
                ' A "Ninguna" document printer leaves the name, type and IDMAC cells empty.
                dgvCotizadores(dgv_ImpresoraD, pRenglon).Value = ""
                dgvCotizadores(dgv_TipoDeImpresoraD, pRenglon).Value = ""
                dgvCotizadores(dgv_IDMAC, pRenglon).Value = ""
            Else
                dgvCotizadores(dgv_ImpresoraD, pRenglon).Value = vImpresoraD
                dgvCotizadores(dgv_TipoDeImpresoraD, pRenglon).Value = vTipoDeImpresoraD
                dgvCotizadores(dgv_IDMAC, pRenglon).Value = vIDMAC
            End If
            '|   Poner grid en solo lectura para impresora de documentos
            dgvCotizadores.Columns(dgv_ImpresoraD).ReadOnly = True
            dgvCotizadores.Columns(dgv_TipoDeImpresoraD).ReadOnly = True
            dgvCotizadores.Columns(dgv_IDMAC).ReadOnly = True

            ' Scale cells are rewritten only while the scale is in use. With UsarBascula False,
            ' the first pass has already stored the False flag next to the earlier port settings.
            If vUsarBascula Then
                dgvCotizadores(dgv_UsarBascula, pRenglon).Value = vUsarBascula
                dgvCotizadores(dgv_Puerto, pRenglon).Value = vPuerto
                dgvCotizadores(dgv_BaudRate, pRenglon).Value = vBaudRate
                dgvCotizadores(dgv_Datos, pRenglon).Value = vDatos
                dgvCotizadores(dgv_Paridad, pRenglon).Value = vParidad
                dgvCotizadores(dgv_Handshake, pRenglon).Value = vHandshake
            End If
        Else
            ' The message for an empty grid matches the one in btnAbrirCotizador_Click, so neither
            ' button touches a row when the warehouse has no stations.
            MsgBox("No existen cotizadores asignados para este almacen.",
                   MsgBoxStyle.Exclamation,
                   "COTIZADORES")
        End If

    End Sub
    ''' <summary>
    ''' Escape hides the control without raising SalirDelControl or changing Salir; Enter acts like
    ''' pressing "Abrir cotizador".
    ''' </summary>
    Private Sub frmPuntoVentaConfiguracion_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Hiding leaves the grid, pRenglon and every output property as they were, so showing
            ' the control again resumes at the same row.
            Me.Hide()
        ElseIf e.KeyCode = Keys.Enter Then
            ' The key event's own arguments are passed on, and the click handler reads neither
            ' argument.
            btnAbrirCotizador_Click(sender, e)
        End If
    End Sub
    Private Sub tbCotizadorSeleccionada_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' The typed character is uppercased and its code taken. 27 (Escape) falls into the empty
        ' branch and does nothing, 13 (Enter) opens the station, and any other key is suppressed
        ' when SoloNumeros returns a code different from the one passed in.
        Dim KeyAscii As Short = CShort(Asc(UCase(e.KeyChar)))
        If (KeyAscii = 27) Then
        ElseIf KeyAscii = 13 Then
            btnAbrirCotizador_Click(sender, e)
        Else
            If KeyAscii <> oProcGenerales.SoloNumeros(KeyAscii, False) Then
                e.Handled = True
            End If
        End If
    End Sub
    '|   Para la forma de Configuración de impresoras
    Private Sub frmPuntoVentaConfiguracion_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The selection is cleared and pCargando turned off here, so CellEnter starts copying the
        ' station number into the text box only from this point.
        pCotizadorSeleccionado = 0
        tbSalir.Text = "S"
        pCargando = False
        dgvCotizadores.AutoResizeColumns()
        dgvCotizadores.Refresh()
        dgvCotizadores.Select()
        dgvCotizadores.Focus()
        Application.DoEvents()
        If pGrupo > 2 Then          '|   Configurar == 2
            btnSeleccionarImpresoras.Enabled = False
        End If
    End Sub
    '|
    '|   Tener renglones y columnas actuales
    '|
    Private Sub dgvCotizadors_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCotizadores.RowEnter
        ' Keeps pRenglon current on row changes with no pCargando guard, so the row index is
        ' tracked even during loading. The text box, by contrast, is updated only by CellEnter
        ' after Load.
        pRenglon = e.RowIndex
        pColumna = e.ColumnIndex
    End Sub
    '|
    '|   Buscar informacion
    '|
    Private Function BuscarInformacionRegistrada() As DataSet
        ' Returns a DataSet that has a "Cotizadores" table only when the query returned rows. With
        ' no rows the DataSet is empty, which is why callers test Tables.Contains before reading.
        BuscarInformacionRegistrada = New DataSet
        Dim vDR As OleDb.OleDbDataReader = Nothing
        ' The wait cursor covers only the query call, and DoEvents lets the cursor change appear
        ' before and after it.
        Cursor = Cursors.WaitCursor
        Application.DoEvents()
        vDR = oMantCotizadores.ConsultaCotizadoresPorAlmacen(pBDD, pSVR, pAlmacen)
        Cursor = Cursors.Default
        Application.DoEvents()
        ' Load reads the rows from the OleDb reader into the new table, keeping the column names
        ' the query returns. MoverInformacionAPantalla looks columns up by those names, so a
        ' renamed query column makes DataRow.Item throw there.
        If vDR.HasRows Then
            BuscarInformacionRegistrada.Tables.Add("Cotizadores")
            BuscarInformacionRegistrada.Tables("Cotizadores").Load(vDR)
        End If
        vDR.Close()

    End Function
    '|
    '|PROCESO PRINCIPAL: PREPARAR LAS VARIABLES PARA ABRIR LA CONTIZACION
    Private Sub AbrirCotizador(Cotizador As Integer)
        Dim vUsarBascula As Boolean = False
        Dim vPuerto As Object = Nothing

        ' The station number comes from tbCotizadorSeleccionado, which CellEnter fills. If the
        ' text does not parse, the exception is discarded and pCotizadorSeleccionado keeps its
        ' previous value. Example: text "3" gives 3 and the open goes on, while empty text right
        ' after Load leaves 0 and shows the "Seleccione" message.
        Try
            pCotizadorSeleccionado = Integer.Parse(tbCotizadorSeleccionado.Text)
        Catch ex As Exception
        End Try
        ' A positive number is the only gate here; it is not compared against the grid, so the
        ' rest of this method works on whatever row pRenglon points to.
        If pCotizadorSeleccionado > 0 Then
            '| VERIFICAR SI SE USA LA BASCULA
            '|   Si no se utiliza la bascula en esta caja
            '|   Entonces no validar los puertos
            vUsarBascula = dgvCotizadores(dgv_UsarBascula, pRenglon).Value
            ' The scale flag and port come from the grid row at pRenglon.
            vPuerto = dgvCotizadores(dgv_Puerto, pRenglon).Value.ToString.Trim
            '| SOLO PARA EL PROGRAMA OPERACIONES COMERCIALES
            '|   USARA LA BASCULA
            '|   OBTENER LOS PUERTOS EXISTENTES
            '|   CONFIGURAR SOLO LOS EXISTENTES
            If pPrograma = "OC" Then
                If vUsarBascula Then
                    ' GetPortNames lists the serial port names present on this machine at this
                    ' moment. vEncontro becomes 1 only when the station's port cell matches one of
                    ' them, so a scale that is unplugged or on another port leaves it 0.
                    Dim vPuertosDisponibles() = IO.Ports.SerialPort.GetPortNames()
                    Dim vEncontro As Integer = 0
                    For Each vPuertoD As String In vPuertosDisponibles
                        If vPuertoD = dgvCotizadores(dgv_Puerto, pRenglon).Value Then
                            vEncontro = 1
                        End If
                    Next
                    ' With no match, the user is told what to check and Salir is set to "S". The
                    ' code still goes on to fill the properties and raise SalirDelControl.
                    If vEncontro = 0 Then
                        MsgBox("El puerto asignado [" & vPuerto.ToString.Trim & "]. No esta disponible." & vbCrLf & "Revise:" & vbCrLf &
                        "        1.- Báscula encendida y funcionando. " & vbCrLf &
                        "        2.- Cables de conexion PC/Bascula conectados. " & vbCrLf &
                        "        3.- Cables de conexion PC/Bascula en buen estado. " & vbCrLf &
                        "        4.- Cable USB en el puerto en que se configuró. " & vbCrLf &
                        "Si todo esta bien," & vbCrLf &
                        "        1.- Intente configurar de nuevo." & vbCrLf &
                        "        2.- Quite la marca [Usar báscula].",
                               MsgBoxStyle.Critical,
                               "PUERTO SERIAL NO DISPONIBLE")
                        tbSalir.Text = "S"
                        pSalir = "S"
                    Else
                        tbSalir.Text = "A"
                        pSalir = "A"
                    End If
                Else
                    ' The station does not use the scale, so no port check is done and Salir
                    ' becomes "A".
                    tbSalir.Text = "A"
                    pSalir = "A"
                End If
            Else
                tbSalir.Text = "A"
                pSalir = "A"
            End If
            '|  MOVER DEL GRID A PARAMETROS PARA SALIDA
            MoverInformacionAParametros()

            ' Raised after MoverInformacionAParametros, so a handler can read the output
            ' properties directly.
            RaiseEvent SalirDelControl()
        Else
            MsgBox("Seleccione un cotizador a utilizar.", MsgBoxStyle.Information, "COTIZADOR")
        End If

    End Sub
    '|    Iniciar Ventana de Configuracion de Impresoras
    '|       Buscar Informacion
    Public Sub IniciarControl()
        '| BUSCAR LA INFORMACION SI FUE REGISTRADA
        '|       Si se encuentra informacion
        '|           Colocar los datos en pantalla
        Dim vDRCotizadores As DataSet = Nothing
        ' Public entry that fills the grid by querying the stations of pAlmacen and passing the
        ' result to MoverInformacionAPantalla. Rows are appended without clearing the grid, so
        ' calling it twice lists each station twice. With no stations the DataSet has no
        ' "Cotizadores" table, and the grid stays empty without any message.
        vDRCotizadores = BuscarInformacionRegistrada()
        If vDRCotizadores.Tables.Contains("Cotizadores") Then
            If vDRCotizadores.Tables("Cotizadores").Rows.Count > 0 Then
                MoverInformacionAPantalla(vDRCotizadores)
            Else
                MsgBox("No se encontro informacion de Cotizadors para utilizar. ")
            End If
        End If
    End Sub
    '|
    Private Sub MoverInformacionAPantalla(DS As DataSet)
        ' Builds one Object array per DataRow, indexed by the dgv_ constants, so each value lands
        ' in the column at that position. Text columns are converted with ToString, which turns
        ' DBNull into "". Check, number and scale values are stored as they come, DBNull included.
        ' The VendorId, ProductId and StopBits columns are not filled and stay empty.
        If DS.Tables.Contains("Cotizadores") Then
            If DS.Tables("Cotizadores").Rows.Count > 0 Then
                For Each fila As DataRow In DS.Tables("Cotizadores").Rows
                    Dim dgvFila(dgv_Columnas) As Object
                    dgvFila(dgv_Almacen) = fila.Item("Almacen")
                    dgvFila(dgv_Cotizador) = fila.Item("Cotizador")
                    dgvFila(dgv_Descripcion) = fila.Item("Descripcion").ToString.Trim
                    dgvFila(dgv_MostrarCodigo) = fila.Item("MostrarCodigoDeProducto")
                    dgvFila(dgv_FolioCotizacion) = fila.Item("FolioCotizacion")
                    dgvFila(dgv_UsarConsecutivoGeneral) = fila.Item("UsarConsecutivoGeneral")
                    dgvFila(dgv_ImpresoraT1) = fila.Item("ImpresoraTickets1").ToString
                    dgvFila(dgv_TipoDeImpresoraTT) = fila.Item("TipoDeImpresoraTT").ToString
                    dgvFila(dgv_DescripcionITT) = fila.Item("DescripcionITT").ToString
                    dgvFila(dgv_MembreteTT) = fila.Item("MembreteTT")
                    dgvFila(dgv_LeyendaTT) = fila.Item("LeyendaTT")
                    dgvFila(dgv_EAITT) = fila.Item("EspecificarAnchoITT")
                    dgvFila(dgv_ITT48) = fila.Item("ITT48")
                    dgvFila(dgv_ITT58) = fila.Item("ITT58")
                    dgvFila(dgv_ITT80) = fila.Item("ITT80")
                    dgvFila(dgv_ITTMAC) = fila.Item("ITTMAC")
                    dgvFila(dgv_ImpresoraT2) = fila.Item("ImpresoraTickets2").ToString
                    dgvFila(dgv_TipoDeImpresoraMT) = fila.Item("TipoDeImpresoraMT").ToString
                    dgvFila(dgv_DescripcionMT) = fila.Item("DescripcionIMT").ToString
                    dgvFila(dgv_MembreteMT) = fila.Item("MembreteMT")
                    dgvFila(dgv_LeyendaMT) = fila.Item("LeyendaMT")
                    dgvFila(dgv_IEIMT) = fila.Item("ImprimirEtiquetasIMT")
                    dgvFila(dgv_EAIMT) = fila.Item("EspecificarAnchoIMT")
                    dgvFila(dgv_IMT48) = fila.Item("IMT48")
                    dgvFila(dgv_IMT58) = fila.Item("IMT58")
                    dgvFila(dgv_IMT80) = fila.Item("IMT80")
                    dgvFila(dgv_IMTMAC) = fila.Item("IMTMAC")
                    dgvFila(dgv_ImpresoraD) = fila.Item("ImpresoraDocumentos").ToString
                    dgvFila(dgv_TipoDeImpresoraD) = fila.Item("TipoDeImpresoraD").ToString
                    dgvFila(dgv_IDMAC) = fila.Item("IDMAC").ToString
                    dgvFila(dgv_UsarBascula) = fila.Item("UsarBascula")
                    dgvFila(dgv_Puerto) = fila.Item("Puerto")
                    dgvFila(dgv_BaudRate) = fila.Item("BaudRate")
                    dgvFila(dgv_Datos) = fila.Item("Datos")
                    dgvFila(dgv_Paridad) = fila.Item("Paridad")
                    dgvFila(dgv_Handshake) = fila.Item("HandShake")
                    dgvFila(dgv_Usuario) = fila.Item("Usuario").ToString.Trim
                    dgvFila(dgv_FechaActualizacion) = fila.Item("FechaDeActualizacion")
                    ' Rows.Add creates a grid row whose cells take the array's values in column
                    ' order. Since AllowUserToAddRows is False there is no extra new-row line, so
                    ' Rows.Count equals the number of stations that the button handlers test.
                    dgvCotizadores.Rows.Add(dgvFila)
                Next

                For vRenglon As Integer = 0 To dgvCotizadores.Rows.Count - 1
                    Dim vColorDeFondo As Color = dgvCotizadores.Rows(vRenglon).DefaultCellStyle.BackColor
                Next

                '| AJUSTAR LAS COLUMNAS DEL GRID PARA MOSTRAR LOS DATOS
                dgvCotizadores.AutoResizeColumns()
                dgvCotizadores.Refresh()
                dgvCotizadores.Focus()
            End If
        End If
    End Sub
    '|   Mover informacion a parametros
    Private Sub MoverInformacionAParametros()
        ' Copies the current row into the fields behind the read-only properties, then decides
        ' whether to print the printer configuration message. It is called only from
        ' AbrirCotizador, just before SalirDelControl is raised.
        pImpresoraT1 = dgvCotizadores(dgv_ImpresoraT1, pRenglon).Value.ToString.Trim
        pTipoDeImpresoraTT = dgvCotizadores(dgv_TipoDeImpresoraTT, pRenglon).Value.ToString.Trim
        pITT48 = dgvCotizadores(dgv_ITT48, pRenglon).Value
        pITT58 = dgvCotizadores(dgv_ITT58, pRenglon).Value
        pITT80 = dgvCotizadores(dgv_ITT80, pRenglon).Value
        pImpresoraT2 = dgvCotizadores(dgv_ImpresoraT2, pRenglon).Value.ToString.Trim
        pTipoDeImpresoraMT = dgvCotizadores(dgv_TipoDeImpresoraMT, pRenglon).Value.ToString.Trim
        pIEIMT = dgvCotizadores(dgv_IEIMT, pRenglon).Value
        pIMT48 = dgvCotizadores(dgv_IMT48, pRenglon).Value
        pIMT58 = dgvCotizadores(dgv_IMT58, pRenglon).Value
        pIMT80 = dgvCotizadores(dgv_IMT80, pRenglon).Value
        pImpresoraD = dgvCotizadores(dgv_ImpresoraD, pRenglon).Value.ToString.Trim
        pTipoDeImpresoraD = dgvCotizadores(dgv_TipoDeImpresoraD, pRenglon).Value.ToString.Trim
        pUsarBascula = dgvCotizadores(dgv_UsarBascula, pRenglon).Value
        pPuerto = dgvCotizadores(dgv_Puerto, pRenglon).Value
        ' BaudRate is tested with IsNumeric rather than IsDBNull, so any non-numeric cell, not
        ' only DBNull, becomes 0.
        If IsNumeric(dgvCotizadores(dgv_BaudRate, pRenglon).Value) Then
            pBaudRate = dgvCotizadores(dgv_BaudRate, pRenglon).Value
        Else
            pBaudRate = 0
        End If
        pDatos = dgvCotizadores(dgv_Datos, pRenglon).Value
        pParidad = dgvCotizadores(dgv_Paridad, pRenglon).Value
        pHandshake = dgvCotizadores(dgv_Handshake, pRenglon).Value
        ' GetSetting reads a string from the current user's Visual Basic program settings in the
        ' registry and returns "" when the key is missing. The value kept there is the date,
        ' formatted yyyy-MM-dd, on which the message was last printed.
        Dim vImpresoraTicket As String = GetSetting("GARLERA7", "AJUSTES", "CFGPRT", "")
        Dim vFecha As Date = Now
        Dim vImp1 As Integer = 0
        Dim vImp2 As Integer = 0
        ' The width is the first checked size in the order 48, 58, 80, or 0 when none is checked.
        ' For example, ITT58 and ITT80 both True give vImp1 = 58.
        If pITT48 Then
            vImp1 = 48
        ElseIf pITT58 Then
            vImp1 = 58
        ElseIf pITT80 Then
            vImp1 = 80
        End If
        If pIMT48 Then
            vImp2 = 48
        ElseIf pIMT58 Then
            vImp2 = 58
        ElseIf pIMT80 Then
            vImp2 = 80
        End If
        ' The message is printed at most once per calendar day for this user. An empty setting, or
        ' a date other than today, triggers ImprimirMensajeDeConfiguracionDeImpresoras and then
        ' stores today's date; today's date skips the call. The printer names are passed as raw
        ' cell values, not as the trimmed fields.
        If vImpresoraTicket.Trim = "" Then
            '| AQUI NO SE HA LLEVADO A CABO CONFIGURACION DE IMPRESORAS
            ImprimirMensajeDeConfiguracionDeImpresoras(dgvCotizadores(dgv_ImpresoraT1, pRenglon).Value, vImp1, dgvCotizadores(dgv_ImpresoraT2, pRenglon).Value, pIEIMT, vImp2)
            ' The date is saved only after the print call returns, so if that call throws, the
            ' setting stays as it was and the next open tries again.
            SaveSetting("GARLERA7", "AJUSTES", "CFGPRT", Format(vFecha, "yyyy-MM-dd"))
        Else
            If vImpresoraTicket <> Format(Now(), "yyyy-MM-dd") Then
                '| AQUI SI SE HA LLEVADO A CABO CONFIGURACION DE IMPRESORAS
                ImprimirMensajeDeConfiguracionDeImpresoras(dgvCotizadores(dgv_ImpresoraT1, pRenglon).Value, vImp1, dgvCotizadores(dgv_ImpresoraT2, pRenglon).Value, pIEIMT, vImp2)
                SaveSetting("GARLERA7", "AJUSTES", "CFGPRT", Format(vFecha, "yyyy-MM-dd"))
            End If
        End If
    End Sub
End Class

' Shows, for one warehouse, a grid of configured terminals with their ticket-printer,
' document-printer and scale settings, and hands the chosen row back to its host. The host sets
' the write-only inputs, calls IniciarControl to query the rows and fill the grid, then waits for
' SalirDelControl. RowEnter and CellEnter keep pRenglon on the current row, and the open button,
' the printer dialog and the copy into the return properties all read and write that same row.
' AbrirCotizador fills the read-only return properties through MoverInformacionAParametros before
' it raises the event, so the host can read them as soon as the event fires.
Imports clsGARLERA7N
Imports clsPrtrOL

Public Class ucCotizacionConfiguracion
    ''' <summary>
    ''' Raised only at the end of AbrirCotizador, after the return properties have been filled. It
    ''' is raised even when the serial port check fails, so the host must read Salir to tell an
    ''' accepted row ("A") from a rejected one ("S").
    ''' </summary>
    Public Event SalirDelControl()
#Region "Parametros recibidos"
    ''' <summary>
    ''' The inputs are only stored in fields here. BDD and SVR are passed to the query in
    ''' BuscarInformacionRegistrada and to the printer dialog, so they and Almacen must be set
    ''' before IniciarControl is called.
    ''' </summary>
    Public WriteOnly Property BDD As String
        Set(value As String)
            pBDD = value
        End Set
    End Property
    Public WriteOnly Property SVR As String
        Set(value As String)
            pSVR = value
        End Set
    End Property
    Public WriteOnly Property DGyCP As DataSet
        Set(value As DataSet)
            pDGyCP = value
        End Set
    End Property
    ''' <summary>
    ''' Read once in the Load handler. A value above 2 disables the printer-selection button, so it
    ''' must be set before the control loads.
    ''' </summary>
    Public WriteOnly Property Grupo As Integer
        Set(value As Integer)
            pGrupo = value
        End Set
    End Property
    Public WriteOnly Property Almacen As Integer
        Set(value As Integer)
            pAlmacen = value
        End Set
    End Property
    ''' <summary>
    ''' AbrirCotizador checks the scale's serial port only when this equals "OC". Any other value,
    ''' including the default empty string, skips that check.
    ''' </summary>
    Public WriteOnly Property Programa As String
        Set(value As String)
            pPrograma = value
        End Set
    End Property
#End Region
#Region "Parametros de regreso"
    ''' <summary>
    ''' Set from the number passed to AbrirCotizador. The Load handler resets it to 0, so it stays 0
    ''' until a row is opened.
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
    ''' This and the printer and scale properties below are copied from the current grid row by
    ''' MoverInformacionAParametros, so they hold meaningful values only after SalirDelControl has
    ''' been raised.
    ''' </summary>
    Public ReadOnly Property MostrarImpresion As Boolean
        Get
            Return pMostrarImpresion
        End Get
    End Property
    Public ReadOnly Property ImpresoraT1 As String
        Get
            Return pImpresoraT1
        End Get
    End Property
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
    Public ReadOnly Property UsarBascula As Boolean
        Get
            Return pUsarBascula
        End Get
    End Property
    ''' <summary>
    ''' Declared without a type, so it returns Object: whatever the grid cell held, which may be
    ''' DBNull. The same holds for Datos, Paridad and Handshake.
    ''' </summary>
    Public ReadOnly Property Puerto
        Get
            Return pPuerto
        End Get
    End Property
    ''' <summary>
    ''' Holds 0 when the grid cell is not numeric, for example when it is DBNull or empty.
    ''' </summary>
    Public ReadOnly Property BaudRate As Integer
        Get
            Return pBaudRate
        End Get
    End Property
    Public ReadOnly Property Datos
        Get
            Return pDatos
        End Get
    End Property
    Public ReadOnly Property Paridad
        Get
            Return pParidad
        End Get
    End Property
    Public ReadOnly Property Handshake
        Get
            Return pHandshake
        End Get
    End Property
    ''' <summary>
    ''' Starts as "S". AbrirCotizador changes it to "A" when the row is accepted, and leaves it at
    ''' "S" when the "OC" program's port check finds no matching serial port.
    ''' </summary>
    Public ReadOnly Property Salir As String
        Get
            Return pSalir
        End Get
    End Property
#End Region
#Region "Variables"
    ''' <summary>
    ''' Stays True until the Load handler runs, so CellEnter events raised while the grid is being
    ''' filled do not touch pRenglon or the text box.
    ''' </summary>
    Private pCargando As Boolean = True
    ''' <summary>
    ''' Index of the grid row that every read and write of settings uses. RowEnter and CellEnter
    ''' update it. It starts at 0, so the first row is used if no row has been entered yet.
    ''' </summary>
    Private pRenglon As Integer = 0
    Private pColumna As Integer = 0
    Private pCotizadorSeleccionado As Integer = 0
    Private pBDD As String = Nothing
    Private pSVR As String = Nothing
    Private pDGyCP As New DataSet
    Private pGrupo As Integer = 0
    Private pAlmacen As Integer = 0
    Private pPrograma As String = ""
    Private pEstatus As String = ""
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
    Private pUsarBascula As Boolean = False
    Private pPuerto = Nothing
    ''' <summary>
    ''' Assigning Nothing to an Integer stores 0.
    ''' </summary>
    Private pBaudRate As Integer = Nothing
    Private pDatos = Nothing
    Private pParidad = Nothing
    Private pHandshake = Nothing
    Private pSalir As String = "S"
#End Region
#Region "Nombre de las columnas"
    ''' <summary>
    ''' Column positions in dgvCotizadores. They must match the designer's column order and the
    ''' order in which MoverInformacionAPantalla fills each row, because every cell in this file is
    ''' reached through these indexes.
    ''' </summary>
    Const dgv_Almacen As Integer = 0
    Const dgv_Cotizador As Integer = 1
    Const dgv_Descripcion As Integer = 2
    Const dgv_ImprimirTicket As Integer = 3
    Const dgv_Membrete As Integer = 4
    Const dgv_Leyenda As Integer = 5
    Const dgv_MostrarCodigo As Integer = 6
    Const dgv_FolioCotizacion As Integer = 7
    Const dgv_MostrarImpresion As Integer = 8
    Const dgv_ImpresoraT1 As Integer = 9
    Const dgv_EAITT As Integer = 10
    Const dgv_ITT48 As Integer = 11
    Const dgv_ITT58 As Integer = 12
    Const dgv_ITT80 As Integer = 13
    Const dgv_ITTMAC As Integer = 14
    Const dgv_ImpresoraT2 As Integer = 15
    Const dgv_IEIMT As Integer = 16
    Const dgv_EAIMT As Integer = 17
    Const dgv_IMT48 As Integer = 18
    Const dgv_IMT58 As Integer = 19
    Const dgv_IMT80 As Integer = 20
    Const dgv_IMTMAC As Integer = 21
    Const dgv_ImpresoraD As Integer = 22
    Const dgv_IDMAC As Integer = 23
    Const dgv_UsarBascula As Integer = 24
    Const dgv_Puerto As Integer = 25
    Const dgv_BaudRate As Integer = 26
    Const dgv_Datos As Integer = 27
    Const dgv_Paridad As Integer = 28
    Const dgv_Handshake As Integer = 29
    Const dgv_Usuario As Integer = 30
    Const dgv_FechaActualizacion As Integer = 31

    ''' <summary>
    ''' Used as the upper bound of ValoresDefault in MoverInformacionAPantalla. Its elements are all
    ''' Nothing, so each newly added row starts empty.
    ''' </summary>
    Const dgv_Columnas As Integer = 32
#End Region
    ''' <summary>
    ''' oMantCotizadores supplies the warehouse query. oProcGenerales is used only for the
    ''' SoloNumeros key filter.
    ''' </summary>
    Private oMantCotizadores As New clsMantCotizadores
    Private oProcGenerales As New clsProcGenerales.clsProcGenerales

    ''' <summary>
    ''' Once loading is over, entering a cell also moves pRenglon and shows that row's Cotizador
    ''' column (index 1, the same as dgv_Cotizador) in tbCotizadorSeleccionado. The printer dialog
    ''' later receives that text box value as its Cotizador.
    ''' </summary>
    Private Sub dgvCotizadors_CellEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCotizadores.CellEnter
        If pCargando Then Exit Sub

        pRenglon = e.RowIndex
        pColumna = e.ColumnIndex
        tbCotizadorSeleccionado.Text = dgvCotizadores.Item(1, pRenglon).Value
    End Sub
    ''' <summary>
    ''' Double-clicking a column header reports RowIndex -1, which the check below ignores.
    ''' </summary>
    Private Sub dgvCotizadors_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCotizadores.CellDoubleClick
        ' The terminal opened is the one in the double-clicked row, which RowEnter has already
        ' made the current row.
        If e.RowIndex < 0 Then Exit Sub
        AbrirCotizador(dgvCotizadores.Item(1, e.RowIndex).Value)
    End Sub
    ''' <summary>
    ''' Opens the row at pRenglon, not the row under the mouse. With an empty grid it shows the
    ''' no-terminals message instead.
    ''' </summary>
    Private Sub btnAbrirCotizador_Click(sender As System.Object, e As System.EventArgs) Handles btnAbrirCotizador.Click
        If dgvCotizadores.Rows.Count > 0 Then
            AbrirCotizador(Me.dgvCotizadores.Item(1, pRenglon).Value)
        Else
            MsgBox("No existen cotizadores asignados para este almacen.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "COTIZADORES")
        End If
    End Sub
    ''' <summary>
    ''' Copies the current row's printer and scale settings into locals and passes them to
    ''' frmSeleccionarImpresora. It reads the choices back after the dialog closes, writes them to
    ''' the row, then rewrites the printer groups so that a printer named "Ninguna" is stored as an
    ''' empty name with cleared flags.
    ''' </summary>
    Private Sub btnSeleccionarImpresoras_Click(sender As Object, e As System.EventArgs) Handles btnSeleccionarImpresoras.Click
        Dim ImpresoraT1 As String = Nothing
        Dim EAITT As Boolean = False
        Dim ITT48 As Boolean = False
        Dim ITT58 As Boolean = False
        Dim ITT80 As Boolean = False
        Dim ITTMAC = Nothing
        Dim ImpresoraT2 As String = Nothing
        Dim ImprimirEtiquetasIMT As Boolean = False
        Dim EAIMT As Boolean = False
        Dim IMT48 As Boolean = False
        Dim IMT58 As Boolean = False
        Dim IMT80 As Boolean = False
        Dim IMTMAC = Nothing
        Dim ImpresoraD As String = Nothing
        Dim IDMAC = Nothing
        Dim UsarBascula As Boolean = False
        Dim Puerto = Nothing
        Dim BaudRate As Integer = Nothing
        Dim Datos = Nothing
        Dim Paridad = Nothing
        Dim Handshake = Nothing

        If dgvCotizadores.Rows.Count > 0 Then

            ' DBNull.ToString returns an empty string, so a missing printer name arrives here as
            ' "" rather than failing.
            ImpresoraT1 = dgvCotizadores.Item(dgv_ImpresoraT1, pRenglon).Value.ToString.Trim
            EAITT = dgvCotizadores.Item(dgv_EAITT, pRenglon).Value
            ITT48 = dgvCotizadores.Item(dgv_ITT48, pRenglon).Value
            ITT58 = dgvCotizadores.Item(dgv_ITT58, pRenglon).Value
            ITT80 = dgvCotizadores.Item(dgv_ITT80, pRenglon).Value
            ITTMAC = dgvCotizadores.Item(dgv_ITTMAC, pRenglon).Value
            ImpresoraT2 = dgvCotizadores.Item(dgv_ImpresoraT2, pRenglon).Value.ToString.Trim
            ImprimirEtiquetasIMT = dgvCotizadores.Item(dgv_IEIMT, pRenglon).Value
            EAIMT = dgvCotizadores.Item(dgv_EAIMT, pRenglon).Value
            IMT48 = dgvCotizadores.Item(dgv_IMT48, pRenglon).Value
            IMT58 = dgvCotizadores.Item(dgv_IMT58, pRenglon).Value
            IMT80 = dgvCotizadores.Item(dgv_IMT80, pRenglon).Value
            IMTMAC = dgvCotizadores.Item(dgv_IMTMAC, pRenglon).Value
            ImpresoraD = dgvCotizadores.Item(dgv_ImpresoraD, pRenglon).Value.ToString.Trim
            IDMAC = dgvCotizadores.Item(dgv_IDMAC, pRenglon).Value
            UsarBascula = dgvCotizadores.Item(dgv_UsarBascula, pRenglon).Value
            Puerto = dgvCotizadores.Item(dgv_Puerto, pRenglon).Value
            ' BaudRate is an Integer, which cannot hold DBNull, so a null cell becomes 0. The
            ' untyped locals Puerto, Datos, Paridad and Handshake take DBNull as it is.
            If IsDBNull(dgvCotizadores.Item(dgv_BaudRate, pRenglon).Value) Then
                BaudRate = 0
            Else
                BaudRate = dgvCotizadores.Item(dgv_BaudRate, pRenglon).Value
            End If
            Datos = dgvCotizadores.Item(dgv_Datos, pRenglon).Value
            Paridad = dgvCotizadores.Item(dgv_Paridad, pRenglon).Value
            Handshake = dgvCotizadores.Item(dgv_Handshake, pRenglon).Value

            'Asignación de parámetros recibidos
            With New frmSeleccionarImpresora
                .SVR = pSVR
                .BDD = pBDD
                .Almacen = pAlmacen
                .Cotizador = tbCotizadorSeleccionado.Text
                .ImpresoraT1 = ImpresoraT1
                .EstablecerAnchoITT = EAITT
                .ITT48 = ITT48
                .ITT58 = ITT58
                .ITT80 = ITT80
                .ITTMAC = ITTMAC
                .ImpresoraT2 = ImpresoraT2
                .ImprimirEtiquetasIMT = ImprimirEtiquetasIMT
                .EstablecerAnchoIMT = EAIMT
                .IMT48 = IMT48
                .IMT58 = IMT58
                .IMT80 = IMT80
                .IMTMAC = IMTMAC
                .ImpresoraD = ImpresoraD
                .IDMAC = IDMAC
                .UsarBascula = UsarBascula
                .Puerto = Puerto
                .BaudRate = BaudRate
                .Datos = Datos
                .Paridad = Paridad
                .Handshake = Handshake
                .StartPosition = FormStartPosition.CenterParent
                ' Blocks until the dialog closes. The values below are read back from its
                ' properties however it was closed.
                .ShowDialog(Me)
                ' A DBNull first printer resets the whole first-printer group: empty name, all
                ' flags False, ITTMAC Nothing. Otherwise each value is copied back and ITTMAC is
                ' converted to a string.
                If IsDBNull(.ImpresoraT1) Then
                    ImpresoraT1 = ""
                    EAITT = False
                    ITT48 = False
                    ITT58 = False
                    ITT80 = False
                    ITTMAC = Nothing
                Else
                    ImpresoraT1 = .ImpresoraT1.Trim
                    EAITT = .EstablecerAnchoITT
                    ITT48 = .ITT48
                    ITT58 = .ITT58
                    ITT80 = .ITT80
                    ITTMAC = .ITTMAC.ToString
                End If
                ' The second-printer group follows the same rule as the first, including the
                ' ImprimirEtiquetasIMT flag.
                If IsDBNull(.ImpresoraT2) Then
                    ImpresoraT2 = ""
                    ImprimirEtiquetasIMT = False
                    EAIMT = False
                    IMT48 = False
                    IMT58 = False
                    IMT80 = False
                    IMTMAC = Nothing
                Else
                    ImpresoraT2 = .ImpresoraT2.Trim
                    ImprimirEtiquetasIMT = .ImprimirEtiquetasIMT
                    EAIMT = .EstablecerAnchoIMT
                    IMT48 = .IMT48
                    IMT58 = .IMT58
                    IMT80 = .IMT80
                    IMTMAC = .IMTMAC.ToString
                End If
                ' The document printer has only a name and IDMAC. IDMAC is read back even when the
                ' name is DBNull.
                If IsDBNull(.ImpresoraD) Then
                    ImpresoraD = ""
                Else
                    ImpresoraD = .ImpresoraD.Trim
                End If
                IDMAC = .IDMAC.ToString
                UsarBascula = .UsarBascula
                ' The serial settings are taken from the dialog only when the scale is enabled.
                ' Otherwise the locals keep the values read from the row, so the grid keeps its
                ' previous port settings.
                If UsarBascula Then
                    Puerto = .Puerto.ToString.Trim
                    BaudRate = .BaudRate
                    Datos = .Datos.ToString.Trim
                    Paridad = .Paridad.ToString.Trim
                    Handshake = .Handshake.ToString.Trim
                End If
                .Dispose()
            End With

            ' First writes every value back to the current row as returned. The blocks below then
            ' overwrite the printer columns according to the "Ninguna" rule.
            dgvCotizadores.Item(dgv_ImpresoraT1, pRenglon).Value = ImpresoraT1
            dgvCotizadores.Item(dgv_EAITT, pRenglon).Value = EAITT
            dgvCotizadores.Item(dgv_ITT48, pRenglon).Value = ITT48
            dgvCotizadores.Item(dgv_ITT58, pRenglon).Value = ITT58
            dgvCotizadores.Item(dgv_ITT80, pRenglon).Value = ITT80
            dgvCotizadores.Item(dgv_ITTMAC, pRenglon).Value = ITTMAC
            dgvCotizadores.Item(dgv_ImpresoraT2, pRenglon).Value = ImpresoraT2
            dgvCotizadores.Item(dgv_IEIMT, pRenglon).Value = ImprimirEtiquetasIMT
            dgvCotizadores.Item(dgv_EAIMT, pRenglon).Value = EAIMT
            dgvCotizadores.Item(dgv_IMT48, pRenglon).Value = IMT48
            dgvCotizadores.Item(dgv_IMT58, pRenglon).Value = IMT58
            dgvCotizadores.Item(dgv_IMT80, pRenglon).Value = IMT80
            dgvCotizadores.Item(dgv_IMTMAC, pRenglon).Value = IMTMAC
            dgvCotizadores.Item(dgv_ImpresoraD, pRenglon).Value = ImpresoraD
            dgvCotizadores.Item(dgv_IDMAC, pRenglon).Value = IDMAC
            dgvCotizadores.Item(dgv_UsarBascula, pRenglon).Value = UsarBascula
            dgvCotizadores.Item(dgv_Puerto, pRenglon).Value = Puerto
            dgvCotizadores.Item(dgv_BaudRate, pRenglon).Value = BaudRate
            dgvCotizadores.Item(dgv_Datos, pRenglon).Value = Datos
            dgvCotizadores.Item(dgv_Paridad, pRenglon).Value = Paridad
            dgvCotizadores.Item(dgv_Handshake, pRenglon).Value = Handshake

            ' The printer columns are made writable for the overwrite and set back to ReadOnly
            ' afterwards, so the user cannot edit them directly in the grid.
            dgvCotizadores.Columns(dgv_ImpresoraT1).ReadOnly = False
            dgvCotizadores.Columns(dgv_EAITT).ReadOnly = False
            dgvCotizadores.Columns(dgv_ITT48).ReadOnly = False
            dgvCotizadores.Columns(dgv_ITT58).ReadOnly = False
            dgvCotizadores.Columns(dgv_ITT80).ReadOnly = False
            ' "Ninguna" is treated as no printer. For example, if the dialog returns "Ninguna" for
            ' the first printer, the row ends up with an empty name, the width flags set to False
            ' and ITTMAC set to "".
            If ImpresoraT1 = "Ninguna" Then
                dgvCotizadores.Item(dgv_ImpresoraT1, pRenglon).Value = ""
                dgvCotizadores.Item(dgv_EAITT, pRenglon).Value = False
                dgvCotizadores.Item(dgv_ITT48, pRenglon).Value = False
                dgvCotizadores.Item(dgv_ITT58, pRenglon).Value = False
                dgvCotizadores.Item(dgv_ITT80, pRenglon).Value = False
                dgvCotizadores.Item(dgv_ITTMAC, pRenglon).Value = ""
            Else
                dgvCotizadores.Item(dgv_ImpresoraT1, pRenglon).Value = ImpresoraT1
                dgvCotizadores.Item(dgv_EAITT, pRenglon).Value = EAITT
                dgvCotizadores.Item(dgv_ITT48, pRenglon).Value = ITT48
                dgvCotizadores.Item(dgv_ITT58, pRenglon).Value = ITT58
                dgvCotizadores.Item(dgv_ITT80, pRenglon).Value = ITT80
                dgvCotizadores.Item(dgv_ITTMAC, pRenglon).Value = ITTMAC
            End If
            dgvCotizadores.Columns(dgv_ImpresoraT1).ReadOnly = True
            dgvCotizadores.Columns(dgv_EAITT).ReadOnly = True
            dgvCotizadores.Columns(dgv_ITT48).ReadOnly = True
            dgvCotizadores.Columns(dgv_ITT58).ReadOnly = True
            dgvCotizadores.Columns(dgv_ITT80).ReadOnly = True
            dgvCotizadores.Columns(dgv_ITTMAC).ReadOnly = True

            dgvCotizadores.Columns(dgv_ImpresoraT2).ReadOnly = False
            dgvCotizadores.Columns(dgv_IEIMT).ReadOnly = False
            dgvCotizadores.Columns(dgv_EAIMT).ReadOnly = False
            dgvCotizadores.Columns(dgv_IMT48).ReadOnly = False
            dgvCotizadores.Columns(dgv_IMT58).ReadOnly = False
            dgvCotizadores.Columns(dgv_IMT80).ReadOnly = False
            dgvCotizadores.Columns(dgv_IMTMAC).ReadOnly = False
            ' Same rule for the second printer: "Ninguna" also clears ImprimirEtiquetasIMT and
            ' IMTMAC.
            If ImpresoraT2 = "Ninguna" Then
                dgvCotizadores.Item(dgv_ImpresoraT2, pRenglon).Value = ""
                dgvCotizadores.Item(dgv_IEIMT, pRenglon).Value = False
                dgvCotizadores.Item(dgv_EAIMT, pRenglon).Value = False
                dgvCotizadores.Item(dgv_IMT48, pRenglon).Value = False
                dgvCotizadores.Item(dgv_IMT58, pRenglon).Value = False
                dgvCotizadores.Item(dgv_IMT80, pRenglon).Value = False
                dgvCotizadores.Item(dgv_IMTMAC, pRenglon).Value = ""
            Else
                dgvCotizadores.Item(dgv_ImpresoraT2, pRenglon).Value = ImpresoraT2
                dgvCotizadores.Item(dgv_IEIMT, pRenglon).Value = ImprimirEtiquetasIMT
                dgvCotizadores.Item(dgv_EAIMT, pRenglon).Value = EAIMT
                dgvCotizadores.Item(dgv_IMT48, pRenglon).Value = IMT48
                dgvCotizadores.Item(dgv_IMT58, pRenglon).Value = IMT58
                dgvCotizadores.Item(dgv_IMT80, pRenglon).Value = IMT80
                dgvCotizadores.Item(dgv_IMTMAC, pRenglon).Value = IMTMAC
            End If
            dgvCotizadores.Columns(dgv_ImpresoraT2).ReadOnly = True
            dgvCotizadores.Columns(dgv_IEIMT).ReadOnly = True
            dgvCotizadores.Columns(dgv_EAIMT).ReadOnly = True
            dgvCotizadores.Columns(dgv_IMT48).ReadOnly = True
            dgvCotizadores.Columns(dgv_IMT58).ReadOnly = True
            dgvCotizadores.Columns(dgv_IMT80).ReadOnly = True
            dgvCotizadores.Columns(dgv_IMTMAC).ReadOnly = True

            dgvCotizadores.Columns(dgv_ImpresoraD).ReadOnly = False
            dgvCotizadores.Columns(dgv_IDMAC).ReadOnly = False
            ' For the document printer, "Ninguna" blanks both the name and IDMAC.
            If ImpresoraD = "Ninguna" Then
                dgvCotizadores.Item(dgv_ImpresoraD, pRenglon).Value = ""
                dgvCotizadores.Item(dgv_IDMAC, pRenglon).Value = ""
            Else
                dgvCotizadores.Item(dgv_ImpresoraD, pRenglon).Value = ImpresoraD
                dgvCotizadores.Item(dgv_IDMAC, pRenglon).Value = IDMAC
            End If
            dgvCotizadores.Columns(dgv_ImpresoraD).ReadOnly = True
            dgvCotizadores.Columns(dgv_IDMAC).ReadOnly = True

            ' When the scale is off, nothing is rewritten here, and the cells keep the values
            ' written above: UsarBascula False with the earlier port settings.
            If UsarBascula Then
                dgvCotizadores.Item(dgv_UsarBascula, pRenglon).Value = UsarBascula
                dgvCotizadores.Item(dgv_Puerto, pRenglon).Value = Puerto
                dgvCotizadores.Item(dgv_BaudRate, pRenglon).Value = BaudRate
                dgvCotizadores.Item(dgv_Datos, pRenglon).Value = Datos
                dgvCotizadores.Item(dgv_Paridad, pRenglon).Value = Paridad
                dgvCotizadores.Item(dgv_Handshake, pRenglon).Value = Handshake
            End If
        Else
            MsgBox("No existen cotizadores asignados para este almacen.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "COTIZADORES")
        End If
    End Sub
    ''' <summary>
    ''' Escape only hides the control and does not raise SalirDelControl. Enter behaves like the
    ''' open button and uses pRenglon.
    ''' </summary>
    Private Sub frmPuntoVentaConfiguracion_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Hide()
        ElseIf e.KeyCode = Keys.Enter Then
            btnAbrirCotizador_Click(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Escape (27) falls through with no action, and Enter opens the current row. Any other key is
    ''' let through only when its upper-cased code equals the value SoloNumeros returns for it;
    ''' otherwise it is swallowed by setting Handled.
    ''' </summary>
    Private Sub tbCotizadorSeleccionada_KeyPress(sender As Object, e As KeyPressEventArgs)
        Dim Key As Int16 = Asc(UCase(e.KeyChar))
        Select Case Key
            Case 27
            Case Asc(vbCr)
                btnAbrirCotizador_Click(sender, e)
            Case oProcGenerales.SoloNumeros(Key, False)
            Case Else
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Runs when the control first loads. It clears the selection, shows "S" as the exit state and
    ''' ends the loading phase so that CellEnter starts tracking rows.
    ''' </summary>
    Private Sub frmPuntoVentaConfiguracion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pCotizadorSeleccionado = 0
        tbSalir.Text = "S"
        pCargando = False

        Me.dgvCotizadores.AutoResizeColumns()
        Me.dgvCotizadores.Focus()

        If pGrupo > 2 Then
            btnSeleccionarImpresoras.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Unlike CellEnter, this handler is not guarded by pCargando, so pRenglon follows row changes
    ''' during loading as well.
    ''' </summary>
    Private Sub dgvCotizadors_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCotizadores.RowEnter
        pRenglon = e.RowIndex
        pColumna = e.ColumnIndex
    End Sub
    ''' <summary>
    ''' Shows the wait cursor, with DoEvents letting it repaint before the blocking query. The
    ''' "Cotizadores" table is added only when the reader has rows, so an empty result returns a
    ''' DataSet with no tables. The reader is closed after its rows are loaded.
    ''' </summary>
    Private Function BuscarInformacionRegistrada() As DataSet
        Dim DR As OleDb.OleDbDataReader = Nothing
        Dim DS As New DataSet
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        DR = oMantCotizadores.ConsultaCotizadoresPorAlmacen(pBDD, pSVR, pAlmacen)
        Me.Cursor = Cursors.Default
        Application.DoEvents()
        If DR.HasRows Then
            DS.Tables.Add("Cotizadores")
            DS.Tables("Cotizadores").Load(DR)
        End If
        DR.Close()
        Return DS
    End Function
    ''' <summary>
    ''' Records the terminal number, reads the scale flag and port from the pRenglon row, and
    ''' decides the exit state. For example, with program "OC", the scale on, and a stored port
    ''' missing from GetPortNames, Cuenta stays 0, the message is shown and Salir stays "S".
    ''' </summary>
    Private Sub AbrirCotizador(ByVal Cotizador As Integer)
        Dim UsarBascula As Boolean = False
        Dim Puerto = Nothing

        ' The terminal number is the one passed by the caller. The row used is pRenglon, which is
        ' set when a row or cell is entered.
        pCotizadorSeleccionado = Cotizador
        UsarBascula = dgvCotizadores.Item(dgv_UsarBascula, pRenglon).Value
        ' ToString turns a DBNull port into "" before trimming, so the message below can always
        ' show it.
        Puerto = dgvCotizadores.Item(dgv_Puerto, pRenglon).Value.ToString.Trim
        If pPrograma = "OC" Then
            If UsarBascula Then
                Dim TiendasPorConfigurar() As String = IO.Ports.SerialPort.GetPortNames()
                Dim Cuenta As Integer = 0

                ' Cuenta works as a found flag: it is set to 1 when any available port name equals
                ' the row's Puerto cell.
                For Each sPuerto As String In TiendasPorConfigurar
                    If sPuerto = dgvCotizadores.Item(dgv_Puerto, pRenglon).Value Then Cuenta = 1
                Next
                If Cuenta = 0 Then
                    MsgBox("El puerto asignado [" & Puerto.ToString.Trim & "]. No esta disponible." & vbCrLf & _
                           "Revise:" & vbCrLf & _
                           "        1.- Báscula encendida y funcionando. " & vbCrLf & _
                           "        2.- Cables de conexion PC/Bascula conectados. " & vbCrLf & _
                           "        3.- Cables de conexion PC/Bascula en buen estado. " & vbCrLf & _
                           "        4.- Cable USB en el puerto en que se configuró. " & vbCrLf & _
                           "Si todo esta bien," & vbCrLf & _
                           "        1.- Intente configurar de nuevo." & vbCrLf & _
                           "        2.- Quite la marca [Usar báscula].", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "PUERTO SERIAL NO DISPONIBLE")
                    ' tbSalir mirrors pSalir, so the same exit state appears on screen and through
                    ' the Salir property.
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
            tbSalir.Text = "A"
            pSalir = "A"
        End If
        ' Runs in every branch, including a failed port check, so the return properties always
        ' reflect the current row when the event fires.
        MoverInformacionAParametros()
        RaiseEvent SalirDelControl()
    End Sub
    ''' <summary>
    ''' The public entry point, called after the inputs are set. When the query returns no rows,
    ''' BuscarInformacionRegistrada adds no table, so the Contains check fails and no message is
    ''' shown.
    ''' </summary>
    Public Sub IniciarControl()
        Dim DS As DataSet = Nothing
        DS = BuscarInformacionRegistrada()
        If DS.Tables.Contains("Cotizadores") Then
            If DS.Tables("Cotizadores").Rows.Count > 0 Then
                MoverInformacionAPantalla(DS)
            Else
                MsgBox("No se encontro informacion de Cotizadors para utilizar. ")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Appends one grid row per query row and fills it through Rows.Count - 1, which is the index
    ''' of the row just added. Rows are appended, not replaced, so each call adds to the existing
    ''' rows. Only Descripcion and Usuario are trimmed; every other value, including DBNull, is
    ''' stored as it is.
    ''' </summary>
    Private Sub MoverInformacionAPantalla(ByVal DS As DataSet)
        Dim DR As DataRow
        Dim RenglonOriginal As Integer
        Dim ValoresDefault(0 To dgv_Columnas)

        If DS.Tables.Contains("Cotizadores") Then
            If DS.Tables("Cotizadores").Rows.Count > 0 Then

                For Each DR In DS.Tables("Cotizadores").Rows
                    dgvCotizadores.Rows.Add(ValoresDefault)
                    ' The quoted names are the query's column names, some containing spaces. A
                    ' renamed column in the query raises an error here.
                    dgvCotizadores.Item(dgv_Almacen, dgvCotizadores.Rows.Count - 1).Value = DR.Item("Almacen")
                    dgvCotizadores.Item(dgv_Cotizador, dgvCotizadores.Rows.Count - 1).Value = DR.Item("Cotizador")
                    dgvCotizadores.Item(dgv_Descripcion, dgvCotizadores.Rows.Count - 1).Value = DR.Item("Descripcion").ToString.Trim
                    dgvCotizadores.Item(dgv_ImprimirTicket, dgvCotizadores.Rows.Count - 1).Value = DR.Item("Imprimir ticket")
                    dgvCotizadores.Item(dgv_Membrete, dgvCotizadores.Rows.Count - 1).Value = DR.Item("Membrete")
                    dgvCotizadores.Item(dgv_Leyenda, dgvCotizadores.Rows.Count - 1).Value = DR.Item("Leyenda")
                    dgvCotizadores.Item(dgv_MostrarCodigo, dgvCotizadores.Rows.Count - 1).Value = DR.Item("Mostrar codigo de producto")
                    dgvCotizadores.Item(dgv_FolioCotizacion, dgvCotizadores.Rows.Count - 1).Value = DR.Item("FolioCotizacion")
                    dgvCotizadores.Item(dgv_MostrarImpresion, dgvCotizadores.Rows.Count - 1).Value = DR.Item("MostrarImpresion")
                    dgvCotizadores.Item(dgv_ImpresoraT1, dgvCotizadores.Rows.Count - 1).Value = DR.Item("ImpresoraTickets1")
                    dgvCotizadores.Item(dgv_EAITT, dgvCotizadores.Rows.Count - 1).Value = DR.Item("EspecificarAnchoITT")
                    dgvCotizadores.Item(dgv_ITT48, dgvCotizadores.Rows.Count - 1).Value = DR.Item("ITT48")
                    dgvCotizadores.Item(dgv_ITT58, dgvCotizadores.Rows.Count - 1).Value = DR.Item("ITT58")
                    dgvCotizadores.Item(dgv_ITT80, dgvCotizadores.Rows.Count - 1).Value = DR.Item("ITT80")
                    dgvCotizadores.Item(dgv_ITTMAC, dgvCotizadores.Rows.Count - 1).Value = DR.Item("ITTMAC")
                    dgvCotizadores.Item(dgv_ImpresoraT2, dgvCotizadores.Rows.Count - 1).Value = DR.Item("ImpresoraTickets2")
                    dgvCotizadores.Item(dgv_IEIMT, dgvCotizadores.Rows.Count - 1).Value = DR.Item("ImprimirEtiquetasIMT")
                    dgvCotizadores.Item(dgv_EAIMT, dgvCotizadores.Rows.Count - 1).Value = DR.Item("EspecificarAnchoIMT")
                    dgvCotizadores.Item(dgv_IMT48, dgvCotizadores.Rows.Count - 1).Value = DR.Item("IMT48")
                    dgvCotizadores.Item(dgv_IMT58, dgvCotizadores.Rows.Count - 1).Value = DR.Item("IMT58")
                    dgvCotizadores.Item(dgv_IMT80, dgvCotizadores.Rows.Count - 1).Value = DR.Item("IMT80")
                    dgvCotizadores.Item(dgv_IMTMAC, dgvCotizadores.Rows.Count - 1).Value = DR.Item("IMTMAC")
                    dgvCotizadores.Item(dgv_ImpresoraD, dgvCotizadores.Rows.Count - 1).Value = DR.Item("ImpresoraDocumentos")
                    dgvCotizadores.Item(dgv_IDMAC, dgvCotizadores.Rows.Count - 1).Value = DR.Item("IDMAC")
                    dgvCotizadores.Item(dgv_UsarBascula, dgvCotizadores.Rows.Count - 1).Value = DR.Item("UsarBascula")
                    dgvCotizadores.Item(dgv_Puerto, dgvCotizadores.Rows.Count - 1).Value = DR.Item("Puerto")
                    dgvCotizadores.Item(dgv_BaudRate, dgvCotizadores.Rows.Count - 1).Value = DR.Item("BaudRate")
                    dgvCotizadores.Item(dgv_Datos, dgvCotizadores.Rows.Count - 1).Value = DR.Item("Datos")
                    dgvCotizadores.Item(dgv_Paridad, dgvCotizadores.Rows.Count - 1).Value = DR.Item("Paridad")
                    dgvCotizadores.Item(dgv_Handshake, dgvCotizadores.Rows.Count - 1).Value = DR.Item("HandShake")
                    dgvCotizadores.Item(dgv_Usuario, dgvCotizadores.Rows.Count - 1).Value = DR.Item("Usuario").ToString.Trim
                    dgvCotizadores.Item(dgv_FechaActualizacion, dgvCotizadores.Rows.Count - 1).Value = DR.Item("FechaDeActualizacion")
                Next
                RenglonOriginal = dgvCotizadores.Rows.Count - 1
                For Fila As Integer = 0 To RenglonOriginal
                    Dim ColorDeFila As Color = dgvCotizadores.Rows(Fila).DefaultCellStyle.BackColor
                Next
                ' Columns are sized to the loaded content, and the grid takes focus so that the
                ' arrow and Enter keys act on it.
                Me.dgvCotizadores.AutoResizeColumns()
                Me.dgvCotizadores.Refresh()
                Me.dgvCotizadores.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Copies the pRenglon row into the return fields and derives each printer's width from its
    ''' flags. It then sends the printer configuration at most once per calendar day, tracked
    ''' through a stored setting.
    ''' </summary>
    Private Sub MoverInformacionAParametros()
        pMostrarImpresion = dgvCotizadores.Item(dgv_MostrarImpresion, pRenglon).Value
        pImpresoraT1 = dgvCotizadores.Item(dgv_ImpresoraT1, pRenglon).Value.ToString.Trim
        pITT48 = dgvCotizadores.Item(dgv_ITT48, pRenglon).Value
        pITT58 = dgvCotizadores.Item(dgv_ITT58, pRenglon).Value
        pITT80 = dgvCotizadores.Item(dgv_ITT80, pRenglon).Value
        pImpresoraT2 = dgvCotizadores.Item(dgv_ImpresoraT2, pRenglon).Value.ToString.Trim
        pIEIMT = dgvCotizadores.Item(dgv_IEIMT, pRenglon).Value
        pIMT48 = dgvCotizadores.Item(dgv_IMT48, pRenglon).Value
        pIMT58 = dgvCotizadores.Item(dgv_IMT58, pRenglon).Value
        pIMT80 = dgvCotizadores.Item(dgv_IMT80, pRenglon).Value
        pImpresoraD = dgvCotizadores.Item(dgv_ImpresoraD, pRenglon).Value.ToString.Trim
        pUsarBascula = dgvCotizadores.Item(dgv_UsarBascula, pRenglon).Value
        pPuerto = dgvCotizadores.Item(dgv_Puerto, pRenglon).Value
        ' Only a numeric cell is copied; DBNull or text gives 0.
        If IsNumeric(dgvCotizadores.Item(dgv_BaudRate, pRenglon).Value) Then
            pBaudRate = dgvCotizadores.Item(dgv_BaudRate, pRenglon).Value
        Else
            pBaudRate = 0
        End If
        pDatos = dgvCotizadores.Item(dgv_Datos, pRenglon).Value
        pParidad = dgvCotizadores.Item(dgv_Paridad, pRenglon).Value
        pHandshake = dgvCotizadores.Item(dgv_Handshake, pRenglon).Value

        'Reviso si hoy ya se envió la configuración a las impresoras
        Dim FechaDeUltimaActualizacion As String = GetSetting("GARLERA7", "AJUSTES", "CFGPRT", "")
        ' The time is taken once, so the date saved below comes from this one reading.
        Dim FechaDeConfiguracion As Date = Now
        Dim AnchoT1 As Integer = 0
        Dim AnchoT2 As Integer = 0

        ' The first true flag wins, checked in the order 48, 58, 80, and no true flag gives 0. For
        ' example, with ITT48 False and both ITT58 and ITT80 True, AnchoT1 is 58.
        If pITT48 Then
            AnchoT1 = 48
        ElseIf pITT58 Then
            AnchoT1 = 58
        ElseIf pITT80 Then
            AnchoT1 = 80
        End If
        If pIMT48 Then
            AnchoT2 = 48
        ElseIf pIMT58 Then
            AnchoT2 = 58
        ElseIf pIMT80 Then
            AnchoT2 = 80
        End If

        ' Sends when the setting is empty or holds a different day than today. Saving today's date
        ' right after means a second open on the same day sends nothing. The raw cell values are
        ' passed as the printer names, not the trimmed fields.
        If FechaDeUltimaActualizacion.Trim = "" Then
            mdlProcesosGenerales.ImprimirMensajeDeConfiguracionDeImpresoras(dgvCotizadores.Item(dgv_ImpresoraT1, pRenglon).Value, AnchoT1, dgvCotizadores.Item(dgv_ImpresoraT2, pRenglon).Value, pIEIMT, AnchoT2)
            SaveSetting("GARLERA7", "AJUSTES", "CFGPRT", Format(FechaDeConfiguracion, "yyyy-MM-dd"))
        ElseIf FechaDeUltimaActualizacion <> Format(Now, "yyyy-MM-dd") Then
            mdlProcesosGenerales.ImprimirMensajeDeConfiguracionDeImpresoras(dgvCotizadores.Item(dgv_ImpresoraT1, pRenglon).Value, AnchoT1, dgvCotizadores.Item(dgv_ImpresoraT2, pRenglon).Value, pIEIMT, AnchoT2)
            SaveSetting("GARLERA7", "AJUSTES", "CFGPRT", Format(FechaDeConfiguracion, "yyyy-MM-dd"))
        End If
    End Sub
End Class

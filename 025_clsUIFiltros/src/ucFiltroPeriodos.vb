Imports System.ComponentModel

''' <summary>
''' Keeps the user's filter choices in private fields. They are filled from the controls only when
''' Buscar is pressed (LlenarParametros) or from saved settings (CargarSettings), and the host reads
''' them through the read-only properties after BuscandoInformacion is raised.
''' </summary>
Public Class ucFiltroPeriodos
    'Paseo de variables
    Private pCargando As Boolean = False
    Private pSRV As String = Nothing
    Private pBDD As String = Nothing
    Private pDGyCP As DataSet = New DataSet()
    Private pForm As Object = Nothing
    Private pVT As Object = Nothing
    Private pAlmacen As Integer = 0
    Private pAlmacenNombre As String = Nothing
    Private pNombreDeUsuario As String = Nothing
    Private pHabilitarPrimeros As Boolean = False
    Private pHabilitarComparar As Boolean = False
    ''' <summary>
    ''' 0 means neither selection radio button has been chosen. LlenarParametros sets 1 for the
    ''' predefined period and 2 for the date range, and ValidarParametros rejects 0.
    ''' </summary>
    Private pTDS As Integer = 0 'Tipo de seleccion
    ''' <summary>
    ''' Holds the 1-based position in cmbTipoPeriodo as set by LlenarParametros (1 Mensual through 6
    ''' Anual, 0 when the text matches none), and CargarSettings subtracts 1 to get the list index
    ''' back.
    ''' </summary>
    Private pTDP As Integer = -1 'Tipo de periodo: Mensual, Trimestral, Semestral, Anual, Rango
    ''' <summary>
    ''' 1-based position in cmbPeriodo, for example 2 for the second item. It is only overwritten
    ''' when the displayed period text matches a name of the current period enum.
    ''' </summary>
    Private pPER As Integer = -1 'Periodo (enero, marzo, abril, junio, octubre, etc...)
    Private pAÑO As Integer = 0 'Año de aplicacion: año de registro de informacion
    ''' <summary>
    ''' Both dates hold yyyy-MM-dd text after LlenarParametros, or the raw saved string after
    ''' CargarSettings, and being Object the same field can also take Now.
    ''' </summary>
    Private pFDI As Object = Nothing 'Fecha de inicio
    Private pFDT As Object = Nothing 'Fecha de terminacion
    ''' <summary>
    ''' 1 when the first-records check box is ticked, 0 otherwise; Primeros only matters when this
    ''' is 1.
    ''' </summary>
    Private pSLP As Integer = 0
    Private pPRI As Integer = 0 'Primeros registros a tomar en el resultado
    Private pORD As Object = "" 'Ordenado por:
    Private pDCC As Object = "" 'Direccion de ordenamiento
    Private pPRO As Object = "" 'Producto a buscar
    Private pPRE As Integer = 0 'Tipo de presentacion (1=Conentrado, 0=Detalle)
    'Declaracion y definicion de propiedades
    <Description("Nombre del servidor")>
    WriteOnly Property SRV As String
        Set(value As String)
            pSRV = value
        End Set
    End Property
    <Description("Nombre de la base de datos")>
    WriteOnly Property BDD As String
        Set(value As String)
            pBDD = value
        End Set
    End Property
    <Description("Clave del formulario padre")>
    WriteOnly Property Formulario As String
        Set(value As String)
            ' The value becomes the settings section used by CargarSettings and GrabarSettings, so
            ' two screens given the same key share one set of saved choices; it must be set before
            ' InicializarControl.
            pForm = value
        End Set
    End Property
    <Description("Nombre del video tutorial en youtube")>
    WriteOnly Property VideoTutorial As String
        Set(value As String)
            ' Only the video name is kept; pbVideoTutorial_Click joins it to the YouTube embed
            ' address when the icon is clicked.
            pVT = value
        End Set
    End Property
    <Description("Almacen de trabajo")>
    WriteOnly Property Almacen As Integer
        Set(value As Integer)
            pAlmacen = value
        End Set
    End Property
    <Description("Nombre del almacen de trabajo")>
    WriteOnly Property AlmacenNombre As String
        Set(value As String)
            pAlmacenNombre = value
        End Set
    End Property
    <Description("Nombre del usuario que actualiza")>
    WriteOnly Property NombreDeUsuario As String
        Set(value As String)
            pNombreDeUsuario = value
        End Set
    End Property
    <Description("Habilitar contol para primeros registros")>
    WriteOnly Property HabilitarPrimeros As Boolean
        Set(value As Boolean)
            ' Read only by InicializarControl, so it must be set before that call to take effect.
            pHabilitarPrimeros = value
        End Set
    End Property
    <Description("El tipo de seleccion establece solo dos valores 1=Periodo definido y 2=Rango de fechas")>
    ReadOnly Property TipoDeSeleccion
        Get
            Return pTDS
        End Get
    End Property
    <Description("El tipo de periodo predefinido establece Mensual, Bimestre, Trimestre, Cuatrimestre, Semestre y Año")>
    ReadOnly Property TipoDePeriodo
        Get
            Return pTDP
        End Get
    End Property
    <Description("En union al TipoDePeriodo, define el periodo a seleccionar. Ejemplo: TDP=Mensual. El periodo será del 1 al 12 correspondientes para cada mes del año. TDP=Bimestre. El periodo será del 1 al 6 correspondientes a cada bimestre del año. Etc.")>
    ReadOnly Property Periodo
        Get
            Return pPER
        End Get
    End Property
    <Description("Año del periodo seleccionado")>
    ReadOnly Property Año As Integer
        Get
            Return pAÑO
        End Get
    End Property
    <Description("Fecha de inicio cuando TDS=Rango de fechas")>
    ReadOnly Property FechaDeInicio
        Get
            Return pFDI
        End Get
    End Property
    <Description("Fecha de termino cuando TDS=Rango de fechas")>
    ReadOnly Property FechaDeTermino
        Get
            Return pFDT
        End Get
    End Property
    <Description("Establece si solo se tomaran los primeros N registros de la busqueda de informacion")>
    ReadOnly Property SoloLosPrimeros As Integer
        Get
            Return pSLP
        End Get
    End Property
    <Description("Cantidad de registros resultado a obtener si se especifico SoloLosPrimeros")>
    ReadOnly Property Primeros As Integer
        Get
            Return pPRI
        End Get
    End Property
    <Description("Nombre del campo por el cual sera ordenado el resultado")>
    ReadOnly Property Orden
        Get
            Return pORD
        End Get
    End Property
    <Description("Direccion ascendente o descendente del orden del resultado, segun el campo Orden seleccionado")>
    ReadOnly Property Direccion
        Get
            Return pDCC
        End Get
    End Property
    <Description("Nombre o codigo del producto a buscar en especifico")>
    ReadOnly Property Producto
        Get
            Return pPRO
        End Get
    End Property
    <Description("Establece el tipo de presentacion de la informacion: 1=Concentrado, 0=Detalle.")>
    ReadOnly Property Presentacion As Integer
        Get
            Return pPRE
        End Get
    End Property
    'Eventos accesibles del control
    Public Event BuscandoInformacion()

    'Eventos del formulario
    Private Sub rbtnPeriodos_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnPeriodos.CheckedChanged, rbtnFechas.CheckedChanged
        ' Runs for both radio buttons, so a switch fires it twice (one unchecked, one checked). It
        ' reads the controls rather than sender, so both calls end in the same panel state.
        If rbtnPeriodos.Checked Then
            pnlPeriodoDefinido.Visible = True
            pnlPeriodoDefinido.Enabled = True
            If cmbTipoPeriodo.SelectedIndex = -1 Then
                ' Setting the index fires cmbTipoPeriodo_SelectedIndexChanged, which fills
                ' cmbPeriodo through CargarPeriodos, so this must come before the cmbPeriodo check
                ' below.
                cmbTipoPeriodo.SelectedIndex = 0
            End If
            If cmbPeriodo.SelectedIndex = -1 AndAlso cmbPeriodo.Items.Count > 0 Then
                cmbPeriodo.SelectedIndex = 0
            End If
            pnlFechas.Visible = False
            pnlFechas.Enabled = False
        Else
            If rbtnFechas.Checked Then
                pnlPeriodoDefinido.Visible = False
                pnlPeriodoDefinido.Enabled = False
                pnlFechas.Visible = True
                pnlFechas.Enabled = True
            End If
        End If
    End Sub
    Private Sub chbPrimeros_CheckedChanged(sender As Object, e As EventArgs) Handles chbPrimeros.CheckedChanged
        ' nudPrimeros starts disabled in the designer, with a minimum and step of 5;
        ' LlenarParametros still reads its value when the box is unchecked.
        If chbPrimeros.Checked Then
            nudPrimeros.Enabled = True
        Else
            nudPrimeros.Enabled = False
        End If
    End Sub
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        ' Order matters: the fields are filled from the controls before validation, and settings
        ' are saved and the event raised only when validation passes, so a rejected search leaves
        ' the saved choices unchanged.
        LlenarParametros()
        If ValidarParametros() = True Then
            GrabarSettings()
            ' Handlers read the results through the read-only properties, which at this point hold
            ' the values just validated.
            RaiseEvent BuscandoInformacion()
        End If
    End Sub
    Private Sub pbVideoTutorial_Click(sender As Object, e As EventArgs) Handles pbVideoTutorial.Click
        ' An unset or empty video name gives the base address alone; otherwise a slash is put
        ' between base and name.
        Dim tutorial As clsVideoTutorial.clsVideoTutorial = New clsVideoTutorial.clsVideoTutorial() With {.Video = "https://www.youtube.com/embed" & If(CStr(pVT) = "", "", "/" & CStr(pVT))}
        tutorial.VideoTutorial()
    End Sub
    Private Sub ucFiltroPOS_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed

    End Sub

    Private Sub ucFiltroPOS_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub

    Private Sub cmbTipoPeriodo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTipoPeriodo.SelectedIndexChanged
        CargarPeriodos()
    End Sub
    Private Sub ucFiltroPOS_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' The offsets are fixed against the control width; at the designer width of 1211 this puts
        ' the video icon at 656 and makes the name box 531 and the split container 678 wide.
        pbVideoTutorial.Left = Me.Width - 555
        tbAlmacenNombre.Width = Me.Width - 680
        SplitContainer1.Width = Me.Width - 533
    End Sub
    'Metodos del formulario
    Private Function ValidarParametros() As Boolean
        ' Checks run in sequence and stop at the first failure, so the user sees one message box
        ' per attempt. They read the fields filled by LlenarParametros, not the controls.
        Dim res As Boolean = True
        'Valida el tipo de seleccion, periodo, fecha de inicio y fecha de termino de la informacion.
        If pTDS = 0 Then
            MsgBox("Defina el tipo de seleccion de tiempo e intente de nuevo.", vbExclamation, "ERROR TIPO DE SELECCION")
            res = False
        End If
        If res Then
            ' Date checks apply only in range mode; in period mode the dates are not examined
            ' here.
            If pTDS = 2 Then
                ' A value IsDate rejects skips the year check but still reaches the CDate
                ' comparison below.
                If IsDate(pFDI) Then
                    If DatePart(DateInterval.Year, pFDI) < 2000 Then
                        MsgBox("El año de fecha de inicio debe ser mayor o igual a 2000. Verifique.", vbExclamation, "ERROR AÑO INICIO")
                        res = False
                    End If
                End If
                If res Then
                    If IsDate(pFDT) Then
                        If DatePart(DateInterval.Year, pFDT) < 2000 Then
                            MsgBox("El año de fecha de termino debe ser mayor o igual a 2000. Verifique.", vbExclamation, "ERROR AÑO TERMINO")
                            res = False
                        End If
                    End If
                End If
                If res Then
                    ' A range whose end comes before its start is rejected; equal dates pass.
                    If CDate(pFDT) < CDate(pFDI) Then
                        MsgBox("El año de fecha de termino debe ser mayor o igual a 2000. Verifique.", vbExclamation, "ERROR AÑO TERMINO")
                        res = False
                    End If
                End If
            End If
        End If
        'Valida ordenamiento y direccion de la informacion.
        If res Then
            ' pORD and pDCC keep earlier or restored values when their combos have no selection,
            ' so these checks fail only when nothing was ever chosen or restored.
            If pORD.ToString.Trim.Length = 0 Then
                MsgBox("Seleccione el orden de la información e intente de nuevo.", vbExclamation, "ERROR EN ORDEN")
                res = False
            End If
        End If
        If res Then
            If pDCC.ToString.Trim.Length = 0 Then
                MsgBox("Seleccione la dirección de orden de la información e intente de nuevo.", vbExclamation, "ERROR EN DIRECCION DE ORDEN")
                res = False
            End If
        End If
        Return res
    End Function
    ''' <summary>
    ''' Public entry point the host calls after setting the write-only properties; pCargando is true
    ''' only while the saved settings are being applied to the controls.
    ''' </summary>
    Public Sub InicializarControl()
        tbAlmacenNombre.Text = pAlmacenNombre
        pCargando = True
        CargarSettings()
        If pHabilitarPrimeros = True Then
            pnlPrimeros.Enabled = True
        Else
            pnlPrimeros.Enabled = False
        End If
        pCargando = False
    End Sub
    ''' <summary>
    ''' Reads each choice from the per-screen settings section with the defaults shown, then pushes
    ''' them into the controls; the integer fields take the stored text through implicit conversion.
    ''' </summary>
    Private Sub CargarSettings()
        pTDS = GetSetting("AVI7", pForm, "TDS", 0)
        pTDP = GetSetting("AVI7", pForm, "TDP", 0)
        pPER = GetSetting("AVI7", pForm, "PER", 0)
        pAÑO = GetSetting("AVI7", pForm, "AÑO", 0)
        pFDI = GetSetting("AVI7", pForm, "FDI", Format(Now, "yyyy-MM-dd"))
        pFDT = GetSetting("AVI7", pForm, "FDT", Format(Now, "yyyy-MM-dd"))
        pSLP = GetSetting("AVI7", pForm, "SLP", 0)
        pPRI = GetSetting("AVI7", pForm, "PRI", 0)
        pORD = GetSetting("AVI7", pForm, "ORD", "")
        pDCC = GetSetting("AVI7", pForm, "DCC", "")
        pPRE = GetSetting("AVI7", pForm, "PRE", 1)
        pPRO = GetSetting("AVI7", pForm, "PRO", "")
        ' Checking the radio button fires rbtnPeriodos_CheckedChanged, which may select the first
        ' period type; the restored index below then replaces it.
        If pTDS = 1 Then
            rbtnPeriodos.Checked = True
            pnlPeriodoDefinido.Visible = True
            pnlPeriodoDefinido.Enabled = True
            Try
                If IsNumeric(pTDP) Then
                    If pTDP >= 0 Then
                        ' Stored codes are 1-based: a saved 3 selects index 2 (Trimestral), which
                        ' fires CargarPeriodos and refills cmbPeriodo before the period is
                        ' restored. A saved 0 gives -1 and clears the selection.
                        cmbTipoPeriodo.SelectedIndex = pTDP - 1
                    Else
                        cmbTipoPeriodo.SelectedIndex = -1
                    End If
                End If
            Catch ex As Exception
                ' An index beyond the list throws, and the first entry is chosen instead.
                If cmbTipoPeriodo.Items.Count > 0 Then
                    cmbTipoPeriodo.SelectedIndex = 0
                Else
                    cmbTipoPeriodo.SelectedIndex = -1
                End If
            End Try
            Try
                If IsNumeric(pPER) Then
                    If pPER >= 0 Then
                        ' Same 1-based mapping against the list just built by CargarPeriodos: a
                        ' saved 2 selects the second period.
                        cmbPeriodo.SelectedIndex = pPER - 1
                    Else
                        cmbPeriodo.SelectedIndex = -1
                    End If
                End If
            Catch ex As Exception
                If cmbPeriodo.Items.Count > 0 Then
                    cmbPeriodo.SelectedIndex = 0
                Else
                    cmbPeriodo.SelectedIndex = -1
                End If
            End Try
            ' Año reads pAÑO. A saved 0 or any year under 2000 is replaced by the current year,
            ' matching nudAño's lower bound of 2000.
            If IsNumeric(Año) Then
                If Año >= 2000 Then
                    nudAño.Value = Año
                Else
                    nudAño.Value = DatePart(DateInterval.Year, Now)
                End If
            Else
                nudAño.Value = DatePart(DateInterval.Year, Now)
            End If
            ' The pickers are loaded in period mode too, so switching to the range later shows the
            ' saved dates. An unreadable value is replaced by Now and then written to the picker.
            If IsDate(pFDI) Then
                dtpFechaInicia.Value = pFDI
            Else
                pFDI = Now
            End If
            If IsDate(pFDT) Then
                dtpFechaTermina.Value = pFDT
            Else
                pFDT = Now
            End If
            pnlFechas.Visible = False
            pnlFechas.Enabled = False
            dtpFechaInicia.Value = pFDI
            dtpFechaTermina.Value = pFDT
        Else
            ' Range mode clears both period combos and resets the year to the current one. Only
            ' dates IsDate accepts reach the pickers; otherwise the pickers keep their current
            ' values.
            If pTDS = 2 Then
                rbtnFechas.Checked = True
                pnlPeriodoDefinido.Visible = False
                pnlPeriodoDefinido.Enabled = False
                cmbTipoPeriodo.SelectedIndex = -1
                cmbPeriodo.SelectedIndex = -1
                nudAño.Value = DatePart(DateInterval.Year, Now)
                pnlFechas.Visible = True
                pnlFechas.Enabled = True
                If IsDate(pFDI) Then
                    dtpFechaInicia.Value = pFDI
                End If
                If IsDate(pFDT) Then
                    dtpFechaTermina.Value = pFDT
                End If
            Else
                ' With no saved mode (the default 0) no radio button is checked, so the period
                ' panel is shown but disabled and ValidarParametros rejects a search until one is
                ' picked.
                pnlFechas.Visible = False
                pnlFechas.Enabled = False
                pnlPeriodoDefinido.Visible = True
                pnlPeriodoDefinido.Enabled = False
            End If
        End If
        If pSLP > 0 Then
            chbPrimeros.Checked = True
            ' A negative count falls back to nudPrimeros.Minimum, which is 5.
            If IsNumeric(pPRI) Then
                If pPRI >= 0 Then
                    nudPrimeros.Value = pPRI
                Else
                    nudPrimeros.Value = nudPrimeros.Minimum
                End If
            Else
                nudPrimeros.Value = nudPrimeros.Minimum
            End If
        Else
            chbPrimeros.Checked = False
            nudPrimeros.Value = nudPrimeros.Minimum
        End If
        Try
            ' On a drop-down list, assigning Text selects the item with that text; any exception
            ' falls back to the first item.
            If pORD.ToString.Trim.Length > 0 Then
                cmbOrden.Text = pORD
            Else
                cmbOrden.SelectedIndex = -1
            End If
        Catch ex As Exception
            If cmbOrden.Items.Count > 0 Then
                cmbOrden.SelectedIndex = 0
            Else
                cmbOrden.SelectedIndex = -1
            End If
        End Try
        Try
            If pDCC.ToString.Trim.Length > 0 Then
                cmbDireccion.Text = pDCC
            Else
                cmbDireccion.SelectedIndex = -1
            End If
        Catch ex As Exception
            If cmbDireccion.Items.Count > 0 Then
                cmbDireccion.SelectedIndex = 0
            Else
                cmbDireccion.SelectedIndex = -1
            End If
        End Try
        ' Only a stored 0 selects Detalle; the default 1 or any other value selects Concentrado.
        If pPRE = 0 Then
            rbtnDetalle.Checked = True
        Else
            rbtnConcentrado.Checked = True
        End If
        ' GrabarSettings writes no PRO key, so this reads whatever is stored under that name or
        ' else the empty default.
        If pPRO.ToString.Trim.Length > 0 Then
            tbBuscar.Text = pPRO
        Else
            tbBuscar.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds cmbPeriodo from the enum matching the selected period type. The list is bound as a
    ''' DataSource, so the old binding is removed first, because WinForms refuses Items.Clear on a
    ''' bound ComboBox.
    ''' </summary>
    Private Sub CargarPeriodos()
        Dim _periodo As Array
        cmbPeriodo.DataSource = Nothing
        cmbPeriodo.Items.Clear()
        cmbPeriodo.Enabled = True
        ' SelectedIndex is 0-based, so adding 1 gives the same codes LlenarParametros uses: index
        ' 2 becomes 3, trimestral.
        Select Case cmbTipoPeriodo.SelectedIndex + 1
            Case 1
                'mensual
                _periodo = [Enum].GetValues(GetType(Meses))
                cmbPeriodo.DataSource = _periodo
            Case 2
                'bimestral
                _periodo = [Enum].GetValues(GetType(Bimestres))
                cmbPeriodo.DataSource = _periodo
            Case 3
                'trimestral
                _periodo = [Enum].GetValues(GetType(Trimestres))
                cmbPeriodo.DataSource = _periodo

            Case 4
                'cuatrimestral
                _periodo = [Enum].GetValues(GetType(Cuatrimestres))
                cmbPeriodo.DataSource = _periodo
            Case 5
                'semestral
                _periodo = [Enum].GetValues(GetType(Semestres))
                cmbPeriodo.DataSource = _periodo
            ' Anual (code 6) and no selection (code 0) leave the period list empty and disabled.
            Case Else
                cmbPeriodo.Enabled = False
        End Select
    End Sub
    ''' <summary>
    ''' Writes the same application name, section and keys that CargarSettings reads, each value
    ''' stored as text; it runs only after ValidarParametros succeeds.
    ''' </summary>
    Private Sub GrabarSettings()
        SaveSetting("AVI7", pForm, "TDS", pTDS)
        SaveSetting("AVI7", pForm, "TDP", pTDP)
        SaveSetting("AVI7", pForm, "PER", pPER)
        SaveSetting("AVI7", pForm, "AÑO", pAÑO)
        SaveSetting("AVI7", pForm, "FDI", pFDI)
        SaveSetting("AVI7", pForm, "FDT", pFDT)
        SaveSetting("AVI7", pForm, "SLP", pSLP)
        SaveSetting("AVI7", pForm, "PRI", pPRI)
        SaveSetting("AVI7", pForm, "ORD", pORD)
        SaveSetting("AVI7", pForm, "DCC", pDCC)
        SaveSetting("AVI7", pForm, "PRE", pPRE)
    End Sub
    ''' <summary>
    ''' Copies the current control state into the fields; this is where user choices become the
    ''' values the properties expose.
    ''' </summary>
    Private Sub LlenarParametros()
        ' If neither radio button is checked, pTDS keeps its previous value, 0 by default.
        If rbtnPeriodos.Checked Then
            pTDS = 1
        Else
            If rbtnFechas.Checked Then
                pTDS = 2
            End If
        End If
        ' The type code comes from the displayed text, so an item text not listed here falls to
        ' Case Else and yields 0.
        Select Case cmbTipoPeriodo.Text
            Case "Mensual"
                pTDP = 1
                ' The loop only confirms the displayed period is a name of this enum before taking
                ' the 1-based index. Trimestral with the second item selected gives pTDP 3 and
                ' pPER 2, and a mismatch leaves pPER unchanged.
                For Each p As String In [Enum].GetNames(GetType(Meses))
                    If p = cmbPeriodo.Text.Trim Then
                        pPER = cmbPeriodo.SelectedIndex + 1
                        Exit For
                    End If
                Next
            Case "Bimestral"
                pTDP = 2
                For Each p As String In [Enum].GetNames(GetType(Bimestres))
                    If p = cmbPeriodo.Text.Trim Then
                        pPER = cmbPeriodo.SelectedIndex + 1
                        Exit For
                    End If
                Next
            Case "Trimestral"
                pTDP = 3
                For Each p As String In [Enum].GetNames(GetType(Trimestres))
                    If p = cmbPeriodo.Text.Trim Then
                        pPER = cmbPeriodo.SelectedIndex + 1
                        Exit For
                    End If
                Next
            Case "Cuatrimestral"
                pTDP = 4
                For Each p As String In [Enum].GetNames(GetType(Cuatrimestres))
                    If p = cmbPeriodo.Text.Trim Then
                        pPER = cmbPeriodo.SelectedIndex + 1
                        Exit For
                    End If
                Next
            Case "Semestral"
                pTDP = 5
                For Each p As String In [Enum].GetNames(GetType(Semestres))
                    If p = cmbPeriodo.Text.Trim Then
                        pPER = cmbPeriodo.SelectedIndex + 1
                        Exit For
                    End If
                Next
            Case "Anual"
                ' Anual sets no period, so pPER keeps whatever it last held.
                pTDP = 6
            Case Else
                pTDP = 0
        End Select
        pAÑO = nudAño.Value
        ' Both dates are captured as yyyy-MM-dd text whatever the selection mode; this is the form
        ' GrabarSettings stores and ValidarParametros later converts with CDate.
        pFDI = Format(dtpFechaInicia.Value, "yyyy-MM-dd")
        pFDT = Format(dtpFechaTermina.Value, "yyyy-MM-dd")
        pSLP = IIf(chbPrimeros.Checked = True, 1, 0)
        ' Taken even when the check box is off, so it is at least 5; SoloLosPrimeros tells whether
        ' it applies.
        pPRI = nudPrimeros.Value
        ' Without a selection the previous or restored value is kept rather than cleared.
        If cmbOrden.SelectedIndex >= 0 Then
            pORD = cmbOrden.Text.Trim
        End If
        If cmbDireccion.SelectedIndex >= 0 Then
            pDCC = cmbDireccion.Text.Trim
        End If
        pPRE = IIf(rbtnConcentrado.Checked = True, 1, 0)
        ' tbBuscar forces upper case, so the product text arrives upper-cased and trimmed; an
        ' empty box yields an empty string.
        pPRO = tbBuscar.Text.Trim
    End Sub
End Class

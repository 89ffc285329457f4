Public Class ucFiltroGeneral
    ''' <summary>
    ''' Raised only from btnBuscar_Click, after the control values have been copied into the fields,
    ''' validated and saved. A handler in the host can therefore read the ReadOnly properties below
    ''' and see the values of this search.
    ''' </summary>
    Public Event BuscandoInformacion()
    Private pCargando As Boolean = False
    Private pSRV As String = Nothing
    Private pBDD As String = Nothing
    ''' <summary>
    ''' Starts as an empty DataSet, so CargarCombos can call Tables.Contains before the host assigns
    ''' DGyCP. Catalog tables are looked up by the names DEP, MAR, TAL, COL, MOD and FAM.
    ''' </summary>
    Private pDGyCP As New DataSet
    ''' <summary>
    ''' Used as the section name for every GetSetting and SaveSetting call, so each host form keeps
    ''' its own saved filter choices.
    ''' </summary>
    Private pForm As Object = Nothing
    Private pVT As Object = Nothing
    Private pAlmacen As Integer = 0
    Private pAlmacenNombre As String = Nothing
    Private pNombreDeUsuario As String = Nothing
    ''' <summary>
    ''' The three Habilitar flags are read by InicializarControl to enable panels and by
    ''' LlenarParametros to decide which fields to refresh. They must therefore be set before
    ''' InicializarControl runs.
    ''' </summary>
    Private pHabilitarTipoDeSeleccion As Boolean = False
    Private pHabilitarPrimeros As Boolean = False
    Private pHabilitarComparar As Boolean = False
    ''' <summary>
    ''' These start at -1 until CargarSettings runs. LlenarParametros then stores the SelectedValue
    ''' of the bound combo, or 0 when nothing is selected.
    ''' </summary>
    Private pDEP As Integer = -1
    Private pFAM As Integer = -1
    Private pMAR As Integer = -1
    Private pMED As Integer = -1
    Private pCOL As Integer = -1
    ''' <summary>
    ''' Declared Object because it receives cmbModelo.SelectedValue, or an empty string when no
    ''' model is chosen.
    ''' </summary>
    Private pMDL As Object = ""
    ''' <summary>
    ''' 0 means no time selection has been made, 1 means a defined period and 2 means a date range.
    ''' ValidarParametros rejects 0.
    ''' </summary>
    Private pTDS As Integer = 0
    ''' <summary>
    ''' pTDP holds 1 to 6 for Mensual through Anual, and 0 for none. pPER is the 1-based position of
    ''' the item in cmbPeriodo.
    ''' </summary>
    Private pTDP As Integer = -1
    Private pPER As Integer = -1
    Private pAÑO As Integer = 0
    ''' <summary>
    ''' Held as Object so that IsDate can test whatever string GetSetting returns. After
    ''' LlenarParametros these are strings in the yyyy-MM-dd format.
    ''' </summary>
    Private pFDI As Object = Nothing
    Private pFDT As Object = Nothing
    Private pCP As Integer = 0
    ''' <summary>
    ''' Holds the display text of cmbPeriodoAComparar, not its index. CargarSettings restores it by
    ''' setting Text.
    ''' </summary>
    Private pPAC As Object = Nothing
    Private pAAC As Integer = 0
    ''' <summary>
    ''' pSLP is a 1 or 0 flag for the top-N limit, and pPRI is the number of rows to keep.
    ''' </summary>
    Private pSLP As Integer = 0
    Private pPRI As Integer = 0
    Private pORD As Object = ""
    Private pDCC As Object = ""
    Private pPRO As Object = ""

    <ComponentModel.Description("Nombre del servidor")>
    Public WriteOnly Property SRV As String
        Set(value As String)
            pSRV = value
        End Set
    End Property

    <ComponentModel.Description("Nombre de la base de datos")>
    Public WriteOnly Property BDD As String
        Set(value As String)
            pBDD = value
        End Set
    End Property

    <ComponentModel.Description("Dataset de tablas adicionales")>
    Public WriteOnly Property DGyCP As DataSet
        Set(value As DataSet)
            pDGyCP = value
        End Set
    End Property

    ''' <summary>
    ''' The value becomes the settings section, so two hosts that pass the same value share saved
    ''' choices.
    ''' </summary>
    <ComponentModel.Description("Clave del formulario padre")>
    Public WriteOnly Property Formulario As String
        Set(value As String)
            pForm = value
        End Set
    End Property

    <ComponentModel.Description("Nombre del video tutorial en youtube")>
    Public WriteOnly Property VideoTutorial As String
        Set(value As String)
            pVT = value
        End Set
    End Property

    <ComponentModel.Description("Almacen de trabajo")>
    Public WriteOnly Property Almacen As Integer
        Set(value As Integer)
            pAlmacen = value
        End Set
    End Property

    <ComponentModel.Description("Nombre del almacen de trabajo")>
    Public WriteOnly Property AlmacenNombre As String
        Set(value As String)
            pAlmacenNombre = value
        End Set
    End Property

    <ComponentModel.Description("Nombre del usuario que actualiza")>
    Public WriteOnly Property NombreDeUsuario As String
        Set(value As String)
            pNombreDeUsuario = value
        End Set
    End Property

    ''' <summary>
    ''' When False, InicializarControl disables the period and date panels. LlenarParametros then
    ''' leaves the type, period, year and date fields at the values CargarSettings loaded.
    ''' </summary>
    <ComponentModel.Description("Habilitar contol para primeros registros")>
    Public WriteOnly Property HabilitarTipoDeSeleccion As Boolean
        Set(value As Boolean)
            pHabilitarTipoDeSeleccion = value
        End Set
    End Property

    <ComponentModel.Description("Habilitar contol para primeros registros")>
    Public WriteOnly Property HabilitarPrimeros As Boolean
        Set(value As Boolean)
            pHabilitarPrimeros = value
        End Set
    End Property

    <ComponentModel.Description("Habilitar control para comparar periodos")>
    Public WriteOnly Property HabilitarComparar As Boolean
        Set(value As Boolean)
            pHabilitarComparar = value
        End Set
    End Property

    ''' <summary>
    ''' The read-only properties return the fields as of the last LlenarParametros call. Before any
    ''' search, they return the values CargarSettings restored.
    ''' </summary>
    <ComponentModel.Description("Departamento al que pertenece el producto")>
    Public ReadOnly Property Departamento As Object
        Get
            Return pDEP
        End Get
    End Property

    <ComponentModel.Description("Familia a la que pertenece el producto")>
    Public ReadOnly Property Familia As Object
        Get
            Return pFAM
        End Get
    End Property

    <ComponentModel.Description("Marca comercial del producto")>
    Public ReadOnly Property Marca As Object
        Get
            Return pMAR
        End Get
    End Property

    <ComponentModel.Description("Medida o talla del producto")>
    Public ReadOnly Property Medida As Object
        Get
            Return pMED
        End Get
    End Property

    <ComponentModel.Description("Color predominante del producto")>
    Public ReadOnly Property Color As Object
        Get
            Return pCOL
        End Get
    End Property

    <ComponentModel.Description("Nombre o clave del modelo del producto")>
    Public ReadOnly Property Modelo As Object
        Get
            Return pMDL
        End Get
    End Property

    <ComponentModel.Description("El tipo de seleccion establece solo dos valores 1=Periodo definido y 2=Rango de fechas")>
    Public ReadOnly Property TipoDeSeleccion As Object
        Get
            Return pTDS
        End Get
    End Property

    <ComponentModel.Description("El tipo de periodo predefinido establece Mensual, Bimestre, Trimestre, Cuatrimestre, Semestre y Año")>
    Public ReadOnly Property TipoDePeriodo As Object
        Get
            Return pTDP
        End Get
    End Property

    ''' <summary>
    ''' For example, with TipoDePeriodo 2 and the second item chosen in cmbPeriodo, LlenarParametros
    ''' sets Periodo to 2 (index 1 plus 1).
    ''' </summary>
    <ComponentModel.Description("En union al TipoDePeriodo, define el periodo a seleccionar. Ejemplo: TDP=Mensual. El periodo será del 1 al 12 correspondientes para cada mes del año. TDP=Bimestre. El periodo será del 1 al 6 correspondientes a cada bimestre del año. Etc.")>
    Public ReadOnly Property Periodo As Object
        Get
            Return pPER
        End Get
    End Property

    <ComponentModel.Description("Año del periodo seleccionado")>
    Public ReadOnly Property Año As Integer
        Get
            Return pAÑO
        End Get
    End Property

    ''' <summary>
    ''' After a search this is a yyyy-MM-dd string, not a DateTime.
    ''' </summary>
    <ComponentModel.Description("Fecha de inicio cuando TDS=Rango de fechas")>
    Public ReadOnly Property FechaDeInicio As Object
        Get
            Return pFDI
        End Get
    End Property

    <ComponentModel.Description("Fecha de termino cuando TDS=Rango de fechas")>
    Public ReadOnly Property FechaDeTermino As Object
        Get
            Return pFDT
        End Get
    End Property

    <ComponentModel.Description("Determina si habra una comparacion con algun periodo anterior")>
    Public ReadOnly Property CompararPeriodo As Integer
        Get
            Return pCP
        End Get
    End Property

    <ComponentModel.Description("Periodo a comparar en base al periodo seleccionado")>
    Public ReadOnly Property PeriodoAComparar As Object
        Get
            Return pPAC
        End Get
    End Property

    <ComponentModel.Description("Año a comparar en base al periodo seleccionado")>
    Public ReadOnly Property AñoAComparar As Integer
        Get
            Return pAAC
        End Get
    End Property

    <ComponentModel.Description("Establece si solo se tomaran los primeros N registros de la busqueda de informacion")>
    Public ReadOnly Property SoloLosPrimeros As Integer
        Get
            Return pSLP
        End Get
    End Property

    <ComponentModel.Description("Cantidad de registros resultado a obtener si se especifico SoloLosPrimeros")>
    Public ReadOnly Property Primeros As Integer
        Get
            Return pPRI
        End Get
    End Property

    <ComponentModel.Description("Nombre del campo por el cual sera ordenado el resultado")>
    Public ReadOnly Property Orden As Object
        Get
            Return pORD
        End Get
    End Property

    <ComponentModel.Description("Direccion ascendente o descendente del orden del resultado, segun el campo Orden seleccionado")>
    Public ReadOnly Property Direccion As Object
        Get
            Return pDCC
        End Get
    End Property

    <ComponentModel.Description("Nombre o codigo del producto a buscar en especifico")>
    Public ReadOnly Property Producto As Object
        Get
            Return pPRO
        End Get
    End Property


    ''' <summary>
    ''' One handler serves both radio buttons because checking one unchecks the other, and both
    ''' raise CheckedChanged. The ElseIf reacts only to the button that ended up checked.
    ''' </summary>
    Private Sub rbtnPeriodos_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnPeriodos.CheckedChanged, rbtnFechas.CheckedChanged
        If rbtnPeriodos.Checked Then
            pnlPeriodoDefinido.Visible = True
            pnlPeriodoDefinido.Enabled = True
            ' Setting index 0 fires cmbTipoPeriodo_SelectedIndexChanged, which rebinds cmbPeriodo
            ' through CargarPeriodos. That is why cmbPeriodo is tested only after this step.
            If cmbTipoPeriodo.SelectedIndex = -1 Then
                cmbTipoPeriodo.SelectedIndex = 0
            End If
            If cmbPeriodo.SelectedIndex = -1 AndAlso cmbPeriodo.Items.Count > 0 Then
                cmbPeriodo.SelectedIndex = 0
            End If
            pnlFechas.Visible = False
            pnlFechas.Enabled = False
        ElseIf rbtnFechas.Checked Then
            pnlPeriodoDefinido.Visible = False
            pnlPeriodoDefinido.Enabled = False
            pnlFechas.Visible = True
            pnlFechas.Enabled = True
        End If
    End Sub

    Private Sub chbPrimeros_CheckedChanged(sender As Object, e As EventArgs) Handles chbPrimeros.CheckedChanged
        If chbPrimeros.Checked Then
            nudPrimeros.Enabled = True
        Else
            nudPrimeros.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Only enables or disables the controls. cmbPeriodoAComparar_SelectedIndexChanged can disable
    ''' the year again when the first comparison option is chosen.
    ''' </summary>
    Private Sub chbPeriodoAComparar_CheckedChanged(sender As Object, e As EventArgs) Handles chbPeriodoAComparar.CheckedChanged
        If chbPeriodoAComparar.Checked Then
            cmbPeriodoAComparar.Enabled = True
            nudAñoAComparar.Enabled = True
        Else
            cmbPeriodoAComparar.Enabled = False
            nudAñoAComparar.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Clearing to -1 makes LlenarParametros store 0 for this filter. For the department it also
    ''' fires cmbDepartamento_SelectedIndexChanged, which finds no selected row and leaves
    ''' cmbFamilia's list as it was.
    ''' </summary>
    Private Sub btnBorrarDepartamento_Click(sender As Object, e As EventArgs) Handles btnBorrarDepartamento.Click
        Try
            cmbDepartamento.SelectedIndex = -1
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnBorrarFamilia_Click(sender As Object, e As EventArgs) Handles btnBorrarFamilia.Click
        Try
            cmbFamilia.SelectedIndex = -1
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnBorrarMarca_Click(sender As Object, e As EventArgs) Handles btnBorrarMarca.Click
        Try
            cmbMarca.SelectedIndex = -1
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnBorrarTalla_Click(sender As Object, e As EventArgs) Handles btnBorrarTalla.Click
        Try
            cmbTalla.SelectedIndex = -1
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnBorrarColor_Click(sender As Object, e As EventArgs) Handles btnBorrarColor.Click
        Try
            cmbColor.SelectedIndex = -1
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' A cleared model is stored by LlenarParametros as an empty string rather than 0.
    ''' </summary>
    Private Sub btnBorrarModelo_Click(sender As Object, e As EventArgs) Handles btnBorrarModelo.Click
        Try
            cmbModelo.SelectedIndex = -1
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The order matters. Fields are filled from the controls first so validation sees the current
    ''' choices. Only valid choices are written to the settings, and the host is notified last.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        LlenarParametros()
        If ValidarParametros() Then
            GrabarSettings()
            RaiseEvent BuscandoInformacion()
        End If
    End Sub

    Private Sub pbVideoTutorial_Click(sender As Object, e As EventArgs) Handles pbVideoTutorial.Click
        ' The Video address is the fixed embed base, a slash and the name
        ' given through VideoTutorial. Playback is left to clsVideoTutorial.
        Dim myVideoTutorial As New clsVideoTutorial.clsVideoTutorial With {.Video = "https://www.youtube.com/embed/" & pVT}
        myVideoTutorial.VideoTutorial()
    End Sub

    Private Sub frmGeneralDeVentas_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed

    End Sub

    Private Sub frmGeneralDeVentas_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub cmbDepartamento_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbDepartamento.SelectedIndexChanged
        ' The department key is read from column 0 of the bound row, not through ValueMember. It
        ' is turned into a string and implicitly converted to Integer when passed to
        ' CargarFamilias.
        Dim myRowView As DataRowView = TryCast(cmbDepartamento.SelectedItem, DataRowView)
        Dim myDEP As Object = Nothing
        If Not IsNothing(myRowView) Then
            Dim myRow As DataRow = myRowView.Row
            myDEP = myRow(0).ToString
            myRow = Nothing
        End If
        ' myDEP stays Nothing when the selection is cleared, so the family list is not reloaded in
        ' that case.
        If Not IsNothing(myDEP) Then
            Call CargarFamilias(myDEP)
        End If

    End Sub

    ''' <summary>
    ''' A change of period type rebuilds the list of periods. When CargarSettings restores the type,
    ''' this runs before the period index is restored.
    ''' </summary>
    Private Sub cmbTipoPeriodo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTipoPeriodo.SelectedIndexChanged
        Call CargarPeriodos()
    End Sub

    Private Sub cmbPeriodoAComparar_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPeriodoAComparar.SelectedIndexChanged
        ' Index 0, the immediately previous period, needs no year. Index 1, the same period in
        ' earlier years, enables the year and proposes the year before the start date's year, so a
        ' start date in year Y gives Y-1. The year picker accepts only 2000 to 2050. The start
        ' date is read from dtpFechaInicia even in defined-period mode.
        If cmbPeriodoAComparar.SelectedIndex = 0 Then
            nudAñoAComparar.Enabled = False
        ElseIf cmbPeriodoAComparar.SelectedIndex = 1 Then
            nudAñoAComparar.Enabled = True
            nudAñoAComparar.Value = DatePart(DateInterval.Year, dtpFechaInicia.Value) - 1
        Else
            nudAñoAComparar.Enabled = False
        End If
    End Sub

    Private Sub ucFiltroGeneral_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' These keep the layout tied to the control's width. For example, at Width 908 the icon
        ' sits at left 883, the name box is 758 wide and the split container is 905 wide.
        pbVideoTutorial.Left = Me.Width - 25
        tbAlmacenNombre.Width = Me.Width - 150
        SplitContainer1.Width = Me.Width - 3
    End Sub

    ''' <summary>
    ''' The function starts as True. Each failed check shows a message box and returns False at
    ''' once, so the user sees only the first problem. The checks run in this order: a time
    ''' selection exists, the date-range years, end not before start, then order and direction.
    ''' </summary>
    Private Function ValidarParametros() As Boolean
        ValidarParametros = True
        ' A host that disables the time selection (055's stock by warehouse) asks for no period.
        If pHabilitarTipoDeSeleccion AndAlso pTDS = 0 Then
            MsgBox("Defina el tipo de seleccion de tiempo e intente de nuevo.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ERROR TIPO DE SELECCION")
            Return False
        End If

        If ValidarParametros Then
            ' Date checks apply only in date-range mode. For example, a start date whose year is
            ' 1999 is rejected by the first test.
            If pTDS = 2 Then
                If IsDate(pFDI) Then
                    If DatePart(DateInterval.Year, CDate(pFDI)) < 2000 Then
                        MsgBox("El año de fecha de inicio debe ser mayor o igual a 2000. Verifique.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ERROR AÑO INICIO")
                        Return False
                    End If
                End If

                If ValidarParametros Then
                    If IsDate(pFDT) Then
                        If DatePart(DateInterval.Year, CDate(pFDT)) < 2000 Then
                            MsgBox("El año de fecha de termino debe ser mayor o igual a 2000. Verifique.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ERROR AÑO TERMINO")
                            Return False
                        End If
                    End If
                End If

                If ValidarParametros Then
                    ' Both values are compared as dates, so an end earlier than the start is
                    ' rejected even when both years pass.
                    If CDate(pFDT) < CDate(pFDI) Then
                        MsgBox("El año de fecha de termino debe ser mayor o igual a 2000. Verifique.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ERROR AÑO TERMINO")
                        Return False
                    End If
                End If
            End If
        End If

        If ValidarParametros Then
            ' pORD keeps its loaded value when cmbOrden has no selection, so an empty saved value
            ' with no choice made stops the search here.
            If pORD.ToString.Trim.Length = 0 Then
                MsgBox("Seleccione el orden de la información e intente de nuevo.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ERROR EN ORDEN")
                Return False
            End If
        End If

        If ValidarParametros Then
            If pDCC.ToString.Trim.Length = 0 Then
                MsgBox("Seleccione la dirección de orden de la información e intente de nuevo.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ERROR EN DIRECCION DE ORDEN")
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' The host calls this after setting the WriteOnly properties. Combos must be bound before
    ''' CargarSettings, because it restores selections by index into the bound lists. The Habilitar
    ''' flags are applied last so they override the panel states that CargarSettings set; for
    ''' example, with pHabilitarTipoDeSeleccion False, a restored defined period still ends up with
    ''' its panel disabled.
    ''' </summary>
    Public Sub InicializarControl()
        tbAlmacenNombre.Text = pAlmacenNombre

        pCargando = True
        Call CargarCombos()
        Call CargarSettings()
        If pHabilitarTipoDeSeleccion Then
            pnlTipoDeSeleccion.Enabled = True
            pnlPeriodoDefinido.Enabled = True
            pnlFechas.Enabled = True
        Else
            pnlTipoDeSeleccion.Enabled = False
            pnlPeriodoDefinido.Enabled = False
            pnlFechas.Enabled = False
        End If
        If pHabilitarPrimeros Then
            pnlPrimeros.Enabled = True
        Else
            pnlPrimeros.Enabled = False
        End If
        If pHabilitarComparar Then
            pnlComparar.Enabled = True
        Else
            pnlComparar.Enabled = False
        End If
        pCargando = False
    End Sub

    Private Sub CargarCombos()
        ' Each catalog is bound only when its table exists and has rows; otherwise the combo stays
        ' empty. Every table must have a Descripcion column and a key column named after the
        ' catalog. Families are not bound here because they depend on the selected department.
        If pDGyCP.Tables.Contains("DEP") Then
            If pDGyCP.Tables("DEP").Rows.Count > 0 Then
                cmbDepartamento.DataSource = pDGyCP.Tables("DEP")
                cmbDepartamento.DisplayMember = "Descripcion"
                cmbDepartamento.ValueMember = "Departamento"
            End If
        End If
        If pDGyCP.Tables.Contains("MAR") Then
            If pDGyCP.Tables("MAR").Rows.Count > 0 Then
                cmbMarca.DataSource = pDGyCP.Tables("MAR")
                cmbMarca.DisplayMember = "Descripcion"
                cmbMarca.ValueMember = "Marca"
            End If
        End If
        If pDGyCP.Tables.Contains("TAL") Then
            If pDGyCP.Tables("TAL").Rows.Count > 0 Then
                cmbTalla.DataSource = pDGyCP.Tables("TAL")
                cmbTalla.DisplayMember = "Descripcion"
                cmbTalla.ValueMember = "Talla"
            End If
        End If
        If pDGyCP.Tables.Contains("COL") Then
            If pDGyCP.Tables("COL").Rows.Count > 0 Then
                cmbColor.DataSource = pDGyCP.Tables("COL")
                cmbColor.DisplayMember = "Descripcion"
                cmbColor.ValueMember = "Color"
            End If
        End If
        If pDGyCP.Tables.Contains("MOD") Then
            If pDGyCP.Tables("MOD").Rows.Count > 0 Then
                cmbModelo.DataSource = pDGyCP.Tables("MOD")
                cmbModelo.DisplayMember = "Descripcion"
                cmbModelo.ValueMember = "Modelo"
            End If
        End If
    End Sub


    Private Sub CargarFamilias(Departamento As Integer)
        Dim myDS As New DataSet
        ' A store without families has no FAM table (DSDatosGeneralesYCombosDeProductos adds a
        ' table only when it has rows).
        If Not pDGyCP.Tables.Contains("FAM") Then Exit Sub
        ' Clone copies only the schema of FAM. Select applies a filter such as Departamento=3, and
        ' ImportRow copies each matching row into the new table. The combo thus lists only that
        ' department's families, and the source table is left unchanged.
        Dim dtFam As DataTable = pDGyCP.Tables("FAM").Clone
        Dim drw() As DataRow = pDGyCP.Tables("FAM").Select("Departamento=" & Departamento)
        For Each itm As DataRow In drw
            dtFam.ImportRow(itm)
        Next

        cmbFamilia.DataSource = dtFam
        cmbFamilia.DisplayMember = "Descripcion"
        cmbFamilia.ValueMember = "Familia"

    End Sub

    Private Sub CargarSettings()
        ' GetSetting reads from the per-user settings store under the AVI7 application name and
        ' the section in pForm. The given default is used when a key is missing. The returned
        ' strings are implicitly converted into the Integer fields.
        pDEP = GetSetting("AVI7", pForm, "DEP", -1)
        pFAM = GetSetting("AVI7", pForm, "FAM", -1)
        pMAR = GetSetting("AVI7", pForm, "MAR", -1)
        pMED = GetSetting("AVI7", pForm, "MED", -1)
        pCOL = GetSetting("AVI7", pForm, "COL", -1)
        pMDL = GetSetting("AVI7", pForm, "MDL", "")
        pTDS = GetSetting("AVI7", pForm, "TDS", 0)
        pTDP = GetSetting("AVI7", pForm, "TDP", 0)
        pPER = GetSetting("AVI7", pForm, "PER", 0)
        pAÑO = GetSetting("AVI7", pForm, "AÑO", 0)
        pFDI = GetSetting("AVI7", pForm, "FDI", Format(Now, "yyyy-MM-dd"))
        pFDT = GetSetting("AVI7", pForm, "FDT", Format(Now, "yyyy-MM-dd"))
        pCP = GetSetting("AVI7", pForm, "CP", 0)
        pPAC = GetSetting("AVI7", pForm, "PAC", "")
        pAAC = GetSetting("AVI7", pForm, "AAC", 0)
        pSLP = GetSetting("AVI7", pForm, "SLP", 0)
        pPRI = GetSetting("AVI7", pForm, "PRI", 0)
        pORD = GetSetting("AVI7", pForm, "ORD", "")
        pDCC = GetSetting("AVI7", pForm, "DCC", "")
        Try
            ' Catalog selections are restored by position. A stored n selects index n-1 and 0
            ' selects nothing; for example, a stored 4 selects the fourth item. This matches the
            ' saved SelectedValue only when the keys run 1, 2, 3 in list order. An index past the
            ' end makes the SelectedIndex setter throw, and the Catch then picks the first item,
            ' or none when the list is empty.
            If IsNumeric(pDEP) Then
                If pDEP = 0 Then
                    cmbDepartamento.SelectedIndex = -1
                Else
                    cmbDepartamento.SelectedIndex = pDEP - 1
                End If
            End If
        Catch ex As Exception
            If cmbDepartamento.Items.Count > 0 Then
                cmbDepartamento.SelectedIndex = 0
            Else
                cmbDepartamento.SelectedIndex = -1
            End If
        End Try

        Try
            If IsNumeric(pFAM) Then
                If pFAM = 0 Then
                    cmbFamilia.SelectedIndex = -1
                Else
                    cmbFamilia.SelectedIndex = pFAM - 1
                End If
            End If
        Catch ex As Exception
            If cmbFamilia.Items.Count > 0 Then
                cmbFamilia.SelectedIndex = 0
            Else
                cmbFamilia.SelectedIndex = -1
            End If
        End Try

        Try
            If IsNumeric(pMAR) Then
                If pMAR = 0 Then
                    cmbMarca.SelectedIndex = -1
                Else
                    cmbMarca.SelectedIndex = pMAR - 1
                End If
            End If
        Catch ex As Exception
            If cmbMarca.Items.Count > 0 Then
                cmbMarca.SelectedIndex = 0
            Else
                cmbMarca.SelectedIndex = -1
            End If
        End Try

        Try
            If IsNumeric(pMED) Then
                If pMED = 0 Then
                    cmbTalla.SelectedIndex = -1
                Else
                    cmbTalla.SelectedIndex = pMED - 1
                End If
            End If
        Catch ex As Exception
            If cmbTalla.Items.Count > 0 Then
                cmbTalla.SelectedIndex = 0
            Else
                cmbTalla.SelectedIndex = -1
            End If
        End Try

        Try
            If IsNumeric(pCOL) Then
                If pCOL = 0 Then
                    cmbColor.SelectedIndex = -1
                Else
                    cmbColor.SelectedIndex = pCOL - 1
                End If
            End If
        Catch ex As Exception
            If cmbColor.Items.Count > 0 Then
                cmbColor.SelectedIndex = 0
            Else
                cmbColor.SelectedIndex = -1
            End If
        End Try

        Try
            ' The model is restored by display text rather than by position.
            If pMDL.ToString.Trim.Length > 0 Then
                cmbModelo.Text = pMDL
            Else
                cmbModelo.SelectedIndex = -1
            End If
        Catch ex As Exception
            If cmbModelo.Items.Count > 0 Then
                cmbModelo.SelectedIndex = 0
            Else
                cmbModelo.SelectedIndex = -1
            End If
        End Try

        ' Checking rbtnPeriodos fires its handler, which shows the panel and gives both combos a
        ' default. The period type is restored before the period because setting it runs
        ' CargarPeriodos, which clears and rebinds cmbPeriodo.
        If pTDS = 1 Then
            rbtnPeriodos.Checked = True
            pnlPeriodoDefinido.Visible = True
            pnlPeriodoDefinido.Enabled = True
            Try
                If IsNumeric(pTDP) Then
                    If pTDP >= 0 Then
                        ' A stored type n maps to index n-1; for example, 3 selects Trimestral. A
                        ' stored 0 gives index -1, and a stored 6 (Anual) leaves cmbPeriodo
                        ' disabled through the Case Else in CargarPeriodos.
                        cmbTipoPeriodo.SelectedIndex = pTDP - 1
                    Else
                        cmbTipoPeriodo.SelectedIndex = -1
                    End If
                End If
            Catch ex As Exception
                If cmbTipoPeriodo.Items.Count > 0 Then
                    cmbTipoPeriodo.SelectedIndex = 0
                Else
                    cmbTipoPeriodo.SelectedIndex = -1
                End If
            End Try

            Try
                If IsNumeric(pPER) Then
                    If pPER >= 0 Then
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

            ' A year below 2000, including the default 0, is replaced by the current year, keeping
            ' the value within nudAño's range of 2000 to 2050.
            If IsNumeric(Me.Año) Then
                If Me.Año >= 2000 Then
                    nudAño.Value = Me.Año
                Else
                    nudAño.Value = DatePart(DateInterval.Year, Now)
                End If
            Else
                nudAño.Value = DatePart(DateInterval.Year, Now)
            End If

            ' The dates are loaded into the pickers even in period mode, so switching to a date
            ' range shows the last saved range. A field that does not parse as a date is replaced
            ' with Now before being assigned.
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
        ElseIf pTDS = 2 Then
            ' In date-range mode the period combos are cleared and the year is reset, so only the
            ' date pickers carry a meaningful selection.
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
            ' With nothing saved, pTDS is 0 and neither radio button is checked. LlenarParametros
            ' then leaves pTDS at 0, and ValidarParametros asks the user to choose a type.
            pnlFechas.Visible = False
            pnlFechas.Enabled = False
            pnlPeriodoDefinido.Visible = True
            pnlPeriodoDefinido.Enabled = False
        End If

        If pCP = 1 Then
            ' Checking the box enables the comparison controls. Setting Text fires
            ' cmbPeriodoAComparar_SelectedIndexChanged, which may propose a year; the saved year
            ' below then replaces it when it is 2000 or later.
            chbPeriodoAComparar.Checked = True
            Try
                If pPAC.ToString.Trim.Length > 0 Then
                    cmbPeriodoAComparar.Text = pPAC
                Else
                    cmbPeriodoAComparar.SelectedIndex = -1
                End If
            Catch ex As Exception
                If cmbPeriodoAComparar.Items.Count > 0 Then
                    cmbPeriodoAComparar.SelectedIndex = 0
                Else
                    cmbPeriodoAComparar.SelectedIndex = -1
                End If
            End Try

            If IsNumeric(pAAC) Then
                If pAAC >= 2000 Then
                    nudAñoAComparar.Value = pAAC
                Else
                    nudAñoAComparar.Value = DatePart(DateInterval.Year, Now)
                End If
            Else
                nudAñoAComparar.Value = DatePart(DateInterval.Year, Now)
            End If
        Else
            cmbPeriodoAComparar.SelectedIndex = -1
            nudAñoAComparar.Value = DatePart(DateInterval.Year, Now)
        End If

        ' pSLP above 0 restores the top-N limit. Checking the box enables nudPrimeros through its
        ' handler.
        If pSLP > 0 Then
            chbPrimeros.Checked = True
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

        ' Order and direction are restored by their display text. LlenarParametros saves them as
        ' text as well.
        Try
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
    End Sub

    Private Sub CargarPeriodos()
        ' DataSource must be cleared before Items.Clear, because Windows Forms does not allow the
        ' Items collection to be changed while the combo is bound.
        cmbPeriodo.DataSource = Nothing
        cmbPeriodo.Items.Clear()
        cmbPeriodo.Enabled = True

        ' The 0-based type index is shifted to 1-based. For example, Bimestral at index 1 becomes
        ' case 2 and binds the Bimestres enum values. Anual (case 6) and no selection (case 0)
        ' leave the period combo empty and disabled.
        Select Case cmbTipoPeriodo.SelectedIndex + 1
            Case Is = 1
                cmbPeriodo.DataSource = [Enum].GetValues(GetType(mdlDefinicionesGlobales.Meses))
            Case Is = 2
                cmbPeriodo.DataSource = [Enum].GetValues(GetType(mdlDefinicionesGlobales.Bimestres))
            Case Is = 3
                cmbPeriodo.DataSource = [Enum].GetValues(GetType(mdlDefinicionesGlobales.Trimestres))
            Case Is = 4
                cmbPeriodo.DataSource = [Enum].GetValues(GetType(mdlDefinicionesGlobales.Cuatrimestres))
            Case Is = 5
                cmbPeriodo.DataSource = [Enum].GetValues(GetType(mdlDefinicionesGlobales.Semestres))
            Case Else
                cmbPeriodo.Enabled = False
        End Select
    End Sub

    Private Sub GrabarSettings()
        ' The keys must match those read in CargarSettings. SaveSetting stores each value as a
        ' string in the same section named by pForm.
        SaveSetting("AVI7", pForm, "DEP", pDEP)
        SaveSetting("AVI7", pForm, "FAM", pFAM)
        SaveSetting("AVI7", pForm, "MAR", pMAR)
        SaveSetting("AVI7", pForm, "MED", pMED)
        SaveSetting("AVI7", pForm, "COL", pCOL)
        SaveSetting("AVI7", pForm, "MDL", pMDL)
        SaveSetting("AVI7", pForm, "TDS", pTDS)
        SaveSetting("AVI7", pForm, "TDP", pTDP)
        SaveSetting("AVI7", pForm, "PER", pPER)
        SaveSetting("AVI7", pForm, "AÑO", pAÑO)
        SaveSetting("AVI7", pForm, "FDI", pFDI)
        SaveSetting("AVI7", pForm, "FDT", pFDT)
        SaveSetting("AVI7", pForm, "CP", pCP)
        SaveSetting("AVI7", pForm, "PAC", pPAC)
        SaveSetting("AVI7", pForm, "AAC", pAAC)
        SaveSetting("AVI7", pForm, "SLP", pSLP)
        SaveSetting("AVI7", pForm, "PRI", pPRI)
        SaveSetting("AVI7", pForm, "ORD", pORD)
        SaveSetting("AVI7", pForm, "DCC", pDCC)
    End Sub

    Private Sub LlenarParametros()
        ' Catalog selections become the SelectedValue of the ValueMember column. No selection
        ' becomes 0, or an empty string for the model.
        If cmbDepartamento.SelectedIndex >= 0 Then
            pDEP = cmbDepartamento.SelectedValue
        Else
            pDEP = 0
        End If

        If cmbFamilia.SelectedIndex >= 0 Then
            pFAM = cmbFamilia.SelectedValue
        Else
            pFAM = 0
        End If

        If cmbMarca.SelectedIndex >= 0 Then
            pMAR = cmbMarca.SelectedValue
        Else
            pMAR = 0
        End If

        If cmbTalla.SelectedIndex >= 0 Then
            pMED = cmbTalla.SelectedValue
        Else
            pMED = 0
        End If

        If cmbColor.SelectedIndex >= 0 Then
            pCOL = cmbColor.SelectedValue
        Else
            pCOL = 0
        End If

        If cmbModelo.SelectedIndex >= 0 Then
            pMDL = cmbModelo.SelectedValue
        Else
            pMDL = ""
        End If

        ' When time selection is disabled, the type, period, year and dates keep the values
        ' restored by CargarSettings.
        If pHabilitarTipoDeSeleccion Then
            If rbtnPeriodos.Checked Then
                pTDS = 1
            ElseIf rbtnFechas.Checked Then
                pTDS = 2
            End If

            ' The type is mapped from its display text to 1 through 6. pPER is set to the 1-based
            ' index only when cmbPeriodo's text equals one of the enum names; for example,
            ' Trimestral with its third item selected gives pTDP 3 and pPER 3. When no name
            ' matches, or for Anual, pPER keeps its previous value.
            Select Case cmbTipoPeriodo.Text
                Case Is = "Mensual"
                    pTDP = 1
                    For Each ent As String In [Enum].GetNames(GetType(mdlDefinicionesGlobales.Meses))
                        If ent = cmbPeriodo.Text.Trim Then
                            pPER = cmbPeriodo.SelectedIndex + 1
                            Exit For
                        End If
                    Next
                Case Is = "Bimestral"
                    pTDP = 2
                    For Each ent As String In [Enum].GetNames(GetType(mdlDefinicionesGlobales.Bimestres))
                        If ent = cmbPeriodo.Text.Trim Then
                            pPER = cmbPeriodo.SelectedIndex + 1
                            Exit For
                        End If
                    Next
                Case Is = "Trimestral"
                    pTDP = 3
                    For Each ent As String In [Enum].GetNames(GetType(mdlDefinicionesGlobales.Trimestres))
                        If ent = cmbPeriodo.Text.Trim Then
                            pPER = cmbPeriodo.SelectedIndex + 1
                            Exit For
                        End If
                    Next
                Case Is = "Cuatrimestral"
                    pTDP = 4
                    For Each ent As String In [Enum].GetNames(GetType(mdlDefinicionesGlobales.Cuatrimestres))
                        If ent = cmbPeriodo.Text.Trim Then
                            pPER = cmbPeriodo.SelectedIndex + 1
                            Exit For
                        End If
                    Next
                Case Is = "Semestral"
                    pTDP = 5
                    For Each ent As String In [Enum].GetNames(GetType(mdlDefinicionesGlobales.Semestres))
                        If ent = cmbPeriodo.Text.Trim Then
                            pPER = cmbPeriodo.SelectedIndex + 1
                            Exit For
                        End If
                    Next
                Case Is = "Anual"
                    pTDP = 6
                Case Else
                    pTDP = 0
            End Select

            pAÑO = Convert.ToInt32(nudAño.Value)
            ' The dates are formatted as yyyy-MM-dd so the strings saved by GrabarSettings pass
            ' IsDate when CargarSettings reads them back.
            pFDI = Format(dtpFechaInicia.Value, "yyyy-MM-dd")
            pFDT = Format(dtpFechaTermina.Value, "yyyy-MM-dd")
        End If

        If pHabilitarComparar Then
            pCP = IIf(chbPeriodoAComparar.Checked, 1, 0)
            ' With no comparison option selected, pPAC keeps its previous value.
            If cmbPeriodoAComparar.SelectedIndex >= 0 Then
                pPAC = cmbPeriodoAComparar.Text.Trim
            End If
            pAAC = Convert.ToInt32(nudAñoAComparar.Value)
        End If
        If pHabilitarPrimeros Then
            pSLP = IIf(chbPrimeros.Checked, 1, 0)
            pPRI = Convert.ToInt32(nudPrimeros.Value)
        End If

        ' Order and direction also keep their previous values when nothing is selected.
        ' ValidarParametros checks them for emptiness.
        If cmbOrden.SelectedIndex >= 0 Then
            pORD = cmbOrden.Text.Trim
        End If
        If cmbDireccion.SelectedIndex >= 0 Then
            pDCC = cmbDireccion.Text.Trim
        End If

        ' The search text is refreshed on every search and is not saved by GrabarSettings. The
        ' text box uses CharacterCasing.Upper, so this value is always in upper case.
        pPRO = tbBuscar.Text.Trim
    End Sub


End Class

Imports System.ComponentModel
Imports System.IO

''' <summary>
''' Filter panel that a host form sets up through write-only properties, then starts with
''' InicializarControl. The user edits the controls, and btnBuscar copies them into the p-prefixed
''' fields, validates them, stores them in the per-user VB settings store and raises
''' BuscandoInformacion. The host then reads the results through the read-only properties, so those
''' properties hold the values from the last successful search, or the values loaded by
''' CargarSettings before any search.
''' </summary>
Public Class ucFiltroPOS
    ''' <summary>
    ''' Raised only from btnBuscar_Click, after LlenarParametros has refreshed every field,
    ''' ValidarParametros has passed and GrabarSettings has stored the values. A handler can
    ''' therefore read Categoria, Periodo, FechaDeInicio and the other properties directly.
    ''' </summary>
    Public Event BuscandoInformacion()

    Private pCargando As Boolean = False

    Private pSRV As String = Nothing
    Private pBDD As String = Nothing
    Private pDGyCP As New DataSet
    ''' <summary>
    ''' Used as the section name for every GetSetting and SaveSetting call, so each host screen
    ''' keeps its own remembered filters. It must be set before InicializarControl runs.
    ''' </summary>
    Private pForm As Object = Nothing
    Private pVT As Object = Nothing
    Private pAlmacen As Integer = 0
    Private pAlmacenNombre As String = Nothing
    Private pNombreDeUsuario As String = Nothing
    Private pHabilitarPrimeros As Boolean = False
    Private pHabilitarComparar As Boolean = False

    ''' <summary>
    ''' Results of the last search. The initial values here are replaced by CargarSettings during
    ''' InicializarControl and again by LlenarParametros on every search.
    ''' </summary>
    Private pCAT As Integer = -1
    Private pSCAT As Integer = -1
    Private pTDS As Integer = 0
    Private pTDP As Integer = -1
    Private pPER As Integer = -1
    Private pAÑO As Integer = 0

    ''' <summary>
    ''' Kept as "yyyy-MM-dd" strings both when loaded from settings and when captured from the
    ''' pickers, so what is saved and what is loaded share one format. CargarSettings may briefly
    ''' hold a DateTime here when the stored text is not a date.
    ''' </summary>
    Private pFDI As Object = Nothing
    Private pFDT As Object = Nothing
    ''' <summary>
    ''' pSLP is 1 when "only the first N" is checked and 0 otherwise. pPRI always takes the
    ''' NumericUpDown value, which starts at 5 and steps by 5, even when pSLP is 0.
    ''' </summary>
    Private pSLP As Integer = 0
    Private pPRI As Integer = 0
    Private pORD As Object = ""
    Private pDCC As Object = ""
    Private pPRO As Object = ""

    <Description("Nombre del servidor")> Public WriteOnly Property SRV() As String
        Set(ByVal value As String)
            pSRV = value
        End Set
    End Property

    <Description("Nombre de la base de datos")> Public WriteOnly Property BDD() As String
        Set(ByVal value As String)
            pBDD = value
        End Set
    End Property

    ''' <summary>
    ''' Although typed String, the value is stored in an Object field and used as the settings
    ''' section name.
    ''' </summary>
    <Description("Clave del formulario padre")> Public WriteOnly Property Formulario() As String
        Set(ByVal value As String)
            pForm = value
        End Set
    End Property

    <Description("Nombre del video tutorial en youtube")> Public WriteOnly Property VideoTutorial() As String
        Set(ByVal value As String)
            pVT = value
        End Set
    End Property

    <Description("Almacen de trabajo")> Public WriteOnly Property Almacen() As Integer
        Set(ByVal value As Integer)
            pAlmacen = value
        End Set
    End Property

    <Description("Nombre del almacen de trabajo")> Public WriteOnly Property AlmacenNombre() As String
        Set(ByVal value As String)
            pAlmacenNombre = value
        End Set
    End Property

    <Description("Nombre del usuario que actualiza")> Public WriteOnly Property NombreDeUsuario() As String
        Set(ByVal value As String)
            pNombreDeUsuario = value
        End Set
    End Property

    <Description("Habilitar contol para primeros registros")> Public WriteOnly Property HabilitarPrimeros() As Boolean
        Set(ByVal value As Boolean)
            pHabilitarPrimeros = value
        End Set
    End Property

    ''' <summary>
    ''' -1 before any load, 0 when no category was selected at search time, and otherwise the
    ''' selected row's Categoria value.
    ''' </summary>
    <Description("Categoria a la que pertenece el producto o servicio")> Public ReadOnly Property Categoria() As Object
        Get
            Return pCAT
        End Get
    End Property

    <Description("SubCategoria a la que pertenece el producto o servicio")> Public ReadOnly Property SubCategoria() As Object
        Get
            Return pSCAT
        End Get
    End Property

    ''' <summary>
    ''' Only 1 or 2 can reach a BuscandoInformacion handler, because ValidarParametros rejects 0.
    ''' </summary>
    <Description("El tipo de seleccion establece solo dos valores 1=Periodo definido y 2=Rango de fechas")> Public ReadOnly Property TipoDeSeleccion() As Object
        Get
            Return pTDS
        End Get
    End Property

    <Description("El tipo de periodo predefinido establece Mensual, Bimestre, Trimestre, Cuatrimestre, Semestre y Año")> Public ReadOnly Property TipoDePeriodo() As Object
        Get
            Return pTDP
        End Get
    End Property

    ''' <summary>
    ''' Set by LlenarParametros to the 1-based position in cmbPeriodo, and only when the displayed
    ''' text matches a name of the matching enum. For Anual, or when nothing matches, it keeps its
    ''' previous value.
    ''' </summary>
    <Description("En union al TipoDePeriodo, define el periodo a seleccionar. Ejemplo: TDP=Mensual. El periodo será del 1 al 12 correspondientes para cada mes del año. TDP=Bimestre. El periodo será del 1 al 6 correspondientes a cada bimestre del año. Etc.")> Public ReadOnly Property Periodo() As Object
        Get
            Return pPER
        End Get
    End Property

    <Description("Año del periodo seleccionado")> Public ReadOnly Property Año() As Integer
        Get
            Return pAÑO
        End Get
    End Property

    <Description("Fecha de inicio cuando TDS=Rango de fechas")> Public ReadOnly Property FechaDeInicio() As Object
        Get
            Return pFDI
        End Get
    End Property

    <Description("Fecha de termino cuando TDS=Rango de fechas")> Public ReadOnly Property FechaDeTermino() As Object
        Get
            Return pFDT
        End Get
    End Property

    <Description("Establece si solo se tomaran los primeros N registros de la busqueda de informacion")> Public ReadOnly Property SoloLosPrimeros() As Integer
        Get
            Return pSLP
        End Get
    End Property

    <Description("Cantidad de registros resultado a obtener si se especifico SoloLosPrimeros")> Public ReadOnly Property Primeros() As Integer
        Get
            Return pPRI
        End Get
    End Property

    <Description("Nombre del campo por el cual sera ordenado el resultado")> Public ReadOnly Property Orden() As Object
        Get
            Return pORD
        End Get
    End Property

    <Description("Direccion ascendente o descendente del orden del resultado, segun el campo Orden seleccionado")> Public ReadOnly Property Direccion() As Object
        Get
            Return pDCC
        End Get
    End Property

    <Description("Nombre o codigo del producto a buscar en especifico")> Public ReadOnly Property Producto() As Object
        Get
            Return pPRO
        End Get
    End Property

    ''' <summary>
    ''' Handles both radio buttons, so switching fires it twice: once for the button being unchecked
    ''' and once for the one being checked. Testing Checked instead of sender makes both calls reach
    ''' the same panel state.
    ''' </summary>
    Private Sub rbtnPeriodos_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnPeriodos.CheckedChanged, rbtnFechas.CheckedChanged
        If rbtnPeriodos.Checked = True Then
            pnlPeriodoDefinido.Visible = True
            pnlPeriodoDefinido.Enabled = True

            ' Selecting a period type first runs CargarPeriodos through
            ' cmbTipoPeriodo_SelectedIndexChanged, which fills cmbPeriodo. That is why the period
            ' default is applied on the following line.
            If cmbTipoPeriodo.SelectedIndex = -1 Then cmbTipoPeriodo.SelectedIndex = 0
            If cmbPeriodo.SelectedIndex = -1 AndAlso cmbPeriodo.Items.Count > 0 Then cmbPeriodo.SelectedIndex = 0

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
    ''' Clearing the category leaves cmbSubCategoria bound to its current list, because the
    ''' selection handler only reloads subcategories when a row is selected. LlenarParametros then
    ''' records the category as 0.
    ''' </summary>
    Private Sub btnBorrarCategoria_Click(sender As Object, e As EventArgs) Handles btnBorrarCategoria.Click
        Try
            ' Any exception raised while clearing the selection is swallowed.
            cmbCategoria.SelectedIndex = -1
        Catch Errex As Exception
        End Try
    End Sub

    Private Sub btnBorrarSubCategoria_Click(sender As Object, e As EventArgs) Handles btnBorrarSubCategoria.Click
        Try
            cmbSubCategoria.SelectedIndex = -1
        Catch Errex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Order matters: the fields must be filled before they are validated, and settings are stored
    ''' only for a valid set of choices, so a rejected search is not remembered for the next
    ''' session.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        LlenarParametros()

        If ValidarParametros() Then
            GrabarSettings()
            RaiseEvent BuscandoInformacion()
        End If
    End Sub

    Private Sub pbVideoTutorial_Click(sender As Object, e As EventArgs) Handles pbVideoTutorial.Click
        Dim objVT As New clsVideoTutorial.clsVideoTutorial With {
            .Video = "https://www.youtube.com/embed/" & CStr(pVT)
        }
        objVT.VideoTutorial()
    End Sub

    Private Sub ucFiltroPOS_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed

    End Sub

    Private Sub ucFiltroPOS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Private Sub cmbCategoria_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCategoria.SelectedIndexChanged
        ' The first column of the bound row is read as text and converted with CInt. This handler
        ' also fires when CargarCombos assigns the DataSource, and with no selection the
        ' subcategory list stays as it is.
        Dim drv As DataRowView = TryCast(cmbCategoria.SelectedItem, DataRowView)
        Dim Cat As Object = Nothing

        If drv IsNot Nothing Then
            With drv.Row
                Cat = .Item(0).ToString
            End With
        End If

        If Not IsNothing(Cat) Then
            CargarSubCategorias(CInt(Cat))
        End If
    End Sub


    Private Sub cmbTipoPeriodo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTipoPeriodo.SelectedIndexChanged
        CargarPeriodos()
    End Sub

    ''' <summary>
    ''' Fixed offsets from the control width. For example, at the designed width of 1211, the
    ''' picture box moves to Left 656, the store name box becomes 531 wide and the split container
    ''' becomes 678 wide.
    ''' </summary>
    Private Sub ucFiltroPOS_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        pbVideoTutorial.Left = Me.Width - 555
        tbAlmacenNombre.Width = Me.Width - 680
        SplitContainer1.Width = Me.Width - 533
    End Sub

    ''' <summary>
    ''' The function name serves as a running flag, and each check runs only while it is still True,
    ''' so the user sees at most one message per search. The date checks apply only when pTDS is 2.
    ''' </summary>
    Private Function ValidarParametros() As Boolean
        'Validar la integridad de la informacion 
        ValidarParametros = True

        '1.- Validando el tipo de seleccion de tiempo
        If pTDS = 0 Then
            MsgBox("Defina el tipo de seleccion de tiempo e intente de nuevo.", MsgBoxStyle.Exclamation, "ERROR TIPO DE SELECCION")
            ValidarParametros = False
        End If

        '2.- Si el tipo de seleccion es por rango de fechas, se valida el rango
        If ValidarParametros = True Then
            If pTDS = 2 Then
                ' The year checks are skipped when the value is not a date, but the range
                ' comparison below still converts both values with CDate.
                If IsDate(pFDI) = True Then
                    If DatePart(DateInterval.Year, CDate(pFDI)) < 2000 Then
                        MsgBox("El año de fecha de inicio debe ser mayor o igual a 2000. Verifique.", MsgBoxStyle.Exclamation, "ERROR AÑO INICIO")
                        ValidarParametros = False
                    End If
                End If

                If ValidarParametros = True Then
                    If IsDate(pFDT) = True Then
                        If DatePart(DateInterval.Year, CDate(pFDT)) < 2000 Then
                            MsgBox("El año de fecha de termino debe ser mayor o igual a 2000. Verifique.", MsgBoxStyle.Exclamation, "ERROR AÑO TERMINO")
                            ValidarParametros = False
                        End If
                    End If
                End If

                If ValidarParametros = True Then
                    ' Example: a start of 2024-03-10 and an end of 2024-03-01 fails here, while
                    ' equal dates pass.
                    If CDate(pFDT) < CDate(pFDI) Then
                        MsgBox("La fecha de termino debe ser mayor o igual a la fecha de inicio. Verifique.", MsgBoxStyle.Exclamation, "ERROR RANGO DE FECHAS")
                        ValidarParametros = False
                    End If
                End If
            End If
        End If

        '3.- Validando en qué orden seran entregados los resultados
        If ValidarParametros = True Then
            ' pORD and pDCC start as empty strings and keep their previous value when nothing is
            ' selected, so an empty value here means no order was ever chosen or stored.
            If pORD.ToString.Trim.Length = 0 Then
                MsgBox("Seleccione el orden de la información e intente de nuevo.", MsgBoxStyle.Exclamation, "ERROR EN ORDEN")
                ValidarParametros = False
            End If
        End If

        '4.- Validar la direccion del orden de la informacion
        If ValidarParametros = True Then
            If pDCC.ToString.Trim.Length = 0 Then
                MsgBox("Seleccione la dirección de orden de la información e intente de nuevo.", MsgBoxStyle.Exclamation, "ERROR EN DIRECCION DE ORDEN")
                ValidarParametros = False
            End If
        End If
    End Function

    ''' <summary>
    ''' Public entry point that the host calls after setting the properties. The combos must be
    ''' bound before CargarSettings runs, because the stored selections are applied to the bound lists.
    ''' </summary>
    Public Sub InicializarControl()
        'Poniendo el almacen que llego
        tbAlmacenNombre.Text = pAlmacenNombre

        'Cargando informacion de combos
        pCargando = True

        CargarCombos()

        'Recuperando la informacion de la ultima asignacion
        CargarSettings()

        '8.- Los controles de filtros de primeros registros
        If pHabilitarPrimeros = True Then
            ' Applied after CargarSettings, so a remembered top-N choice stays visible but cannot
            ' be edited when the host turns the option off.
            pnlPrimeros.Enabled = True
        Else
            pnlPrimeros.Enabled = False
        End If

        pCargando = False
    End Sub

    ''' <summary>
    ''' Each list is bound only when its table exists in pDGyCP and has rows. Otherwise the combo
    ''' keeps whatever items it already had.
    ''' </summary>
    Private Sub CargarCombos()
        'La lista de categorias
        If pDGyCP.Tables.Contains("CAT") Then
            If pDGyCP.Tables("CAT").Rows.Count > 0 Then
                cmbCategoria.DataSource = pDGyCP.Tables("CAT")
                cmbCategoria.DisplayMember = "Descripcion"
                cmbCategoria.ValueMember = "Categoria"
            End If
        End If

        'La lista de subcategorias
        If pDGyCP.Tables.Contains("SCAT") Then
            If pDGyCP.Tables("SCAT").Rows.Count > 0 Then
                cmbSubCategoria.DataSource = pDGyCP.Tables("SCAT")
                cmbSubCategoria.DisplayMember = "Descripcion"
                cmbSubCategoria.ValueMember = "SubCategoria"
                If cmbCategoria.SelectedIndex >= 0 Then cmbCategoria_SelectedIndexChanged(cmbCategoria, EventArgs.Empty)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the schema of the full subcategory table and imports the rows whose Categoria column
    ''' equals the given value. For example, Categoria 5 gives the filter "Categoria=5". With no
    ''' matches the combo is bound to an empty table. The SCAT table must exist in pDGyCP.
    ''' </summary>
    Private Sub CargarSubCategorias(Categoria As Integer)
        Dim DGyC As New DataSet
        Dim dt As DataTable = pDGyCP.Tables("SCAT").Clone()

        Dim Rows As DataRow() = pDGyCP.Tables("SCAT").Select("Categoria=" & Categoria)
        For Each dr As DataRow In Rows
            dt.ImportRow(dr)
        Next dr

        cmbSubCategoria.DataSource = dt
        cmbSubCategoria.DisplayMember = "Descripcion"
        cmbSubCategoria.ValueMember = "SubCategoria"
    End Sub

    ''' <summary>
    ''' GetSetting returns strings, which are converted implicitly into the Integer fields. The
    ''' defaults apply the first time a screen is used: no category, no selection type and today's
    ''' date for both ends of the range.
    ''' </summary>
    Private Sub CargarSettings()
        '1.- Los filtros de informacion
        pCAT = GetSetting("AVI7", pForm, "CAT", -1)
        pSCAT = GetSetting("AVI7", pForm, "SCAT", -1)
        pTDS = GetSetting("AVI7", pForm, "TDS", 0)
        pTDP = GetSetting("AVI7", pForm, "TDP", 0)
        pPER = GetSetting("AVI7", pForm, "PER", 0)
        pAÑO = GetSetting("AVI7", pForm, "AÑO", 0)

        '2.- Los filtros de rango de fechas
        pFDI = GetSetting("AVI7", pForm, "FDI", Format(Now, "yyyy-MM-dd"))
        pFDT = GetSetting("AVI7", pForm, "FDT", Format(Now, "yyyy-MM-dd"))

        '3.- filtros para los primeros numeros  de registros
        pSLP = GetSetting("AVI7", pForm, "SLP", 0)
        pPRI = GetSetting("AVI7", pForm, "PRI", 0)

        '4.- El filtro por lista de orden
        pORD = GetSetting("AVI7", pForm, "ORD", "")

        '5.- El filtro para el orden ascendente o descendente
        pDCC = GetSetting("AVI7", pForm, "DCC", "")

        '6.- Poniendo los controles
        'En los combos ponemos lo que contengan los settings
        '1.- La informacion de los filtros
        'Categoria
        Try
            ' The stored value is the Categoria column of the selected row. A stored 0 clears
            ' the selection, and a value not found in the list selects the first item.
            If IsNumeric(pCAT) Then
                If pCAT = 0 Then
                    cmbCategoria.SelectedIndex = -1
                Else
                    cmbCategoria.SelectedValue = pCAT
                    If cmbCategoria.SelectedIndex = -1 AndAlso cmbCategoria.Items.Count > 0 Then cmbCategoria.SelectedIndex = 0
                End If
            End If
        Catch ex As Exception
            If cmbCategoria.Items.Count > 0 Then
                cmbCategoria.SelectedIndex = 0
            Else
                cmbCategoria.SelectedIndex = -1
            End If
        End Try

        'SubCategoria
        Try
            ' Follows the same rule as the category. Selecting the category above may
            ' already have rebound this combo to the filtered subcategories.
            If IsNumeric(pSCAT) Then
                If pSCAT = 0 Then
                    cmbSubCategoria.SelectedIndex = -1
                Else
                    cmbSubCategoria.SelectedValue = pSCAT
                    If cmbSubCategoria.SelectedIndex = -1 AndAlso cmbSubCategoria.Items.Count > 0 Then cmbSubCategoria.SelectedIndex = 0
                End If
            End If
        Catch ex As Exception
            If cmbSubCategoria.Items.Count > 0 Then
                cmbSubCategoria.SelectedIndex = 0
            Else
                cmbSubCategoria.SelectedIndex = -1
            End If
        End Try

        'Ponemos el tipo de seleccion
        If pTDS = 1 Then
            'Por rango de periodo
            rbtnPeriodos.Checked = True
            pnlPeriodoDefinido.Visible = True
            pnlPeriodoDefinido.Enabled = True

            'Tipo de periodo
            Try
                ' A stored 0 becomes index -1, which clears the type. The radio-button handler has
                ' already chosen index 0 when nothing was selected, and a stored 0 overrides that
                ' choice.
                If IsNumeric(pTDP) Then
                    If pTDP >= 0 Then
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

            'Periodo
            Try
                ' Must come after the period type, because setting the type rebinds cmbPeriodo
                ' through CargarPeriodos and would discard this selection.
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

            'El año
            If IsNumeric(Año) Then
                ' A year below 2000, such as the default 0, falls back to the current year instead
                ' of the NumericUpDown minimum.
                If Año >= 2000 Then
                    nudAño.Value = Año
                Else
                    nudAño.Value = DatePart(DateInterval.Year, Now)
                End If
            Else
                nudAño.Value = DatePart(DateInterval.Year, Now)
            End If

            If IsDate(pFDI) Then
                dtpFechaInicia.Value = CDate(pFDI)
            Else
                ' A stored value that is not a date is replaced with the current time, so the
                ' CDate calls below always receive a date.
                pFDI = Now
            End If

            If IsDate(pFDT) Then
                dtpFechaTermina.Value = CDate(pFDT)
            Else
                pFDT = Now
            End If

            pnlFechas.Visible = False
            pnlFechas.Enabled = False

            dtpFechaInicia.Value = CDate(pFDI)
            dtpFechaTermina.Value = CDate(pFDT)

        ElseIf pTDS = 2 Then
            rbtnFechas.Checked = True
            pnlPeriodoDefinido.Visible = False
            pnlPeriodoDefinido.Enabled = False
            cmbTipoPeriodo.SelectedIndex = -1
            cmbPeriodo.SelectedIndex = -1
            nudAño.Value = DatePart(DateInterval.Year, Now)

            pnlFechas.Visible = True
            pnlFechas.Enabled = True
            If IsDate(pFDI) Then dtpFechaInicia.Value = CDate(pFDI)
            If IsDate(pFDT) Then dtpFechaTermina.Value = CDate(pFDT)
        Else
            ' With no stored selection type, neither radio button is checked, so ValidarParametros
            ' will require the user to pick one before the first search.
            pnlFechas.Visible = False
            pnlFechas.Enabled = False

            pnlPeriodoDefinido.Visible = True
            pnlPeriodoDefinido.Enabled = False
        End If

        '2.- La informacion de primeros registros
        If pSLP > 0 Then
            chbPrimeros.Checked = True

            ' pPRI is an Integer, so IsNumeric always holds here. A stored 0 with the option
            ' checked is still passed to the NumericUpDown.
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

        'Si se tiene un orden lo ponemos
        Try
            If pORD.ToString.Trim.Length > 0 Then
                ' Applied through Text, which selects the matching item. The Catch selects the
                ' first item if setting the text throws.
                cmbOrden.Text = CStr(pORD)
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

        '4.- Poniendo la dirección 
        Try
            If pDCC.ToString.Trim.Length > 0 Then
                cmbDireccion.Text = CStr(pDCC)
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

    ''' <summary>
    ''' The DataSource must be cleared before Items.Clear, because the items of a bound ComboBox
    ''' cannot be modified. Positions 1 to 5 of cmbTipoPeriodo map to the five enums. Anual, or no
    ''' selection, leaves the period list empty and disabled.
    ''' </summary>
    Private Sub CargarPeriodos()
        cmbPeriodo.DataSource = Nothing
        cmbPeriodo.Items.Clear()
        cmbPeriodo.Enabled = True

        Select Case cmbTipoPeriodo.SelectedIndex + 1
            Case 1
                cmbPeriodo.DataSource = [Enum].GetValues(GetType(Meses))
            Case 2
                cmbPeriodo.DataSource = [Enum].GetValues(GetType(Bimestres))
            Case 3
                cmbPeriodo.DataSource = [Enum].GetValues(GetType(Trimestres))
            Case 4
                cmbPeriodo.DataSource = [Enum].GetValues(GetType(Cuatrimestres))
            Case 5
                cmbPeriodo.DataSource = [Enum].GetValues(GetType(Semestres))
            Case Else
                cmbPeriodo.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' Writes every captured field, converted to text, under the pForm section. FechaDeInicio and
    ''' FechaDeTermino keep the "yyyy-MM-dd" text. Producto is not stored, so the free-text search
    ''' always starts empty.
    ''' </summary>
    Private Sub GrabarSettings()
        '1.- Los filtros de informacion
        SaveSetting("AVI7", pForm, "CAT", pCAT)
        SaveSetting("AVI7", pForm, "SCAT", pSCAT)
        SaveSetting("AVI7", pForm, "TDS", pTDS)
        SaveSetting("AVI7", pForm, "TDP", pTDP)
        SaveSetting("AVI7", pForm, "PER", pPER)
        SaveSetting("AVI7", pForm, "AÑO", pAÑO)

        '2.- Los filtros de rango de fechas
        SaveSetting("AVI7", pForm, "FDI", pFDI)
        SaveSetting("AVI7", pForm, "FDT", pFDT)

        '3.- filtros para los primeros numeros  de registros
        SaveSetting("AVI7", pForm, "SLP", pSLP)
        SaveSetting("AVI7", pForm, "PRI", pPRI)

        '4.- El filtro por lista de orden
        SaveSetting("AVI7", pForm, "ORD", pORD)

        '5.- El filtro para el orden ascendente o descendente
        SaveSetting("AVI7", pForm, "DCC", pDCC)
    End Sub

    Private Sub LlenarParametros()
        '1.- Llenando la informacion de los filtros
        'Capturando categoria
        If cmbCategoria.SelectedIndex >= 0 Then
            ' Takes the ValueMember "Categoria" column, which is not the list position. No
            ' selection is recorded as 0.
            pCAT = cmbCategoria.SelectedValue
        Else
            pCAT = 0
        End If

        'Capturando subcategoria
        If cmbSubCategoria.SelectedIndex >= 0 Then
            pSCAT = cmbSubCategoria.SelectedValue
        Else
            pSCAT = 0
        End If

        ' When neither radio button is checked, pTDS keeps the value loaded from settings.
        If rbtnPeriodos.Checked = True Then
            pTDS = 1
        ElseIf rbtnFechas.Checked Then
            pTDS = 2
        End If

        ' pTDP is set to the 1-based position of the period type, matching the order of the
        ' designer items. Example: Trimestral with its second entry shown gives pTDP 3 and pPER 2.
        Select Case cmbTipoPeriodo.Text
            Case "Mensual"
                pTDP = 1
                For Each mes As String In [Enum].GetNames(GetType(Meses))
                    If mes = cmbPeriodo.Text.Trim Then
                        pPER = cmbPeriodo.SelectedIndex + 1
                        Exit For
                    End If
                Next
            Case "Bimestral"
                pTDP = 2
                For Each bim As String In [Enum].GetNames(GetType(Bimestres))
                    If bim = cmbPeriodo.Text.Trim Then
                        pPER = cmbPeriodo.SelectedIndex + 1
                        Exit For
                    End If
                Next
            Case "Trimestral"
                pTDP = 3
                For Each tim As String In [Enum].GetNames(GetType(Trimestres))
                    If tim = cmbPeriodo.Text.Trim Then
                        pPER = cmbPeriodo.SelectedIndex + 1
                        Exit For
                    End If
                Next
            Case "Cuatrimestral"
                pTDP = 4
                For Each ctm As String In [Enum].GetNames(GetType(Cuatrimestres))
                    If ctm = cmbPeriodo.Text.Trim Then
                        pPER = cmbPeriodo.SelectedIndex + 1
                        Exit For
                    End If
                Next
            Case "Semestral"
                pTDP = 5
                For Each stm As String In [Enum].GetNames(GetType(Semestres))
                    If stm = cmbPeriodo.Text.Trim Then
                        pPER = cmbPeriodo.SelectedIndex + 1
                        Exit For
                    End If
                Next
            Case "Anual"
                pTDP = 6
            Case Else
                pTDP = 0
        End Select

        pAÑO = nudAño.Value
        ' The dates are captured whatever the selection type, so both pickers are remembered even
        ' when a predefined period is in use.
        pFDI = Format(dtpFechaInicia.Value, "yyyy-MM-dd")
        pFDT = Format(dtpFechaTermina.Value, "yyyy-MM-dd")

        '2.- Las opciones de primeros registros de informacion
        pSLP = IIf(chbPrimeros.Checked = True, 1, 0)
        pPRI = nudPrimeros.Value

        '3.- Llenando el filtro de orden 
        If cmbOrden.SelectedIndex >= 0 Then
            pORD = cmbOrden.Text.Trim
        End If

        '4.- Llenando el filtro de direccion de orden 
        If cmbDireccion.SelectedIndex >= 0 Then
            pDCC = cmbDireccion.Text.Trim
        End If

        '5.- El parametro Buscar es un campo libre, no se valida y solo se captura
        pPRO = tbBuscar.Text.Trim
    End Sub

End Class

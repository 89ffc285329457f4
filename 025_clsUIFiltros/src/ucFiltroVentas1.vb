Imports System.ComponentModel
Imports clsVideoTutorial.clsVideoTutorial

''' <summary>
''' Collects sales search filters from the user, checks them, remembers them per host screen and
''' tells the host when to search. The host sets the write-only properties (server, database, the
''' dataset holding the "Almacenes" table, a form key and so on) and then calls InicializarControl.
''' InicializarControl fills the combos from that dataset and from the clsAVI7N catalog queries,
''' then restores the last saved selections from the "AVI7" settings section named by the form key.
''' When the search button is pressed, LlenarParametros copies the control state into private fields
''' and ValidarParametros checks it. If the check passes, GrabarSettings persists the selections and
''' BuscandoInformacion is raised, after which the host reads the read-only properties.
''' </summary>
Public Class ucFiltroVentas1
    ''' <summary>
    ''' True only while InicializarControl is filling the combos and restoring the saved selections.
    ''' </summary>
    Dim pCargando As Boolean = False
    Dim pAsignandoProducto As Boolean = False
    ''' <summary>
    ''' Server and database names are passed to every catalog query and to the product search, so
    ''' they must be set before InicializarControl or BuscarProducto runs.
    ''' </summary>
    Dim pSRV As String = Nothing
    Dim pBDD As String = Nothing
    ''' <summary>
    ''' Starts as an empty DataSet, so the Tables.Contains check in CargarCombos still works if the
    ''' host never assigns DGyCP.
    ''' </summary>
    Dim pDGyCP As DataSet = New DataSet
    ''' <summary>
    ''' Untyped. It is used as the section name for GetSetting and SaveSetting, so each host screen
    ''' keeps its own saved filters.
    ''' </summary>
    Dim pForm = Nothing
    Dim pVT = Nothing
    ''' <summary>
    ''' An Integer initialised to Nothing is 0. This is the working warehouse sent to the product
    ''' search, not the warehouse picked in cmbAlmacen.
    ''' </summary>
    Dim pAlmacen As Integer = Nothing
    Dim pAlmacenNombre As String = Nothing
    Dim pMoneda = Nothing
    ''' <summary>
    ''' Defaults to 1, so a host that never sets TipoCambio sends a rate of 1 to the product lookup.
    ''' </summary>
    Dim pTipoCambio As Decimal = 1
    ''' <summary>
    ''' Date = Nothing is Date.MinValue. That is the value sent to the product lookup if the host
    ''' never sets FechaDeOperacion.
    ''' </summary>
    Dim pFechaDeOperacion As Date = Nothing
    Dim pNombreDeUsuario As String = Nothing
    ''' <summary>
    ''' Raised only from btnBuscar_Click, after validation has passed and the settings are saved, so
    ''' the read-only properties already hold the values just entered.
    ''' </summary>
    Public Event BuscandoInformacion()

#Region "Properties and Attributes"

    ''' <summary>
    ''' Almacena la propiedad del servidor
    ''' </summary>
    <Description("Nombre del servidor")>
    WriteOnly Property SRV() As String
        Set(ByVal value As String)
            Me.pSRV = value
        End Set
    End Property

    ''' <summary>
    ''' Almacena la propiedad de la base de datos
    ''' </summary>
    <Description("Nombre de la base de datos")>
    WriteOnly Property BDD() As String
        Set(ByVal value As String)
            Me.pBDD = value
        End Set
    End Property

    ''' <summary>
    ''' Almacena la propiedad del dataset con las tablas adicionales
    ''' </summary>
    <Description("Dataset de tablas adicionales")>
    WriteOnly Property DGyCP() As DataSet
        Set(ByVal value As DataSet)
            Me.pDGyCP = value
        End Set
    End Property

    ''' <summary>
    ''' Almacena la propiedad de la llave del formulario 
    ''' </summary>
    <Description("Clave del formulario padre")>
    WriteOnly Property Formulario() As String
        Set(ByVal value As String)
            ' Two screens that pass the same key share, and overwrite, each other's saved filters.
            Me.pForm = value
        End Set
    End Property

    ''' <summary>
    ''' Almacena la propiedad del video tutorial
    ''' </summary>
    <Description("Nombre del video tutorial en youtube")>
    WriteOnly Property VideoTutorial() As String
        Set(ByVal value As String)
            Me.pVT = value
        End Set
    End Property

    ''' <summary>
    ''' Almacena la propiedad del almacen
    ''' </summary>
    <Description("Almacen de trabajo")>
    WriteOnly Property Almacen() As Integer
        Set(ByVal value As Integer)
            Me.pAlmacen = value
        End Set
    End Property

    ''' <summary>
    ''' Almacena la propiedad del nombre del almacen
    ''' </summary>
    <Description("Nombre del almacen de trabajo")>
    WriteOnly Property AlmacenNombre() As String
        Set(ByVal value As String)
            Me.pAlmacenNombre = value
        End Set
    End Property

    ''' <summary>
    ''' Almacena el tipo de moneda nacional
    ''' </summary>
    <Description("Clave del tipo de moneda nacional que se maneja")>
    WriteOnly Property Moneda() As Object
        Set(ByVal value As Object)
            Me.pMoneda = value
        End Set
    End Property

    ''' <summary>
    ''' Almacena el tipo de cambio de la moneda
    ''' </summary>
    <Description("Valor del tipo de cambio de la moneda")>
    WriteOnly Property TipoCambio() As Decimal
        Set(ByVal value As Decimal)
            Me.pTipoCambio = value
        End Set
    End Property

    ''' <summary>
    ''' Almacena la fecha de operacion del sistema para evaluar si durante la busqueda del producto se muestran precios de ofertas vigentes.
    ''' </summary>
    <Description("Fecha de operacion del sistema para que la busqueda de productos contenga los precios calculados al día si es que hay alguna oferta.")>
    WriteOnly Property FechaDeOperacion() As Date
        Set(ByVal value As Date)
            Me.pFechaDeOperacion = value
        End Set
    End Property

    ''' <summary>
    ''' Almacena la propiedad del nombre de usuario
    ''' </summary>
    <Description("Nombre del usuario que actualiza")>
    WriteOnly Property NombreDeUsuario() As String
        Set(ByVal value As String)
            Me.pNombreDeUsuario = value
        End Set
    End Property

    ''' <summary>
    ''' Getter que devuelve el valor del almacen seleccionado, si hay más de uno se ignora la selección
    ''' </summary>
    <Description("Almacen seleccionado")>
    ReadOnly Property AlmacenSeleccionado()
        Get
            ' Holds the ValueMember ("Almacen") of the selected row, or 0 when nothing is
            ' selected. It is refreshed only by LlenarParametros, so it reflects the last search
            ' or save rather than the live combo.
            Return Me.pALMS
        End Get
    End Property

    ''' <summary>
    ''' Getter que devuelve el valor del cliente seleccionado, si hay más de uno se ignora la selección
    ''' </summary>
    <Description("Cliente seleccionado")>
    ReadOnly Property ClienteSeleccionado()
        Get
            ' The "Cliente" column value of the selected row, or 0 when no client is selected. It
            ' is refreshed only by LlenarParametros.
            Return Me.pCLIS
        End Get
    End Property

    ''' <summary>
    ''' Getter que devuelve el valor del método de pago seleccionado, si hay más de uno se ignora la selección
    ''' </summary>
    <Description("Metodo de pago seleccionado")>
    ReadOnly Property MDPSeleccionado()
        Get
            ' The "MetodoDePago" value of the selected row, or an empty string when the selection
            ' was cleared.
            Return Me.pMDPS
        End Get
    End Property

    ''' <summary>
    ''' Getter que devuelve el valor de la forma de pago seleccionada, si hay más de una se ignora la selección
    ''' </summary>
    <Description("Forma de pago seleccionado")>
    ReadOnly Property FDPSeleccionado()
        Get
            ' The "FormaDePago" value of the selected row, or an empty string when the selection
            ' was cleared.
            Return Me.pFDPS
        End Get
    End Property

    ''' <summary>
    ''' Getter que devuelve el valor del tipo del documento seleccionado
    ''' </summary>
    <Description("Tipo de documento seleccionado")>
    ReadOnly Property TDDSeleccionado()
        Get
            Return Me.pTDDS
        End Get
    End Property

    ''' <summary>
    ''' Getter que devuelve el valor del tipo de selección
    ''' </summary>
    <Description("El tipo de seleccion establece solo dos valores 1=Periodo definido y 2=Rango de fechas")>
    ReadOnly Property TipoDeSeleccion As Integer
        Get
            ' 0 until a radio button has been checked at the time LlenarParametros runs.
            ' ValidarParametros refuses to search while it is 0.
            Return Me.pTDS
        End Get
    End Property


    ''' <summary>
    ''' Getter que devuelve el tipo de periodo seleccionado. 
    ''' </summary>
    <Description("El tipo de periodo predefinido establece Mensual, Bimestre, Trimestre, Cuatrimestre, Semestre y Año")>
    ReadOnly Property TipoDePeriodo As Integer
        Get
            ' Derived in LlenarParametros from the text of cmbTipoPeriodo: 1 is Mensual through 6
            ' is Anual, and 0 means no match.
            Return Me.pTDP
        End Get
    End Property

    ''' <summary>
    ''' Getter que devuelve el tipo de periodo del periodo seleccionado. 
    ''' </summary>
    <Description("En union al TipoDePeriodo, define el periodo a seleccionar. Ejemplo: TDP=Mensual. El periodo será del 1 al 12 correspondientes para cada mes del año. TDP=Bimestre. El periodo será del 1 al 6 correspondientes a cada bimestre del año. Etc.")>
    ReadOnly Property Periodo As Integer
        Get
            ' One-based: the second entry of cmbPeriodo gives 2. It is assigned only when the
            ' combo text matches a name of the chosen enum. For Anual, or when nothing matches, it
            ' keeps its previous value.
            Return Me.pPER
        End Get
    End Property

    ''' <summary>
    ''' Getter que devuelve el año seleccionado. 
    ''' </summary>
    <Description("Año del periodo seleccionado")>
    ReadOnly Property Año As Integer
        Get
            ' Copied from nudAño on every LlenarParametros call, even in date-range mode.
            Return Me.pAÑO
        End Get
    End Property


    ''' <summary>
    ''' Getter que devuelve la fecha de inicio seleccionada. 
    ''' </summary>
    <Description("Fecha de inicio cuando TDS=Rango de fechas")>
    ReadOnly Property FechaDeInicio()
        Get
            ' After LlenarParametros this is a "yyyy-MM-dd" string. Before that it may be the raw
            ' setting string or a Date from Now().
            Return Me.pFDI
        End Get
    End Property


    ''' <summary>
    ''' Getter que devuelve la fecha del termino seleccionado. 
    ''' </summary>
    <Description("Fecha de termino cuando TDS=Rango de fechas")>
    ReadOnly Property FechaDeTermino()
        Get
            Return Me.pFDT
        End Get
    End Property


    ''' <summary>
    ''' Getter que devuelve el nombre del producto a busar. 
    ''' </summary>
    <Description("Nombre o codigo del producto a buscar en especifico")>
    ReadOnly Property Producto()
        Get
            Return Me.pPRO
        End Get
    End Property

    ''' <summary>
    ''' Getter que devuelve la descripcion del producto. 
    ''' </summary>
    <Description("Descripcion completa o parcial del producto a buscar en especifico")>
    ReadOnly Property ProductoDescripcion()
        Get
            Return Me.pPROD
        End Get
    End Property

#End Region 'Properties and Attributes

#Region "Events"
    ''' <summary>
    ''' Handles both radio buttons. The period panel and the date panel sit at the same place, so
    ''' exactly one of them is shown and enabled.
    ''' </summary>
    Private Sub rbtnPeriodos_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnPeriodos.CheckedChanged, rbtnFechas.CheckedChanged
        If Me.rbtnPeriodos.Checked Then
            Me.pnlPeriodoDefinido.Visible = True
            Me.pnlPeriodoDefinido.Enabled = True
            ' Selecting Mensual fires cmbTipoPeriodo_SelectedIndexChanged, which loads the month
            ' list into cmbPeriodo before the next check runs.
            If Me.cmbTipoPeriodo.SelectedIndex = -1 Then
                Me.cmbTipoPeriodo.SelectedIndex = 0
            End If
            If Me.cmbPeriodo.SelectedIndex = -1 AndAlso Me.cmbPeriodo.Items.Count > 0 Then
                Me.cmbPeriodo.SelectedIndex = 0
            End If
            Me.pnlFechas.Visible = False
            Me.pnlFechas.Enabled = False
        ElseIf Me.rbtnFechas.Checked Then
            Me.pnlPeriodoDefinido.Visible = False
            Me.pnlPeriodoDefinido.Enabled = False
            Me.pnlFechas.Visible = True
            Me.pnlFechas.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Index -1 leaves no warehouse chosen. LlenarParametros then reports 0 through
    ''' AlmacenSeleccionado.
    ''' </summary>
    Private Sub btnBorrarAlmacen_Click(sender As Object, e As EventArgs) Handles btnBorrarAlmacen.Click
        Try
            Me.cmbAlmacen.SelectedIndex = -1
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Clearing the client makes LlenarParametros store -1 as the saved index and 0 as the selected
    ''' client.
    ''' </summary>
    Private Sub btnBorrarCliente_Click(sender As Object, e As EventArgs) Handles btnBorrarCliente.Click
        Try
            Me.cmbCliente.SelectedIndex = -1
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' After clearing, MDPSeleccionado returns an empty string and the saved index becomes -1.
    ''' </summary>
    Private Sub btnBorrarMDP_Click(sender As Object, e As EventArgs) Handles btnBorrarMDP.Click
        Try
            Me.cmbMetodoDePago.SelectedIndex = -1
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' After clearing, FDPSeleccionado returns an empty string and the saved index becomes -1.
    ''' </summary>
    Private Sub btnBorrarFDP_Click(sender As Object, e As EventArgs) Handles btnBorrarFDP.Click
        Try
            Me.cmbFormaDePago.SelectedIndex = -1
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' LlenarParametros must run first so validation sees the current controls. Settings are
    ''' written only when validation passes, and the event is raised last so the host reads fresh
    ''' values.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        LlenarParametros()
        If ValidarParametros() Then
            GrabarSettings()
            RaiseEvent BuscandoInformacion()
        End If
    End Sub

    Private Sub btnProducto_Click(sender As Object, e As EventArgs) Handles btnProducto.Click
        BuscarProducto()
    End Sub

    ''' <summary>
    ''' pVT is combined with the embed base address, and the clsVideoTutorial object is asked to
    ''' show the result.
    ''' </summary>
    Private Sub pbVideoTutorial_Click(sender As Object, e As EventArgs) Handles pbVideoTutorial.Click
        Dim VT As New clsVideoTutorial.clsVideoTutorial
        VT.Video = "https://www.youtube.com/embed/" & pVT
        VT.VideoTutorial()
    End Sub

    ''' <summary>
    ''' Saves the filters whenever the control is disposed, so the choices are kept even if no
    ''' search was run. GrabarSettings reads the controls through LlenarParametros first.
    ''' </summary>
    Private Sub frmGeneralDeVentas_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        GrabarSettings()
    End Sub

    ''' <summary>
    ''' Nothing happens on Load. The host must call InicializarControl explicitly once the
    ''' properties are set.
    ''' </summary>
    Private Sub ucFiltroDivInt_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Every change of period type rebuilds the period list, including changes made while settings
    ''' are being restored.
    ''' </summary>
    Private Sub cmbTipoPeriodo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTipoPeriodo.SelectedIndexChanged
        CargarPeriodos()
    End Sub

    Private Sub ucFiltroCompras1_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        Try
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Only the time selection is checked; warehouse, client and payment filters may all be empty.
    ''' Period mode (pTDS = 1) passes as soon as a mode is chosen.
    ''' </summary>
    Private Function ValidarParametros() As Boolean
        Dim Valida As Boolean = True
        If Me.pTDS = 0 Then
            MsgBox("Defina el tipo de seleccion de tiempo e intente de nuevo.", vbExclamation + vbDefaultButton1, "ERROR TIPO DE SELECCION")
            Valida = False
        End If
        If Valida Then
            ' Range mode works on the "yyyy-MM-dd" strings that LlenarParametros produced. For
            ' example, a start of 1999-12-31 gives DatePart 1999, which is below 2000 and is
            ' rejected.
            If Me.pTDS = 2 Then
                If IsDate(Me.pFDI) Then
                    If DatePart(DateInterval.Year, Me.pFDI) < 2000 Then
                        MsgBox("El año de fecha de inicio debe ser mayor o igual a 2000. Verifique.", vbExclamation + vbDefaultButton1, "ERROR AÑO INICIO")
                        Valida = False
                    End If
                End If
                If Valida Then
                    If IsDate(Me.pFDT) Then
                        If DatePart(DateInterval.Year, Me.pFDT) < 2000 Then
                            MsgBox("El año de fecha de termino debe ser mayor o igual a 2000. Verifique.", vbExclamation + vbDefaultButton1, "ERROR AÑO TERMINO")
                            Valida = False
                        End If
                    End If
                End If
                If Valida Then
                    ' A range ending before it starts is rejected, for example 2024-03-10 to
                    ' 2024-03-01. Equal start and end dates pass.
                    If CDate(Me.pFDT) < CDate(Me.pFDI) Then
                        MsgBox("El año de fecha de termino debe ser mayor o igual a 2000. Verifique.", vbExclamation + vbDefaultButton1, "ERROR AÑO TERMINO")
                        Valida = False
                    End If
                End If
            End If
        End If
        Return Valida
    End Function

    ''' <summary>
    ''' Product code and description are mutually exclusive: any change in one box empties the
    ''' other.
    ''' </summary>
    Private Sub tbProducto_TextChanged(sender As Object, e As EventArgs) Handles tbProducto.TextChanged
        If Not pAsignandoProducto Then Me.tbProductoDescripcion.Text = ""
    End Sub

    Private Sub tbProductoDescripcion_TextChanged(sender As Object, e As EventArgs) Handles tbProductoDescripcion.TextChanged
        If Not pAsignandoProducto Then Me.tbProducto.Text = ""
    End Sub

    ''' <summary>
    ''' Opens the product search dialog modally with the same connection data as this control. If a
    ''' code comes back, it is looked up for the product's name.
    ''' </summary>
    Private Sub BuscarProducto()
        Dim IdE As Integer = 0
        Dim IdD As Integer = 0
        Dim IdProducto As Object = Nothing
        Dim IdProveedor As Integer = 0
        Dim DSProducto As New DataSet
        Dim BP As New clsBuscarP.frmBuscarProducto
        With BP
            .UcBuscarP1.Servidor = Me.pSRV
            .UcBuscarP1.BaseDeDatos = Me.pBDD
            .UcBuscarP1.Almacen = Me.pAlmacen
            .UcBuscarP1.DGyCP = Me.pDGyCP
            .UcBuscarP1.NombreDeUsuario = Me.pNombreDeUsuario
            .UcBuscarP1.InicializarControl()
            .ShowDialog(Me)
        End With

        Try
            ' CerrarPorEscape is the search form's flag, set when it is closed with Escape. When
            ' it is True the dialog result is ignored.
            If BP.CerrarPorEscape = False Then
                If BP.UcBuscarP1.Producto.ToString.Trim.Length > 0 Then
                    Dim DR As OleDb.OleDbDataReader = Nothing
                    pAsignandoProducto = True
                    Me.tbProducto.Text = BP.UcBuscarP1.Producto.ToString.Trim
                    IdProducto = Me.tbProducto.Text.Trim
                    ' IdProveedor stays 0 and is passed in the Cliente position of the lookup. The
                    ' working warehouse, currency, exchange rate and operation date come from the
                    ' host's properties.
                    DSProducto = BuscarElProductoEspecificado(Me.pBDD, Me.pSRV, CStr(IdProducto), CStr(Me.pMoneda), Me.pTipoCambio, Me.pAlmacen, IdProveedor, Me.pFechaDeOperacion)
                    If DSProducto.Tables("Producto").Rows.Count > 0 Then
                        With DSProducto.Tables(0).Rows(0)
                            IdE = .Item("IdCompraE")
                            IdD = .Item("IdCompraD")
                            Me.tbProductoDescripcion.Text = .Item("Nombre").ToString.Trim
                        End With
                    Else
                        ' No matching row means no description is shown.
                        Me.tbProductoDescripcion.Text = ""
                    End If
                Else
                    Me.tbProductoDescripcion.Text = ""
                End If
            End If
            BP.CerrarPorEscape = False
        Catch ex As Exception
            ' Any failure while reading the dialog result or running the lookup only blanks the
            ' description. No error is shown.
            Me.tbProductoDescripcion.Text = ""
        End Try
        pAsignandoProducto = False

        ' The dialog is disposed only after its UcBuscarP1.Producto has been read.
        BP.Dispose()
    End Sub

    ''' <summary>
    ''' Passes its arguments straight to clsMantProductos.DSDatosProductoVenta, database first and
    ''' then server. BuscarProducto expects a "Producto" table in the result.
    ''' </summary>
    Private Function BuscarElProductoEspecificado(ByVal BDD As String, ByVal SVR As String, ByVal Producto As String, ByVal Moneda As String, ByVal TipoCambio As Decimal, ByVal Almacen As Integer, ByVal Cliente As Integer, ByVal Fecha As Date) As DataSet
        Dim clsProd As New clsAVI7N.clsMantProductos
        Dim DS As New DataSet
        DS = clsProd.DSDatosProductoVenta(BDD, SVR, Producto, Moneda, TipoCambio, Almacen, Cliente, Fecha)

        Return DS
    End Function

    ''' <summary>
    ''' Warehouses come from the host's dataset. Clients, payment methods and payment forms come
    ''' from readers, which are loaded into tables of one local DataSet. Each combo is bound only
    ''' when its source has rows, otherwise it is left unbound.
    ''' </summary>
    Private Sub CargarCombos()
        If Me.pDGyCP.Tables.Contains("Almacenes") Then
            If Me.pDGyCP.Tables("Almacenes").Rows.Count > 0 Then
                'Se carga el dataset con la información solicitada
                Me.cmbAlmacen.DataSource = Me.pDGyCP.Tables("Almacenes")
                Me.cmbAlmacen.DisplayMember = "Nombre"
                Me.cmbAlmacen.ValueMember = "Almacen"
            End If
        End If

        'Clientes

        Dim clsCAT As New clsAVI7N.clsMantClientes
        Dim DR As OleDb.OleDbDataReader = Nothing
        Dim DSCAT As New DataSet
        'Se carga el dataset con la información solicitada
        DR = clsCAT.ConsultaClientesPorNombre(Me.pBDD, Me.pSRV)
        ' HasRows is checked before Load so that an empty result adds no table and leaves
        ' cmbCliente unbound.
        If DR.HasRows Then
            DSCAT.Tables.Add("Clientes")
            DSCAT.Tables("Clientes").Load(DR)
            If DSCAT.Tables("Clientes").Rows.Count > 0 Then
                Me.cmbCliente.DataSource = DSCAT.Tables("Clientes")
                Me.cmbCliente.DisplayMember = "Nombre"
                Me.cmbCliente.ValueMember = "Cliente"
            End If
        End If

        DR.Close()

        'Metodos de Pago

        Dim clsMDP As New clsAVI7N.clsMantMetodosDePago
        Dim DRMDP As OleDb.OleDbDataReader = Nothing
        'Se carga el dataset con la información solicitada
        DRMDP = clsMDP.ConsultaMetodosDePagoPorNumero(Me.pBDD, Me.pSRV)
        If DRMDP.HasRows Then
            DSCAT.Tables.Add("MDP")
            DSCAT.Tables("MDP").Load(DRMDP)
            If DSCAT.Tables("MDP").Rows.Count > 0 Then
                Me.cmbMetodoDePago.DataSource = DSCAT.Tables("MDP")
                Me.cmbMetodoDePago.DisplayMember = "Descripcion"
                Me.cmbMetodoDePago.ValueMember = "MetodoDePago"
            End If
        End If

        DRMDP.Close()

        'Formas de pago

        Dim clsFDP As New clsAVI7N.clsMantFormasDePago
        Dim DRFDP As OleDb.OleDbDataReader = Nothing
        'Se carga el dataset con la información solicitada
        DRFDP = clsFDP.ConsultaFormasDePagoPorNumero(Me.pBDD, Me.pSRV)
        If DRFDP.HasRows Then
            DSCAT.Tables.Add("FDP")
            DSCAT.Tables("FDP").Load(DRFDP)
            If DSCAT.Tables("FDP").Rows.Count > 0 Then
                Me.cmbFormaDePago.DataSource = DSCAT.Tables("FDP")
                Me.cmbFormaDePago.DisplayMember = "Descripcion"
                Me.cmbFormaDePago.ValueMember = "FormaDePago"
            End If
        End If
        DRFDP.Close()
    End Sub

    ''' <summary>
    ''' Saved selections are combo indexes, not key values, with -1 meaning none. Restoring by index
    ''' assumes the lists come back in the same order in the next session.
    ''' </summary>
    Private pAS As Integer = -1
    Private pCS As Integer = -1
    Private pMS As Integer = -1
    Private pFS As Integer = -1
    ''' <summary>
    ''' The persisted mode and period indexes are zero-based, while pTDS/pTDP/pPER are the one-based
    ''' values given to the host. Example: Bimestral, second bimestre gives sTDP = 1 and sPER = 1,
    ''' but pTDP = 2 and pPER = 2.
    ''' </summary>
    Private sTDS As Integer = 0
    Private sTDP As Integer = -1
    Private sPER As Integer = -1
    ''' <summary>
    ''' Key values exposed to the host. 0 or an empty string means no selection.
    ''' </summary>
    Private pALMS As Integer = 0
    Private pCLIS As Integer = 0
    Private pMDPS = ""
    Private pFDPS = ""
    Private pTDDS = ""
    Private pTDS As Integer = 0
    Private pTDP As Integer = -1
    Private pPER As Integer = -1
    Private pAÑO As Integer = 0
    ''' <summary>
    ''' Untyped so that they can hold either the stored "yyyy-MM-dd" text or a Date.
    ''' </summary>
    Private pFDI = Nothing
    Private pFDT = Nothing
    Private pPRO = ""
    Private pPROD = ""

    ''' <summary>
    ''' GetSetting returns strings, which are converted on assignment. Defaults apply on first use:
    ''' -1 for the combos, 0 for mode and period, and today's date for both range ends.
    ''' </summary>
    Private Sub CargarSettings()
        pAS = GetSetting("AVI7", pForm, "ALMS", -1)
        pCS = GetSetting("AVI7", pForm, "CLIS", -1)
        pMS = GetSetting("AVI7", pForm, "MDPS", -1)
        pFS = GetSetting("AVI7", pForm, "FDPS", -1)
        sTDS = CInt(GetSetting("AVI7", pForm, "TDS", 0))
        sTDP = CInt(GetSetting("AVI7", pForm, "TDP", 0))
        sPER = CInt(GetSetting("AVI7", pForm, "PER", 0))
        pAÑO = CInt(GetSetting("AVI7", pForm, "AÑO", 0))
        pFDI = GetSetting("AVI7", pForm, "FDI", Format(Now(), "yyyy-MM-dd"))
        pFDT = GetSetting("AVI7", pForm, "FDT", Format(Now(), "yyyy-MM-dd"))
        pPRO = GetSetting("AVI7", pForm, "PRO", "")
        pPROD = GetSetting("AVI7", pForm, "PROD", "")

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Almacén, Cliente, Método y Forma de Pago
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Try
            ' An Integer is always numeric, so this only guards the conversion. A stale index
            ' throws and is caught. For example, a saved 7 with only five warehouses falls back to
            ' index 0, or to -1 if the list is empty.
            If IsNumeric(pAS) Then
                Me.cmbAlmacen.SelectedIndex = pAS
            End If
        Catch ex As Exception
            If Me.cmbAlmacen.Items.Count > 0 Then
                Me.cmbAlmacen.SelectedIndex = 0
            Else
                Me.cmbAlmacen.SelectedIndex = -1
            End If
        End Try
        Try
            If IsNumeric(pCS) Then
                Me.cmbCliente.SelectedIndex = pCS
            End If
        Catch ex As Exception
            If Me.cmbCliente.Items.Count > 0 Then
                Me.cmbCliente.SelectedIndex = 0
            Else
                Me.cmbCliente.SelectedIndex = -1
            End If
        End Try
        Try
            If IsNumeric(pMS) Then
                Me.cmbMetodoDePago.SelectedIndex = pMS
            End If
        Catch ex As Exception
            If Me.cmbMetodoDePago.Items.Count > 0 Then
                Me.cmbMetodoDePago.SelectedIndex = 0
            Else
                Me.cmbMetodoDePago.SelectedIndex = -1
            End If
        End Try
        Try
            If IsNumeric(pFS) Then
                Me.cmbFormaDePago.SelectedIndex = pFS
            End If
        Catch ex As Exception
            If Me.cmbFormaDePago.Items.Count > 0 Then
                Me.cmbFormaDePago.SelectedIndex = 0
            Else
                Me.cmbFormaDePago.SelectedIndex = -1
            End If
        End Try


        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Tipo de Selección
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If sTDS = 1 Then
            Me.rbtnPeriodos.Checked = True
            Me.pnlPeriodoDefinido.Visible = True
            Me.pnlPeriodoDefinido.Enabled = True
            Try
                If IsNumeric(sTDP) Then
                    ' Setting the type rebuilds cmbPeriodo through CargarPeriodos, so the period
                    ' index can only be restored after this step.
                    Me.cmbTipoPeriodo.SelectedIndex = sTDP
                End If
            Catch ex As Exception
                If Me.cmbTipoPeriodo.Items.Count > 0 Then
                    Me.cmbTipoPeriodo.SelectedIndex = 0
                Else
                    Me.cmbTipoPeriodo.SelectedIndex = -1
                End If
            End Try
            Try
                If IsNumeric(pPER) Then
                    Me.cmbPeriodo.SelectedIndex = sPER
                End If
            Catch ex As Exception
                If Me.cmbPeriodo.Items.Count > 0 Then
                    Me.cmbPeriodo.SelectedIndex = 0
                Else
                    Me.cmbPeriodo.SelectedIndex = -1
                End If
            End Try
            ' Me.Año returns pAÑO, which was just loaded. A year below 2000, including the default
            ' 0, is replaced by the current year, and nudAño accepts only 2000 to 2050.
            If IsNumeric(Me.Año) Then
                If Me.Año >= 2000 Then
                    Me.nudAño.Value = Me.Año
                Else
                    Me.nudAño.Value = DatePart(DateInterval.Year, Now())
                End If
            Else
                Me.nudAño.Value = DatePart(DateInterval.Year, Now())
            End If
            ' The range dates are restored into the pickers even in period mode, so switching to
            ' range mode shows the last dates used. Unreadable values become Now().
            If IsDate(Me.pFDI) Then
                Me.dtpFechaInicia.Value = Me.pFDI
            Else
                Me.pFDI = Now()
            End If
            If IsDate(Me.pFDT) Then
                Me.dtpFechaTermina.Value = Me.pFDT
            Else
                Me.pFDT = Now()
            End If

            Me.pnlFechas.Visible = False
            Me.pnlFechas.Enabled = False
            Me.dtpFechaInicia.Value = Me.pFDI
            Me.dtpFechaTermina.Value = Me.pFDT
        ElseIf sTDS = 2 Then
            ' In range mode the period controls are emptied and the year reset to the current one,
            ' so only the dates are carried over.
            Me.rbtnFechas.Checked = True
            Me.pnlPeriodoDefinido.Visible = False
            Me.pnlPeriodoDefinido.Enabled = False
            Me.cmbTipoPeriodo.SelectedIndex = -1
            Me.cmbPeriodo.SelectedIndex = -1
            Me.nudAño.Value = DatePart(DateInterval.Year, Now())
            Me.pnlFechas.Visible = True
            Me.pnlFechas.Enabled = True
            If IsDate(Me.pFDI) Then
                Me.dtpFechaInicia.Value = Me.pFDI
            End If
            If IsDate(Me.pFDT) Then
                Me.dtpFechaTermina.Value = Me.pFDT
            End If
        Else
            Me.pnlFechas.Visible = False
            Me.pnlFechas.Enabled = False
            Me.pnlPeriodoDefinido.Visible = True
            Me.pnlPeriodoDefinido.Enabled = False
        End If

        ' Restores the last product code and description the user entered.
        Me.tbProducto.Text = pPRO
        Me.tbProductoDescripcion.Text = pPROD
    End Sub

    ''' <summary>
    ''' The DataSource must be released before Items.Clear, because a bound combo's items cannot be
    ''' changed. The entries are the values of the enum matching the period type.
    ''' </summary>
    Private Sub CargarPeriodos()
        Me.cmbPeriodo.DataSource = Nothing
        Me.cmbPeriodo.Items.Clear()
        Me.cmbPeriodo.Enabled = True
        ' Index to case: Trimestral at index 2 becomes case 3 and loads Trimestres. Anual (case 6)
        ' and no selection (case 0) leave the combo empty and disabled.
        Select Case Me.cmbTipoPeriodo.SelectedIndex + 1
            Case 1 'Mensual

                Me.cmbPeriodo.DataSource = [Enum].GetValues(GetType(Meses))
            Case 2 'Bimestral

                Me.cmbPeriodo.DataSource = [Enum].GetValues(GetType(Bimestres))
            Case 3 'Trimestral

                Me.cmbPeriodo.DataSource = [Enum].GetValues(GetType(Trimestres))
            Case 4 'Cuatrimestral

                Me.cmbPeriodo.DataSource = [Enum].GetValues(GetType(Cuatrimestres))
            Case 5 'Semestral

                Me.cmbPeriodo.DataSource = [Enum].GetValues(GetType(Semestres))
            Case Else
                Me.cmbPeriodo.Enabled = False
        End Select

    End Sub

    ''' <summary>
    ''' Reads the controls again first, so a save triggered by Disposed stores what is on screen.
    ''' The zero-based indexes and the date strings are written, not the one-based host values.
    ''' </summary>
    Private Sub GrabarSettings()
        LlenarParametros()
        SaveSetting("AVI7", pForm, "ALMS", pAS)
        SaveSetting("AVI7", pForm, "CLIS", pCS)
        SaveSetting("AVI7", pForm, "MDPS", pMS)
        SaveSetting("AVI7", pForm, "FDPS", pFS)
        SaveSetting("AVI7", pForm, "TDS", sTDS)
        SaveSetting("AVI7", pForm, "TDP", sTDP)
        SaveSetting("AVI7", pForm, "PER", sPER)
        SaveSetting("AVI7", pForm, "AÑO", pAÑO)
        SaveSetting("AVI7", pForm, "FDI", pFDI)
        SaveSetting("AVI7", pForm, "FDT", pFDT)
        SaveSetting("AVI7", pForm, "PRO", pPRO)
        SaveSetting("AVI7", pForm, "PROD", pPROD)
    End Sub

    ''' <summary>
    ''' Combos must be filled before the settings are restored, because the restored values are
    ''' indexes into those bound lists.
    ''' </summary>
    Public Sub InicializarControl()
        Me.tbAlmacenNombre.Text = pAlmacenNombre
        pCargando = True
        CargarCombos()
        CargarSettings()
        pCargando = False
    End Sub

    ''' <summary>
    ''' Fills two parallel sets of fields: the indexes that are persisted and the values the host
    ''' reads through the properties.
    ''' </summary>
    Private Sub LlenarParametros()
        If Me.cmbAlmacen.SelectedIndex >= 0 Then
            pAS = cmbAlmacen.SelectedIndex
        Else
            pAS = -1
        End If
        If Me.cmbCliente.SelectedIndex >= 0 Then
            pCS = cmbCliente.SelectedIndex
        Else
            pCS = -1
        End If
        If Me.cmbMetodoDePago.SelectedIndex >= 0 Then
            pMS = cmbMetodoDePago.SelectedIndex
        Else
            pMS = -1
        End If
        If Me.cmbFormaDePago.SelectedIndex >= 0 Then
            pFS = cmbFormaDePago.SelectedIndex
        Else
            pFS = -1
        End If
        ' sTDS becomes 2 whenever the periods radio is not checked, even when neither radio is
        ' checked. pTDS, set below, changes only when one of them is checked.
        If Me.rbtnPeriodos.Checked Then
            sTDS = 1
        Else
            sTDS = 2
        End If
        If Me.cmbTipoPeriodo.SelectedIndex >= 0 Then
            sTDP = cmbTipoPeriodo.SelectedIndex
        Else
            sTDP = -1
        End If
        If Me.cmbPeriodo.SelectedIndex >= 0 Then
            sPER = cmbPeriodo.SelectedIndex
        Else
            sPER = -1
        End If
        If cmbAlmacen.SelectedIndex >= 0 Then
            ' SelectedValue is the bound ValueMember column. It is converted implicitly to the
            ' Integer field.
            pALMS = Me.cmbAlmacen.SelectedValue
        Else
            pALMS = 0
        End If
        If Me.cmbCliente.SelectedIndex >= 0 Then
            pCLIS = cmbCliente.SelectedValue
        Else
            pCLIS = 0
        End If
        If Me.cmbMetodoDePago.SelectedIndex >= 0 Then
            pMDPS = cmbMetodoDePago.SelectedValue
        Else
            pMDPS = ""
        End If
        If Me.cmbFormaDePago.SelectedIndex >= 0 Then
            pFDPS = cmbFormaDePago.SelectedValue
        Else
            pFDPS = ""
        End If
        If Me.rbtnPeriodos.Checked Then
            Me.pTDS = 1
        ElseIf Me.rbtnFechas.Checked Then
            Me.pTDS = 2
        End If
        ' The period type is chosen by the combo's text, not by its index, so renaming an item in
        ' the designer list changes the result.
        Dim PeriodoDefinido As String = Me.cmbTipoPeriodo.Text
        Select Case PeriodoDefinido
            Case "Mensual"
                Me.pTDP = 1
                ' pPER is set only when the displayed period text equals one of the enum's names.
                ' Its value is the one-based position, so index 2 becomes 3.
                For Each Mes As String In [Enum].GetNames(GetType(Meses))
                    If Mes = Me.cmbPeriodo.Text.Trim Then
                        Me.pPER = Me.cmbPeriodo.SelectedIndex + 1
                        sPER = cmbPeriodo.SelectedIndex
                        Exit For
                    End If
                Next
            Case "Bimestral"
                Me.pTDP = 2
                For Each Bim As String In [Enum].GetNames(GetType(Bimestres))
                    If Bim = Me.cmbPeriodo.Text.Trim Then
                        Me.pPER = Me.cmbPeriodo.SelectedIndex + 1
                        Exit For
                    End If
                Next
            Case "Trimestral"
                Me.pTDP = 3
                For Each Trim As String In [Enum].GetNames(GetType(Trimestres))
                    If Trim = Me.cmbPeriodo.Text.Trim Then
                        Me.pPER = Me.cmbPeriodo.SelectedIndex + 1
                        Exit For
                    End If
                Next
            Case "Cuatrimestral"
                Me.pTDP = 4
                For Each Cuat As String In [Enum].GetNames(GetType(Cuatrimestres))
                    If Cuat = Me.cmbPeriodo.Text.Trim Then
                        Me.pPER = Me.cmbPeriodo.SelectedIndex + 1
                        Exit For
                    End If
                Next
            Case "Semestral"
                Me.pTDP = 5
                For Each Sem As String In [Enum].GetNames(GetType(Semestres))
                    If Sem = Me.cmbPeriodo.Text.Trim Then
                        Me.pPER = Me.cmbPeriodo.SelectedIndex + 1
                        Exit For
                    End If
                Next
            ' A whole year needs no period, so pPER is left as it was.
            Case "Anual"
                Me.pTDP = 6
            Case Else
                Me.pTDP = 0
        End Select

        Me.pAÑO = Convert.ToInt32(Me.nudAño.Value)
        ' Both dates are always stored as "yyyy-MM-dd" strings. This is the form that is persisted
        ' and that ValidarParametros parses.
        Me.pFDI = Format(Me.dtpFechaInicia.Value, "yyyy-MM-dd")
        Me.pFDT = Format(Me.dtpFechaTermina.Value, "yyyy-MM-dd")
        Me.pPRO = Me.tbProducto.Text.Trim
        Me.pPROD = Me.tbProductoDescripcion.Text.Trim
    End Sub

#End Region 'Events


End Class

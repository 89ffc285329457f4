Imports System.Data.OleDb

Public Class ucCapturarPrecios

#Region "VARIABLES PARA PROCESOS GENERALES"
    ''' <summary>
    ''' Column positions in the withheld-tax grid, in the same order that LlenarDGVImpRet fills
    ''' cells 0 to 8; ir_Columnas is the count. The handlers index these cells with literal numbers
    ''' of the same values, so reordering the grid's columns means changing both the constants and
    ''' those literals.
    ''' </summary>
    Const ir_Impuesto As Integer = 0
    Const ir_Porcentaje As Integer = 1
    Const ir_IncluirImpuesto As Integer = 2
    Const ir_Descripcion As Integer = 3
    Const ir_RangoOFijo As Integer = 4
    Const ir_ValorMinimo As Integer = 5
    Const ir_ValorMaximo As Integer = 6
    Const ir_Factor As Integer = 7
    Const ir_LocalOFederal As Integer = 8
    Const ir_Columnas As Integer = 9

    ''' <summary>
    ''' Column positions in the transferred-tax grid, laid out the same way as the withheld grid.
    ''' Cell 2 holds the tick, cell 3 the description that CalculaImpuestosTrasladados matches
    ''' against "IVA" and "IEPS", and cell 6 the rate those calculations use.
    ''' </summary>
    Const it_Impuesto As Integer = 0
    Const it_Porcentaje As Integer = 1
    Const it_IncluirImpuesto As Integer = 2
    Const it_Descripcion As Integer = 3
    Const it_RangoOFijo As Integer = 4
    Const it_ValorMinimo As Integer = 5
    Const it_ValorMaximo As Integer = 6
    Const it_Factor As Integer = 7
    Const it_LocalOFederal As Integer = 8
    Const it_Columnas As Integer = 9

    ''' <summary>
    ''' Column positions in the price-list grid; fg_Columnas is the count of columns 0 to 18.
    ''' Several handlers use the literals 0, 1 and 5, which are the same columns as fg_Lista,
    ''' fg_PrecioDeVenta and fg_PDescuento. After a recalculation the price columns hold formatted
    ''' strings, so code that reads them back uses IsNumeric and CDec under the current culture.
    ''' </summary>
    Const fg_Lista As Integer = 0
    Const fg_PrecioDeVenta As Integer = 1
    Const fg_DiferenciaGeneral As Integer = 2
    Const fg_DiferenciaLDP As Integer = 3
    Const fg_PUtilidad As Integer = 4
    Const fg_PDescuento As Integer = 5
    Const fg_PrecioMD As Integer = 6
    Const fg_ImpRet As Integer = 7
    Const fg_ImpTra As Integer = 8
    Const fg_PrecioMI As Integer = 9
    Const fg_Precio As Integer = 10
    Const fg_PrecioMN As Integer = 11
    Const fg_AgotarExistencias As Integer = 12
    Const fg_FechaInicio As Integer = 13
    Const fg_FechaFin As Integer = 14
    Const fg_ValorEnPuntos As Integer = 15
    Const fg_MostrarEnVentas As Integer = 16
    Const fg_CantidadInicial As Integer = 17
    Const fg_CantidadFinal As Integer = 18
    Const fg_Columnas As Integer = 19

    Dim ArrPorcentajesG() As Integer

#Region "VARIABLES PARA PROCESOS GENERALES EN IMPUESTOS RETENIDOS"
    ''' <summary>
    ''' Each index k across these nine arrays describes one selected withheld tax, copied from one
    ''' ticked grid row. They are Nothing when no withheld tax is selected, and
    ''' CalculaImpuestosRetenidos and RegistrarInformacion test for that. ArrPorIR is Integer, so a
    ''' fractional value in the grid's percentage cell is rounded when it is stored. ArrVMaxIR is
    ''' Decimal and keeps the fraction, and that is the rate the calculations use.
    ''' </summary>
    Dim ArrImpIR() As String = Nothing        'El Impuesto
    Dim ArrPorIR() As Integer = Nothing       'Valor porcentual del redondo (VMaxIR)
    Dim ArrIIIR() As Boolean = Nothing        'Incluir S/N
    Dim ArrDesIR() As String = Nothing        'Descripcion del impuesto
    Dim ArrROFIR() As String = Nothing        'Rango o fijo
    Dim ArrVMinIR() As Decimal = Nothing      'Valor minimo cuando es rango
    Dim ArrVMaxIR() As Decimal = Nothing      'Valor máximo cuando es rango
    Dim ArrFacIR() As String = Nothing        'Factoe de aplicacion del impuesto
    Dim ArrLOFIR() As String = Nothing        'Tipo de impuesto local o federal [ENTIDAD GUBERNAMENTAL]
#End Region

#Region "VARIABLES PARA PROCESOS GENERALES EN IMPUESTOS TRASLADADOS"
    ''' <summary>
    ''' The same parallel layout for transferred taxes. ObtenerImpuestosSeleccionados rebuilds these
    ''' arrays to exactly the ticked rows, while MarcarImpTraDelProducto appends matches as it
    ''' loads. ArrDesIT is compared with "IVA" and "IEPS" by exact string equality, and ArrVMaxIT
    ''' supplies the matching rates.
    ''' </summary>
    Dim ArrImpIT() As String = Nothing        'El Impuesto
    Dim ArrPorIT() As Integer = Nothing       'Valor porcentual del redondo (VMaxIT)
    Dim ArrIIIT() As Boolean = Nothing        'Incluir S/N
    Dim ArrDesIT() As String = Nothing        'Descripcion del impuesto
    Dim ArrROFIT() As String = Nothing        'Rango o fijo
    Dim ArrVMinIT() As Decimal = Nothing      'Valor minimo cuando es rango
    Dim ArrVMaxIT() As Decimal = Nothing      'Valor máximo cuando es rango
    Dim ArrFacIT() As String = Nothing        'Factoe de aplicacion del impuesto
    Dim ArrLOFIT() As String = Nothing        'Tipo de impuesto local o federal [ENTIDAD GUBERNAMENTAL]
#End Region

#End Region

#Region "OBJETOS Y VARIABLES PARA MANEJO DE LA INFORMACION"
    ''' <summary>
    ''' True from construction until InicializarControl or CargarInformacion finishes. While it is
    ''' True, the grid and textbox handlers skip their work, and recalculations neither set
    ''' pDatosModificados nor raise InformacionModificada.
    ''' </summary>
    Dim Cargando As Boolean = True
    ''' <summary>
    ''' oMantImpuestos reads the product's stored taxes and rewrites per-list taxes.
    ''' oMantListasDePrecios reads the product's price lists and writes a price per list.
    ''' </summary>
    Dim oMantImpuestos As New clsAVI7N.clsMantImpuestos
    Dim oMantListasDePrecios As New clsAVI7N.clsMantListasDePrecios
    Dim oMantPorcGenerales As New clsALVIVIO.clsMantPorcGenerales
    Dim oMantTdM As New clsAVI7N.clsMantTpoDeMoneda
    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales
    Private pServidor As String = ""
    Private pBaseDeDatos As String = ""
    ''' <summary>
    ''' pIdCompraE/pIdCompraD identify the product whose lists are loaded and saved. When
    ''' pUsarProducto is True, loading reads pUsarIdCompraE/pUsarIdCompraD instead, while
    ''' RegistrarInformacion still writes under pIdCompraE/pIdCompraD.
    ''' </summary>
    Private pIdCompraE As Integer = 0
    Private pIdCompraD As Integer = 0
    Private pUsarProducto As Boolean = False
    Private pUsarIdCompraE As Integer = 0
    Private pUsarIdCompraD As Integer = 0
    Private pDatosModificados As Boolean = False
    Private pProducto As String = ""
    Private pFechaDeOperacion As Date = Nothing
    Private pListaDePrecios
    Private pMoneda As String = Nothing
    ''' <summary>
    ''' pTipoCambio goes to the list query and serves as the conversion factor when a single cell is
    ''' edited. The recalculation after a currency or tax change uses ValorDeVenta from the TdeMSAT
    ''' table instead. Initialising a Decimal with Nothing gives 0.
    ''' </summary>
    Private pTipoCambio As Decimal = Nothing
    Private pPreciosAsignados As Boolean = False      'Regresa True cuando el usuario ha asignado algun precio de venta

    ''' <summary>
    ''' Two-dimensional result tables that RegistrarInformacion builds, with one column per
    ''' qualifying tax and eight fields per column. The host reads them through ArrImpRet and
    ''' ArrImpTra.
    ''' </summary>
    Private pArrImpRet(,)
    Private pArrImpTra(,)
    Private pPrecioDeLista As Decimal = Nothing
    Private pDescuento1 As Decimal = Nothing
    Private pDescuento2 As Decimal = Nothing
    Private pDescuento3 As Decimal = Nothing
    Private pDescuento4 As Decimal = Nothing
    Private pDescuento5 As Decimal = Nothing
    Private pCostoUnitario As Decimal = Nothing
    Private pCantidadDeListas As Integer = 0
    Private pHControles As Boolean = False

    ''' <summary>
    ''' Raised after a price edit, a tax recalculation or a rebuild of the selection arrays, but
    ''' only once loading is over.
    ''' </summary>
    Public Event InformacionModificada()

    ''' <summary>
    ''' Holds one of the constants below. Only AgregandoRegistro and ModificandoRegistro unlock the
    ''' editable price columns, in CargarInformacion and in the tax-count handler.
    ''' </summary>
    Private pProcesoDeOperacion As Integer = 0
    Const EnEspera As Integer = 0
    Const BuscandoRegistro As Integer = 1               'No guarda la informacion 
    Const AgregandoRegistro As Integer = 2
    Const ModificandoRegistro As Integer = 3
    Const BorrandoRegistro As Integer = 4               'No guarda la informacion

    ''' <summary>
    ''' pFormaDeIngreso equal to "X" makes ActualizarListaDePrecioDelProducto call
    ''' GrabarPrecioEnLDP; any other value calls RegrabarPrecioEnLDP.
    ''' </summary>
    Private pGrabarDatos As Boolean = False
    Private pValidarInformacion As Boolean = False
    Private pFormaDeIngreso As String = ""
#End Region

#Region "MANEJO DE ERRORES A TRAVES DE PROPIEDADES"
    ''' <summary>
    ''' ValidarInformacionCapturada sets these to "IMP-RT" or "PV-NA" with a message, or clears
    ''' them. The GrabarDatos setter checks pCodigoDeError before it clears the change flag.
    ''' </summary>
    Private pCodigoDeError As String = ""
    Private pMensajeDeError As String = ""
    ''' <summary>
    ''' ColActual and RowActual track the cell last entered in the price grid. KeyPress swallows
    ''' typed characters while CeldaProtegida is True.
    ''' </summary>
    Dim ColActual As Integer = 0
    Dim RowActual As Integer = 0
    Dim CeldaProtegida As Boolean = False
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
    Public WriteOnly Property IdCompraE() As Integer
        Set(ByVal value As Integer)
            pIdCompraE = value
        End Set
    End Property
    Public WriteOnly Property IdCompraD() As Integer
        Set(ByVal value As Integer)
            pIdCompraD = value
        End Set
    End Property
    ''' <summary>
    ''' The String value is assigned to a Boolean field, so "True" and "False" convert and other
    ''' text raises a conversion error. The setter reloads at once, so the alternate ids, currency,
    ''' operation date and DGyCP must already be set.
    ''' </summary>
    Public WriteOnly Property UsarProducto() As String
        Set(ByVal value As String)
            pUsarProducto = value
            CargarInformacion()
        End Set
    End Property
    Public WriteOnly Property UsarIdCompraE() As Integer
        Set(ByVal value As Integer)
            pUsarIdCompraE = value
        End Set
    End Property
    Public WriteOnly Property UsarIdCompraD() As Integer
        Set(ByVal value As Integer)
            pUsarIdCompraD = value
        End Set
    End Property

    ''' <summary>
    ''' Setting Producto reloads the price grid immediately through CargarInformacion. The ids,
    ''' pProcesoDeOperacion, pMoneda and DGyCP therefore have to be assigned before this property.
    ''' </summary>
    Public WriteOnly Property Producto() As String
        Set(ByVal value As String)
            pProducto = value
            CargarInformacion()
        End Set
    End Property
    Public WriteOnly Property FechaDeOperacion() As Date
        Set(ByVal value As Date)
            pFechaDeOperacion = value
        End Set
    End Property
    Public WriteOnly Property ListaDePrecios()
        Set(ByVal value)
            pListaDePrecios = value
        End Set
    End Property
    ''' <summary>
    ''' A blank currency only stores the value; a non-blank one recalculates every row with the
    ''' factor found for it in TdeMSAT.
    ''' </summary>
    Public WriteOnly Property Moneda() As String
        Set(ByVal value As String)
            pMoneda = value
            If pMoneda.Trim.Length > 0 Then
                ActualizaValoresPorCambioDeTipoDeMoneda()
            End If
        End Set
    End Property
    Public WriteOnly Property TipoCambio() As Decimal
        Set(ByVal value As Decimal)
            pTipoCambio = value
        End Set
    End Property
    ''' <summary>
    ''' Only a positive cost triggers recalculation of the markup column; zero or a negative cost
    ''' stores the value and leaves the grid as it is.
    ''' </summary>
    Public WriteOnly Property CostoUnitario() As Decimal
        Set(ByVal value As Decimal)
            pCostoUnitario = value
            If pCostoUnitario > 0 Then
                CostoUnitario_TextChanged()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Enables or disables both tax grids, the tab control and the price grid together.
    ''' </summary>
    Public WriteOnly Property HControles() As Boolean
        Set(ByVal value As Boolean)
            pHControles = value
            HabilitarControles(pHControles)
        End Set
    End Property

    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property
    ''' <summary>
    ''' Writing True runs the save pass. RegistrarInformacion does not touch pCodigoDeError, so
    ''' whether the change flag clears depends on the code left by the last validation or by the
    ''' host through CodigoDeError. Writing False does nothing else.
    ''' </summary>
    Public WriteOnly Property GrabarDatos() As Boolean
        Set(ByVal value As Boolean)
            pGrabarDatos = value
            If pGrabarDatos Then
                RegistrarInformacion()
                If pCodigoDeError.Trim = "" Then
                    pDatosModificados = False
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' Writing True runs validation and discards its Boolean result; the host reads CodigoDeError,
    ''' MensajeDeError and PreciosAsignados afterwards.
    ''' </summary>
    Public WriteOnly Property ValidarInformacion() As Boolean
        Set(ByVal value As Boolean)
            pValidarInformacion = value
            If pValidarInformacion Then
                ValidarInformacionCapturada()
            End If

        End Set
    End Property
    Public WriteOnly Property FormaDeIngreso() As String
        Set(ByVal value As String)
            pFormaDeIngreso = value
        End Set
    End Property

    Public Property CodigoDeError() As String
        Get
            Return pCodigoDeError
        End Get
        Set(ByVal Value As String)
            pCodigoDeError = Value
        End Set
    End Property
    Public Property MensajeDeError() As String
        Get
            Return pMensajeDeError
        End Get
        Set(ByVal Value As String)
            pMensajeDeError = Value
        End Set
    End Property
    ''' <summary>
    ''' The DataSet the control reads its catalogs from: ImpRetSAT and ImpTraSAT for the tax grids,
    ''' TdeMSAT (Moneda, ValorDeVenta) for the currency factor, and LDPB (Lista, Porcentaje) for
    ''' seeding empty lists. It must be set before InicializarControl and before any loading
    ''' property.
    ''' </summary>
    Public Property DGyCP() As DataSet
        Get
            Return pDGyCP
        End Get
        Set(ByVal Value As DataSet)
            pDGyCP = Value
        End Set
    End Property

    Public ReadOnly Property DatosModificados() As Boolean
        Get
            Return pDatosModificados
        End Get
    End Property

    ''' <summary>
    ''' Only ValidarInformacionCapturada refreshes this value, so it is stale until validation has
    ''' run.
    ''' </summary>
    Public ReadOnly Property PreciosAsignados() As Boolean
        Get
            Return pPreciosAsignados
        End Get
    End Property

    ''' <summary>
    ''' Returns the table built by the last save pass. It is Nothing before any save, or when no
    ''' selected withheld tax had a rate above zero.
    ''' </summary>
    Public ReadOnly Property ArrImpRet()
        Get
            Return pArrImpRet
        End Get
    End Property

    Public ReadOnly Property ArrImpTra()
        Get
            Return pArrImpTra
        End Get
    End Property


#End Region

#Region "PROCEDIMIENTOS DE USUARIO DE UNIVERSO Y LISTAS DE PRECIOS"
    ''' <summary>
    ''' Edits made while the control fills itself are ignored, so loaded values are not recalculated
    ''' or flagged as changes.
    ''' </summary>
    Private Sub dgvListasDePrecios_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvListasDePrecios.CellEndEdit
        If Not Cargando Then
            CellEndEdit(e.ColumnIndex, e.RowIndex)
        End If
    End Sub

#Region "EVENTOS PARA CONTROLAR LAS PROPIEDADES DE LOS GRIDS DE IMPUESTOS COMO COLLECIONES"
    ''' <summary>
    ''' Only changes to the tick column (2) of a data row are counted. Writing the count into
    ''' tbTotImpRet fires tbTotImpRet_TextChanged, which locks or unlocks the price columns.
    ''' </summary>
    Private Sub dgvImpRet_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgvImpRet.CellValueChanged
        Dim _impSelecc As Integer
        If Not Cargando Then
            If e.RowIndex >= 0 Then
                _impSelecc = 0
                If e.ColumnIndex = 2 Then
                    For Each _rImpuesto As DataGridViewRow In dgvImpRet.Rows
                        If _rImpuesto.Cells(2).Value = True Then
                            _impSelecc += 1
                        End If
                    Next
                    tbTotImpRet.Text = _impSelecc
                    pDatosModificados = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' When a transferred tax is ticked, this groups all ticked rows by their description (cell 3)
    ''' and warns if any description is ticked more than once. It then recounts the ticks whether
    ''' the box was ticked or unticked.
    ''' </summary>
    Private Sub dgvImpTra_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgvImpTra.CellValueChanged
        Dim _impSelecc As Integer
        Dim ArrAgregados As String() = Nothing
        Dim ArrNumero As Integer() = Nothing
        If Not Cargando Then
            If e.RowIndex >= 0 Then

                If e.ColumnIndex = 2 Then
                    If dgvImpTra.Rows(e.RowIndex).Cells(2).Value = True Then
                        For Each _rImpuesto As DataGridViewRow In dgvImpTra.Rows
                            If _rImpuesto.Cells(2).Value = True Then
                                ' The first ticked row starts both arrays with that row's
                                ' description and a count of 1.
                                If IsNothing(ArrAgregados) Then
                                    ReDim ArrAgregados(0)
                                    ReDim ArrNumero(0)
                                    ArrAgregados(UBound(ArrAgregados)) = _rImpuesto.Cells(3).Value
                                    ArrNumero(UBound(ArrNumero)) = 1
                                Else
                                    Dim _cadena = CStr(0)
                                    Dim _posicion = 0
                                    _cadena = _rImpuesto.Cells(3).Value
                                    ' Array.IndexOf compares the descriptions exactly, including
                                    ' case. For example, ticking IVA 16, IVA 8 and IEPS gives
                                    ' ArrAgregados {"IVA","IEPS"} and ArrNumero {2,1}, and IVA is
                                    ' then reported with 2 selections.
                                    _posicion = Array.IndexOf(ArrAgregados, _cadena)
                                    If _posicion < 0 Then
                                        ReDim Preserve ArrAgregados(UBound(ArrAgregados) + 1)
                                        ReDim Preserve ArrNumero(UBound(ArrNumero) + 1)
                                        ArrAgregados(UBound(ArrAgregados)) = _rImpuesto.Cells(3).Value
                                        ArrNumero(UBound(ArrNumero)) = 1
                                    Else
                                        If IsNumeric(ArrNumero(_posicion)) Then
                                            ArrNumero(_posicion) += 1
                                        Else
                                            ArrNumero(UBound(ArrNumero)) = 1
                                        End If
                                    End If
                                End If
                            End If
                        Next
                        ' The heading line is added once, before the first description that has
                        ' more than one tick; each such description then adds its own line.
                        Dim _mensaje As String = ""
                        Dim _impSel As Boolean = True
                        If Not IsNothing(ArrNumero) Then
                            For _i = 0 To UBound(ArrAgregados)
                                If ArrNumero(_i) > 1 Then
                                    If _impSel Then
                                        _mensaje = "No se permite seleccionar dos o mas veces el mismo tipo de impuesto. " & vbCrLf
                                        _impSel = False
                                    End If
                                    _mensaje &= "Tipo de impuesto [" & ArrAgregados(_i) & "] cantidad de selecciones[" & ArrNumero(_i) & "]. " & vbCrLf
                                End If
                            Next
                        End If

                        ' The warning only informs the user; the duplicate tick stays in place,
                        ' and the count below includes it.
                        If _mensaje.Trim > "" Then
                            _mensaje &= "Corrija su seleccion por favor."
                            MsgBox(_mensaje, MsgBoxStyle.Critical, "ERROR DE SELECCION DE IMPUESTOS")
                        End If
                    End If
                End If
            End If
            ' This recount sits outside the row check, so any change in column 2 refreshes
            ' tbTotImpTra and marks the data as modified.
            _impSelecc = 0
            If e.ColumnIndex = 2 Then
                For Each _rImpuesto As DataGridViewRow In dgvImpTra.Rows
                    If _rImpuesto.Cells(2).Value = True Then
                        _impSelecc += 1
                    End If
                Next
                tbTotImpTra.Text = _impSelecc
                pDatosModificados = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Committing on the dirty state makes a checkbox click raise CellValueChanged at once, instead
    ''' of when the cell loses focus. The selection arrays and all prices are then rebuilt from the
    ''' new state. Mono's grid neither marks a clicked check cell dirty nor raises this event: its
    ''' click reaches here through CellContentClick, with the tick still only in the edited value
    ''' (where .NET has already committed it, so nothing runs twice).
    ''' </summary>
    Private Sub dgvImpTra_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles dgvImpTra.CurrentCellDirtyStateChanged, dgvImpTra.CellContentClick
        If dgvImpTra.IsCurrentCellDirty OrElse dgvImpTra.CurrentCell.EditedFormattedValue <> dgvImpTra.CurrentCell.Value Then
            dgvImpTra.CommitEdit(DataGridViewDataErrorContexts.Commit)
            ObtenerImpuestosSeleccionados()
            ' When the only selected transferred tax has key "003", the dialog asks for an IVA
            ' variant alongside it. The selection is left as it is.
            If Not IsNothing(ArrImpIT) Then
                If UBound(ArrImpIT) = 0 Then
                    If ArrImpIT(0) = "003" Then
                        MsgBox(
                            "El Impuesto IEPS debe trabajar JUNTO CON EL IMPUESTO IVA en alguna de sus variantes:" + vbCrLf +
                            "     IVA Tasa 0" + vbCrLf +
                            "     IVA Tasa 8" + vbCrLf +
                            "     IVA Tasa 16" + vbCrLf + vbCrLf +
                            "El IVA Tasa 0 permite el calculo del IEPS en forma independiente." + vbCrLf + vbCrLf +
                            "El IVA Tasa 8 y 16 provocaran que el IEPS se tome como parte de la base para su calculo.",
                            MsgBoxStyle.Critical, "IVA COMPLEMENTARIO")
                    End If
                End If
            End If
            ' The arrays were rebuilt just above, so every row's price and tax columns are
            ' recalculated with the new transferred-tax rates.
            ActualizaValoresPorCambioDeTipoDeMoneda()
            pDatosModificados = True

        End If
    End Sub
    ''' <summary>
    ''' Unlike the transferred-tax grid, this commits the checkbox and rebuilds only the selection
    ''' arrays. Prices are not recalculated here. Under Mono the click comes through CellContentClick,
    ''' as in the transferred-tax grid.
    ''' </summary>
    Private Sub dgvImpRet_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles dgvImpRet.CurrentCellDirtyStateChanged, dgvImpRet.CellContentClick
        If dgvImpRet.IsCurrentCellDirty OrElse dgvImpRet.CurrentCell.EditedFormattedValue <> dgvImpRet.CurrentCell.Value Then
            dgvImpRet.CommitEdit(DataGridViewDataErrorContexts.Commit)
            ObtenerImpuestosSeleccionados()
            pDatosModificados = True
        End If
    End Sub
#End Region

#Region "EVENTOS PARA CONTROLAR LAS PROPIEDADES DEL GRID DE LISTAS DE PRECIOS"
    ''' <summary>
    ''' Column 1 is fg_PrecioDeVenta and column 5 is fg_PDescuento. The hint is shown only for data
    ''' rows, and CellLeave clears it.
    ''' </summary>
    Private Sub dgvListasDePrecios_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvListasDePrecios.CellEnter
        ColActual = e.ColumnIndex
        RowActual = e.RowIndex
        If RowActual >= 0 And ColActual >= 0 Then
            If ColActual = 1 Then
                lblMensaje.Text = "Digite el precio de venta, incluyendo impuestos."
            ElseIf ColActual = 5 Then
                lblMensaje.Text = "Especifique un porcentaje de descuento."
            End If
        End If
    End Sub
    Private Sub dgvListasDePrecios_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dgvListasDePrecios.KeyPress
        If CeldaProtegida Then
            e.Handled = True
        End If

    End Sub
    Private Sub dgvListasDePrecios_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles dgvListasDePrecios.CellLeave
        lblMensaje.Text = ""
    End Sub
    ''' <summary>
    ''' Highlights the row the user is in; RowLeave restores the default back colour.
    ''' </summary>
    Private Sub dgvListasDePrecios_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvListasDePrecios.RowEnter
        dgvListasDePrecios.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightGreen

    End Sub
    Private Sub dgvListasDePrecios_RowLeave(sender As Object, e As DataGridViewCellEventArgs) Handles dgvListasDePrecios.RowLeave
        dgvListasDePrecios.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Empty

    End Sub

#End Region

#Region "EVENTOS PARA CONTESTAR A CAMBIOS EN LOS TEXTBOXES [IMPUESTOS RETENIDOS / TRASLADADOS]"
    ''' <summary>
    ''' One handler serves both count textboxes and reads both counts; text that is not numeric
    ''' counts as 0. The price columns open only while adding or modifying a record and at least one
    ''' tax is counted. For example, adding with 0 withheld and 1 transferred unlocks them, while
    ''' the same counts in any other mode keep them read-only and show the warning.
    ''' </summary>
    Private Sub tbTotImpRet_TextChanged(sender As Object, e As EventArgs) Handles tbTotImpTra.TextChanged, tbTotImpRet.TextChanged
        Dim _impRet As Integer = 0
        Dim _impTra As Integer = 0
        If Not Cargando Then
            If IsNumeric(tbTotImpRet.Text) Then
                _impRet = CInt(tbTotImpRet.Text)
            End If
            If IsNumeric(tbTotImpTra.Text) Then
                _impTra = CInt(tbTotImpTra.Text)
            End If
            If (pProcesoDeOperacion = AgregandoRegistro Or pProcesoDeOperacion = ModificandoRegistro) Then
                If (_impRet > 0 Or _impTra > 0) Then
                    ColumnasSoloLecturaLDP(False)
                    MostrarMensajePreventivoSeleccionarImpuestos(False)
                Else
                    ColumnasSoloLecturaLDP(True)
                    MostrarMensajePreventivoSeleccionarImpuestos(True)
                End If
            Else
                ColumnasSoloLecturaLDP(True)
                MostrarMensajePreventivoSeleccionarImpuestos(True)
            End If
        End If
    End Sub
#End Region

#End Region

#Region "PROCEDIMIENTOS DE USUARIO GENERALES"

#Region "PROCESOS DE CONTROL GENERAL"
    ''' <summary>
    ''' Recalculates every row after a currency or tax change. Each row's price is derived from the
    ''' first row's sale price and the row's own difference, using the currency factor from TdeMSAT.
    ''' For example, with a first-row price of 100, a row with DiferenciaLDP 0 and DiferenciaGeneral
    ''' -10 becomes 90; the first row, whose differences are normally 0, keeps its own price.
    ''' </summary>
    Private Sub ActualizaValoresPorCambioDeTipoDeMoneda()
        Dim _idLDP As Integer = 0
        Dim _PrecioFinal As Decimal = Nothing
        Dim _PorcUtilidad As Decimal = Nothing
        Dim _Descuento As Decimal = Nothing
        Dim _PVtaMenosDcto As Decimal = Nothing
        Dim _FactorDeCmb As Decimal = Nothing
        Dim _TipoDeCambio As Integer = 0
        Dim _DiferenciaG As Decimal = Nothing
        Dim _DiferenciaL As Decimal = Nothing
        Dim _PrecioMenosImp As Decimal = Nothing
        Dim _TotImpRet As Decimal = Nothing
        Dim _TotImpTra As Decimal = Nothing
        Dim _Precio As Decimal = Nothing
        Dim _PrecioMN As Decimal = Nothing

        If Not Cargando Then
            For _i = 0 To dgvListasDePrecios.Rows.Count - 1
                ' Reset on every row, so a row whose sale-price cell is not numeric is calculated
                ' from a base of 0.
                Dim _PLBase As Decimal = CDec(0)
                _idLDP = 0
                _PrecioFinal = 0
                _PorcUtilidad = 0
                _Descuento = 0
                _PVtaMenosDcto = 0
                _DiferenciaG = 0
                _DiferenciaL = 0
                _PrecioMenosImp = 0
                _TotImpRet = 0
                _TotImpTra = 0
                _PrecioMN = 0
                If IsNumeric(dgvListasDePrecios(0, _i).Value) Then
                    _idLDP = CInt(dgvListasDePrecios(0, _i).Value)
                End If
                If IsNumeric(dgvListasDePrecios(fg_PrecioDeVenta, _i).Value) Then
                    ' Reads row 0, not row _i, so every list is derived directly from the base
                    ' list's price.
                    _PLBase = CDec(dgvListasDePrecios(fg_PrecioDeVenta, 0).Value)
                End If
                If IsNumeric(dgvListasDePrecios(fg_DiferenciaGeneral, _i).Value) Then
                    _DiferenciaG = CDec(dgvListasDePrecios(fg_DiferenciaGeneral, _i).Value)
                End If
                If IsNumeric(dgvListasDePrecios(fg_DiferenciaLDP, _i).Value) Then
                    _DiferenciaL = CDec(dgvListasDePrecios(fg_DiferenciaLDP, _i).Value)
                End If
                If IsNumeric(dgvListasDePrecios(fg_PDescuento, _i).Value) Then
                    _Descuento = CDec(dgvListasDePrecios(fg_PDescuento, _i).Value)
                End If
                Dim _fcmb() As DataRow = Nothing
                ' The filter matches the trimmed currency text. The lookup is the same on every
                ' row, so when no TdeMSAT row matches, the factor stays 0 and the
                ' national-currency column becomes 0 on all rows.
                _fcmb = pDGyCP.Tables("TdeMSAT").Select("Moneda = '" & pMoneda.Trim & "'")
                If _fcmb.Length > 0 Then
                    _FactorDeCmb = _fcmb(0).Item("ValorDeVenta")
                End If
                CalcularEnCascada(_idLDP, pCostoUnitario, _PLBase, _DiferenciaG, _DiferenciaL, _Descuento, _FactorDeCmb, _i, _PrecioFinal, _PorcUtilidad, _PVtaMenosDcto, _TotImpRet, _TotImpTra, _PrecioMenosImp, _Precio, _PrecioMN)
                ' "##0.00##" writes at least two and at most four decimals with group separators.
                ' From here on the cells hold strings, which later reads parse back with CDec.
                dgvListasDePrecios(fg_PrecioDeVenta, _i).Value = Format(_PrecioFinal, "###,###,###,##0.00##")
                dgvListasDePrecios(fg_PUtilidad, _i).Value = Format(_PorcUtilidad, "###,###,###,##0.00####")
                dgvListasDePrecios(fg_PrecioMD, _i).Value = Format(_PVtaMenosDcto, "###,###,###,##0.00##")
                dgvListasDePrecios(fg_ImpRet, _i).Value = Format(_TotImpRet, "###,###,###,##0.00##")
                dgvListasDePrecios(fg_ImpTra, _i).Value = Format(_TotImpTra, "###,###,###,##0.00##")
                dgvListasDePrecios(fg_PrecioMI, _i).Value = Format(_PrecioMenosImp, "###,###,###,##0.00##")
                dgvListasDePrecios(fg_Precio, _i).Value = Format(_Precio, "###,###,###,##0.00##")
                dgvListasDePrecios(fg_PrecioMN, _i).Value = Format(_PrecioMN, "###,###,###,##0.00##")
            Next
        End If
    End Sub

    ''' <summary>
    ''' Fills the price grid in one of three ways: from the alternate product (UsarProducto), from
    ''' the LDPB template (adding a record), or from the product's own ids. It raises Cargando first
    ''' so the handlers stay quiet, and it lowers it before setting the column lock. DoEvents lets
    ''' the wait cursor paint before the queries run.
    ''' </summary>
    Private Sub CargarInformacion()
        Cargando = True
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()


        If pUsarProducto Then
            Dim _rs As OleDbDataReader = Nothing
            If pUsarIdCompraE > 0 And pUsarIdCompraD > 0 Then
                dgvListasDePrecios.Rows.Clear()
                _rs = oMantListasDePrecios.ConsultaListasDePreciosPorProducto(pBaseDeDatos, pServidor, pUsarIdCompraE, pUsarIdCompraD, pMoneda, pTipoCambio, 1, DBNull.Value, pFechaDeOperacion)
                ' A non-empty result fills the grid, and MoverDatosListasDePrecios closes the
                ' reader. The taxes must be marked before CalcularImpuestos, because that method
                ' reads the selection arrays that the Marcar methods fill.
                If _rs.HasRows Then
                    MoverDatosListasDePrecios(_rs, pMoneda)
                    MarcarImpRetDelProducto()
                    MarcarImpTraDelProducto()
                    CalcularImpuestos(fg_PrecioDeVenta, 0)
                Else
                    _rs.Close()
                    ' When the product has no stored lists, one row per LDPB record is seeded,
                    ' using the record's Porcentaje as the row's general difference and zero
                    ' prices.
                    If pDGyCP.Tables.Contains("LDPB") Then
                        If pDGyCP.Tables("LDPB").Rows.Count > 0 Then
                            dgvListasDePrecios.Rows.Clear()
                            For Each _ldpB As DataRow In pDGyCP.Tables("LDPB").Rows
                                LlenarRenglonesDeListasDePrecios(CInt(_ldpB("Lista")), CDec(_ldpB("Porcentaje")))
                            Next
                        End If
                    End If
                End If
            End If
        ElseIf (pProcesoDeOperacion = AgregandoRegistro) Then
            If pDGyCP.Tables.Contains("LDPB") Then
                If pDGyCP.Tables("LDPB").Rows.Count > 0 Then
                    dgvListasDePrecios.Rows.Clear()
                    For Each _ldpB As DataRow In pDGyCP.Tables("LDPB").Rows
                        LlenarRenglonesDeListasDePrecios(CInt(_ldpB("Lista")), CDec(_ldpB("Porcentaje")))
                    Next
                End If
            End If
        Else
            Dim _rs As OleDbDataReader = Nothing
            ' Same load as the first branch, but under the control's own product ids. If either id
            ' is not positive, the grid is left untouched.
            If pIdCompraE > 0 And pIdCompraD > 0 Then
                dgvListasDePrecios.Rows.Clear()
                _rs = oMantListasDePrecios.ConsultaListasDePreciosPorProducto(pBaseDeDatos, pServidor, pIdCompraE, pIdCompraD, pMoneda, pTipoCambio, 1, DBNull.Value, pFechaDeOperacion)
                If _rs.HasRows Then
                    MoverDatosListasDePrecios(_rs, pMoneda)
                    MarcarImpRetDelProducto()
                    MarcarImpTraDelProducto()
                    CalcularImpuestos(fg_PrecioDeVenta, 0)
                Else
                    _rs.Close()
                    If pDGyCP.Tables.Contains("LDPB") Then
                        If pDGyCP.Tables("LDPB").Rows.Count > 0 Then
                            dgvListasDePrecios.Rows.Clear()
                            For Each _ldpB As DataRow In pDGyCP.Tables("LDPB").Rows
                                LlenarRenglonesDeListasDePrecios(CInt(_ldpB("Lista")), CDec(_ldpB("Porcentaje")))
                            Next
                        End If
                    End If
                End If
            End If
        End If

        tcImpuestos.SelectTab(0)
        Me.Cursor = Cursors.Default
        Application.DoEvents()
        ' The tax-count textboxes were written while Cargando was True, so their handler did
        ' nothing. The lock is therefore set directly below from the mode alone.
        Cargando = False
        If (pProcesoDeOperacion = AgregandoRegistro Or pProcesoDeOperacion = ModificandoRegistro) Then
            ColumnasSoloLecturaLDP(False)
        Else
            ColumnasSoloLecturaLDP(True)
        End If
    End Sub
    ''' <summary>
    ''' Runs when a sale price (column 1) or a discount (column 5) has been edited. A row whose list
    ''' number is 0 or not numeric is handled as the base list: its own typed price is recalculated,
    ''' and the other lists can be cascaded from it. Any other row gets a new DiferenciaLDP measured
    ''' against the first row's price.
    ''' </summary>
    Private Sub CellEndEdit(ByVal Columna As Integer, ByVal Renglon As Integer)
        Dim _IdLDP As Integer = 0
        Dim _PrecioL0 As Decimal = Nothing
        Dim _PrecioLS As Decimal = Nothing
        Dim _DiferenciaG As Decimal = Nothing
        Dim _DiferenciaL As Decimal = Nothing
        Dim _Descuento As Decimal = Nothing
        If Columna = fg_PrecioDeVenta Or Columna = fg_PDescuento Then
            If IsNumeric(dgvListasDePrecios(0, Renglon).Value) Then
                _IdLDP = CInt(dgvListasDePrecios(0, Renglon).Value)
            End If
            If IsNumeric(dgvListasDePrecios(fg_PrecioDeVenta, Renglon).Value) Then
                ' The condition checks the edited row, but the value read is the first row's
                ' price, which serves as the reference for CalculaPrecioListaX.
                _PrecioL0 = CDec(dgvListasDePrecios(fg_PrecioDeVenta, 0).Value)
            End If
            If IsNumeric(dgvListasDePrecios(fg_PrecioDeVenta, Renglon).Value) Then
                _PrecioLS = CDec(dgvListasDePrecios(fg_PrecioDeVenta, Renglon).Value)
            End If
            If IsNumeric(dgvListasDePrecios(fg_DiferenciaGeneral, Renglon).Value) Then
                _DiferenciaG = CDec(dgvListasDePrecios(fg_DiferenciaGeneral, Renglon).Value)
            End If
            If IsNumeric(dgvListasDePrecios(fg_DiferenciaLDP, Renglon).Value) Then
                _DiferenciaL = CDec(dgvListasDePrecios(fg_DiferenciaLDP, Renglon).Value)
            End If
            If IsNumeric(dgvListasDePrecios(fg_PDescuento, Renglon).Value) Then
                _Descuento = CDec(dgvListasDePrecios(fg_PDescuento, Renglon).Value)
            End If
            If _IdLDP = 0 Then
                Dim _PorcUtilidad As Decimal = Nothing
                Dim _PVtaMenosDcto As Decimal = Nothing
                Dim _TotImpRet As Decimal = Nothing
                Dim _TotImpTra As Decimal = Nothing
                Dim _PrecioMenosImp As Decimal = Nothing
                Dim _Precio As Decimal = Nothing
                Dim _PrecioMN As Decimal = Nothing
                CalculaPrecioLista0(_IdLDP, pCostoUnitario, _PrecioLS, _DiferenciaG, _Descuento, pTipoCambio, Renglon, _DiferenciaL, _PorcUtilidad, _PVtaMenosDcto, _TotImpRet, _TotImpTra, _PrecioMenosImp, _Precio, _PrecioMN)
                ' CalculaPrecioLista0 never assigns DifL, so this writes back the value that was
                ' read from the cell.
                dgvListasDePrecios(fg_DiferenciaLDP, Renglon).Value = _DiferenciaL
                dgvListasDePrecios(fg_PUtilidad, Renglon).Value = Format(_PorcUtilidad, "###,###,###,##0.00####")
                dgvListasDePrecios(fg_PrecioMD, Renglon).Value = Format(_PVtaMenosDcto, "###,###,###,##0.00####")
                dgvListasDePrecios(fg_ImpRet, Renglon).Value = Format(_TotImpRet, "###,###,###,##0.00####")
                dgvListasDePrecios(fg_ImpTra, Renglon).Value = Format(_TotImpTra, "###,###,###,##0.00####")
                dgvListasDePrecios(fg_PrecioMI, Renglon).Value = Format(_PrecioMenosImp, "###,###,###,##0.00####")
                dgvListasDePrecios(fg_Precio, Renglon).Value = Format(_Precio, "###,###,###,##0.00####")
                dgvListasDePrecios(fg_PrecioMN, Renglon).Value = Format(_PrecioMN, "###,###,###,##0.00####")
                ' The default button is No, so pressing Enter keeps the other lists unchanged.
                If MsgBox("Desea actualizar en cascada?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "ACTUALIZAR EN CASCADA") = MsgBoxResult.Yes Then
                    ' The loop index is passed as the list number; CalcularEnCascada does not read
                    ' that argument. Rows are recalculated in grid order from row 1 onward.
                    For _rDgvLdP = 1 To dgvListasDePrecios.Rows.Count - 1
                        Dim _PLBase As Decimal = CDec(0)
                        _IdLDP = _rDgvLdP
                        _DiferenciaG = 0
                        _DiferenciaL = 0
                        _Descuento = 0
                        _PrecioLS = 0
                        _PorcUtilidad = Nothing
                        _PVtaMenosDcto = Nothing
                        _TotImpRet = Nothing
                        _TotImpTra = Nothing
                        _PrecioMenosImp = Nothing
                        _Precio = 0
                        _PrecioMN = 0
                        ' The test looks at the previous row, but the base is always row 0's
                        ' price, so lists are not chained. For example, with a base of 200, a row
                        ' with DiferenciaGeneral -5 gets 190 and a row with -10 gets 180, not 171.
                        If IsNumeric(dgvListasDePrecios(1, (_rDgvLdP - 1)).Value) Then
                            _PLBase = CDec(dgvListasDePrecios(1, 0).Value)
                        End If
                        If IsNumeric(dgvListasDePrecios(fg_DiferenciaGeneral, _rDgvLdP).Value) Then
                            _DiferenciaG = CDec(dgvListasDePrecios(fg_DiferenciaGeneral, _rDgvLdP).Value)
                        End If
                        If IsNumeric(dgvListasDePrecios(fg_DiferenciaLDP, _rDgvLdP).Value) Then
                            _DiferenciaL = CDec(dgvListasDePrecios(fg_DiferenciaLDP, _rDgvLdP).Value)
                        End If
                        If IsNumeric(dgvListasDePrecios(fg_PDescuento, _rDgvLdP).Value) Then
                            _Descuento = CDec(dgvListasDePrecios(fg_PDescuento, _rDgvLdP).Value)
                        End If
                        ' This path converts with pTipoCambio, while
                        ' ActualizaValoresPorCambioDeTipoDeMoneda uses ValorDeVenta from TdeMSAT.
                        CalcularEnCascada(_IdLDP, pCostoUnitario, _PLBase, _DiferenciaG, _DiferenciaL, _Descuento, pTipoCambio, _rDgvLdP, _PrecioLS, _PorcUtilidad, _PVtaMenosDcto, _TotImpRet, _TotImpTra, _PrecioMenosImp, _Precio, _PrecioMN)
                        dgvListasDePrecios(fg_PrecioDeVenta, _rDgvLdP).Value = Format(_PrecioLS, "###,###,###,##0.00####")
                        dgvListasDePrecios(fg_PUtilidad, _rDgvLdP).Value = Format(_PorcUtilidad, "###,###,###,##0.00####")
                        dgvListasDePrecios(fg_PrecioMD, _rDgvLdP).Value = Format(_PVtaMenosDcto, "###,###,###,##0.00####")
                        dgvListasDePrecios(fg_ImpRet, _rDgvLdP).Value = Format(_TotImpRet, "###,###,###,##0.00####")
                        dgvListasDePrecios(fg_ImpTra, _rDgvLdP).Value = Format(_TotImpTra, "###,###,###,##0.00####")
                        dgvListasDePrecios(fg_PrecioMI, _rDgvLdP).Value = Format(_PrecioMenosImp, "###,###,###,##0.00####")
                        dgvListasDePrecios(fg_Precio, _rDgvLdP).Value = Format(_Precio, "###,###,###,##0.00####")
                        dgvListasDePrecios(fg_PrecioMN, _rDgvLdP).Value = Format(_PrecioMN, "###,###,###,##0.00####")

                    Next
                End If
            Else
                ' A price typed on a non-base list redefines its difference from the base. For
                ' example, a base of 200 and a typed price of 180 give (180*100/200)-100 = -10.
                ' The difference is written back unformatted.
                _DiferenciaL = 0
                Dim _PorcUtilidad As Decimal = Nothing
                Dim _PVtaMenosDcto As Decimal = Nothing
                Dim _TotImpRet As Decimal = Nothing
                Dim _TotImpTra As Decimal = Nothing
                Dim _PrecioMenosImp As Decimal = Nothing
                Dim _Precio As Decimal = Nothing
                Dim _PrecioMN As Decimal = Nothing
                CalculaPrecioListaX(_IdLDP, pCostoUnitario, _PrecioL0, _PrecioLS, _DiferenciaG, _Descuento, pTipoCambio, Renglon, _DiferenciaL, _PorcUtilidad, _PVtaMenosDcto, _TotImpRet, _TotImpTra, _PrecioMenosImp, _Precio, _PrecioMN)
                dgvListasDePrecios(fg_DiferenciaLDP, Renglon).Value = _DiferenciaL
                dgvListasDePrecios(fg_PUtilidad, Renglon).Value = Format(_PorcUtilidad, "###,###,###,##0.00####")
                dgvListasDePrecios(fg_PrecioMD, Renglon).Value = Format(_PVtaMenosDcto, "###,###,###,##0.00####")
                dgvListasDePrecios(fg_ImpRet, Renglon).Value = Format(_TotImpRet, "###,###,###,##0.00####")
                dgvListasDePrecios(fg_ImpTra, Renglon).Value = Format(_TotImpTra, "###,###,###,##0.00####")
                dgvListasDePrecios(fg_PrecioMI, Renglon).Value = Format(_PrecioMenosImp, "###,###,###,##0.00####")
                dgvListasDePrecios(fg_Precio, Renglon).Value = Format(_Precio, "###,###,###,##0.00####")
                dgvListasDePrecios(fg_PrecioMN, Renglon).Value = Format(_PrecioMN, "###,###,###,##0.00####")
            End If
        End If
        If Not Cargando Then
            pDatosModificados = True
            RaiseEvent InformacionModificada()
        End If
    End Sub
    ''' <summary>
    ''' Recalculates only the two tax columns, taking the after-discount price already in fg_Precio
    ''' and the current selection arrays. When the base row is given, every row is refreshed.
    ''' Amounts here are formatted with exactly two decimals.
    ''' </summary>
    Private Sub CalcularImpuestos(ByVal Columna As Integer, ByVal Renglon As Integer)
        Dim _idLDP As Integer = 0
        Dim _PrecioDeVenta As Decimal = Nothing
        Dim _PrecioDeVentaMN As Decimal = Nothing
        Dim _TipoDeCambio As Decimal = Nothing
        If pDGyCP.Tables.Contains("TdeMSAT") Then
            Dim _fcmb() As DataRow = Nothing
            _fcmb = pDGyCP.Tables("TdeMSAT").Select("Moneda = '" & pMoneda.Trim & "'")
            If _fcmb.Length > 0 Then
                _TipoDeCambio = _fcmb(0).Item("ValorDeVenta")
            End If
        End If
        If Columna = fg_PrecioDeVenta Or Columna = fg_PDescuento Then
            If IsNumeric(dgvListasDePrecios(0, Renglon).Value) Then
                _idLDP = CInt(dgvListasDePrecios(0, Renglon).Value)
            End If
            If IsNumeric(dgvListasDePrecios(fg_Precio, Renglon).Value) Then
                _PrecioDeVenta = CDec(dgvListasDePrecios(fg_Precio, Renglon).Value)
            End If
            If IsNumeric(dgvListasDePrecios(fg_PrecioMN, Renglon).Value) Then
                _PrecioDeVentaMN = CDec(dgvListasDePrecios(fg_PrecioMN, Renglon).Value)
            End If
            If _idLDP = 0 Then
                Dim _ImpRetA As Decimal = Nothing
                Dim _ImpTraA As Decimal = Nothing
                _ImpRetA = CalculaImpuestosRetenidos(_PrecioDeVenta)
                _ImpTraA = CalculaImpuestosTrasladados(_PrecioDeVenta)
                dgvListasDePrecios(fg_ImpRet, Renglon).Value = Format(_ImpRetA, "###,###,###,##0.00")
                dgvListasDePrecios(fg_ImpTra, Renglon).Value = Format(_ImpTraA, "###,###,###,##0.00")

                ' Each row is reset first, so a row whose fg_Precio is not numeric shows zero
                ' taxes.
                For _i = 1 To dgvListasDePrecios.Rows.Count - 1
                    _PrecioDeVenta = Nothing
                    _ImpRetA = Nothing
                    _ImpTraA = Nothing
                    If IsNumeric(dgvListasDePrecios(0, _i).Value) Then
                        _idLDP = CInt(dgvListasDePrecios(0, _i).Value)
                    End If
                    If IsNumeric(dgvListasDePrecios(fg_Precio, _i).Value) Then
                        _PrecioDeVenta = CDec(dgvListasDePrecios(fg_Precio, _i).Value)
                    End If
                    _ImpRetA = CalculaImpuestosRetenidos(_PrecioDeVenta)
                    _ImpTraA = CalculaImpuestosTrasladados(_PrecioDeVenta)
                    dgvListasDePrecios(fg_ImpRet, _i).Value = Format(_ImpRetA, "###,###,###,##0.00")
                    dgvListasDePrecios(fg_ImpTra, _i).Value = Format(_ImpTraA, "###,###,###,##0.00")
                Next
            Else
                Dim _ImpRetA As Decimal = Nothing
                Dim _ImpTraA As Decimal = Nothing
                _ImpRetA = CalculaImpuestosRetenidos(_PrecioDeVenta)
                _ImpTraA = CalculaImpuestosTrasladados(_PrecioDeVenta)
                dgvListasDePrecios(fg_ImpRet, Renglon).Value = Format(_ImpRetA, "###,###,###,##0.00")
                dgvListasDePrecios(fg_ImpTra, Renglon).Value = Format(_ImpTraA, "###,###,###,##0.00")
            End If
        End If
        If Not Cargando Then
            pDatosModificados = True
            RaiseEvent InformacionModificada()
        End If
    End Sub
    ''' <summary>
    ''' Locks or unlocks only the columns a user may type in. The calculated columns and both
    ''' difference columns keep whatever read-only setting the designer gave them.
    ''' </summary>
    Private Sub ColumnasSoloLecturaLDP(ByVal SoloLectura As Boolean)
        dgvListasDePrecios.Columns(fg_PrecioDeVenta).ReadOnly = SoloLectura
        dgvListasDePrecios.Columns(fg_PDescuento).ReadOnly = SoloLectura
        dgvListasDePrecios.Columns(fg_AgotarExistencias).ReadOnly = SoloLectura
        dgvListasDePrecios.Columns(fg_FechaInicio).ReadOnly = SoloLectura
        dgvListasDePrecios.Columns(fg_FechaFin).ReadOnly = SoloLectura
        dgvListasDePrecios.Columns(fg_MostrarEnVentas).ReadOnly = SoloLectura
        dgvListasDePrecios.Columns(fg_CantidadInicial).ReadOnly = SoloLectura
        dgvListasDePrecios.Columns(fg_CantidadFinal).ReadOnly = SoloLectura

    End Sub
    ''' <summary>
    ''' Recomputes the markup from each row's fg_Precio with the new cost. The guard requires more
    ''' than one row, so a grid with a single row is not updated. The value is stored unformatted.
    ''' </summary>
    Private Sub CostoUnitario_TextChanged()
        If Not Cargando Then
            If dgvListasDePrecios.Rows.Count > 1 Then
                For _i = 0 To dgvListasDePrecios.Rows.Count - 1
                    dgvListasDePrecios(fg_PUtilidad, _i).Value = CalculaPorcentajeDeUtilidad(pCostoUnitario, CDec(dgvListasDePrecios(fg_Precio, _i).Value))
                Next

            End If
        End If
    End Sub
    Private Sub HabilitarControles(ByVal Habilitar As Boolean)
        dgvImpRet.Enabled = Habilitar
        dgvImpTra.Enabled = Habilitar
        tcImpuestos.Enabled = Habilitar
        dgvListasDePrecios.Enabled = Habilitar
    End Sub

    ''' <summary>
    ''' Must run after DGyCP is assigned and before any product is loaded. It rebuilds both tax
    ''' grids, empties the price grid and clears the error state, all with Cargando held True.
    ''' </summary>
    Public Sub InicializarControl()
        Cargando = True

        LlenarGridsDeImpuestos()
        ObtenerMonedaPredeterminada()

        dgvListasDePrecios.DataSource = Nothing
        dgvListasDePrecios.Rows.Clear()
        pCodigoDeError = ""
        pMensajeDeError = ""
        dgvListasDePrecios.Visible = True
        tcImpuestos.SelectTab(0)
        Cargando = False
    End Sub
    ''' <summary>
    ''' Both counters start at 0. When a tax table is absent, its grid gets one blank row and is
    ''' disabled; when the table exists but has no rows, the grid is left empty.
    ''' </summary>
    Private Sub LlenarGridsDeImpuestos()
        dgvImpRet.Rows.Clear()
        dgvImpTra.Rows.Clear()
        tbTotImpRet.Text = 0
        tbTotImpTra.Text = 0

        If pDGyCP.Tables.Contains("ImpRetSAT") Then
            If pDGyCP.Tables("ImpRetSAT").Rows.Count > 0 Then
                LlenarDGVImpRet()
            End If
        Else
            With dgvImpRet
                ' The array has ten string slots, one per grid column.
                Dim varRen(9) As String : .Rows.Add(varRen)
                dgvImpRet(0, 0).Value = ""
                dgvImpRet(1, 0).Value = ""
                dgvImpRet(3, 0).Value = ""
                dgvImpRet(4, 0).Value = ""
                dgvImpRet(5, 0).Value = "0"
                dgvImpRet(6, 0).Value = "0"
                dgvImpRet(7, 0).Value = ""
                dgvImpRet(8, 0).Value = ""
            End With
            tbTotImpRet.Text = Format(0, "###,###,###,##0.00")
            dgvImpRet.Enabled = False

        End If
        If pDGyCP.Tables.Contains("ImpTraSAT") Then
            If pDGyCP.Tables("ImpTraSAT").Rows.Count > 0 Then
                LlenarDGVImpTra()
            End If
        Else
            With dgvImpTra
                Dim varRen(9) As String : .Rows.Add(varRen)
                dgvImpTra(0, 0).Value = ""
                dgvImpTra(1, 0).Value = ""
                dgvImpTra(3, 0).Value = ""
                dgvImpTra(4, 0).Value = ""
                dgvImpTra(5, 0).Value = "0"
                dgvImpTra(6, 0).Value = "0"
                dgvImpTra(7, 0).Value = ""
                dgvImpTra(8, 0).Value = ""
            End With
            tbTotImpTra.Text = Format(0, "###,###,###,##0.00")
            dgvImpTra.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' The grid is hidden and disabled while it fills, then shown and enabled again. Every row
    ''' starts unticked, and all cells receive trimmed text, so later numeric use depends on
    ''' implicit conversion.
    ''' </summary>
    Private Sub LlenarDGVImpRet()
        Dim _NumReg As Integer = 0
        dgvImpRet.Visible = False
        dgvImpRet.Rows.Clear()
        dgvImpRet.DataSource = Nothing
        dgvImpRet.Enabled = False

        For Each _impSAT As DataRow In pDGyCP.Tables("ImpRetSAT").Rows

            With dgvImpRet
                Dim varRen(9) As String : .Rows.Add(varRen)
                dgvImpRet(0, _NumReg).Value = _impSAT("Impuesto").ToString.Trim
                dgvImpRet(1, _NumReg).Value = _impSAT("Porcentaje").ToString.Trim
                dgvImpRet(2, _NumReg).Value = False
                dgvImpRet(3, _NumReg).Value = _impSAT("Descripcion").ToString.Trim
                dgvImpRet(4, _NumReg).Value = _impSAT("RangoOFijo").ToString.Trim
                dgvImpRet(5, _NumReg).Value = _impSAT("ValorMinimo").ToString.Trim
                dgvImpRet(6, _NumReg).Value = _impSAT("ValorMaximo").ToString.Trim
                dgvImpRet(7, _NumReg).Value = _impSAT("Factor").ToString.Trim
                dgvImpRet(8, _NumReg).Value = _impSAT("LocalOFederal").ToString.Trim
            End With

            _NumReg += 1
        Next
        dgvImpRet.Enabled = True
        dgvImpRet.Visible = True
    End Sub
    Private Sub LlenarDGVImpTra()
        Dim _NumReg As Integer = 0
        dgvImpTra.Visible = False
        dgvImpTra.Rows.Clear()
        dgvImpTra.DataSource = Nothing
        dgvImpTra.Enabled = False

        For Each _impSAT As DataRow In pDGyCP.Tables("ImpTraSAT").Rows

            With dgvImpTra
                Dim varRen(9) As String : .Rows.Add(varRen)
                dgvImpTra(0, _NumReg).Value = _impSAT("Impuesto").ToString.Trim
                dgvImpTra(1, _NumReg).Value = _impSAT("Porcentaje").ToString.Trim
                dgvImpTra(2, _NumReg).Value = False
                dgvImpTra(3, _NumReg).Value = _impSAT("Descripcion").ToString.Trim
                dgvImpTra(4, _NumReg).Value = _impSAT("RangoOFijo").ToString.Trim
                dgvImpTra(5, _NumReg).Value = _impSAT("ValorMinimo").ToString.Trim
                dgvImpTra(6, _NumReg).Value = _impSAT("ValorMaximo").ToString.Trim
                dgvImpTra(7, _NumReg).Value = _impSAT("Factor").ToString.Trim
                dgvImpTra(8, _NumReg).Value = _impSAT("LocalOFederal").ToString.Trim
            End With

            _NumReg += 1
        Next
        dgvImpTra.Enabled = True
        dgvImpTra.Visible = True
    End Sub

    ''' <summary>
    ''' Adds one template row for a list: the list number, the template percentage as
    ''' DiferenciaGeneral, zero prices and amounts, no dates, and unticked flags.
    ''' </summary>
    Private Sub LlenarRenglonesDeListasDePrecios(ByVal ListaDePrecios As Integer, ByVal Porcentaje As Decimal)

        Dim objDGVLDP(19) As Object
        dgvListasDePrecios.Rows.Add(objDGVLDP)
        dgvListasDePrecios(fg_Lista, dgvListasDePrecios.Rows.Count - 1).Value = ListaDePrecios
        dgvListasDePrecios(fg_PrecioDeVenta, dgvListasDePrecios.Rows.Count - 1).Value = 0
        dgvListasDePrecios(fg_DiferenciaGeneral, dgvListasDePrecios.Rows.Count - 1).Value = Porcentaje
        dgvListasDePrecios(fg_DiferenciaLDP, dgvListasDePrecios.Rows.Count - 1).Value = 0
        dgvListasDePrecios(fg_PUtilidad, dgvListasDePrecios.Rows.Count - 1).Value = 0
        dgvListasDePrecios(fg_PDescuento, dgvListasDePrecios.Rows.Count - 1).Value = 0
        dgvListasDePrecios(fg_PrecioMD, dgvListasDePrecios.Rows.Count - 1).Value = 0
        dgvListasDePrecios(fg_ImpRet, dgvListasDePrecios.Rows.Count - 1).Value = 0
        dgvListasDePrecios(fg_ImpTra, dgvListasDePrecios.Rows.Count - 1).Value = 0
        dgvListasDePrecios(fg_Precio, dgvListasDePrecios.Rows.Count - 1).Value = 0

        dgvListasDePrecios(fg_PrecioMN, dgvListasDePrecios.Rows.Count - 1).Value = 0
        dgvListasDePrecios(fg_AgotarExistencias, dgvListasDePrecios.Rows.Count - 1).Value = False
        dgvListasDePrecios(fg_FechaInicio, dgvListasDePrecios.Rows.Count - 1).Value = Nothing
        dgvListasDePrecios(fg_FechaFin, dgvListasDePrecios.Rows.Count - 1).Value = Nothing
        dgvListasDePrecios(fg_ValorEnPuntos, dgvListasDePrecios.Rows.Count - 1).Value = 0
        dgvListasDePrecios(fg_MostrarEnVentas, dgvListasDePrecios.Rows.Count - 1).Value = False
        dgvListasDePrecios(fg_CantidadInicial, dgvListasDePrecios.Rows.Count - 1).Value = 0
        dgvListasDePrecios(fg_CantidadFinal, dgvListasDePrecios.Rows.Count - 1).Value = 0
    End Sub
    ''' <summary>
    ''' Ticks the withheld tax stored for the product. Only the first record returned is read, and
    ''' only the first grid row whose key (cell 0) and percentage (cell 1) match it is ticked. The
    ''' arrays are sized to that grid row's index, so a match in row 2 gives arrays of length 3,
    ''' with slots 0 and 1 left at defaults (rate 0, not included). CalculaImpuestosRetenidos adds
    ''' nothing for those default slots.
    ''' </summary>
    Private Sub MarcarImpRetDelProducto()
        Dim _mur As OleDbDataReader = Nothing
        Dim _impSel As Decimal = 0
        ' Counting resumes from the figure already in the textbox, which InicializarControl sets
        ' to 0.
        If IsNumeric(tbTotImpRet.Text) Then
            _impSel = CDec(tbTotImpRet.Text)
        End If

        If dgvImpRet.RowCount > 0 Then
            If pUsarProducto Then
                If pUsarIdCompraE > 0 And pUsarIdCompraD > 0 Then
                    _mur = oMantImpuestos.ConsultaImpuestosPorIdCompraEyDListaTDI(pBaseDeDatos, pServidor, pUsarIdCompraE, pUsarIdCompraD, 0, "R")
                End If
                If _mur.HasRows Then
                    _mur.Read()
                    For _i = 0 To dgvImpRet.RowCount - 1
                        If dgvImpRet(0, _i).Value = _mur.Item("ClaveImpuesto") And
                        dgvImpRet(1, _i).Value = _mur.Item("LlaveToC") Then
                            dgvImpRet(2, _i).Value = True
                            ReDim Preserve ArrImpIR(_i)
                            ReDim Preserve ArrPorIR(_i)
                            ReDim Preserve ArrIIIR(_i)
                            ReDim Preserve ArrDesIR(_i)
                            ReDim Preserve ArrROFIR(_i)
                            ReDim Preserve ArrVMinIR(_i)
                            ReDim Preserve ArrVMaxIR(_i)
                            ReDim Preserve ArrFacIR(_i)
                            ReDim Preserve ArrLOFIR(_i)
                            ArrImpIR(_i) = dgvImpRet(0, _i).Value()
                            ArrPorIR(_i) = dgvImpRet(1, _i).Value
                            ArrIIIR(_i) = dgvImpRet(2, _i).Value
                            ArrDesIR(_i) = dgvImpRet(3, _i).Value
                            ArrROFIR(_i) = dgvImpRet(4, _i).Value
                            ArrVMinIR(_i) = dgvImpRet(5, _i).Value
                            ArrVMaxIR(_i) = dgvImpRet(6, _i).Value
                            ArrFacIR(_i) = dgvImpRet(7, _i).Value
                            ArrLOFIR(_i) = dgvImpRet(8, _i).Value

                            _impSel += 1
                            Exit For
                        End If
                    Next
                End If
                _mur.Close()
            Else
                If pIdCompraE > 0 And pIdCompraD > 0 Then
                    _mur = oMantImpuestos.ConsultaImpuestosPorIdCompraEyDListaTDI(pBaseDeDatos, pServidor, pIdCompraE, pIdCompraD, 0, "R")
                End If
                If _mur.HasRows Then
                    _mur.Read()
                    For _i = 0 To dgvImpRet.RowCount - 1
                        If dgvImpRet(0, _i).Value = _mur.Item("ClaveImpuesto") And
                        dgvImpRet(1, _i).Value = _mur.Item("LlaveToC") Then
                            dgvImpRet(2, _i).Value = True
                            ReDim Preserve ArrImpIR(_i)
                            ReDim Preserve ArrPorIR(_i)
                            ReDim Preserve ArrIIIR(_i)
                            ReDim Preserve ArrDesIR(_i)
                            ReDim Preserve ArrROFIR(_i)
                            ReDim Preserve ArrVMinIR(_i)
                            ReDim Preserve ArrVMaxIR(_i)
                            ReDim Preserve ArrFacIR(_i)
                            ReDim Preserve ArrLOFIR(_i)
                            ArrImpIR(_i) = dgvImpRet(0, _i).Value()
                            ArrPorIR(_i) = dgvImpRet(1, _i).Value
                            ArrIIIR(_i) = dgvImpRet(2, _i).Value
                            ArrDesIR(_i) = dgvImpRet(3, _i).Value
                            ArrROFIR(_i) = dgvImpRet(4, _i).Value
                            ArrVMinIR(_i) = dgvImpRet(5, _i).Value
                            ArrVMaxIR(_i) = dgvImpRet(6, _i).Value
                            ArrFacIR(_i) = dgvImpRet(7, _i).Value
                            ArrLOFIR(_i) = dgvImpRet(8, _i).Value
                            _impSel += 1
                            Exit For
                        End If
                    Next
                End If
                _mur.Close()
            End If
        End If
        ' Writing the count does not fire the lock logic, because Cargando is still True during
        ' loading.
        tbTotImpRet.Text = _impSel
    End Sub
    ''' <summary>
    ''' Ticks every grid row that matches any stored transferred tax, comparing key (cell 0) and
    ''' ValorMaximo (cell 6). Each match is appended at index _impSel, so the arrays stay compact
    ''' when counting starts from 0. For example, stored IVA 16 and IEPS 8 records give arrays of
    ''' length 2. There is no early exit, so two grid rows that match the same record are both
    ''' ticked.
    ''' </summary>
    Private Sub MarcarImpTraDelProducto()
        Dim _mur As OleDbDataReader = Nothing
        Dim _impSel As Decimal = 0
        If IsNumeric(tbTotImpTra.Text) Then
            _impSel = CDec(tbTotImpTra.Text)
        End If

        If dgvImpTra.RowCount > 0 Then
            If pUsarProducto Then
                If pUsarIdCompraE > 0 And pUsarIdCompraD > 0 Then
                    _mur = oMantImpuestos.ConsultaImpuestosPorIdCompraEyDListaTDI(pBaseDeDatos, pServidor, pUsarIdCompraE, pUsarIdCompraD, 0, "T")
                End If
                If _mur.HasRows Then
                    Do While _mur.Read()
                        For _i = 0 To dgvImpTra.RowCount - 1
                            If dgvImpTra(0, _i).Value = _mur.Item("ClaveImpuesto") And
                                dgvImpTra(6, _i).Value = _mur.Item("ValorMaximo") Then
                                dgvImpTra(2, _i).Value = True
                                ReDim Preserve ArrImpIT(Convert.ToInt32(_impSel))
                                ReDim Preserve ArrPorIT(Convert.ToInt32(_impSel))
                                ReDim Preserve ArrIIIT(Convert.ToInt32(_impSel))
                                ReDim Preserve ArrDesIT(Convert.ToInt32(_impSel))
                                ReDim Preserve ArrROFIT(Convert.ToInt32(_impSel))
                                ReDim Preserve ArrVMinIT(Convert.ToInt32(_impSel))
                                ReDim Preserve ArrVMaxIT(Convert.ToInt32(_impSel))
                                ReDim Preserve ArrFacIT(Convert.ToInt32(_impSel))
                                ReDim Preserve ArrLOFIT(Convert.ToInt32(_impSel))
                                ArrImpIT(Convert.ToInt32(_impSel)) = dgvImpTra(0, _i).Value()
                                ArrPorIT(Convert.ToInt32(_impSel)) = dgvImpTra(1, _i).Value
                                ArrIIIT(Convert.ToInt32(_impSel)) = dgvImpTra(2, _i).Value
                                ArrDesIT(Convert.ToInt32(_impSel)) = dgvImpTra(3, _i).Value
                                ArrROFIT(Convert.ToInt32(_impSel)) = dgvImpTra(4, _i).Value
                                ArrVMinIT(Convert.ToInt32(_impSel)) = dgvImpTra(5, _i).Value
                                ArrVMaxIT(Convert.ToInt32(_impSel)) = dgvImpTra(6, _i).Value
                                ArrFacIT(Convert.ToInt32(_impSel)) = dgvImpTra(7, _i).Value
                                ArrLOFIT(Convert.ToInt32(_impSel)) = dgvImpTra(8, _i).Value
                                _impSel += 1

                            End If
                        Next
                    Loop
                End If
                _mur.Close()
            Else
                If pIdCompraE > 0 And pIdCompraD > 0 Then
                    _mur = oMantImpuestos.ConsultaImpuestosPorIdCompraEyDListaTDI(pBaseDeDatos, pServidor, pIdCompraE, pIdCompraD, 0, "T")
                End If
                If _mur.HasRows Then
                    Do While _mur.Read()
                        For _i = 0 To dgvImpTra.RowCount - 1
                            If dgvImpTra(0, _i).Value = _mur.Item("ClaveImpuesto") And
                                dgvImpTra(6, _i).Value = _mur.Item("ValorMaximo") Then
                                dgvImpTra(2, _i).Value = True
                                ReDim Preserve ArrImpIT(Convert.ToInt32(_impSel))
                                ReDim Preserve ArrPorIT(Convert.ToInt32(_impSel))
                                ReDim Preserve ArrIIIT(Convert.ToInt32(_impSel))
                                ReDim Preserve ArrDesIT(Convert.ToInt32(_impSel))
                                ReDim Preserve ArrROFIT(Convert.ToInt32(_impSel))
                                ReDim Preserve ArrVMinIT(Convert.ToInt32(_impSel))
                                ReDim Preserve ArrVMaxIT(Convert.ToInt32(_impSel))
                                ReDim Preserve ArrFacIT(Convert.ToInt32(_impSel))
                                ReDim Preserve ArrLOFIT(Convert.ToInt32(_impSel))
                                ArrImpIT(Convert.ToInt32(_impSel)) = dgvImpTra(0, _i).Value()
                                ArrPorIT(Convert.ToInt32(_impSel)) = dgvImpTra(1, _i).Value
                                ArrIIIT(Convert.ToInt32(_impSel)) = dgvImpTra(2, _i).Value
                                ArrDesIT(Convert.ToInt32(_impSel)) = dgvImpTra(3, _i).Value
                                ArrROFIT(Convert.ToInt32(_impSel)) = dgvImpTra(4, _i).Value
                                ArrVMinIT(Convert.ToInt32(_impSel)) = dgvImpTra(5, _i).Value
                                ArrVMaxIT(Convert.ToInt32(_impSel)) = dgvImpTra(6, _i).Value
                                ArrFacIT(Convert.ToInt32(_impSel)) = dgvImpTra(7, _i).Value
                                ArrLOFIT(Convert.ToInt32(_impSel)) = dgvImpTra(8, _i).Value
                                _impSel += 1

                            End If
                        Next
                    Loop
                End If
                _mur.Close()
            End If
        End If
        tbTotImpTra.Text = _impSel
    End Sub

    ''' <summary>
    ''' Rebuilds both sets of parallel arrays from the ticked rows, in grid order. The first ReDim
    ''' Preserve in each set resizes to one element, so the final length always equals the number of
    ''' ticks, and stale entries from a longer earlier selection are dropped. With no ticks, the set
    ''' becomes Nothing.
    ''' </summary>
    Private Sub ObtenerImpuestosSeleccionados()
        Dim _c As Integer = 0
        ' OBTENEMOS LOS IMPUESTOS que SE HAN SELECCIONADO para el producto
        ' PRIMERO IMPUESTOS RETENIOS
        For _i = 0 To dgvImpRet.Rows.Count - 1
            If dgvImpRet(2, _i).Value = True Then
                ReDim Preserve ArrImpIR(_c)
                ReDim Preserve ArrPorIR(_c)
                ReDim Preserve ArrIIIR(_c)
                ReDim Preserve ArrDesIR(_c)
                ReDim Preserve ArrROFIR(_c)
                ReDim Preserve ArrVMinIR(_c)
                ReDim Preserve ArrVMaxIR(_c)
                ReDim Preserve ArrFacIR(_c)
                ReDim Preserve ArrLOFIR(_c)
                ArrImpIR(_c) = dgvImpRet(0, _i).Value()
                ArrPorIR(_c) = dgvImpRet(1, _i).Value
                ArrIIIR(_c) = dgvImpRet(2, _i).Value
                ArrDesIR(_c) = dgvImpRet(3, _i).Value
                ArrROFIR(_c) = dgvImpRet(4, _i).Value
                ArrVMinIR(_c) = dgvImpRet(5, _i).Value
                ArrVMaxIR(_c) = dgvImpRet(6, _i).Value
                ArrFacIR(_c) = dgvImpRet(7, _i).Value
                ArrLOFIR(_c) = dgvImpRet(8, _i).Value
                _c += 1
            End If
        Next
        If _c = 0 Then
            ArrImpIR = Nothing
            ArrPorIR = Nothing
            ArrIIIR = Nothing
            ArrDesIR = Nothing
            ArrROFIR = Nothing
            ArrVMinIR = Nothing
            ArrVMaxIR = Nothing
            ArrFacIR = Nothing
            ArrLOFIR = Nothing
        End If
        _c = 0
        For _i = 0 To dgvImpTra.Rows.Count - 1
            If dgvImpTra(2, _i).Value = True Then
                ReDim Preserve ArrImpIT(_c)
                ReDim Preserve ArrPorIT(_c)
                ReDim Preserve ArrIIIT(_c)
                ReDim Preserve ArrDesIT(_c)
                ReDim Preserve ArrROFIT(_c)
                ReDim Preserve ArrVMinIT(_c)
                ReDim Preserve ArrVMaxIT(_c)
                ReDim Preserve ArrFacIT(_c)
                ReDim Preserve ArrLOFIT(_c)
                ArrImpIT(_c) = dgvImpTra(0, _i).Value()
                ArrPorIT(_c) = dgvImpTra(1, _i).Value
                ArrIIIT(_c) = dgvImpTra(2, _i).Value
                ArrDesIT(_c) = dgvImpTra(3, _i).Value
                ArrROFIT(_c) = dgvImpTra(4, _i).Value
                ArrVMinIT(_c) = dgvImpTra(5, _i).Value
                ArrVMaxIT(_c) = dgvImpTra(6, _i).Value
                ArrFacIT(_c) = dgvImpTra(7, _i).Value
                ArrLOFIT(_c) = dgvImpTra(8, _i).Value
                _c += 1
            End If
        Next
        If _c = 0 Then
            ArrImpIT = Nothing
            ArrPorIT = Nothing
            ArrIIIT = Nothing
            ArrDesIT = Nothing
            ArrROFIT = Nothing
            ArrVMinIT = Nothing
            ArrVMaxIT = Nothing
            ArrFacIT = Nothing
            ArrLOFIT = Nothing
        End If

        If Not Cargando Then
            pDatosModificados = True
            RaiseEvent InformacionModificada()
        End If
    End Sub

    ''' <summary>
    ''' Save pass. For each price row it gathers the list, price, discount, validity, points and
    ''' quantity range, loads them into a clsRegistrarProductoSP under pIdCompraE/pIdCompraD with
    ''' the current rate arrays, and shows the list number on the label while it works. It then
    ''' rebuilds pArrImpRet and pArrImpTra from the selection arrays.
    ''' </summary>
    Private Sub RegistrarInformacion()
        Dim _objProd As clsRWProductosJALRENOR.clsRegistrarProductoSP
        Dim _Lista As Integer = 0
        Dim _PrecioDeVenta As Decimal = Nothing
        Dim _Descuento As Decimal = Nothing
        Dim _HastaAgotarExistencias As Boolean = False
        Dim _FechaInicio As Object = Nothing
        Dim _FechaFin As Object = Nothing
        Dim _ValorEnPuntos As Decimal = Nothing
        Dim _CantidadInicial As Decimal = Nothing
        Dim _CantidadFinal As Decimal = Nothing
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        For _i = 0 To dgvListasDePrecios.Rows.Count - 1
            _Lista = 0
            _PrecioDeVenta = Nothing
            _Descuento = Nothing
            _HastaAgotarExistencias = False
            _FechaInicio = Nothing
            _FechaFin = Nothing
            _ValorEnPuntos = Nothing
            _CantidadInicial = Nothing
            _CantidadFinal = Nothing
            If IsNumeric(dgvListasDePrecios(fg_Lista, _i).Value) Then
                _Lista = CInt(dgvListasDePrecios(fg_Lista, _i).Value)
            End If
            lblMensaje.BackColor = Color.Yellow
            lblMensaje.ForeColor = Color.Blue
            lblMensaje.Text = "ACTUALIZANDO LISTA " & _Lista
            Application.DoEvents()
            If IsNumeric(dgvListasDePrecios(fg_PrecioDeVenta, _i).Value) Then
                _PrecioDeVenta = CDec(dgvListasDePrecios(fg_PrecioDeVenta, _i).Value)
            End If
            If IsNumeric(dgvListasDePrecios(fg_PDescuento, _i).Value) Then
                _Descuento = CDec(dgvListasDePrecios(fg_PDescuento, _i).Value)
            End If
            ' "Until stock runs out" drops both validity dates; otherwise the dates come straight
            ' from the grid cells.
            If dgvListasDePrecios(fg_AgotarExistencias, _i).Value = True Then
                _HastaAgotarExistencias = True
                _FechaInicio = Nothing
                _FechaFin = Nothing
            Else
                _HastaAgotarExistencias = False
                _FechaInicio = dgvListasDePrecios(fg_FechaInicio, _i).Value
                _FechaFin = dgvListasDePrecios(fg_FechaFin, _i).Value
            End If
            ' A start value that is not a date, or whose year is before 2020, clears the end date;
            ' the start value itself passes on unchanged. For example, a start of 2019 with an end
            ' of 2025 sends a start of 2019 and no end.
            If IsDate(_FechaInicio) Then
                If DatePart("yyyy", _FechaInicio) < 2020 Then
                    _FechaFin = Nothing
                End If
            Else
                _FechaFin = Nothing
            End If
            If IsDate(_FechaFin) Then
                If DatePart("yyyy", _FechaFin) < 2020 Then
                    _FechaFin = Nothing
                End If
            Else
                _FechaFin = Nothing
            End If
            If IsNumeric(dgvListasDePrecios(fg_ValorEnPuntos, _i).Value) Then
                _ValorEnPuntos = CDec(dgvListasDePrecios(fg_ValorEnPuntos, _i).Value)
            End If
            If IsNumeric(dgvListasDePrecios(fg_CantidadInicial, _i).Value) Then
                _CantidadInicial = CDec(dgvListasDePrecios(fg_CantidadInicial, _i).Value)
            End If
            If IsNumeric(dgvListasDePrecios(fg_CantidadFinal, _i).Value) Then
                _CantidadFinal = CDec(dgvListasDePrecios(fg_CantidadFinal, _i).Value)
            End If
            _objProd = New clsRWProductosJALRENOR.clsRegistrarProductoSP
            With _objProd
                .BDD = pBaseDeDatos
                .SVR = pServidor
                .IdCompraE = pIdCompraE
                .IdCompraD = pIdCompraD
                .Lista = _Lista
                .PrecioDeVenta = _PrecioDeVenta
                .Moneda = pMoneda
                .TipoCambio = pTipoCambio
                .Descuento = _Descuento
                .HastaAgotarExistencias = _HastaAgotarExistencias
                .FechaInicio = _FechaInicio
                .FechaFin = _FechaFin
                .ValorEnPuntos = _ValorEnPuntos
                .CantidadInicialParaPrecio = _CantidadInicial
                .CantidadFinalParaPrecio = _CantidadFinal
                .ArrPorIR = ArrPorIR
                .ArrPorIT = ArrPorIT
                .RegrabarRegistro = True
            End With
            lblMensaje.BackColor = SystemColors.Control
            lblMensaje.ForeColor = SystemColors.ControlText
            lblMensaje.Text = ""
            Application.DoEvents()

        Next

        ' Rebuilt from scratch on every save. Only entries with a rate above 0 and the included
        ' flag set are added, so the default slots MarcarImpRetDelProducto can leave are skipped.
        pArrImpRet = Nothing

        If Not IsNothing(ArrPorIR) Then
            For _i = 0 To UBound(ArrPorIR)
                Dim _existe As Integer = 0
                If IsNumeric(ArrPorIR(_i)) Then
                    If ArrPorIR(_i) > 0 Then
                        If ArrIIIR(_i) Then
                            If IsNothing(pArrImpRet) Then
                                ' Only the last dimension can grow with ReDim Preserve, so the
                                ' eight fields are the first index and the entries are the second.
                                ReDim pArrImpRet(7, 0)
                            Else
                                ReDim Preserve pArrImpRet(7, UBound(pArrImpRet, 2) + 1)
                            End If
                            ' Fields per entry: 0 IdCompraD, 1 unit cost, 2 tax key, 3 factor, 4
                            ' rate from ValorMaximo, 5 tax amount (0 for withheld), 6 empty text,
                            ' 7 percentage.
                            pArrImpRet(0, UBound(pArrImpRet, 2)) = pIdCompraD
                            pArrImpRet(1, UBound(pArrImpRet, 2)) = pCostoUnitario
                            pArrImpRet(2, UBound(pArrImpRet, 2)) = ArrImpIR(_i)
                            pArrImpRet(3, UBound(pArrImpRet, 2)) = ArrFacIR(_i)
                            pArrImpRet(4, UBound(pArrImpRet, 2)) = ArrVMaxIR(_i)
                            pArrImpRet(5, UBound(pArrImpRet, 2)) = 0
                            pArrImpRet(6, UBound(pArrImpRet, 2)) = ""
                            pArrImpRet(7, UBound(pArrImpRet, 2)) = ArrPorIR(_i)
                        End If
                    End If
                End If
            Next
        End If

        pArrImpTra = Nothing

        If Not IsNothing(ArrPorIT) Then
            For _i = 0 To UBound(ArrPorIT)
                Dim _existe As Integer = 0
                If IsNumeric(ArrPorIT(_i)) Then
                    If ArrPorIT(_i) > 0 Then
                        If ArrIIIT(_i) Then
                            If IsNothing(pArrImpTra) Then
                                ReDim pArrImpTra(7, 0)
                            Else
                                ReDim Preserve pArrImpTra(7, UBound(pArrImpTra, 2) + 1)
                            End If
                            pArrImpTra(0, UBound(pArrImpTra, 2)) = pIdCompraD
                            pArrImpTra(1, UBound(pArrImpTra, 2)) = pCostoUnitario
                            pArrImpTra(2, UBound(pArrImpTra, 2)) = ArrImpIT(_i)
                            pArrImpTra(3, UBound(pArrImpTra, 2)) = ArrFacIT(_i)
                            pArrImpTra(4, UBound(pArrImpTra, 2)) = ArrVMaxIT(_i)
                            ' Treats the cost as tax-inclusive and extracts the tax part. For
                            ' example, a cost of 116 at rate 16 gives 116 - 116/1.16 = 16.
                            pArrImpTra(5, UBound(pArrImpTra, 2)) = pCostoUnitario - (pCostoUnitario / (1 + (ArrVMaxIT(_i) / 100)))
                            pArrImpTra(6, UBound(pArrImpTra, 2)) = ""
                            pArrImpTra(7, UBound(pArrImpTra, 2)) = ArrPorIT(_i)
                        End If
                    End If
                End If
            Next
        End If
        Me.Cursor = Cursors.Default

        Application.DoEvents()
        Return
    End Sub
    ''' <summary>
    ''' Appends one grid row per record and maps each named field to its column. The after-discount
    ''' and net-of-tax columns stay empty here; CalcularImpuestos fills the tax columns afterwards.
    ''' The reader is closed only when it had rows, and the grid is enabled only in that case.
    ''' </summary>
    Private Sub MoverDatosListasDePrecios(ByVal rsLDP As OleDbDataReader, ByVal TipoDeMoneda As String)
        If rsLDP.HasRows Then
            With dgvListasDePrecios
                Do While rsLDP.Read
                    Dim varRen(19) As Object : .Rows.Add(varRen)
                    dgvListasDePrecios(fg_Lista, dgvListasDePrecios.Rows.Count - 1).Value = rsLDP("Lista") '0lista
                    dgvListasDePrecios(fg_PrecioDeVenta, dgvListasDePrecios.Rows.Count - 1).Value = rsLDP("PrecioDeVenta") '1precio
                    dgvListasDePrecios(fg_DiferenciaGeneral, dgvListasDePrecios.Rows.Count - 1).Value = rsLDP("Porcentaje")
                    dgvListasDePrecios(fg_DiferenciaLDP, dgvListasDePrecios.Rows.Count - 1).Value = rsLDP("Diferencia en relacion a lista base")
                    dgvListasDePrecios(fg_PUtilidad, dgvListasDePrecios.Rows.Count - 1).Value = Format(rsLDP("Utilidad"), "###,###,###,##0.00####")
                    dgvListasDePrecios(fg_PDescuento, dgvListasDePrecios.Rows.Count - 1).Value = Format(rsLDP("Descuento"), "###,###,###,##0.00####")
                    dgvListasDePrecios(fg_Precio, dgvListasDePrecios.Rows.Count - 1).Value = Format(rsLDP("PrecioFinal"), "###,###,###,##0.00####")
                    dgvListasDePrecios(fg_PrecioMN, dgvListasDePrecios.Rows.Count - 1).Value = Format(rsLDP("PrecioFinalMN"), "###,###,###,##0.00####")
                    dgvListasDePrecios(fg_AgotarExistencias, dgvListasDePrecios.Rows.Count - 1).Value = rsLDP("Hasta agotar existencias")
                    dgvListasDePrecios(fg_FechaInicio, dgvListasDePrecios.Rows.Count - 1).Value = rsLDP("Vigencia desde")
                    dgvListasDePrecios(fg_FechaFin, dgvListasDePrecios.Rows.Count - 1).Value = rsLDP("Vigencia hasta")
                    dgvListasDePrecios(fg_ValorEnPuntos, dgvListasDePrecios.Rows.Count - 1).Value = rsLDP("Valor en puntos")
                    dgvListasDePrecios(fg_MostrarEnVentas, dgvListasDePrecios.Rows.Count - 1).Value = rsLDP("Mostrar como opcion de precio")
                    dgvListasDePrecios(fg_CantidadInicial, dgvListasDePrecios.Rows.Count - 1).Value = rsLDP("Cantidad inicial de producto para precio")
                    dgvListasDePrecios(fg_CantidadFinal, dgvListasDePrecios.Rows.Count - 1).Value = rsLDP("Cantidad final de producto para precio")
                Loop
            End With
            rsLDP.Close()
            dgvListasDePrecios.Enabled = True
        Else
            dgvListasDePrecios.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Writes one list's price through GrabarPrecioEnLDP or RegrabarPrecioEnLDP, depending on
    ''' pFormaDeIngreso. Only the first result row is read. "NOK" shows the returned error code and
    ''' gives False, and an empty result gives False with a no-response message.
    ''' </summary>
    Private Function ActualizarListaDePrecioDelProducto(ByVal IdCompraE As Integer, _
                                                        ByVal IdCompraD As Integer, _
                                                        ByVal Lista As Integer, _
                                                        ByVal PrecioDeVenta As Decimal, _
                                                        ByVal Moneda As Object, _
                                                        ByVal TipoCambio As Decimal, _
                                                        ByVal Descuento As Decimal, _
                                                        ByVal HastaAgotarExistencias As Boolean, _
                                                        ByVal FechaDesde As Object, ByVal FechaHasta As Object, _
                                                        ByVal ValorEnPuntos As Decimal, _
                                                        ByVal CantidadInicialDeProductoParaPrecio As Decimal, _
                                                        ByVal CantidadFinalDeProductoParaPrecio As Decimal) As Boolean
        Dim _resultado As Boolean = True
        Dim _mur As OleDbDataReader = Nothing
        If pFormaDeIngreso = "X" Then

            _mur = oMantListasDePrecios.GrabarPrecioEnLDP(pBaseDeDatos, pServidor, IdCompraE, IdCompraD, Lista, PrecioDeVenta, Moneda, TipoCambio, Descuento, HastaAgotarExistencias, FechaDesde, FechaHasta, ValorEnPuntos, CantidadInicialDeProductoParaPrecio, CantidadFinalDeProductoParaPrecio)
        Else
            _mur = oMantListasDePrecios.RegrabarPrecioEnLDP(pBaseDeDatos, pServidor, IdCompraE, IdCompraD, Lista, PrecioDeVenta, Moneda, TipoCambio, Descuento, HastaAgotarExistencias, FechaDesde, FechaHasta, ValorEnPuntos, CantidadInicialDeProductoParaPrecio, CantidadFinalDeProductoParaPrecio)
        End If
        If _mur.HasRows Then
            _mur.Read()
            If _mur.Item("Resultado") = "NOK" Then
                MsgBox("Ha ocurrido un error al actualizar los datos del producto para esa lista de precios CodError[" & _mur.Item("Codigo de error") & "]", MsgBoxStyle.Critical, "ERROR AL ACTUALIZAR INFORMACION")
                _resultado = False
            End If
        Else
            MsgBox("Ha ocurrido un error al actualizar los datos del producto para esa lista de precios. [No se obtuvo respuesta]", MsgBoxStyle.Critical, "ERROR AL ACTUALIZAR INFORMACION")
            _resultado = False
        End If
        Return _resultado
    End Function
    ''' <summary>
    ''' Rewrites one tax entry for a list and sequence, with the same result handling as
    ''' ActualizarListaDePrecioDelProducto.
    ''' </summary>
    Private Function ActualizarValoresDeImpuestos(ByVal IdCompraE As Integer, _
                                                  ByVal IdCompraD As Integer, _
                                                  ByVal Lista As Integer, _
                                                  ByVal Secuencia As Integer, _
                                                  ByVal TipoDeImpuesto As String, _
                                                  ByVal Porcentaje As Integer) As Boolean
        Dim _resultado As Boolean = True
        Dim _mur As OleDbDataReader = Nothing

        _mur = oMantImpuestos.RegrabarImpuestosPorLDP(pBaseDeDatos, pServidor, IdCompraE, IdCompraD, Lista, Secuencia, TipoDeImpuesto, Porcentaje)

        If _mur.HasRows Then
            _mur.Read()
            If _mur.Item("Resultado") = "NOK" Then
                MsgBox("Ha ocurrido un error al actualizar los datos del producto para esa lista de precios CodError[" & _mur.Item("Codigo de error") & "]", MsgBoxStyle.Critical, "ERROR AL ACTUALIZAR INFORMACION")
                _resultado = False
            End If
        Else
            MsgBox("Ha ocurrido un error al actualizar los datos del producto para esa lista de precios. [No se obtuvo respuesta]", MsgBoxStyle.Critical, "ERROR AL ACTUALIZAR INFORMACION")
            _resultado = False
        End If
        Return _resultado

    End Function
#End Region

#Region "PROCESOS PARA CALCULAR COLUMNAS DEL GRID"
    ''' <summary>
    ''' Derives a non-base list's full row: price from the reference price and the difference, then
    ''' markup, discount, taxes, net price and the national-currency price. Lista, CostoUnitario and
    ''' Renglon are not read; the markup uses the pCostoUnitario field. The results come back
    ''' through the ByRef arguments, and the Boolean return stays False. For example, reference 100,
    ''' DifG -10, DifL 0, discount 5, cost 60 and IVA 16 give 90, 50, 85.5, IVA 11.793103, net
    ''' 73.706897, and MN 85.5 at factor 1.
    ''' </summary>
    Private Function CalcularEnCascada(ByVal Lista As Integer, _
                                       ByVal CostoUnitario As Decimal, _
                                       ByVal PLSuperior As Decimal, _
                                       ByVal DifG As Decimal, _
                                       ByVal DifL As Decimal, _
                                       ByVal PorcDcto As Decimal, _
                                       ByVal FactCambioAMN As Decimal, _
                                       ByVal Renglon As Integer, _
                                       ByRef PrecioFinal As Decimal, _
                                       ByRef PorcUtilidad As Decimal, _
                                       ByRef PVtaMenosDcto As Decimal, _
                                       ByRef TotImpRet As Decimal, _
                                       ByRef TotImpTra As Decimal, _
                                       ByRef PrecMenosImp As Decimal, _
                                       ByRef Precio As Decimal, _
                                       ByRef PrecioMN As Decimal) As Boolean
        Dim _resultado As Boolean = False
        Dim _Diferencia As Decimal = 0
        ' A non-zero list-specific difference overrides the general one. Only an exact 0 falls
        ' back to DifG.
        _Diferencia = IIf(DifL <> 0, DifL, DifG)
        PrecioFinal = CalculaNuevoPrecioFinal(PLSuperior, _Diferencia)
        PorcUtilidad = CalculaPorcentajeDeUtilidad(pCostoUnitario, PrecioFinal)
        PVtaMenosDcto = CalculaPrecioMenosDescuento(PrecioFinal, PorcDcto)
        TotImpRet = CalculaImpuestosRetenidos(PVtaMenosDcto)
        TotImpTra = CalculaImpuestosTrasladados(PVtaMenosDcto)
        PrecMenosImp = CalculaPrecioDeVenta(PVtaMenosDcto, TotImpRet, TotImpTra)
        Precio = PVtaMenosDcto
        PrecioMN = CalculaPrecioEnMonedaNacional(PVtaMenosDcto, FactCambioAMN)
        Return _resultado
    End Function
    ''' <summary>
    ''' Same chain as CalcularEnCascada without the price derivation: PrecioBase is used as the
    ''' final price before discount. DifG, DifL, Lista and Renglon are not read.
    ''' </summary>
    Private Function CalcularImpuestosEnCascada(ByVal Lista As Integer, _
                                                ByVal CostoUnitario As Decimal, _
                                                ByVal PrecioBase As Decimal, _
                                                ByVal DifG As Decimal, _
                                                ByVal PorcDcto As Decimal, _
                                                ByVal FactCambioAMN As Decimal, _
                                                ByVal Renglon As Integer, _
                                                ByVal DifL As Decimal, _
                                                ByRef PorcUtilidad As Decimal, _
                                                ByRef PVtaMenosDcto As Decimal, _
                                                ByRef TotImpRet As Decimal, _
                                                ByRef TotImpTra As Decimal, _
                                                ByRef PrecMenosImp As Decimal, _
                                                ByRef PrecioMN As Decimal) As Boolean
        Dim _resultado As Boolean = False
        PorcUtilidad = CalculaPorcentajeDeUtilidad(pCostoUnitario, PrecioBase)
        PVtaMenosDcto = CalculaPrecioMenosDescuento(PrecioBase, PorcDcto)
        TotImpRet = CalculaImpuestosRetenidos(PVtaMenosDcto)
        TotImpTra = CalculaImpuestosTrasladados(PVtaMenosDcto)
        PrecMenosImp = CalculaPrecioDeVenta(PVtaMenosDcto, TotImpRet, TotImpTra)
        PrecioMN = CalculaPrecioEnMonedaNacional(PVtaMenosDcto, FactCambioAMN)
        Return _resultado
    End Function

    ''' <summary>
    ''' Returns the withheld amount on the given price, applying the ArrVMaxIR rate of each selected
    ''' withheld tax, or 0 when none is selected.
    ''' </summary>
    Private Function CalculaImpuestosRetenidos(ByVal PrecioMenosDescuento As Decimal) As Decimal
        Dim _importe As Decimal = 0
        If Not IsNothing(ArrPorIR) Then
            ' The loop bound comes from ArrPorIR, but the rate comes from ArrVMaxIR, so the two
            ' arrays must keep the same length. The rate is applied on top of the price. For
            ' example, a price of 1000 with rates 10 and 10.6667 gives 100 + 106.667 = 206.667.
            For _i = 0 To UBound(ArrPorIR)
                _importe += PrecioMenosDescuento * ArrVMaxIR(_i) / 100
            Next
        End If
        Return _importe
    End Function
    ''' <summary>
    ''' Treats the price as including the transferred taxes and extracts them. Only descriptions
    ''' exactly equal to "IVA" or "IEPS" count, and if a description appears more than once, the
    ''' last rate wins. For example, 116 with IVA 16 gives a base of 100 and tax 16; adding IEPS 8
    ''' splits 100/1.08 = 92.592593, for a total of 23.407407.
    ''' </summary>
    Private Function CalculaImpuestosTrasladados(ByVal PrecioMenosDescuento As Decimal) As Decimal
        Dim _importe As Decimal = 0
        Dim _baseIVA As Decimal = 0
        Dim _baseIEPS As Decimal = 0
        Dim _baseIVASD As Decimal = 0
        Dim _baseIEPSSD As Decimal = 0
        Dim _porcIEPS As Decimal = 0
        Dim _porcIVA As Decimal = 0
        'En esta funcion se calcula el IVA antes que el IEPS

        If Not IsNothing(ArrDesIT) Then
            For _i = 0 To UBound(ArrDesIT)
                If ArrDesIT(_i) = "IEPS" Then
                    ' The rate comes from a Decimal array into a Decimal, so a fractional rate is
                    ' used as it is.
                    _porcIEPS = ArrVMaxIT(_i)
                ElseIf ArrDesIT(_i) = "IVA" Then
                    _porcIVA = ArrVMaxIT(_i)
                End If
            Next
        End If
        If _porcIVA > 0 Then
            ' Rounding the base to six decimals keeps the extracted amount consistent with the
            ' six-decimal values used downstream.
            _baseIVASD = Math.Round(PrecioMenosDescuento / (1 + (_porcIVA / 100)), 6)
            _baseIVA += (PrecioMenosDescuento - _baseIVASD)        'Añadimos el nuevo impuesto al desglose
        Else
            _baseIVASD = PrecioMenosDescuento
        End If
        ' IEPS is extracted from what remains after IVA, not from the original price, so the order
        ' of the two blocks changes the result.
        If _porcIEPS > 0 Then
            _baseIEPSSD = Math.Round(_baseIVASD / (1 + (_porcIEPS / 100)), 6)
            _baseIEPS += _baseIVASD - _baseIEPSSD        'Añadimos el nuevo impuesto al desglose
        Else
            _baseIEPSSD = _baseIVASD
        End If
        _importe += ((_baseIVA + _baseIEPS))
        Return _importe
    End Function
    ''' <summary>
    ''' Flips the sign so that a negative difference lowers the price. For example, 100 with -10
    ''' gives 100 - 100*10/100 = 90, and +10 gives 110. The result is rounded to two decimals.
    ''' </summary>
    Private Function CalculaNuevoPrecioFinal(ByVal PLSuperior As Decimal, ByVal DiferenciaLDP As Decimal) As Decimal
        Dim _PrecioFinal As Decimal = 0
        DiferenciaLDP = DiferenciaLDP * -1
        _PrecioFinal = Math.Round((PLSuperior - (PLSuperior * DiferenciaLDP / 100)), 2)
        Return _PrecioFinal
    End Function
    ''' <summary>
    ''' Markup over cost, not margin on price. For example, a price of 90 on a cost of 60 gives 150
    ''' - 100 = 50. A cost of zero or below returns 0, which avoids the division.
    ''' </summary>
    Private Function CalculaPorcentajeDeUtilidad(ByVal CostoUnitario As Decimal, ByVal PrecioFinal As Decimal) As Decimal
        Dim _PorcUtilidad As Decimal = 0
        If CostoUnitario > 0 Then
            _PorcUtilidad = Math.Round((((PrecioFinal * 100) / CostoUnitario)), 6)
            _PorcUtilidad = _PorcUtilidad - 100

        End If
        Return _PorcUtilidad
    End Function
    ''' <summary>
    ''' Price net of taxes: the transferred amount is taken out and the withheld amount added back.
    ''' For example, 85.5 with IVA 11.793103 and no withholding gives 73.706897.
    ''' </summary>
    Private Function CalculaPrecioDeVenta(ByVal PrecioMenosDescuento As Decimal, ByVal ImpRet As Decimal, ByVal ImpTra As Decimal) As Decimal
        Dim _PorcUtilidad As Decimal = 0
        _PorcUtilidad = Math.Round(PrecioMenosDescuento - ImpTra + ImpRet, 6)
        Return _PorcUtilidad
    End Function
    ''' <summary>
    ''' Multiplies the price by the given factor without rounding, with the same formula as
    ''' CalculaPrecioEnMonedaNacional.
    ''' </summary>
    Private Function CalculaPrecio(ByVal PrecioFinal As Decimal, ByVal ValorDeCambio As Decimal) As Decimal
        Dim _PorcUtilidad As Decimal = 0
        _PorcUtilidad = (PrecioFinal * ValorDeCambio)
        Return _PorcUtilidad
    End Function
    ''' <summary>
    ''' No rounding is applied, and a factor of 0 gives 0.
    ''' </summary>
    Private Function CalculaPrecioEnMonedaNacional(ByVal PrecioFinal As Decimal, ByVal ValorDeCambio As Decimal) As Decimal
        Dim _PorcUtilidad As Decimal = 0
        _PorcUtilidad = (PrecioFinal * ValorDeCambio)
        Return _PorcUtilidad
    End Function


    ''' <summary>
    ''' Recalculates the base list from its own typed price. Lista, CostoUnitario, DifG and Renglon
    ''' are not read, and DifL is never assigned, so the caller keeps the value it passed in.
    ''' </summary>
    Private Function CalculaPrecioLista0(ByVal Lista As Integer, _
                                         ByVal CostoUnitario As Decimal, _
                                         ByVal PrecioBase As Decimal, _
                                         ByVal DifG As Decimal, _
                                         ByVal PorcDcto As Decimal, _
                                         ByVal FactCambio As Decimal, _
                                         ByVal Renglon As Integer, _
                                         ByRef DifL As Decimal, _
                                         ByRef PorcUtilidad As Decimal, _
                                         ByRef PVtaMenosDcto As Decimal, _
                                         ByRef TotImpRet As Decimal, _
                                         ByRef TotImpTra As Decimal, _
                                         ByRef PrecMenosImp As Decimal, _
                                         ByRef Precio As Decimal, _
                                         ByRef PrecioMN As Decimal) As Boolean
        Dim _resultado As Boolean = False
        PorcUtilidad = CalculaPorcentajeDeUtilidad(pCostoUnitario, PrecioBase)
        PVtaMenosDcto = CalculaPrecioMenosDescuento(PrecioBase, PorcDcto)
        TotImpRet = CalculaImpuestosRetenidos(PVtaMenosDcto)
        TotImpTra = CalculaImpuestosTrasladados(PVtaMenosDcto)
        PrecMenosImp = CalculaPrecioDeVenta(PVtaMenosDcto, TotImpRet, TotImpTra)
        Precio = PVtaMenosDcto
        PrecioMN = CalculaPrecioEnMonedaNacional(PVtaMenosDcto, FactCambio)
        Return _resultado
    End Function
    ''' <summary>
    ''' Like CalculaPrecioLista0, but it first measures the typed price against PrecioSuperior (the
    ''' base list's price) to produce the new DifL.
    ''' </summary>
    Private Function CalculaPrecioListaX(ByVal Lista As Integer, _
                                         ByVal CostoUnitario As Decimal, _
                                         ByVal PrecioSuperior As Decimal, _
                                         ByVal PrecioBase As Decimal, _
                                         ByVal DifG As Decimal, _
                                         ByVal PorcDcto As Decimal, _
                                         ByVal TipoCambio As Decimal, _
                                         ByVal Renglon As Integer, _
                                         ByRef DifL As Decimal, _
                                         ByRef PorcUtilidad As Decimal, _
                                         ByRef PVtaMenosDcto As Decimal, _
                                         ByRef TotImpRet As Decimal, _
                                         ByRef TotImpTra As Decimal, _
                                         ByRef PrecMenosImp As Decimal, _
                                         ByRef Precio As Decimal, _
                                         ByRef PrecioMN As Decimal) As Boolean
        Dim _resultado As Boolean = False
        DifL = CalculaDiferenciaL(PrecioSuperior, PrecioBase)
        PorcUtilidad = CalculaPorcentajeDeUtilidad(pCostoUnitario, PrecioBase)
        PVtaMenosDcto = CalculaPrecioMenosDescuento(PrecioBase, PorcDcto)
        TotImpRet = CalculaImpuestosRetenidos(PVtaMenosDcto)
        TotImpTra = CalculaImpuestosTrasladados(PVtaMenosDcto)
        PrecMenosImp = CalculaPrecioDeVenta(PVtaMenosDcto, TotImpRet, TotImpTra)
        Precio = PVtaMenosDcto
        PrecioMN = CalculaPrecioEnMonedaNacional(PVtaMenosDcto, TipoCambio)
        Return _resultado
    End Function
    ''' <summary>
    ''' Percentage difference of PrecioBase relative to PrecioSuperior. A reference of 0 makes the
    ''' Decimal division throw, and the catch turns that into 0.
    ''' </summary>
    Private Function CalculaDiferenciaL(ByVal PrecioSuperior As Decimal, ByVal PrecioBase As Decimal) As Decimal
        Dim _PorcenL As Decimal = 0
        Try

            _PorcenL = (((PrecioBase * 100) / PrecioSuperior) - 100)

        Catch ex As Exception
            _PorcenL = 0
        End Try
        Return _PorcenL
    End Function
    ''' <summary>
    ''' Only a positive discount is applied, rounded to six decimals; zero or a negative value
    ''' returns the price unchanged. For example, 90 with 5 gives 85.5.
    ''' </summary>
    Private Function CalculaPrecioMenosDescuento(ByVal PrecioBase As Decimal, ByVal PorcDescuento As Decimal) As Decimal
        Dim _PrecMenosDcto As Decimal = 0
        If PorcDescuento > 0 Then
            _PrecMenosDcto = Math.Round((PrecioBase - (PrecioBase * (PorcDescuento / 100))), 6)
        Else
            _PrecMenosDcto = PrecioBase
        End If
        Return _PrecMenosDcto
    End Function
#End Region

    ''' <summary>
    ''' Checks that at least one tax is counted and that some row has a sale price above zero. The
    ''' price check runs second, so when both fail, the code and message left are "PV-NA".
    ''' PreciosAsignados is refreshed as a side effect.
    ''' </summary>
    Private Function ValidarInformacionCapturada() As Boolean
        Dim _valido As Boolean = True
        Dim _tir As Decimal = 0
        Dim _tit As Decimal = 0
        pCodigoDeError = ""
        pMensajeDeError = ""
        If IsNumeric(tbTotImpRet.Text) Then
            _tir = CDec(tbTotImpRet.Text)
        End If
        If IsNumeric(tbTotImpTra.Text) Then
            _tit = CDec(tbTotImpTra.Text)
        End If
        If _tir = 0 And _tit = 0 Then
            pCodigoDeError = "IMP-RT"
            pMensajeDeError = "No ha especificado un impuesto (Retenido/Trasladado) para el producto"
            _valido = False
        End If
        pPreciosAsignados = False
        For Each _rdgvLdP As DataGridViewRow In dgvListasDePrecios.Rows
            ' Column 1 is fg_PrecioDeVenta; the value may be a formatted string, which the
            ' late-bound comparison converts to a number.
            If IsNumeric(_rdgvLdP.Cells(1).Value) Then
                If _rdgvLdP.Cells(1).Value > 0 Then
                    pPreciosAsignados = True
                End If
            End If
        Next
        If Not pPreciosAsignados Then
            pCodigoDeError = "PV-NA"
            pMensajeDeError = "No se han asignado precios de venta para el producto"
            _valido = False
        End If
        Return _valido
    End Function

    ''' <summary>
    ''' Shows the red "choose taxes first" warning when True; when False, it clears the label and
    ''' resets its colours.
    ''' </summary>
    Private Sub MostrarMensajePreventivoSeleccionarImpuestos(ByVal Mostrar As Boolean)
        If Mostrar Then
            lblMensaje.ForeColor = Color.Yellow
            lblMensaje.BackColor = Color.Red
            lblMensaje.Text = "Especifique primero los impuestos que afectarán el precio del producto"
        Else
            lblMensaje.ForeColor = Color.Black
            lblMensaje.BackColor = Color.Transparent
            lblMensaje.Text = ""
        End If

    End Sub
#End Region

End Class

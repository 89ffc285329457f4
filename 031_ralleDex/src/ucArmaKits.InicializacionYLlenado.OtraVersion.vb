Imports System.Security.Cryptography
Imports System.Data
Imports System.Data.SqlClient
Imports clsAVI7N
Imports clsAVI7N.mdlDefinicionesGlobales
Imports clsAVI7N.mdlProcesosGenerales

Partial Public Class ucArmaKits
    Inherits UserControl

#Region "Control de estados de variables system dependientes y variables locales"
    ''' <summary>
    ''' Switches the screen to edit mode for an existing kit. Nearly every header, storage, image,
    ''' attribute and similar-product field becomes editable. The product code stays disabled, so
    ''' the record being edited cannot change its key. Cost-box editability comes from the pair
    ''' pMoneda and pFormaDeIngreso rather than from a fixed rule. The step order matters: later
    ''' assignments override earlier ones, so btnBorraTodo, set False on the way, ends up enabled.
    ''' </summary>
    Private Sub ControlesModifica()

        'Habilitar los controles
        dtpFecha.Enabled = True
        chbMonedaNacional.Enabled = True
        ' The product key is locked in edit mode as well as in consulta mode; only the other
        ' descriptive fields open up.
        tbProducto.Enabled = False
        tbDescripcion.Enabled = True
        ' Quantity is controlled through ReadOnly and TabStop here, while ControlesConsulta
        ' disables it through Enabled instead.
        tbCantidad.ReadOnly = False
        tbCantidad.TabStop = True

        ' The product/service key can be typed directly or looked up with the search button, so
        ' both are enabled together.
        btnBuscarClaveProdSAT.Enabled = True
        tbClaveSAT.Enabled = True

        ' The progress bar is hidden on every mode switch, so it only shows while some other
        ' process makes it visible.
        ProgressBar.Visible = False

        tbCodigoAlterno.Enabled = True

        ' Each catalogue combo is paired with its own button, and both are enabled together so the
        ' list and its companion action stay in step.
        btnPresentacion.Enabled = True
        cmbPresentacion.Enabled = True
        tbContenido.Enabled = True
        btnMedida.Enabled = True
        cmbUnidadDeMedida.Enabled = True
        btnMarca.Enabled = True
        cmbMarca.Enabled = True
        btnDepartamento.Enabled = True
        cmbDepartamento.Enabled = True
        btnFamilia.Enabled = True
        cmbFamilia.Enabled = True
        ' The four storage combos are enabled individually here; HabilitarZonaDeAlmacenaje
        ' controls them as a group through pnlAlmacenaje instead.
        cmbAlmacen.Enabled = True
        cmbNave.Enabled = True
        cmbZona.Enabled = True
        cmbAnaquel.Enabled = True

        ' All image controls open together in edit mode; HabilitarBotonesFotografia can later
        ' toggle just the three buttons.
        chbMostrarFotografia.Enabled = True
        btnImagenDeArchivo.Enabled = True
        btnQuitarImagen.Enabled = True
        btnEditarImagen.Enabled = True
        pbFotografia.Enabled = True

        tbModelo.Enabled = True

        btnColor.Enabled = True
        cmbColor.Enabled = True
        btnBorrarColor.Enabled = True

        btnTalla.Enabled = True
        cmbTalla.Enabled = True
        btnBorrarTalla.Enabled = True

        tbAlto.Enabled = True
        tbAncho.Enabled = True
        tbLargo.Enabled = True

        ' The three similar-product slots each pair a code box with its search button.
        tbProductoS1.Enabled = True
        btnBuscarPS1.Enabled = True
        tbProductoS2.Enabled = True
        btnBuscarPS2.Enabled = True
        tbProductoS3.Enabled = True
        btnBuscarPS3.Enabled = True

        ' Subproduct settings stay editable so the kit's composition flag and kit product can be
        ' changed on an existing record.
        chbRequiereSP.Enabled = True
        btnSubProductoKit.Enabled = True
        tbProductoKit.Enabled = True

        tbCantidadKit.ReadOnly = True
        tbCantidadKit.TabStop = False
        btnAgregarProducto.Enabled = False
        btnBorraTodo.Enabled = False
        btnCalcularTK.Enabled = False

        'Verificar si se usara o no la caja de captura de costo
        If pMoneda = "MXN" Then
            'La mercancia es de Mexico, verificar forma de ingreso
            If _
                pFormaDeIngreso = "C" Or _
                pFormaDeIngreso = "I" Then
                'Ingreso en MAXNET es bajo el modelo CORRECTO, capturando el costo unitario en la caja unitario moneda factura 
                'o el costo total, el producto de este ultimo costo dividido entre la cantidad piezas seria el costo unitario 
                'moneda factura
                'lo mismo cuando el ingreso es por factura
                tbCostoMN.ReadOnly = False
                tbCostoMN.TabStop = True
                'escribir en el captura unitario el ingresado el f5
                tbCosto.Enabled = False
            ElseIf pFormaDeIngreso = "D" Then
                'Ingreso importacion a traves de DSI, el campo CostoMN se toma de el campo PrecioDeVenta unitario
                'no se edita no se captura en esta aplicacion y se ajusta a cero al generar el archivo XML del mismo
                tbCostoMN.ReadOnly = True
                ' With entry form D the local cost is never typed here, so the box is read-only
                ' and left out of the tab order.
                tbCostoMN.TabStop = False
                'esconder el captura unitario
                tbCosto.Enabled = False
            End If
        Else
            'La mercancia es de fuera de Mexico, verificar forma de ingreso
            If _
                pFormaDeIngreso = "C" Or _
                pFormaDeIngreso = "I" Then
                'Ingreso en MAXNET es bajo el modelo CORRECTO, capturando el costo unitario en la caja unitario moneda factura 
                'o el costo total, el producto de este ultimo costo dividido entre la cantidad piezas seria el costo unitario 
                'moneda factura
                'lo mismo cuando el ingreso es por factura
                tbCostoMN.ReadOnly = True
                tbCostoMN.TabStop = False
                'esconder el captura unitario
                tbCosto.Enabled = False
            ElseIf pFormaDeIngreso = "D" Then
                'Ingreso importacion a traves de DSI, el campo CostoMN se toma de el campo PrecioDeVenta unitario
                'no se edita no se captura en esta aplicacion y se ajusta a cero al generar el archivo XML del mismo
                tbCostoMN.ReadOnly = True
                ' The D branch is the same for foreign currency as for local currency: read-only
                ' and out of the tab order.
                tbCostoMN.TabStop = False
                'esconder el captura unitario
                tbCosto.Enabled = False
            End If
        End If
        ' The embedded price control is switched in step with the screen: True here, and False in
        ' ControlesConsulta.
        UcCapturarPrecios1.HControles = True

        'Desahabilitar los botones de control para agregar producto
        btnAgregarProducto.Enabled = False
        ' This is the final word on btnBorraTodo in edit mode, overriding the False set a few
        ' lines earlier.
        btnBorraTodo.Enabled = True

        'Habilitar boton de aceptar
        btnAceptar.Enabled = True

    End Sub
    ''' <summary>
    ''' Puts the screen into read-only view. Nearly every input is disabled through Enabled, the
    ''' price control is switched off, and the add and clear buttons are off. btnAceptar stays
    ''' enabled, so the user can still confirm and leave.
    ''' </summary>
    Private Sub ControlesConsulta()

        'Deshabilitar controles
        dtpFecha.Enabled = False
        chbMonedaNacional.Enabled = False
        tbProducto.Enabled = False
        tbCantidad.Enabled = False
        tbDescripcion.Enabled = False
        btnBuscarClaveProdSAT.Enabled = False
        tbClaveSAT.Enabled = False
        ProgressBar.Visible = False
        tbCodigoAlterno.Enabled = False

        btnPresentacion.Enabled = False
        cmbPresentacion.Enabled = False
        tbContenido.Enabled = False
        btnMedida.Enabled = False
        cmbUnidadDeMedida.Enabled = False
        btnMarca.Enabled = False
        cmbMarca.Enabled = False
        btnDepartamento.Enabled = False
        cmbDepartamento.Enabled = False
        btnFamilia.Enabled = False
        cmbFamilia.Enabled = False
        cmbAlmacen.Enabled = False
        cmbNave.Enabled = False
        cmbZona.Enabled = False
        cmbAnaquel.Enabled = False

        ' The photo checkbox is the one input left active, so a record in view mode can still show
        ' or hide its image.
        chbMostrarFotografia.Enabled = True
        btnImagenDeArchivo.Enabled = False
        btnQuitarImagen.Enabled = False
        btnEditarImagen.Enabled = False
        pbFotografia.Enabled = False

        chbRequiereSP.Enabled = False
        btnSubProductoKit.Enabled = False
        tbProductoKit.Enabled = False

        tbModelo.Enabled = False

        btnColor.Enabled = False
        cmbColor.Enabled = False
        btnBorrarColor.Enabled = False

        btnTalla.Enabled = False
        cmbTalla.Enabled = False
        btnBorrarTalla.Enabled = False

        tbAlto.Enabled = False
        tbAncho.Enabled = False
        tbLargo.Enabled = False

        tbProductoS1.Enabled = False
        btnBuscarPS1.Enabled = False
        tbProductoS2.Enabled = False
        btnBuscarPS2.Enabled = False
        tbProductoS3.Enabled = False
        btnBuscarPS3.Enabled = False

        'Verificar si se usara o no la caja de captura de costo
        If pMoneda = "MXN" Then
            'La mercancia es de Mexico, verificar forma de ingreso
            tbCosto.ReadOnly = True
            ' Unit cost is read-only in view mode; both currency branches apply the same settings.
            tbCosto.TabStop = False
        Else
            'La mercancia es de fuera de Mexico, verificar forma de ingreso
            tbCosto.ReadOnly = True
            tbCosto.TabStop = False
        End If
        ' The price control is put in its read-only state to match the rest of the view.
        UcCapturarPrecios1.HControles = False

        'Desahabilitar los botones de control para agregar producto
        btnAgregarProducto.Enabled = False
        btnBorraTodo.Enabled = False

        'Habilitar boton de aceptar
        btnAceptar.Enabled = True

    End Sub
    ''' <summary>
    ''' Toggles only the three image buttons as a group. The picture box and the show-photo checkbox
    ''' are left as they are.
    ''' </summary>
    Private Sub HabilitarBotonesFotografia(Habilitar As Boolean)

        btnImagenDeArchivo.Enabled = Habilitar
        btnQuitarImagen.Enabled = Habilitar
        btnEditarImagen.Enabled = Habilitar

    End Sub
    ''' <summary>
    ''' Clears all four location selections before the panel is toggled. Disabling therefore never
    ''' leaves a stale location showing, and re-enabling starts from a blank choice.
    ''' </summary>
    Private Sub HabilitarZonaDeAlmacenaje(Habilitar As Boolean)

        cmbAlmacen.SelectedIndex = -1
        cmbNave.SelectedIndex = -1
        cmbZona.SelectedIndex = -1
        cmbAnaquel.SelectedIndex = -1

        ' Enabling or disabling the panel cascades to every storage combo inside it with a single
        ' assignment.
        pnlAlmacenaje.Enabled = Habilitar

    End Sub
#End Region

#Region "Inicializacion de variables y objetos"
    ''' <summary>
    ''' Resets every field to its blank default for a new capture. Quantities use three decimals and
    ''' money uses two, matching the formats used when loading a record. The component grid and the
    ''' kit totals are emptied as well.
    ''' </summary>
    Private Sub InicializarCampos()

        'Inicializar controles y objetos para recibir los datos del proceso
        tbIdKitE.Text = Nothing

        'Inicializar controles y objetos para recibir los datos del proceso
        '====================================================================================
        'Definir campos Generales del articulo, alta, modificacion, etc.
        dtpFecha.Value = Date.Today

        tbProducto.Text = Nothing
        tbCantidad.Text = "0.000"
        tbDescripcion.Text = Nothing

        tbClaveSAT.Text = Nothing
        tbDescripcionSAT.Text = Nothing

        ' Presentation and unit of measure are picked by value, so LlenarCombos must already have
        ' bound those lists for the defaults to match an item.
        cmbPresentacion.SelectedValue = 2
        tbContenido.Text = "1.000"
        cmbUnidadDeMedida.SelectedValue = "H87"

        ' Index 0 requires at least one item, and LlenarCombos only binds these lists when their
        ' source table has rows.
        cmbMarca.SelectedIndex = 0
        cmbDepartamento.SelectedIndex = 0

        ' No storage location is preselected; the cascade lists are filled only when a record
        ' supplies a warehouse.
        cmbAlmacen.SelectedIndex = -1
        cmbNave.SelectedIndex = -1
        cmbZona.SelectedIndex = -1
        cmbAnaquel.SelectedIndex = -1

        tbStockMinimo.Text = "0.000"
        tbStockMaximo.Text = "0.000"

        tbExistencia.Text = "0.000"
        tbCosto.Text = "0.00"
        tbCostoMN.Text = "0.00"
        tbCostoTotal.Text = "0.00"
        tbCostoTotalMN.Text = "0.00"

        chbMostrarFotografia.Checked = False

        chbRequiereSP.Checked = False

        '====================================================================================
        tbCantidadKit.Text = "0.000"
        tbProductoKit.Text = Nothing
        tbDescripcionKit.Text = Nothing
        dgvProductos.Rows.Clear()
        tbTotalArticulos.Text = "0.000"
        tbTotalCosto.Text = "0.00"
        tbTotalCostoMN.Text = "0.00"
        tbTotalKits.Text = "0"

        ' Only Enabled is set here; the price control's edit state is handled by HControles in the
        ' mode methods.
        UcCapturarPrecios1.Enabled = True

        '====================================================================================
        tbCodigoAlterno.Text = Nothing
        tbModelo.Text = Nothing

        cmbColor.SelectedIndex = -1
        cmbTalla.SelectedIndex = -1

        ' Dimensions, volume and cubic metres start at plain "0" with no decimals, unlike the
        ' quantity and cost boxes.
        tbAlto.Text = "0"
        tbAncho.Text = "0"
        tbLargo.Text = "0"
        tbVolumen.Text = "0"
        tbMetros3.Text = "0"

        tbProductoS1.Text = Nothing
        tbDescripcionPS1.Text = Nothing
        tbProductoS2.Text = Nothing
        tbDescripcionPS2.Text = Nothing
        tbProductoS3.Text = Nothing
        tbDescripcionPS3.Text = Nothing

        ' Audit fields are cleared; on load they are filled from the record's Usuario and
        ' FechaDeActualizacion.
        tbUsuario.Text = Nothing
        tbFechaDeActualizacion.Text = Nothing

    End Sub
    ''' <summary>
    ''' Public entry point that prepares the control for the mode in pProcesoDeOperacion. The order
    ''' is fixed: fill the lists, set the currency defaults, configure and start the price control,
    ''' then apply the mode. Cargando is True while the lists are being filled and False before any
    ''' mode work begins.
    ''' </summary>
    Public Sub InicializarControl()

        Me.Cursor = Cursors.WaitCursor
        ' DoEvents lets the wait cursor paint before the slower list filling starts.
        Application.DoEvents()

        Cargando = True

        tbAlmacenNombre.Text = pAlmacenNombre.trim

        'Cargar los elementos del form
        LlenarCombos()

        'Llenar valores que contendran los costos deselogeados
        Call mdlProcesosGenerales.LLenarComboDeMonedas(cmbMoneda)
        tbMoneda.Text = mdlDefinicionesGlobales.pMON
        chbMonedaNacional.Checked = True
        tbTipoCambio.Text = "1.00"

        ' All price-control properties are assigned before its InicializarControl call, which
        ' comes last. GrabarDatos is False and there is no price list.
        UcCapturarPrecios1.Servidor = pSVR
        UcCapturarPrecios1.BaseDeDatos = pBDD
        UcCapturarPrecios1.ProcesoDeOperacion = pProcesoDeOperacion
        UcCapturarPrecios1.DGyCP = mdlDefinicionesGlobales.pDGyCP
        UcCapturarPrecios1.Moneda = pMoneda
        UcCapturarPrecios1.TipoCambio = pTipoCambio
        UcCapturarPrecios1.FechaDeOperacion = Now
        UcCapturarPrecios1.ListaDePrecios = Nothing
        UcCapturarPrecios1.FormaDeIngreso = pFormaDeIngreso
        UcCapturarPrecios1.GrabarDatos = False
        UcCapturarPrecios1.InicializarControl()

        'Fin de limpiar campos
        Cargando = False

        ' Mode 0 only loads lists and defaults. Mode 2 sets up an add and puts focus on the
        ' product code.
        If pProcesoDeOperacion = 0 Then
        ElseIf pProcesoDeOperacion = 2 Then
            ControlesAgrega()
            'Situarse en el campo producto
            tbProducto.Select()
            tbProducto.Focus()
        ElseIf pProcesoDeOperacion = 3 Then
            ' For modes 3, 7 and 4, the global mode is set to 0 while ClickEnBotonAceptar runs, so
            ' that call sees 0. The mode's control layout is applied afterwards, so it overrides
            ' any state the call left. The original mode value is then restored.
            pProcesoDeOperacion = 0
            ClickEnBotonAceptar()
            ControlesModifica()
            pProcesoDeOperacion = 3
        ElseIf pProcesoDeOperacion = 7 Then
            ' Mode 7 follows the same 0-then-restore pattern and ends in the read-only layout.
            pProcesoDeOperacion = 0
            ClickEnBotonAceptar()
            ControlesConsulta()
            pProcesoDeOperacion = 7
        ElseIf pProcesoDeOperacion = 4 Then
            ' Mode 4 is handled exactly like mode 7: read-only layout, then the original value is
            ' restored.
            pProcesoDeOperacion = 0
            ClickEnBotonAceptar()
            ControlesConsulta()
            pProcesoDeOperacion = 4
        End If

        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Clears only the component entry boxes and replaces dsProducto with a new empty DataSet. Rows
    ''' already in dgvProductos are not touched.
    ''' </summary>
    Private Sub InicializarProductoKit()

        tbProductoKit.Text = ""
        tbCantidadKit.Text = "0.000"
        tbDescripcionKit.Text = ""
        dsProducto = New DataSet

    End Sub
#End Region

#Region "Llenado de combos"
    ''' <summary>
    ''' Each catalogue list is bound only when its table exists in pDGyCP and has rows. The
    ''' selection is then cleared whether or not binding happened, so no item starts preselected.
    ''' </summary>
    Private Sub LlenarCombos()

        'Llenar combo de almacen
        If Not pDGyCP.Tables.Contains("Almacenes") Then
        Else
            If pDGyCP.Tables("Almacenes").Rows.Count > 0 Then
                Call LlenarComboAlmacenes()
            End If
        End If

        'Llenar combo de presentacion
        If Not pDGyCP.Tables.Contains("PRE") Then
        Else
            If pDGyCP.Tables("PRE").Rows.Count > 0 Then
                oProcGenerales.LlenarComboDS(cmbPresentacion, _
                                             pDGyCP.Tables("PRE"), _
                                             "Descripcion", _
                                             "Presentacion")
            End If
        End If
        ' Binding usually selects the first row, so the selection is reset to -1 right after
        ' binding.
        cmbPresentacion.SelectedIndex = -1

        'Llenar combo de unidades de medida de aciuerdo con la clasificacion del SAT
        If Not pDGyCP.Tables.Contains("UdeMSAT") Then
        Else
            If pDGyCP.Tables("UdeMSAT").Rows.Count > 0 Then
                oProcGenerales.LlenarComboDS(cmbUnidadDeMedida, _
                                             pDGyCP.Tables("UdeMSAT"), _
                                             "Nombre", _
                                             "ClaveUnidad")
            End If
        End If
        cmbUnidadDeMedida.SelectedIndex = -1

        'Llenar combo de marcas
        If Not pDGyCP.Tables.Contains("MAR") Then
        Else
            If pDGyCP.Tables("MAR").Rows.Count > 0 Then
                oProcGenerales.LlenarComboDS(cmbMarca, _
                                             pDGyCP.Tables("MAR"), _
                                             "Descripcion", _
                                             "Marca")
            End If
        End If
        cmbMarca.SelectedIndex = -1

        'Llenar combo de departamentos
        If Not pDGyCP.Tables.Contains("DEP") Then
        Else
            If pDGyCP.Tables("DEP").Rows.Count > 0 Then
                oProcGenerales.LlenarComboDS(cmbDepartamento, _
                                             pDGyCP.Tables("DEP"), _
                                             "Descripcion", _
                                             "Departamento")
            End If
        End If
        cmbDepartamento.SelectedIndex = -1

        'Llenar combo de colores
        If Not pDGyCP.Tables.Contains("COL") Then
        Else
            If pDGyCP.Tables("COL").Rows.Count > 0 Then
                oProcGenerales.LlenarComboDS(cmbColor, _
                                             pDGyCP.Tables("COL"), _
                                             "Descripcion", _
                                             "Color")
            End If
        End If
        cmbColor.SelectedIndex = -1

        'Llenar combo de tallas
        If Not pDGyCP.Tables.Contains("TAL") Then
        Else
            If pDGyCP.Tables("TAL").Rows.Count > 0 Then
                oProcGenerales.LlenarComboDS(cmbTalla, _
                                             pDGyCP.Tables("TAL"), _
                                             "Descripcion", _
                                             "Talla")
            End If
        End If
        cmbTalla.SelectedIndex = -1

    End Sub
    ''' <summary>
    ''' Copies the schema of the global Almacenes table and imports only rows whose Almacen equals
    ''' pAlmacen, so the combo offers just the current warehouse. For example, pAlmacen 3 gives the
    ''' filter "Almacen = 3". ImportRow puts copies in a private table, so the combo never binds to
    ''' the global rows.
    ''' </summary>
    Private Sub LlenarComboAlmacenes()

        ALMTable = mdlDefinicionesGlobales.pDGyCP.Tables("Almacenes").Clone()
        ALMRows = mdlDefinicionesGlobales.pDGyCP.Tables("Almacenes").Select("Almacen = " & pAlmacen)
        For Each rowa As DataRow In ALMRows
            ALMTable.ImportRow(rowa)
        Next
        cmbAlmacen.DataSource = ALMTable
        cmbAlmacen.ValueMember = "Almacen"
        cmbAlmacen.DisplayMember = "Nombre"

    End Sub
    ''' <summary>
    ''' This is the first step of the location cascade: bays are filtered by warehouse. Zones then
    ''' filter by warehouse and bay, and shelves by all three. Each call replaces the shared
    ''' NavesTable and NavesRows. For example, ALM 3 gives the filter "Almacen='3'".
    ''' </summary>
    Private Sub LlenarComboNaves(ALM As Integer)

        NavesTable = mdlDefinicionesGlobales.pDGyCP.Tables("NAV").Clone()
        NavesRows = mdlDefinicionesGlobales.pDGyCP.Tables("NAV").Select("Almacen='" & ALM & "'")
        For Each rowa As DataRow In NavesRows
            NavesTable.ImportRow(rowa)
        Next
        cmbNave.DataSource = NavesTable
        cmbNave.ValueMember = "IdNave"
        cmbNave.DisplayMember = "Descripcion"

    End Sub
    ''' <summary>
    ''' Zones are filtered on two keys. For example, ALM 3 and NAV 2 give "Almacen='3' and
    ''' IdNave='2'".
    ''' </summary>
    Private Sub LlenarComboZonas(ALM As Integer, NAV As Integer)

        ZonasTable = mdlDefinicionesGlobales.pDGyCP.Tables("ZNA").Clone()
        ZonasRows = mdlDefinicionesGlobales.pDGyCP.Tables("ZNA").Select("Almacen='" & ALM & "' and IdNave='" & NAV & "'")
        For Each rowa As DataRow In ZonasRows
            ZonasTable.ImportRow(rowa)
        Next
        cmbZona.DataSource = ZonasTable
        cmbZona.ValueMember = "IdZona"
        cmbZona.DisplayMember = "Descripcion"

    End Sub
    ''' <summary>
    ''' Shelves need all three parent keys. Calling this with the keys of a different bay rebinds
    ''' cmbAnaquel to that bay's shelves only.
    ''' </summary>
    Private Sub LlenarComboAnaqueles(ALM As Integer, NAV As Integer, ZNA As Integer)

        AnaquelesTable = mdlDefinicionesGlobales.pDGyCP.Tables("ANA").Clone()
        AnaquelesRows = mdlDefinicionesGlobales.pDGyCP.Tables("ANA").Select("Almacen='" & ALM & "' and IdNave='" & NAV & "' and IdZona='" & ZNA & "'")
        For Each rowa As DataRow In AnaquelesRows
            AnaquelesTable.ImportRow(rowa)
        Next
        cmbAnaquel.DataSource = AnaquelesTable
        cmbAnaquel.ValueMember = "IdAnaquel"
        cmbAnaquel.DisplayMember = "Descripcion"

    End Sub
#End Region

#Region "Traslado de datos"
    ''' <summary>
    ''' Passes the unit cost shown on screen to the price control. CDec parses the formatted text
    ''' with the current culture; empty or non-numeric text raises an exception.
    ''' </summary>
    Private Sub MoverCostoUnitarioACaptura()

        'Inicializar objeto costo, asignarle el valor del costo unotario obtenido de la BDD
        UcCapturarPrecios1.CostoUnitario = CDec(tbCosto.Text)

    End Sub
    ''' <summary>
    ''' Fills the header fields from the first row of table "Producto", so that table must have at
    ''' least one row. The location lists are bound first so the combos have items to show. The
    ''' currency and cost boxes are filled before MoverCostoUnitarioACaptura reads tbCosto.
    ''' </summary>
    Private Sub MoverDatosDelProductoAlFormulario(ByVal dsProducto As DataSet)

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim drCurrent As DataRow = dsProducto.Tables("Producto").Rows(0)

        tbIdKitE.Text = CStr(drCurrent("IdCompraE"))
        'Mover los datos del dataset al formulario, primero que nada cargar la tabla de naves, zonas y anaqueles
        If IsNumeric(drCurrent("AlmacenDeposito")) = True Then
            'Si es nimerico el almacen de deposito hacer que se cargue la tabla de naves para que el campo pueda
            'obtener el registro para su visualizacion y asi para zonas y anaqueles
            Call LlenarComboNaves(CInt(drCurrent("AlmacenDeposito")))
            Call LlenarComboZonas(CInt(drCurrent("AlmacenDeposito")),
                                  CInt(drCurrent("NaveDeposito")))
            Call LlenarComboAnaqueles(CInt(drCurrent("AlmacenDeposito")),
                                  CInt(drCurrent("NaveDeposito")),
                                  CInt(drCurrent("ZonaDeposito")))
        End If

        'Digitos para generales del articulo
        tbProducto.Text = drCurrent("Producto").ToString.Trim
        ' Whole numbers drop the decimal point and fractions keep up to three digits. For example,
        ' 1234.5 becomes "1,234.5", 12 becomes "12", and 0 becomes "0".
        tbCantidad.Text = Format(drCurrent("PiezasSurtidas"), "###,###,###,##0.###")
        tbDescripcion.Text = drCurrent("Descripcion").ToString.Trim
        'Definir y saber si la descripcion es la original del registro o fue modificada
        DescripcionOriginal = drCurrent("Descripcion").ToString.Trim

        tbClaveSAT.Text = drCurrent("ClaveProdServ").ToString.Trim
        tbDescripcionSAT.Text = drCurrent("ClaveProdServDescripcion").ToString.Trim

        'Presentacion
        cmbPresentacion.SelectedIndex = -1
        If Not IsDBNull(drCurrent("Presentacion")) Then
            cmbPresentacion.SelectedValue = drCurrent("Presentacion")
        Else
            cmbPresentacion.SelectedIndex = -1
        End If
        cmbPresentacion.Refresh()

        ' Always three decimals. For example, 2.5 becomes "2.500".
        tbContenido.Text = Format(drCurrent("ContenidoDeLaPresentacion"), "#,##0.000")

        'Unidad de medida
        cmbUnidadDeMedida.SelectedIndex = -1
        If Not IsDBNull(drCurrent("ClaveUnidad")) Then
            cmbUnidadDeMedida.SelectedValue = drCurrent("ClaveUnidad")
        Else
            cmbUnidadDeMedida.SelectedIndex = -1
        End If
        cmbUnidadDeMedida.Refresh()

        'Marca
        If Not IsDBNull(drCurrent("Marca")) Then
            cmbMarca.SelectedValue = drCurrent("Marca")
        Else
            cmbMarca.SelectedIndex = -1
        End If
        cmbMarca.Refresh()

        'Departamento
        If Not IsDBNull(drCurrent("Departamento")) Then
            cmbDepartamento.SelectedValue = drCurrent("Departamento")
        Else
            cmbDepartamento.SelectedIndex = -1
        End If
        cmbDepartamento.Refresh()

        'Familia
        If Not IsDBNull(drCurrent("Familia")) Then
            cmbFamilia.SelectedValue = drCurrent("Familia")
        Else
            cmbFamilia.SelectedIndex = -1
        End If
        cmbFamilia.Refresh()

        ' Location combos are only refreshed here; this method fills their lists but assigns no
        ' selected value.
        cmbAlmacen.Refresh()
        cmbNave.Refresh()
        cmbZona.Refresh()
        cmbAnaquel.Refresh()
        Application.DoEvents()

        'Almacenaje
        tbExistencia.Text = Format(drCurrent("PiezasExistencia"), "###,###,###,##0.###")

        tbMoneda.Text = drCurrent("Moneda").ToString.Trim
        ' Costs show at least two and at most six decimals. For example, 12.5 becomes "12.50", and
        ' 0.1234567 becomes "0.123457".
        tbCosto.Text = Format(drCurrent("Costo"), "###,###,###,##0.00####")
        tbCostoMN.Text = Format(drCurrent("CostoMN"), "###,###,###,##0.00####")
        tbCostoTotal.Text = Format(drCurrent("CostoFinal"), "###,###,###,##0.00####")
        tbCostoTotalMN.Text = Format(Format(drCurrent("CostoFinalMN"), "###,###,###,##0.00####"), "")

        ' CBool needs a non-null value in RequiereSubProducto.
        chbRequiereSP.Checked = CBool(drCurrent("RequiereSubProducto"))

        ' The price control receives the global pMoneda and pTipoCambio, not the record's Moneda
        ' shown in tbMoneda. Its purchase keys and product also come from globals.
        UcCapturarPrecios1.Moneda = pMoneda
        UcCapturarPrecios1.TipoCambio = pTipoCambio
        'Mover los datos al objeto que lo usara
        MoverCostoUnitarioACaptura()
        UcCapturarPrecios1.IdCompraE = pIdCompraE
        UcCapturarPrecios1.IdCompraD = pIdCompraD
        UcCapturarPrecios1.Producto = pProducto

        'Digitos para generales del articulo
        tbCodigoAlterno.Text = drCurrent("Codigo alterno").ToString.Trim
        tbModelo.Text = drCurrent("Modelo").ToString.Trim

        'Color
        cmbColor.Text = ""
        If Not IsDBNull(drCurrent("Color")) Then
            cmbColor.SelectedValue = drCurrent("Color")
        Else
            cmbColor.SelectedIndex = -1
        End If

        'Talla
        cmbTalla.Text = ""
        If Not IsDBNull(drCurrent("Talla")) Then
            cmbTalla.SelectedValue = drCurrent("Talla")
        Else
            cmbTalla.SelectedIndex = -1
        End If

        ' Dimensions and volume are shown raw through CStr, without the number formats used
        ' elsewhere.
        tbAlto.Text = CStr(drCurrent("AltoProducto"))
        tbAncho.Text = CStr(drCurrent("AnchoProducto"))
        tbLargo.Text = CStr(drCurrent("LargoProducto"))
        tbVolumen.Text = CStr(drCurrent("VolumenProducto"))

        tbProductoS1.Text = ""
        tbDescripcionPS1.Text = ""
        ' ToString turns a database null into an empty string, so an unused similar-product slot
        ' shows blank.
        tbProductoS1.Text = drCurrent("ProductoSimilar1").ToString.Trim
        tbDescripcionPS1.Text = drCurrent("ProductoSimilar1Descripcion").ToString.Trim
        tbProductoS2.Text = ""
        tbDescripcionPS2.Text = ""
        tbProductoS2.Text = drCurrent("ProductoSimilar2").ToString.Trim
        tbDescripcionPS2.Text = drCurrent("ProductoSimilar2Descripcion").ToString.Trim
        tbProductoS3.Text = ""
        tbDescripcionPS3.Text = ""
        tbProductoS3.Text = drCurrent("ProductoSimilar3").ToString.Trim
        tbDescripcionPS3.Text = drCurrent("ProductoSimilar3Descripcion").ToString.Trim

        tbUsuario.Text = drCurrent("Usuario").ToString.Trim
        ' The stored value is round-tripped through text and CDate, which depends on the current
        ' culture, then shown as day/month/year.
        If IsDBNull(drCurrent("FechaDeActualizacion")) = True Then
            tbFechaDeActualizacion.Text = ""
        Else
            tbFechaDeActualizacion.Text = Format(CDate(drCurrent("FechaDeActualizacion").ToString.Trim), "dd/MM/yyyy")
        End If

        Me.Refresh()
        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Rebuilds the component grid from table "SubProducto" and recomputes the kit totals. The
    ''' grid's DataSource is set to Nothing before Rows.Clear, because a data-bound grid does not
    ''' allow clearing its rows.
    ''' </summary>
    Private Sub MoverDatosDelSubProductoAlFormulario(ByVal dsProducto As DataSet)

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        'Limpiar el datagrid en donde se muestran los subproductos
        dgvProductos.DataSource = Nothing
        dgvProductos.Rows.Clear()

        'Mover los datos del subproducto solicitado al datagried para su visualizacion
        '***************************************************************************************************
        For Each drCurrent As DataRow In dsProducto.Tables("SubProducto").Rows
            ' A ten-element array of Nothing adds a row with empty cells, which the following
            ' lines fill column by column.
            Dim contenido(9) As Object
            dgvProductos.Rows.Add(contenido)
            '**************************************************************************************************
            dgvProductos(0, dgvProductos.Rows.Count - 1).Value = drCurrent("IdCompraE") 'Llave de compra
            dgvProductos(1, dgvProductos.Rows.Count - 1).Value = drCurrent("IdCompraD") 'Llave de compra
            dgvProductos(2, dgvProductos.Rows.Count - 1).Value = drCurrent("Secuencia") 'Secuenacia del subproducto en el KIT
            dgvProductos(3, dgvProductos.Rows.Count - 1).Value = drCurrent("Producto")  'Producto 
            dgvProductos(4, dgvProductos.Rows.Count - 1).Value = drCurrent("Descripcion")  'Descripcion del producto
            dgvProductos(5, dgvProductos.Rows.Count - 1).Value = drCurrent("CantidadDeProducto") 'Piezas del producto en el Kit, segun se define en la tabla de relacion
            dgvProductos(6, dgvProductos.Rows.Count - 1).Value = drCurrent("Costo")     'Costo moneda factura
            dgvProductos(7, dgvProductos.Rows.Count - 1).Value = drCurrent("CostoMN")   'Costo en Moneda Nacional
            dgvProductos(8, dgvProductos.Rows.Count - 1).Value = "Borrar"   'Leyenda de borrado para eliminar el producto de la lista
        Next
        ' Totals are recomputed only after the loop, so they cover every component row that was
        ' added.
        SumarizarValoresProductosKit()

        Me.Refresh()
        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub
#End Region

End Class

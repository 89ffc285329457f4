' Sets up and fills the kit-assembly user control. It enables or locks its inputs for each
' operation mode, resets fields to defaults, binds the lookup combos from the shared pDGyCP
' dataset, and copies a loaded product and its sub-product rows into the form and grid.
' InicializarControl is the entry point: it fills the combos, passes module-level globals to
' UcCapturarPrecios1, then branches on pProcesoDeOperacion. For change, delete and query modes it
' runs ClickEnBotonAceptar while the mode reads 0, then applies ControlesModifica or
' ControlesConsulta. The storage-location combos form a chain: naves, zonas and anaqueles are each
' filtered by the values of their parent levels.
Imports ralleDex.mdlProcesosGenerales
Imports ralleDex.mdlDefinicionesGlobales
Imports ralleDex.mdlEnumeradores
Imports clsProcGenerales.clsProcGenerales
Imports clsBuscarCodProdSAT.clsBC
Imports mdlPrograma = ralleDex.mdlDefinicionesGlobales

Imports mdlMensajesVarios = clsGARLERA7N.GARLERA7NMensajes
Imports clsBuscarP.clsBuscaP
Imports clsArchivosXML.clsArchivos

Partial Public Class ucArmaKits
    Inherits UserControl

    ''' <summary>
    ''' Sets up the controls for change mode. Most product fields open for editing, but tbProducto
    ''' stays disabled, so the product key of the record being changed cannot be retyped. The kit
    ''' quantity is read-only and the add and calculate buttons stay off.
    ''' </summary>
    Private Sub ControlesModifica()
        dtpFecha.Enabled = True
        chbMonedaNacional.Enabled = True

        ' tbProducto is disabled here, while tbDescripcion and the other descriptive fields are
        ' enabled.
        tbProducto.Enabled = False
        tbDescripcion.Enabled = True
        tbCantidad.ReadOnly = False
        tbCantidad.TabStop = True
        btnBuscarClaveProdSAT.Enabled = True
        tbClaveSAT.Enabled = True
        ProgressBar.Visible = False
        tbCodigoAlterno.Enabled = True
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

        cmbAlmacen.Enabled = True
        cmbNave.Enabled = True
        cmbZona.Enabled = True
        cmbAnaquel.Enabled = True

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

        tbProductoS1.Enabled = True
        btnBuscarPS1.Enabled = True

        tbProductoS2.Enabled = True
        btnBuscarPS2.Enabled = True

        tbProductoS3.Enabled = True
        btnBuscarPS3.Enabled = True

        chbRequiereSP.Enabled = True
        btnSubProductoKit.Enabled = True
        tbProductoKit.Enabled = True
        ' tbCantidadKit is made read-only and leaves the tab order, while the sub-product search
        ' button and tbProductoKit stay enabled.
        tbCantidadKit.ReadOnly = True
        tbCantidadKit.TabStop = False
        btnAgregarProducto.Enabled = False
        btnBorraTodo.Enabled = False
        btnCalcularTK.Enabled = False

        ' In every currency and entry-form combination that appears here, tbCosto ends disabled.
        ' tbCostoMN is editable and reachable by Tab only when the currency is "MXN" and
        ' pFormaDeIngreso is "C" or "I". Any other pFormaDeIngreso value skips both inner branches
        ' and leaves tbCostoMN as it was.
        If pMoneda = "MXN" Then
            If pFormaDeIngreso = "C" Or pFormaDeIngreso = "I" Then
                tbCostoMN.ReadOnly = False
                tbCostoMN.TabStop = True
                tbCosto.Enabled = False
            ElseIf pFormaDeIngreso = "D" Then
                tbCostoMN.ReadOnly = True
                tbCostoMN.TabStop = False
                tbCosto.Enabled = False
            End If
        Else
            If pFormaDeIngreso = "C" Or pFormaDeIngreso = "I" Then
                tbCostoMN.ReadOnly = True
                tbCostoMN.TabStop = False
                tbCosto.Enabled = False
            ElseIf pFormaDeIngreso = "D" Then
                tbCostoMN.ReadOnly = True
                tbCostoMN.TabStop = False
                tbCosto.Enabled = False
            End If
        End If

        ' The price-capture control's HControles flag is set True here; ControlesConsulta sets it
        ' False.
        UcCapturarPrecios1.HControles = True
        btnAgregarProducto.Enabled = False
        ' This later assignment wins over the earlier one, so btnBorraTodo ends enabled in change
        ' mode while btnAgregarProducto stays disabled.
        btnBorraTodo.Enabled = True
        btnAceptar.Enabled = True
    End Sub
    ''' <summary>
    ''' Sets up the controls for read-only viewing, used for both query and delete modes. Every
    ''' data-entry control is disabled except chbMostrarFotografia, so the user can still toggle the
    ''' photo. btnAceptar stays enabled so the operation can be confirmed.
    ''' </summary>
    Private Sub ControlesConsulta()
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

        ' Both currency branches make tbCosto read-only and remove it from the tab order.
        If pMoneda = "MXN" Then
            tbCosto.ReadOnly = True
            tbCosto.TabStop = False
        Else
            tbCosto.ReadOnly = True
            tbCosto.TabStop = False
        End If

        UcCapturarPrecios1.HControles = False
        btnAgregarProducto.Enabled = False
        btnBorraTodo.Enabled = False
        btnAceptar.Enabled = True
    End Sub
#Region "Inicialización"
    Private Sub HabilitarBotonesFotografia(Habilitar As Boolean)
        btnImagenDeArchivo.Enabled = Habilitar
        btnQuitarImagen.Enabled = Habilitar
        btnEditarImagen.Enabled = Habilitar
    End Sub
    ''' <summary>
    ''' Clears all four storage-location selections before enabling or disabling the panel.
    ''' Disabling the panel therefore also discards any warehouse, nave, zona or anaquel already
    ''' chosen.
    ''' </summary>
    Private Sub HabilitarZonaDeAlmacenaje(Habilitar As Boolean)
        cmbAlmacen.SelectedIndex = -1
        cmbNave.SelectedIndex = -1
        cmbZona.SelectedIndex = -1
        cmbAnaquel.SelectedIndex = -1
        pnlAlmacenaje.Enabled = Habilitar
    End Sub
    ''' <summary>
    ''' Puts every field back to its blank or default value. Quantities become "0.000", money fields
    ''' "0.00", dimensions and tbTotalKits "0", and the sub-product grid is emptied. It does not
    ''' reload the combos; it only changes their selection.
    ''' </summary>
    Private Sub InicializarCampos()
        tbIdKitE.Text = Nothing
        dtpFecha.Value = Today

        tbProducto.Text = Nothing
        tbCantidad.Text = "0.000"
        tbDescripcion.Text = Nothing
        tbClaveSAT.Text = Nothing
        tbDescripcionSAT.Text = Nothing

        ' Default presentation, unit and first-entry marca and departamento are preselected. This
        ' assumes LlenarCombos has already bound those combos, otherwise SelectedIndex = 0 has no
        ' item to select.
        cmbPresentacion.SelectedValue = 2
        tbContenido.Text = "1.000"
        cmbUnidadDeMedida.SelectedValue = "H87"
        cmbMarca.SelectedIndex = 0
        cmbDepartamento.SelectedIndex = 0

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
        tbCantidadKit.Text = "0.000"
        tbProductoKit.Text = Nothing
        tbDescripcionKit.Text = Nothing
        dgvProductos.Rows.Clear()
        tbTotalArticulos.Text = "0.000"
        tbTotalCosto.Text = "0.00"
        tbTotalCostoMN.Text = "0.00"
        tbTotalKits.Text = "0"

        UcCapturarPrecios1.Enabled = True

        tbCodigoAlterno.Text = Nothing
        tbModelo.Text = Nothing
        cmbColor.SelectedIndex = -1
        cmbTalla.SelectedIndex = -1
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

        tbUsuario.Text = Nothing
        tbFechaDeActualizacion.Text = Nothing
    End Sub
    ''' <summary>
    ''' Entry point of the control. It shows the wait cursor, loads lookups and currency data,
    ''' passes the server, database, mode, dataset, currency and exchange rate to UcCapturarPrecios1
    ''' with GrabarDatos off, then prepares the screen according to pProcesoDeOperacion.
    ''' </summary>
    Public Sub InicializarControl()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        ' Cargando stays True only while the combos and the price control are filled, and is
        ' cleared before the mode-specific branch runs.
        Cargando = True

        tbAlmacenNombre.Text = pAlmacenNombre.trim

        LlenarCombos()

        LLenarComboDeMonedas(cmbMoneda)
        tbMoneda.Text = pMON
        chbMonedaNacional.Checked = True
        tbTipoCambio.Text = "1.00"

        UcCapturarPrecios1.Servidor = pSVR
        UcCapturarPrecios1.BaseDeDatos = pBDD
        UcCapturarPrecios1.ProcesoDeOperacion = pProcesoDeOperacion
        UcCapturarPrecios1.DGyCP = pDGyCP
        UcCapturarPrecios1.Moneda = pMoneda
        UcCapturarPrecios1.TipoCambio = pTipoCambio
        UcCapturarPrecios1.FechaDeOperacion = Now
        UcCapturarPrecios1.ListaDePrecios = Nothing
        UcCapturarPrecios1.FormaDeIngreso = pFormaDeIngreso
        UcCapturarPrecios1.GrabarDatos = False
        UcCapturarPrecios1.InicializarControl()

        Cargando = False
        ' Mode 0 falls through with nothing to set up.
        If pProcesoDeOperacion = 0 Then
        ElseIf pProcesoDeOperacion = 2 Then
            '   Para el proceso de ALTAS 
            ControlesAgrega()

            tbProducto.Select()
            tbProducto.Focus()
        ElseIf pProcesoDeOperacion = 3 Then
            '   Para el proceso de cambios
            pProcesoDeOperacion = 0
            ' ClickEnBotonAceptar runs while the mode reads 0, and the real mode is restored right
            ' after the controls are configured. In mode 3, for example, the sequence is set 0,
            ' call ClickEnBotonAceptar, call ControlesModifica, set 3 again.
            ClickEnBotonAceptar()
            ControlesModifica()
            pProcesoDeOperacion = 3
        ElseIf pProcesoDeOperacion = 7 Then
            '   Para Borrar captura
            pProcesoDeOperacion = 0
            ClickEnBotonAceptar()
            ControlesConsulta()
            pProcesoDeOperacion = 7
        ElseIf pProcesoDeOperacion = 4 Then
            '   Para Consultar captura
            pProcesoDeOperacion = 0
            ClickEnBotonAceptar()
            ControlesConsulta()
            pProcesoDeOperacion = 4
        End If

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Clears the sub-product entry fields and replaces the dsProducto field with a new, empty
    ''' DataSet. The two Mover methods take a parameter of the same name, which hides this field
    ''' inside them.
    ''' </summary>
    Private Sub InicializarProductoKit()
        tbProductoKit.Text = ""
        tbCantidadKit.Text = "0.000"
        tbDescripcionKit.Text = ""
        dsProducto = New DataSet
    End Sub
    ''' <summary>
    ''' Binds each lookup combo only if its table exists in pDGyCP and has rows. After each bind
    ''' attempt the selection is reset to -1, so no item starts selected. cmbFamilia is not bound
    ''' here, and cmbAlmacen keeps whatever selection its binding gives it.
    ''' </summary>
    Private Sub LlenarCombos()
        If pDGyCP.Tables.Contains("Almacenes") Then
            If pDGyCP.Tables("Almacenes").Rows.Count > 0 Then
                LlenarComboAlmacenes()
            End If
        End If

        If pDGyCP.Tables.Contains("PRE") Then
            If pDGyCP.Tables("PRE").Rows.Count > 0 Then
                oProcGenerales.LlenarComboDS(cmbPresentacion, pDGyCP.Tables("PRE"), "Descripcion", "Presentacion")
            End If
        End If
        cmbPresentacion.SelectedIndex = -1

        If pDGyCP.Tables.Contains("UdeMSAT") Then
            If pDGyCP.Tables("UdeMSAT").Rows.Count > 0 Then
                oProcGenerales.LlenarComboDS(cmbUnidadDeMedida, pDGyCP.Tables("UdeMSAT"), "Nombre", "ClaveUnidad")
            End If
        End If
        cmbUnidadDeMedida.SelectedIndex = -1

        If pDGyCP.Tables.Contains("MAR") Then
            If pDGyCP.Tables("MAR").Rows.Count > 0 Then
                oProcGenerales.LlenarComboDS(cmbMarca, pDGyCP.Tables("MAR"), "Descripcion", "Marca")
            End If
        End If
        cmbMarca.SelectedIndex = -1

        If pDGyCP.Tables.Contains("DEP") Then
            If pDGyCP.Tables("DEP").Rows.Count > 0 Then
                oProcGenerales.LlenarComboDS(cmbDepartamento, pDGyCP.Tables("DEP"), "Descripcion", "Departamento")
            End If
        End If
        cmbDepartamento.SelectedIndex = -1

        If pDGyCP.Tables.Contains("COL") Then
            If pDGyCP.Tables("COL").Rows.Count > 0 Then
                oProcGenerales.LlenarComboDS(cmbColor, pDGyCP.Tables("COL"), "Descripcion", "Color")
            End If
        End If
        cmbColor.SelectedIndex = -1
        If pDGyCP.Tables.Contains("TAL") Then
            If pDGyCP.Tables("TAL").Rows.Count > 0 Then
                oProcGenerales.LlenarComboDS(cmbTalla, pDGyCP.Tables("TAL"), "Descripcion", "Talla")
            End If
        End If
        cmbTalla.SelectedIndex = -1
    End Sub
    ''' <summary>
    ''' Builds a copy of the Almacenes table that holds only the current warehouse. Clone copies the
    ''' schema without data, Select filters with a numeric comparison, for example "Almacen = 5"
    ''' when pAlmacen is 5, and ImportRow copies each match. The combo is bound to this copy, so
    ''' pDGyCP itself is never changed.
    ''' </summary>
    Private Sub LlenarComboAlmacenes()
        ALMTable = pDGyCP.Tables("Almacenes").Clone
        ALMRows = pDGyCP.Tables("Almacenes").Select("Almacen = " & pAlmacen)
        For Each r As DataRow In ALMRows
            ALMTable.ImportRow(r)
        Next
        cmbAlmacen.DataSource = ALMTable
        cmbAlmacen.ValueMember = "Almacen"
        cmbAlmacen.DisplayMember = "Nombre"
    End Sub
    ''' <summary>
    ''' Fills the naves for one warehouse, using the same clone, filter and import approach. The
    ''' value is quoted in the filter, so ALM = 3 gives "Almacen='3'".
    ''' </summary>
    Private Sub LlenarComboNaves(ALM As Integer)
        NavesTable = pDGyCP.Tables("NAV").Clone
        NavesRows = pDGyCP.Tables("NAV").Select("Almacen='" & ALM & "'")

        For Each r As DataRow In NavesRows
            NavesTable.ImportRow(r)
        Next

        cmbNave.DataSource = NavesTable
        cmbNave.ValueMember = "IdNave"
        cmbNave.DisplayMember = "Descripcion"
    End Sub
    ''' <summary>
    ''' Fills the zones that belong to both the given warehouse and the given nave. ALM = 3 and NAV
    ''' = 1 give the filter "Almacen='3' and IdNave='1'".
    ''' </summary>
    Private Sub LlenarComboZonas(ALM As Integer, NAV As Integer)
        ZonasTable = pDGyCP.Tables("ZNA").Clone
        ZonasRows = pDGyCP.Tables("ZNA").Select("Almacen='" & ALM & "' and IdNave='" & NAV & "'")

        For Each r As DataRow In ZonasRows
            ZonasTable.ImportRow(r)
        Next

        cmbZona.DataSource = ZonasTable
        cmbZona.ValueMember = "IdZona"
        cmbZona.DisplayMember = "Descripcion"
    End Sub
    ''' <summary>
    ''' Fills the anaqueles for one warehouse, nave and zone together. This is the last level of the
    ''' chain, and every parent level must match.
    ''' </summary>
    Private Sub LlenarComboAnaqueles(ALM As Integer, NAV As Integer, ZNA As Integer)
        AnaquelesTable = pDGyCP.Tables("ANA").Clone
        AnaquelesRows = pDGyCP.Tables("ANA").Select("Almacen='" & ALM & "' and IdNave='" & NAV & "' and IdZona='" & ZNA & "'")

        For Each r As DataRow In AnaquelesRows
            AnaquelesTable.ImportRow(r)
        Next

        cmbAnaquel.DataSource = AnaquelesTable
        cmbAnaquel.ValueMember = "IdAnaquel"
        cmbAnaquel.DisplayMember = "Descripcion"
    End Sub
#End Region
#Region "Captura de precios"
    ''' <summary>
    ''' Passes the cost text exactly as displayed to the price-capture control. After
    ''' MoverDatosDelProductoAlFormulario, that text may contain thousands separators.
    ''' </summary>
    Private Sub MoverCostoUnitarioACaptura()
        UcCapturarPrecios1.CostoUnitario = tbCosto.Text
    End Sub
#End Region

#Region "Movimiento de datos"
    ''' <summary>
    ''' Copies the first row of the "Producto" table into the form. Rows.Item(0) throws if that
    ''' table is empty. The price control gets its currency, exchange rate and ids from the
    ''' p-prefixed globals, not from this row.
    ''' </summary>
    Private Sub MoverDatosDelProductoAlFormulario(dsProducto As DataSet)
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        '   El siguiente objeto DataRow se llena con el primer registro de la tabla Producto
        Dim drProducto As DataRow
        drProducto = dsProducto.Tables("Producto").Rows.Item(0)
        tbIdKitE.Text = drProducto("IdCompraE")

        ' The nave, zona and anaquel lists are rebuilt only when AlmacenDeposito is numeric. This
        ' method refreshes those combos but does not set their selected values.
        If IsNumeric(drProducto("AlmacenDeposito")) Then
            LlenarComboNaves(drProducto("AlmacenDeposito"))
            LlenarComboZonas(drProducto("AlmacenDeposito"), drProducto("NaveDeposito"))
            LlenarComboAnaqueles(drProducto("AlmacenDeposito"), drProducto("NaveDeposito"), drProducto("ZonaDeposito"))
        End If

        tbProducto.Text = drProducto("Producto").ToString.Trim
        ' Shows up to three decimals without padding, so 1234.5 becomes "1,234.5" and 7 becomes
        ' "7".
        tbCantidad.Text = Format(drProducto("PiezasSurtidas"), "###,###,###,##0.###")
        tbDescripcion.Text = drProducto("Descripcion").ToString.Trim
        ' Keeps the loaded description in a separate variable, apart from the editable textbox.
        DescripcionOriginal = drProducto("Descripcion").ToString.Trim
        tbClaveSAT.Text = drProducto("ClaveProdServ").ToString.Trim
        tbDescripcionSAT.Text = drProducto("ClaveProdServDescripcion").ToString.Trim
        cmbPresentacion.SelectedIndex = -1
        ' Each optional lookup is matched by SelectedValue only when the column is not DBNull;
        ' otherwise the combo is left with no selection.
        If IsDBNull(drProducto("Presentacion")) = False Then
            cmbPresentacion.SelectedValue = drProducto("Presentacion")
        Else
            cmbPresentacion.SelectedIndex = -1
        End If
        cmbPresentacion.Refresh()
        tbContenido.Text = Format((drProducto("ContenidoDeLaPresentacion")), "#,##0.000")
        cmbUnidadDeMedida.SelectedIndex = -1
        If IsDBNull(drProducto("ClaveUnidad")) = False Then
            cmbUnidadDeMedida.SelectedValue = drProducto("ClaveUnidad")
        Else
            cmbUnidadDeMedida.SelectedIndex = -1
        End If
        cmbUnidadDeMedida.Refresh()
        If IsDBNull(drProducto("Marca")) = False Then
            cmbMarca.SelectedValue = drProducto("Marca")
        Else
            cmbMarca.SelectedIndex = -1
        End If
        cmbMarca.Refresh()
        If IsDBNull(drProducto("Departamento")) = False Then
            cmbDepartamento.SelectedValue = drProducto("Departamento")
        Else
            cmbDepartamento.SelectedIndex = -1
        End If
        cmbDepartamento.Refresh()
        If IsDBNull(drProducto("Familia")) = False Then
            cmbFamilia.SelectedValue = drProducto("Familia")
        Else
            cmbFamilia.SelectedIndex = -1
        End If
        cmbFamilia.Refresh()

        cmbAlmacen.Refresh()
        cmbNave.Refresh()
        cmbZona.Refresh()
        cmbAnaquel.Refresh()

        Application.DoEvents()

        tbExistencia.Text = Format(drProducto("PiezasExistencia"), "###,###,###,##0.###")

        tbMoneda.Text = drProducto("Moneda").ToString.Trim


        ' Cost formats always show two decimals and up to six, so 12.3 becomes "12.30" and
        ' 0.1234567 becomes "0.123457".
        tbCosto.Text = Format(drProducto("Costo"), "###,###,###,##0.00####")
        tbCostoMN.Text = Format(drProducto("CostoMN"), "###,###,###,##0.00####")
        tbCostoTotal.Text = Format(drProducto("CostoFinal"), "###,###,###,##0.00####")
        tbCostoTotalMN.Text = Format(drProducto("CostoFinalMN"), "###,###,###,##0.00####")
        chbRequiereSP.Checked = drProducto("RequiereSubProducto")

        UcCapturarPrecios1.Moneda = pMoneda
        UcCapturarPrecios1.TipoCambio = pTipoCambio
        MoverCostoUnitarioACaptura()
        UcCapturarPrecios1.IdCompraE = pIdCompraE
        UcCapturarPrecios1.IdCompraD = pIdCompraD
        UcCapturarPrecios1.Producto = pProducto

        tbCodigoAlterno.Text = drProducto("Codigo alterno").ToString.Trim

        tbModelo.Text = drProducto("Modelo").ToString.Trim

        ' The combo text is cleared first, so no earlier text remains when SelectedValue finds no
        ' matching Color or Talla.
        cmbColor.Text = ""
        If IsDBNull(drProducto("Color")) = False Then
            cmbColor.SelectedValue = drProducto("Color")
        Else
            cmbColor.SelectedIndex = -1
        End If

        cmbTalla.Text = ""
        If IsDBNull(drProducto("Talla")) = False Then
            cmbTalla.SelectedValue = drProducto("Talla")
        Else
            cmbTalla.SelectedIndex = -1
        End If

        tbAlto.Text = drProducto("AltoProducto")
        tbAncho.Text = drProducto("AnchoProducto")
        tbLargo.Text = drProducto("LargoProducto")
        tbVolumen.Text = drProducto("VolumenProducto")

        '   Producto similar 1
        tbProductoS1.Text = ""
        tbDescripcionPS1.Text = ""
        tbProductoS1.Text = drProducto("ProductoSimilar1").ToString.Trim
        tbDescripcionPS1.Text = drProducto("ProductoSimilar1Descripcion").ToString.Trim

        '   Producto similar 2
        tbProductoS2.Text = ""
        tbDescripcionPS2.Text = ""
        tbProductoS2.Text = drProducto("ProductoSimilar2").ToString.Trim
        tbDescripcionPS2.Text = drProducto("ProductoSimilar2Descripcion").ToString.Trim

        '   Producto similar 3
        tbProductoS3.Text = ""
        tbDescripcionPS3.Text = ""
        tbProductoS3.Text = drProducto("ProductoSimilar3").ToString.Trim
        tbDescripcionPS3.Text = drProducto("ProductoSimilar3Descripcion").ToString.Trim

        tbUsuario.Text = drProducto("Usuario").ToString.Trim
        ' A null update date shows as blank. Otherwise the value is turned into a string, parsed
        ' with CDate and shown as day/month/year.
        If IsDBNull(drProducto("FechaDeActualizacion")) Then
            tbFechaDeActualizacion.Text = ""
        Else
            tbFechaDeActualizacion.Text = Format(CDate(drProducto("FechaDeActualizacion").ToString.Trim), "dd/MM/yyyy")

        End If

        Me.Refresh()

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Rebuilds the sub-product grid from the "SubProducto" table, one grid row per data row, and
    ''' then recalculates the kit totals.
    ''' </summary>
    Private Sub MoverDatosDelSubProductoAlFormulario(dsProducto As DataSet)
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        ' The grid is unbound before Rows.Clear, because DataGridView does not allow clearing rows
        ' while it is bound to a data source.
        dgvProductos.DataSource = Nothing
        dgvProductos.Rows.Clear()

        For Each drP As DataRow In dsProducto.Tables("SubProducto").Rows
            '   Prepara un renglón del grid 
            Dim datosM(8) As Object
            dgvProductos.Rows.Add(datosM)

            dgvProductos.Item(0, dgvProductos.Rows.Count - 1).Value = drP("IdCompraE")
            dgvProductos.Item(1, dgvProductos.Rows.Count - 1).Value = drP("IdCompraD")
            dgvProductos.Item(2, dgvProductos.Rows.Count - 1).Value = drP("Producto")
            dgvProductos.Item(3, dgvProductos.Rows.Count - 1).Value = drP("Descripcion")
            dgvProductos.Item(4, dgvProductos.Rows.Count - 1).Value = drP("CantidadDeProducto")

            dgvProductos.Item(5, dgvProductos.Rows.Count - 1).Value = drP("Costo")
            dgvProductos.Item(6, dgvProductos.Rows.Count - 1).Value = drP("CostoMN")
            ' Column 7 receives the fixed text "Borrar" in every row.
            dgvProductos.Item(7, dgvProductos.Rows.Count - 1).Value = "Borrar"
        Next

        ' The totals are recalculated only after every row has been added, so they cover the whole
        ' list; an empty SubProducto table leaves the grid empty before this call.
        SumarizarValoresProductosKit()

        Me.Refresh()

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
#End Region
End Class

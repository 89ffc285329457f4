Imports garveVex.landaLia
Imports clases_SQL.clsManejo_SQL
Imports clases_SQL.mantClientes
Imports Controles_Personalizados.TextBox
Imports System.Data.SqlClient
Imports clases_SQL.mantProveedores
Imports System.Windows.Forms.ComboBox
Imports System.Drawing.Imaging
Imports garveVex.clsArchivosXML.clsArchivosXML
Imports System.Xml.Serialization
Imports System.Dynamic

Partial Public Class ucProducto
    Inherits System.Windows.Forms.UserControl

#Region "Subs y funciones"

    ''' <summary>
    ''' Sets the enabled, read-only and visible state of the product form's controls for each
    ''' operation, and loads starting values. InicializarControl is the public entry point: it fills
    ''' the combos, sets up UcCapturarPrecios1 from the shared p-fields, then picks ControlesAgrega,
    ''' ControlesModifica or ControlesConsulta from pProcesoDeOperacion. For modify and delete it
    ''' first calls ClickEnBotonAceptar with pProcesoDeOperacion forced to 0, then puts a nonzero
    ''' value back, so that call runs as if no operation were active. pFormaDeIngreso, pMoneda and
    ''' pOrdenDeCompra decide which fields stay editable, and InicializarCampos resets values before
    ''' the add layout is applied. HandleKeyDown switches tabs on Alt+P and Alt+C.
    ''' </summary>
    Private Sub ControlesAgrega()

        ' Fields are reset before any control is enabled, so a new entry always starts from the
        ' defaults of InicializarCampos and the steps below only change control state, not values.
        Call InicializarCampos()

        '------------------------------------------------------------------------------------------------------
        'Seccion: Pestaña 1
        btnProducto.Enabled = True
        tbProducto.Enabled = True
        tbDescripcion.Enabled = True
        ' Entry kind X keeps the quantity visible but locked; ReadOnly with TabStop False leaves
        ' the text readable and makes Tab skip the box, where Enabled False would grey it out.
        If pFormaDeIngreso = "X" Then
            tbCantidad.ReadOnly = True
            tbCantidad.TabStop = False
        Else
            tbCantidad.ReadOnly = False
            tbCantidad.TabStop = True
        End If
        'NOTA: btnBuscarClaveProdSAT siempre debe estar habilitado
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
        '------------------------------------------------------------------------------------------------------
        If pFormaDeIngreso = "C" Then
            cmbAlmacen.Enabled = True
            cmbNave.Enabled = True
            cmbZona.Enabled = True
            cmbAnaquel.Enabled = True
            'Verificar el tipo de ingreso
            'https://stackoverflow.com/questions/22837396/how-to-determine-if-a-variable-is-numeric-or-not
            If IsNumeric(pOrdenDeCompra) Then
                If pOrdenDeCompra > 0 Then
                    lblIdPedidoD.Visible = True
                    tbIdPedidoD.Enabled = True
                    tbIdPedidoD.Visible = True
                    lblProductoSP.Visible = False
                    chbProductoSP.Enabled = False
                Else
                    lblIdPedidoD.Visible = False
                    tbIdPedidoD.Enabled = False
                    tbIdPedidoD.Visible = False
                    lblProductoSP.Visible = True
                    chbProductoSP.Enabled = True
                End If
            Else
                lblIdPedidoD.Visible = False
                tbIdPedidoD.Enabled = False
                tbIdPedidoD.Visible = False
                lblProductoSP.Visible = True
                chbProductoSP.Enabled = True
            End If
        ElseIf pFormaDeIngreso = "D" Then
            ' For kind D the warehouse was already set from pAlmacenCompra by InicializarCampos at
            ' the start of this method, so the combos are locked with that selection kept rather
            ' than cleared.
            cmbAlmacen.Enabled = False
            cmbNave.Enabled = False
            cmbZona.Enabled = False
            cmbAnaquel.Enabled = False
        End If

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

        ' Both currency branches give the same result here: for entry kinds X and S the cost is
        ' locked, and for every other kind it can be typed.
        If pMoneda = "MXN" Then
            If pFormaDeIngreso = "X" Or pFormaDeIngreso = "S" Then
                tbCosto.ReadOnly = True
                tbCosto.TabStop = False
            Else
                tbCosto.ReadOnly = False
                tbCosto.TabStop = True
            End If
        Else
            ' --- Deshabilitando las actualizaciones de la lista de precios
            If pFormaDeIngreso = "X" Or pFormaDeIngreso = "S" Then
                tbCosto.ReadOnly = True
                tbCosto.TabStop = False
            Else
                tbCosto.ReadOnly = False
                tbCosto.TabStop = True
            End If
            ' ------------------------------------------------------------
        End If

        ' HControles is True in the add and modify layouts and False in the view layout.
        UcCapturarPrecios1.HControles = True


        ' These action buttons are enabled in add and modify; ControlesConsulta disables all of
        ' them except btnAceptar.
        btnLeerXL.Enabled = True
        btnAgregarProducto.Enabled = True
        btnBorraTodo.Enabled = True
        btnAceptar.Enabled = True

    End Sub

    ''' <summary>
    ''' Same layout as ControlesAgrega except that field values are not reset, so whatever is
    ''' already on the form is kept, and the cost rule depends only on the currency, not on the
    ''' entry kind.
    ''' </summary>
    Private Sub ControlesAgregaFDIX()

        '------------------------------------------------------------------------------------------------------
        'Seccion: Pestaña 1
        btnProducto.Enabled = True
        tbProducto.Enabled = True
        tbDescripcion.Enabled = True
        If pFormaDeIngreso = "X" Then
            tbCantidad.ReadOnly = True
            tbCantidad.TabStop = False
        Else
            tbCantidad.ReadOnly = False
            tbCantidad.TabStop = True
        End If
        'NOTA: btnBuscarClaveProdSAT siempre debe estar habilitado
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
        '------------------------------------------------------------------------------------------------------
        If pFormaDeIngreso = "C" Then
            cmbAlmacen.Enabled = True
            cmbNave.Enabled = True
            cmbZona.Enabled = True
            cmbAnaquel.Enabled = True
            'Verificar el tipo de ingreso
            'https://stackoverflow.com/questions/22837396/how-to-determine-if-a-variable-is-numeric-or-not
            If IsNumeric(pOrdenDeCompra) Then
                If pOrdenDeCompra > 0 Then
                    lblIdPedidoD.Visible = True
                    tbIdPedidoD.Enabled = True
                    tbIdPedidoD.Visible = True
                    lblProductoSP.Visible = False
                    chbProductoSP.Enabled = False
                Else
                    lblIdPedidoD.Visible = False
                    tbIdPedidoD.Enabled = False
                    tbIdPedidoD.Visible = False
                    lblProductoSP.Visible = True
                    chbProductoSP.Enabled = True
                End If
            Else
                lblIdPedidoD.Visible = False
                tbIdPedidoD.Enabled = False
                tbIdPedidoD.Visible = False
                lblProductoSP.Visible = True
                chbProductoSP.Enabled = True
            End If

        ElseIf pFormaDeIngreso = "D" Then
            cmbAlmacen.Enabled = False
            cmbNave.Enabled = False
            cmbZona.Enabled = False
            cmbAnaquel.Enabled = False
        End If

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

        ' With currency MXN the cost is read-only for every entry kind, since both inner branches
        ' set the same state; with any other currency it is editable. Example: a currency other
        ' than MXN with kind X gives an editable cost here, while ControlesAgrega always locks it
        ' for X.
        If pMoneda = "MXN" Then
            If pFormaDeIngreso = "X" Then
                tbCosto.ReadOnly = True
                tbCosto.TabStop = False
            Else
                tbCosto.ReadOnly = True
                tbCosto.TabStop = False
            End If
        Else
            ' --- Deshabilitando las actualizaciones de la lista de precios
            tbCosto.ReadOnly = False
            tbCosto.TabStop = True
            ' ------------------------------------------------------------
        End If

        UcCapturarPrecios1.HControles = True
        btnLeerXL.Enabled = True
        btnAgregarProducto.Enabled = True
        btnBorraTodo.Enabled = True
        btnAceptar.Enabled = True

    End Sub

    ''' <summary>
    ''' Modify layout: the product key and its lookup button are locked so the record being edited
    ''' keeps its key, while descriptive, classification, photo, size and related-product fields
    ''' stay editable. Values are not reset; in both callers this runs after ClickEnBotonAceptar, so
    ''' the fields already hold the loaded product.
    ''' </summary>
    Private Sub ControlesModifica()

        '------------------------------------------------------------------------------------------------------
        'Seccion: Pestaña 1
        btnProducto.Enabled = False
        tbProducto.Enabled = False
        tbDescripcion.Enabled = True
        If pFormaDeIngreso = "X" Then
            tbCantidad.ReadOnly = True
            tbCantidad.TabStop = False
        Else
            tbCantidad.ReadOnly = False
            tbCantidad.TabStop = True
        End If
        'NOTA: btnBuscarClaveProdSAT siempre debe estar habilitado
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
        '------------------------------------------------------------------------------------------------------
        If pFormaDeIngreso = "C" Then
            cmbAlmacen.Enabled = True
            cmbNave.Enabled = True
            cmbZona.Enabled = True
            cmbAnaquel.Enabled = True
            'Verificar el tipo de ingreso
            'https://stackoverflow.com/questions/22837396/how-to-determine-if-a-variable-is-numeric-or-not
            If IsNumeric(pOrdenDeCompra) Then
                If pOrdenDeCompra > 0 Then
                    lblIdPedidoD.Visible = True
                    tbIdPedidoD.Enabled = True
                    tbIdPedidoD.Visible = True
                    lblProductoSP.Visible = False
                    chbProductoSP.Enabled = False
                Else
                    lblIdPedidoD.Visible = False
                    tbIdPedidoD.Enabled = False
                    tbIdPedidoD.Visible = False
                    lblProductoSP.Visible = True
                    chbProductoSP.Enabled = True
                End If
            Else
                lblIdPedidoD.Visible = False
                tbIdPedidoD.Enabled = False
                tbIdPedidoD.Visible = False
                lblProductoSP.Visible = True
                chbProductoSP.Enabled = True
            End If

        ElseIf pFormaDeIngreso = "D" Then
            cmbAlmacen.Enabled = False
            cmbNave.Enabled = False
            cmbZona.Enabled = False
            cmbAnaquel.Enabled = False
        End If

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

        If pMoneda = "MXN" Then
            If pFormaDeIngreso = "C" Or pFormaDeIngreso = "I" Then
                tbCosto.ReadOnly = False
                tbCosto.TabStop = True
                'Verificar el tipo de ingreso
                'https://stackoverflow.com/questions/22837396/how-to-determine-if-a-variable-is-numeric-or-not
                If IsNumeric(pOrdenDeCompra) Then
                    If pOrdenDeCompra > 0 Then
                        lblIdPedidoD.Visible = True
                        tbIdPedidoD.Enabled = True
                        tbIdPedidoD.Visible = True
                        lblProductoSP.Visible = False
                        chbProductoSP.Enabled = False
                    Else
                        lblIdPedidoD.Visible = False
                        tbIdPedidoD.Enabled = False
                        tbIdPedidoD.Visible = False
                        lblProductoSP.Visible = True
                        chbProductoSP.Enabled = True
                    End If
                Else
                    lblIdPedidoD.Visible = False
                    tbIdPedidoD.Enabled = False
                    tbIdPedidoD.Visible = False
                    lblProductoSP.Visible = True
                    chbProductoSP.Enabled = True
                End If
            ElseIf pFormaDeIngreso = "D" Then
                ' Both callers put 3 back first, so a D entry in MXN gets an editable cost
                ' when modified.
                If pProcesoDeOperacion = 3 Then
                    tbCosto.ReadOnly = False
                    tbCosto.TabStop = True
                Else
                    tbCosto.ReadOnly = True
                    tbCosto.TabStop = False
                End If
            End If
        Else
            ' --- Deshabilitando las actualizaciones de la lista de precios
            If pFormaDeIngreso = "C" Or pFormaDeIngreso = "I" Then
                tbCosto.ReadOnly = True
                tbCosto.TabStop = False
                'Verificar el tipo de ingreso
                'https://stackoverflow.com/questions/22837396/how-to-determine-if-a-variable-is-numeric-or-not
                If IsNumeric(pOrdenDeCompra) Then
                    If pOrdenDeCompra > 0 Then
                        lblIdPedidoD.Visible = True
                        tbIdPedidoD.Enabled = True
                        tbIdPedidoD.Visible = True
                        lblProductoSP.Visible = False
                        chbProductoSP.Enabled = False
                    Else
                        lblIdPedidoD.Visible = False
                        tbIdPedidoD.Enabled = False
                        tbIdPedidoD.Visible = False
                        lblProductoSP.Visible = True
                        chbProductoSP.Enabled = True
                    End If
                Else
                    lblIdPedidoD.Visible = False
                    tbIdPedidoD.Enabled = False
                    tbIdPedidoD.Visible = False
                    lblProductoSP.Visible = True
                    chbProductoSP.Enabled = True
                End If
            ElseIf pFormaDeIngreso = "D" Then
                tbCosto.ReadOnly = True
                tbCosto.TabStop = False
            End If
            ' ------------------------------------------------------------
        End If

        UcCapturarPrecios1.HControles = True
        btnLeerXL.Enabled = True
        btnAgregarProducto.Enabled = True
        btnBorraTodo.Enabled = True
        btnAceptar.Enabled = True

    End Sub

    ''' <summary>
    ''' View layout: every data field and lookup button is disabled, only chbMostrarFotografia stays
    ''' usable so the photo can still be shown or hidden, and btnAceptar stays enabled; values are
    ''' left untouched. The delete path also uses it, so the record is shown read-only.
    ''' </summary>
    Private Sub ControlesConsulta()

        '------------------------------------------------------------------------------------------------------
        'Seccion: Pestaña 1
        tbProducto.Enabled = False
        ' tbCantidad is locked here through Enabled, which the add and modify layouts never set
        ' back to True; they only change ReadOnly and TabStop.
        tbCantidad.Enabled = False
        tbDescripcion.Enabled = False
        chbProductoPP.Enabled = False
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
        '------------------------------------------------------------------------------------------------------
        cmbAlmacen.Enabled = False
        cmbNave.Enabled = False
        cmbZona.Enabled = False
        cmbAnaquel.Enabled = False
        chbMostrarFotografia.Enabled = True
        btnImagenDeArchivo.Enabled = False
        btnQuitarImagen.Enabled = False
        btnEditarImagen.Enabled = False
        pbFotografia.Enabled = False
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

        If pMoneda = "MXN" Then
            tbCosto.ReadOnly = True
            tbCosto.TabStop = False
        Else
            ' --- Deshabilitando las actualizaciones de la lista de precios
            tbCosto.ReadOnly = True
            tbCosto.TabStop = False
            ' ------------------------------------------------------------
        End If

        UcCapturarPrecios1.HControles = False
        btnLeerXL.Enabled = False
        btnAgregarProducto.Enabled = False
        btnBorraTodo.Enabled = False
        btnAceptar.Enabled = True

    End Sub

    ''' <summary>
    ''' Resting state between operations: shows the first tab, clears the fields and applies the
    ''' view layout. btnAceptar is disabled last because ControlesConsulta leaves it enabled;
    ''' swapping these two steps would leave it clickable.
    ''' </summary>
    Private Sub ControlesInicioOperacion()

        tabProductos.SelectedTab = tabProductos.TabPages.Item(0)
        Call InicializarCampos()
        ' --- Deshabilitando las actualizaciones de la lista de precios
        Call ControlesConsulta()
        ' ------------------------------------------------------------
        btnAceptar.Enabled = False


    End Sub

    ''' <summary>
    ''' Enables or disables the three photo action buttons together; pbFotografia and
    ''' chbMostrarFotografia are not affected.
    ''' </summary>
    Private Sub HabilitarBotonesFotografia(Habilitar As Boolean)

        btnImagenDeArchivo.Enabled = Habilitar
        btnQuitarImagen.Enabled = Habilitar
        btnEditarImagen.Enabled = Habilitar

    End Sub

    ''' <summary>
    ''' Clears the four storage combos whatever the argument, then toggles the panel, whose Enabled
    ''' state carries to every child control inside it, so disabling never leaves an old warehouse
    ''' selection behind and enabling starts with none selected.
    ''' </summary>
    Private Sub HabilitarZonaDeAlmacenaje(Habilitar As Boolean)

        ' SelectedIndex -1 removes the selection and does not need the lists to hold any items.
        cmbAlmacen.SelectedIndex = -1
        cmbNave.SelectedIndex = -1
        cmbZona.SelectedIndex = -1
        cmbAnaquel.SelectedIndex = -1
        pnlAlmacenaje.Enabled = Habilitar

    End Sub

    ''' <summary>
    ''' Alt+P toggles between the product and prices tabs and, from any other tab, returns to the
    ''' product tab; Alt+C jumps to the additional-characteristics tab. Other keys only reach the
    ''' focus step below.
    ''' </summary>
    Private Sub HandleKeyDown(sender As Object, e As KeyEventArgs)

        If e.Alt AndAlso e.KeyCode = Keys.P Then
            If Me.tabProductos.SelectedTab Is Me.tpProducto Then
                Me.tabProductos.SelectedTab = Me.tpPrecios
            ElseIf Me.tabProductos.SelectedTab Is Me.tpPrecios Then
                Me.tabProductos.SelectedTab = Me.tpProducto
            Else
                Me.tabProductos.SelectedTab = Me.tpProducto
            End If
        ElseIf e.Alt AndAlso e.KeyCode = Keys.C Then
            Me.tabProductos.SelectedTab = Me.tpCaracteristicasAdicionales
        End If

        ' sender is typed Object, so parent, select and focus are late-bound and resolved at run
        ' time, and a sender lacking these members throws. Only a control placed directly on this
        ' UserControl gets focus back after the tab change; nested controls are skipped.
        If sender.parent Is Me Then
            sender.select()
            sender.focus()
        End If

    End Sub

    ''' <summary>
    ''' Resets every value field to its default without changing enabled state. The combos must
    ''' already be filled by LlenarCombos, since setting SelectedIndex to 0 on an empty ComboBox
    ''' throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub InicializarCampos()

        ' Assigning Nothing to Text leaves an empty string in the box.
        tbProducto.Text = Nothing
        tbDescripcion.Text = Nothing
        chbProductoPP.Checked = False
        tbClaveSAT.Text = Nothing
        tbDescripcionSAT.Text = Nothing
        tbCodigoAlterno.Text = Nothing
        ' Default presentation and unit are chosen by value in the bound lists, not by position.
        cmbPresentacion.SelectedValue = 2
        tbContenido.Text = "1.000"
        cmbUnidadDeMedida.SelectedValue = "H87"
        cmbMarca.SelectedIndex = 0
        cmbDepartamento.SelectedIndex = 0
        ' The purchase warehouse is preselected only for kinds C and D; other kinds keep their
        ' current storage selections.
        If pFormaDeIngreso = "C" Or pFormaDeIngreso = "D" Then
            cmbAlmacen.SelectedValue = pAlmacenCompra
            cmbNave.SelectedIndex = 0
            cmbZona.SelectedIndex = 0
            cmbAnaquel.SelectedIndex = 0
            'Verificar el tipo de ingreso
            'https://stackoverflow.com/questions/22837396/how-to-determine-if-a-variable-is-numeric-or-not
            If IsNumeric(pOrdenDeCompra) Then
                If pOrdenDeCompra > 0 Then
                    lblIdPedidoD.Visible = True
                    tbIdPedidoD.Enabled = True
                    tbIdPedidoD.Visible = True
                    ' tbIdPedidoD is emptied in every branch, so a previous order line number
                    ' never carries over into the next entry.
                    tbIdPedidoD.Text = ""
                    lblProductoSP.Visible = False
                    chbProductoSP.Enabled = False
                Else
                    lblIdPedidoD.Visible = False
                    tbIdPedidoD.Enabled = False
                    tbIdPedidoD.Visible = False
                    tbIdPedidoD.Text = ""
                    lblProductoSP.Visible = True
                    chbProductoSP.Enabled = True
                End If
            Else
                lblIdPedidoD.Visible = False
                tbIdPedidoD.Enabled = False
                tbIdPedidoD.Visible = False
                tbIdPedidoD.Text = ""
                lblProductoSP.Visible = True
                chbProductoSP.Enabled = True
            End If
        End If
        ' Stock quantities reset with three decimals, while the cost fields further down reset
        ' with two.
        tbStockMinimo.Text = "0.000"
        tbStockMaximo.Text = "0.000"
        tbExistencia.Text = "0.000"
        chbMostrarFotografia.Checked = False
        tbModelo.Text = Nothing
        cmbColor.SelectedIndex = -1
        cmbTalla.SelectedIndex = -1
        tbProductoS1.Text = Nothing
        tbDescripcionPS1.Text = Nothing
        tbProductoS2.Text = Nothing
        tbDescripcionPS2.Text = Nothing
        tbProductoS3.Text = Nothing
        tbDescripcionPS3.Text = Nothing
        tbCosto.Text = "0.00"
        tbCostoMN.Text = "0.00"
        tbCostoTotal.Text = "0.00"
        tbCostoTotalMN.Text = "0.00"
        ' The price-capture control is re-enabled here even if an earlier step disabled it; the
        ' layouts control its inner state separately through HControles.
        UcCapturarPrecios1.Enabled = True
        tbUsuario.Text = Nothing
        tbFechaDeActualizacion.Text = Nothing

    End Sub

    ''' <summary>
    ''' Public entry point, run after the host has set the p-fields. Order: fill combos, set the
    ''' entry-kind labels, configure and initialize UcCapturarPrecios1, clear Cargando, then apply
    ''' the operation layout. The wait cursor followed by DoEvents lets the cursor change paint
    ''' before combo loading blocks the UI thread.
    ''' </summary>
    Public Sub InicializarControl()

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Call LlenarCombos()

        ' Kind X preloads quantity and unit cost from pCantidadPorConversion and pCostoPorUnidad
        ' and hides chbProductoPP; kind S only hides it; every other kind shows both checkboxes
        ' and then applies the purchase-order rule.
        If pFormaDeIngreso = "X" Then
            tbCantidad.Text = pCantidadPorConversion
            tbCosto.Text = pCostoPorUnidad
            lblProductoPP.Visible = False
            chbProductoPP.Enabled = False
        ElseIf pFormaDeIngreso = "S" Then
            lblProductoPP.Visible = False
            chbProductoPP.Enabled = False
        Else
            lblProductoPP.Visible = True
            chbProductoPP.Enabled = True
            lblProductoSP.Visible = True
            chbProductoSP.Enabled = True
            'Verificar el tipo de ingreso
            If IsNumeric(pOrdenDeCompra) Then
                If pOrdenDeCompra > 0 Then
                    lblIdPedidoD.Visible = True
                    tbIdPedidoD.Enabled = True
                    tbIdPedidoD.Visible = True
                    lblProductoSP.Visible = False
                    chbProductoSP.Enabled = False
                Else
                    lblIdPedidoD.Visible = False
                    tbIdPedidoD.Enabled = False
                    tbIdPedidoD.Visible = False
                    lblProductoSP.Visible = True
                    chbProductoSP.Enabled = True
                End If
            Else
                lblIdPedidoD.Visible = False
                tbIdPedidoD.Enabled = False
                tbIdPedidoD.Visible = False
                lblProductoSP.Visible = True
                chbProductoSP.Enabled = True
            End If
        End If

        ' All settings are assigned before UcCapturarPrecios1.InicializarControl so its setup runs
        ' with this screen's server, database, currency, exchange rate and entry kind;
        ' FechaDeOperacion takes the local time at this moment.
        UcCapturarPrecios1.Servidor = pSRV
        UcCapturarPrecios1.BaseDeDatos = pBDD
        UcCapturarPrecios1.ProcesoDeOperacion = pProcesoDeOperacion
        UcCapturarPrecios1.DGyCP = pDGyCP
        UcCapturarPrecios1.Moneda = pMoneda
        UcCapturarPrecios1.TipoCambio = pTipoCambio
        UcCapturarPrecios1.FechaDeOperacion = Now
        UcCapturarPrecios1.ListaDePrecios = Nothing
        UcCapturarPrecios1.FormaDeIngreso = pFormaDeIngreso
        UcCapturarPrecios1.GrabarDatos = False '2024/02/12
        UcCapturarPrecios1.InicializarControl()

        ' Cargando is cleared only after the combos and the price control are set up, just before
        ' the operation layout and any product load run.
        Cargando = False

        ' Case 0 and unknown values leave the controls as the designer and earlier steps left
        ' them; value 4 is not handled here, unlike in CargarDatosProducto.
        Select Case pProcesoDeOperacion
            Case 0 'sin proceso de operación
            Case 2 'agrega
                Call ControlesAgrega()
                tbDescripcion.Focus()
            Case 3 'modifica
                ' pProcesoDeOperacion is set to 0 around ClickEnBotonAceptar so that call runs
                ' with no operation active, then set back to 3 before ControlesModifica, which
                ' reads it for the cost rule of kind D.
                pProcesoDeOperacion = 0
                Call ClickEnBotonAceptar()
                pProcesoDeOperacion = 3
                Call ControlesModifica()
            Case 8 'eliminar
                ' Delete follows the same load pattern but leaves pProcesoDeOperacion at 4
                ' afterwards, not 8, and shows the record in the view layout.
                pProcesoDeOperacion = 0
                Call ClickEnBotonAceptar()
                pProcesoDeOperacion = 4
                Call ControlesConsulta()
            Case Else
        End Select

        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Applies an operation to the product key in pProducto: add clears the key and focuses it for
    ''' typing, while modify, delete and view put pProducto in tbProducto, load it with
    ''' pProcesoDeOperacion at 0, apply the layout, then put the operation value back (modify puts
    ''' 3 back before its layout, which reads it). Unlike InicializarControl, this handles view (4)
    ''' and keeps 8 for delete.
    ''' </summary>
    Private Sub CargarDatosProducto()

        Select Case pProcesoDeOperacion
            Case 0 'sin proceso de operación
            Case 2 'agrega
                Call ControlesAgrega()
                tbProducto.Text = ""
                tbProducto.Focus()
            Case 3 'modifica
                tbProducto.Text = pProducto
                pProcesoDeOperacion = 0
                Call ClickEnBotonAceptar()
                ' 3 is put back before ControlesModifica, which reads it for the cost rule of kind D.
                pProcesoDeOperacion = 3
                Call ControlesModifica()
            Case 8 'elimina
                tbProducto.Text = pProducto
                pProcesoDeOperacion = 0
                Call ClickEnBotonAceptar()
                Call ControlesConsulta()
                pProcesoDeOperacion = 8
            Case 4 'consulta
                tbProducto.Text = pProducto
                pProcesoDeOperacion = 0
                Call ClickEnBotonAceptar()
                Call ControlesConsulta()
                pProcesoDeOperacion = 4
        End Select

    End Sub

    ''' <summary>
    ''' Fills autocomplete suggestions for tbDescripcion from the Descripcion column of the
    ''' Productos table returned by oMantProductosL.ProductosPorDescripcion, called with a Nothing
    ''' filter. Autocomplete is switched on only when that table exists and has rows; otherwise
    ''' tbDescripcion keeps its previous autocomplete settings.
    ''' </summary>
    Private Sub LlenarDescripcionConProductos()
        ' Este método ahora queda bastante corto, se debe de proporcionar mas información para delimitar la busqueda
        Dim vWhere As Object = Nothing

        JALRENOR = oMantProductosL.ProductosPorDescripcion(vWhere)

        If JALRENOR.Tables.Contains("Productos") Then
            If JALRENOR.Tables("Productos").Rows.Count > 0 Then
                ' Descriptions are trimmed, and a null one becomes an empty entry since
                ' DBNull.ToString returns an empty string; Productos is not cleared first, so each
                ' call appends to what it already holds.
                For Each Fila As DataRow In JALRENOR.Tables("Productos").Rows
                    Productos.Add(Fila("Descripcion").ToString.Trim)
                Next

                tbDescripcion.AutoCompleteSource = AutoCompleteSource.CustomSource
                tbDescripcion.AutoCompleteCustomSource = Productos
                tbDescripcion.AutoCompleteMode = AutoCompleteMode.SuggestAppend
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shows the text of the sending box in a message; DirectCast throws InvalidCastException if
    ''' the sender is not that TextBox type.
    ''' </summary>
    Private Sub tbDescripcion_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim itemseleccionado As TextBox = DirectCast(sender, TextBox)
        MessageBox.Show("Seleccionaste: " & itemseleccionado.Text)
    End Sub

#End Region

End Class

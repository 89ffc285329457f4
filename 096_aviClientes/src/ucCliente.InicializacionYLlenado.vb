' Drives the client capture control. It fills the country, state, municipality and price-list
' controls from the pDGyCP dataset, copies a loaded client's DataSet into the fields, and enables,
' disables or resets the inputs according to pProcesoDeOperacion. InicializarControl is the entry
' point: it fills the catalogs in dependency order and resets every field through
' ControlesInicioOperacion, then applies mode 2, 3, 4 or 8. For modes 3, 4 and 8 it loads the
' client by calling btnAceptarClick with the mode briefly set to 0, and restores the mode
' afterwards. RFC validation, the bank-account grid and the assigned-products grid are separate
' steps that share the same form controls and the RFCAnterior field.
Partial Public Class ucCliente
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "
#End Region

    ''' <summary>
    ''' Validates the typed RFC only while the mode is 2 or 3, and does nothing when the box is
    ''' blank or holds only spaces.
    ''' </summary>
    Private Sub btnValidarRFCClick()
        Dim pCodigoDeError As Integer
        ' This local pCliente hides the member of the same name that InicializarControl uses. The
        ' duplicate-client message therefore shows the value this local holds after
        ' ValidarFormatoDeRFC returns.
        Dim pCliente As Integer = 0

        If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
            If Len(Trim(tbRFC.Text)) > 0 Then
                'Validamos el formato del RFC
                pCodigoDeError = ValidarFormatoDeRFC(tbRFC.Text, pCliente)
                ' Codes 1 to 4 are format problems with the XXXX-999999-XXX pattern, 5 means the
                ' RFC already belongs to a client, and 6 means the RFC is free to register. Any
                ' other code shows no message.
                Select Case pCodigoDeError
                    Case 1
                        MsgBox("El formato del RFC es XXXX-999999-XXX" & vbCrLf & vbCrLf & "Separado por guiones", MsgBoxStyle.Exclamation, "FORMATO INCORRECTO XXXX-999999-XXX")
                    Case 2
                        MsgBox("Solo existe un separador en el RFC", MsgBoxStyle.Exclamation, "FORMATO INCORRECTO XXXX-999999-XXX")
                    Case 3
                        MsgBox("Debe existir un guion separador entre las iniciales y la fecha del RFC", MsgBoxStyle.Exclamation, "FORMATO INCORRECTO XXXX-999999-XXX")
                    Case 4
                        MsgBox("Debe existir un guion separador entre la fecha y la homoclave del RFC", MsgBoxStyle.Exclamation, "FORMATO INCORRECTO XXXX-999999-XXX")
                    Case 5
                        MsgBox("El cliente ya se encuentra registrado con el numero: " & pCliente, MsgBoxStyle.Exclamation, "CLIENTE YA REGISTRADO")
                    Case 6
                        MsgBox("El cliente no se encuentra registrado. Puede proseguir con su alta", MsgBoxStyle.Exclamation, "CLIENTE NO REGISTRADO")
                End Select

                ' Codes 1 to 5 keep the cursor in tbRFC and leave RFCAnterior unchanged. With code
                ' 6 or any code outside 1 to 5, the trimmed RFC is recorded and focus moves to the
                ' name. For example, code 5 shows the existing client number and stops here.
                If pCodigoDeError >= 1 And pCodigoDeError <= 5 Then
                    tbRFC.Focus()
                    Exit Sub
                End If
                RFCAnterior = tbRFC.Text.Trim
                tbNombre.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets up the product search form with the same database, server, warehouse, catalog dataset
    ''' and user as this control. It calls InicializarControl on the form before showing it modally.
    ''' </summary>
    Private Sub BuscarProducto(ByRef IdCompraE As Integer, ByRef IdCompraD As Integer)

        Dim fBProd As New clsBuscarP.frmBuscarProducto
        With fBProd

            .UcBuscarP1.BaseDeDatos = pBaseDeDatos
            .UcBuscarP1.Servidor = pServidor
            .UcBuscarP1.Almacen = pAlmacen
            .UcBuscarP1.DGyCP = pDGyCP
            .UcBuscarP1.NombreDeUsuario = pNombreDeUsuario
            .UcBuscarP1.InicializarControl()

            .ShowDialog(Me)

            Try
                ' The result is used only when the dialog was not closed with Escape and returned
                ' a non-blank product code. The code is written to tbProducto and then processed
                ' by ProcesaLaCapturaDelProducto.
                If .CerrarPorEscape = False AndAlso Not IsNothing(.UcBuscarP1.Producto) AndAlso .UcBuscarP1.Producto.ToString.Trim.Length > 0 Then
                    tbProducto.Text = .UcBuscarP1.Producto

                    'Buscar producto
                    ProcesaLaCapturaDelProducto(tbProducto.Text)
                End If

                ' Resets the Escape flag on the form instance before it is disposed.
                .CerrarPorEscape = False

            Catch ex As Exception

            End Try
        End With
        fBProd.Dispose()
    End Sub

    ''' <summary>
    ''' Rebuilds the bank-account grid for the client number in tbCliente. If the text is not
    ''' numeric or the number is 0, the grid is only cleared and nothing is queried.
    ''' </summary>
    Private Sub CargarCuentasFinancieras()
        Dim pProvedor As Integer = 0
        Dim DR As OleDb.OleDbDataReader = Nothing
        ' Seven empty cells used as a template row. The values of columns 0 to 5 are then written
        ' in by position.
        Dim pFila(6) As String
        Dim pX As Integer = 0

        If IsNumeric(tbCliente.Text) = True Then
            pProvedor = CType(tbCliente.Text.Trim, Integer)
        End If

        ' The grid is cleared before loading, so pX (which starts at 0) always matches the index
        ' of the row just added.
        dgvCuentasBancarias.Rows.Clear()
        If pProvedor > 0 Then
            DR = oMantClientes.ConsultaCuentasFinancieras(pBaseDeDatos, pServidor, pProvedor)

            If DR.HasRows = True Then
                While DR.Read()
                    dgvCuentasBancarias.Rows.Add(pFila)
                    dgvCuentasBancarias.Item(0, pX).Value = DR.Item("Registro")
                    dgvCuentasBancarias.Item(1, pX).Value = DR.Item("Banco")
                    dgvCuentasBancarias.Item(2, pX).Value = DR.Item("Nombre")
                    dgvCuentasBancarias.Item(3, pX).Value = DR.Item("RFC")
                    dgvCuentasBancarias.Item(4, pX).Value = DR.Item("Cuenta")
                    ' The sixth column is set to an empty string for every loaded account.
                    dgvCuentasBancarias.Item(5, pX).Value = ""
                    pX = pX + 1
                End While
            End If
            ' The reader is closed before the columns are resized, whether or not it returned
            ' rows.
            DR.Close()
            dgvCuentasBancarias.AutoResizeColumns()
        End If
    End Sub

    ''' <summary>
    ''' Prepares the inputs for capture. Mode 2 also forces the cancelled box off, selects country
    ''' MEX and the first state and municipality, and empties the assigned-products grid. Mode 3
    ''' keeps the loaded values and lets the user toggle the cancelled box.
    ''' </summary>
    Private Sub ControlesAgregaModifica()

        'Corresponde al formulario de captura
        tbCliente.Enabled = False

        ' When InicializarControl calls this with the mode temporarily at 0, neither branch runs
        ' and the cancelled box keeps the state set earlier.
        If pProcesoDeOperacion = 2 Then
            chbRegistroCancelado.Checked = False
            chbRegistroCancelado.Enabled = False
        ElseIf pProcesoDeOperacion = 3 Then
            chbRegistroCancelado.Enabled = True
        End If

        tbRFC.Enabled = True
        btnValidarRFC.Enabled = True
        tbNombre.Enabled = True
        tbCalle.Enabled = True
        tbNoExterior.Enabled = True
        tbNoInterior.Enabled = True
        cmbPais.Enabled = True
        If pProcesoDeOperacion = 2 Then
            cmbPais.SelectedValue = "MEX"
        End If
        cmbEstado.Enabled = True
        If pProcesoDeOperacion = 2 Then
            cmbEstado.SelectedIndex = 0
        End If
        cmbMunicipio.Enabled = True
        If pProcesoDeOperacion = 2 Then
            cmbMunicipio.SelectedIndex = 0
        End If
        tbColonia.Enabled = True
        tbCodigoPostal.Enabled = True
        tbTelefono.Enabled = True
        tbCelular.Enabled = True
        tbEMail1.Enabled = True
        tbEMail2.Enabled = True
        tbLimiteDeCredito.Enabled = True
        tbListaAsignada.Enabled = True
        clbListasDePrecios.Enabled = True
        chbEnviarPDF.Enabled = True
        chbEnviarXML.Enabled = True
        btnAgregarCuentas.Enabled = True
        dgvCuentasBancarias.Enabled = True
        clbAddendas.Enabled = True
        pnlProductos.Enabled = True
        ' The product-entry fields are cleared in every mode, but the assigned grid is cleared
        ' only for mode 2, so a loaded client's products stay visible.
        tbProducto.Text = ""
        tbCodigoAlterno.Text = ""
        tbDescripcion.Text = ""
        cboPrecio.DataSource = Nothing
        cboPrecio.Items.Clear()
        If pProcesoDeOperacion = 2 Then
            dgvProductosAsignados.Enabled = True
            dgvProductosAsignados.Rows.Clear()
        End If
        btnAceptar.Enabled = True
        btnAceptar.Visible = True

    End Sub

    ''' <summary>
    ''' Read-only layout with the accept button restored. It is used for modes 4 and 8 after the
    ''' client has been loaded.
    ''' </summary>
    Private Sub ControlesBorrar()

        ControlesEnOperacion()
        btnAceptar.Enabled = True
        btnAceptar.Visible = True
    End Sub

    ''' <summary>
    ''' Locks every input. The assigned-products grid stays enabled and the accept button is hidden;
    ''' ControlesBorrar turns the button back on.
    ''' </summary>
    Private Sub ControlesEnOperacion()
        'Corresponde al formulario de captura
        tbCliente.Enabled = False
        chbRegistroCancelado.Enabled = False
        tbRFC.Enabled = False
        btnValidarRFC.Enabled = False
        tbNombre.Enabled = False
        tbCalle.Enabled = False
        tbNoExterior.Enabled = False
        tbNoInterior.Enabled = False
        cmbPais.Enabled = False
        cmbEstado.Enabled = False
        cmbMunicipio.Enabled = False
        tbColonia.Enabled = False
        tbCodigoPostal.Enabled = False
        tbTelefono.Enabled = False
        tbCelular.Enabled = False
        tbEMail1.Enabled = False
        tbEMail2.Enabled = False
        tbLimiteDeCredito.Enabled = False
        tbListaAsignada.Enabled = False
        clbListasDePrecios.Enabled = False
        chbEnviarPDF.Enabled = False
        chbEnviarXML.Enabled = False
        btnAgregarCuentas.Enabled = False
        dgvCuentasBancarias.Enabled = False
        clbAddendas.Enabled = False
        pnlProductos.Enabled = False
        dgvProductosAsignados.Enabled = True
        btnAceptar.Enabled = False
        btnAceptar.Visible = False
    End Sub

    ''' <summary>
    ''' Idle state: only the client number can be typed and every other field returns to its
    ''' default. The defaults are client 0, postal code 00000, credit limit 0.00, and both e-mail
    ''' options checked.
    ''' </summary>
    Private Sub ControlesInicioOperacion()
        tbCliente.Enabled = True
        ' The integer 0 is converted to the text "0".
        tbCliente.Text = 0

        chbRegistroCancelado.Enabled = False
        chbRegistroCancelado.CheckState = CheckState.Unchecked

        tbRFC.Enabled = False
        tbRFC.Text = ""
        btnValidarRFC.Enabled = False
        tbNombre.Enabled = False
        tbNombre.Text = ""
        tbCalle.Enabled = False
        tbCalle.Text = ""
        tbNoExterior.Enabled = False
        tbNoExterior.Text = ""
        tbNoInterior.Enabled = False
        tbNoInterior.Text = ""
        cmbPais.Enabled = False
        cmbEstado.Enabled = False
        cmbMunicipio.Enabled = False
        tbColonia.Text = ""
        tbColonia.Enabled = False
        tbCodigoPostal.Enabled = False
        tbCodigoPostal.Text = "00000"
        tbTelefono.Enabled = False
        tbTelefono.Text = ""
        tbCelular.Enabled = False
        tbCelular.Text = ""
        tbEMail1.Enabled = False
        tbEMail1.Text = ""
        tbEMail2.Enabled = False
        tbEMail2.Text = ""
        btnAgregarCuentas.Enabled = False
        dgvCuentasBancarias.Enabled = False
        dgvCuentasBancarias.Rows.Clear()
        clbAddendas.Items.Clear()
        clbAddendas.Enabled = False
        btnAgregarCuentas.Enabled = False
        dgvCuentasBancarias.Enabled = False
        tbLimiteDeCredito.Enabled = False
        tbLimiteDeCredito.Text = "0.00"
        tbListaAsignada.Enabled = False
        tbListaAsignada.Text = ""
        clbListasDePrecios.Enabled = False
        ' The price lists are reloaded here as well, so every reset also drops any list check
        ' marks left by a previous client.
        LlenarListasDePrecios()
        chbEnviarPDF.Checked = True
        chbEnviarPDF.Enabled = False
        chbEnviarXML.Checked = True
        chbEnviarXML.Enabled = False
        tbUsuario.Text = ""
        tbFechaDeActualizacion.Text = ""
        clbAddendas.Items.Clear()
        pnlProductos.Enabled = False
        tbProducto.Text = ""
        tbDescripcion.Text = ""
        tbCodigoAlterno.Text = ""
        cboPrecio.DataSource = Nothing
        cboPrecio.Items.Clear()
        dgvProductosAsignados.Rows.Clear()
        btnAceptar.Enabled = True
        btnAceptar.Visible = True

    End Sub

    ''' <summary>
    ''' Must be called after pDGyCP, the connection values, pProcesoDeOperacion and pCliente have
    ''' been assigned.
    ''' </summary>
    Public Sub InicializarControl()

        Cargando = True
        ' The test-invoice flag is read only when the Generales table exists and has at least one
        ' row; otherwise FacturaModoPrueba keeps its previous value.
        If pDGyCP.Tables.Contains("Generales") = True AndAlso pDGyCP.Tables("Generales").Rows.Count > 0 Then
            FacturaModoPrueba = CType(pDGyCP.Tables("Generales").Rows(0).Item("FacturacionDePrueba"), Boolean)
            chbFacturaModoPrueba.Checked = FacturaModoPrueba
        End If

        ' Country is filled first, because the state list is filtered by the selected country and
        ' the municipality list by both country and state.
        LlenarComboPais()
        LlenarComboEstado()
        LlenarComboMunicipio()
        tbColonia.Text = ""
        LlenarListasDePrecios()
        ControlesInicioOperacion()
        Cargando = False

        ' Mode 0 leaves the control idle, waiting for a client number. Mode 2 starts a new client
        ' with an empty number and the cursor in the RFC box.
        If pProcesoDeOperacion <> 0 Then
            If pProcesoDeOperacion = 2 Then
                ControlesAgregaModifica()
                tbCliente.Text = ""
                tbRFC.Focus()
            ElseIf pProcesoDeOperacion = 3 Then
                tbCliente.Text = pCliente
                ' The mode is set to 0 so that btnAceptarClick runs in its mode-0 path for the
                ' number just placed in tbCliente. It is then put back, so later actions see mode
                ' 3, 4 or 8 again.
                pProcesoDeOperacion = 0
                btnAceptarClick()
                ControlesAgregaModifica()
                pProcesoDeOperacion = 3
            ElseIf pProcesoDeOperacion = 8 Then
                tbCliente.Text = pCliente
                pProcesoDeOperacion = 0
                btnAceptarClick()
                ControlesBorrar()
                pProcesoDeOperacion = 8
            ElseIf pProcesoDeOperacion = 4 Then
                tbCliente.Text = pCliente
                pProcesoDeOperacion = 0
                btnAceptarClick()
                ControlesBorrar()
                pProcesoDeOperacion = 4
            End If
        End If
    End Sub

    ''' <summary>
    ''' Appends one row to the assigned-products grid from the entry fields. Blank text fields are
    ''' stored as Nothing rather than as empty strings.
    ''' </summary>
    Private Sub IngresarProducto()
        Dim pProducto As String = Nothing
        Dim pCodigoAlterno As String = Nothing
        Dim pDescripcion As String = Nothing
        Dim pPrecio As Integer = 0
        Dim pPrecioDescripcion As Object = 0

        If tbProducto.Text.Trim.Length > 0 Then pProducto = tbProducto.Text.Trim
        If tbCodigoAlterno.Text.Trim.Length > 0 Then pCodigoAlterno = tbCodigoAlterno.Text.Trim
        If tbDescripcion.Text.Trim.Length > 0 Then pDescripcion = tbDescripcion.Text.Trim
        ' Saves the position of the chosen price in cboPrecio, which is -1 when nothing is
        ' selected, together with the text shown for it.
        pPrecio = cboPrecio.SelectedIndex
        pPrecioDescripcion = cboPrecio.Text.Trim

        dgvProductosAsignados.Rows.Add()
        dgvProductosAsignados.Item(0, dgvProductosAsignados.Rows.Count - 1).Value = pProducto
        dgvProductosAsignados.Item(1, dgvProductosAsignados.Rows.Count - 1).Value = pCodigoAlterno
        dgvProductosAsignados.Item(2, dgvProductosAsignados.Rows.Count - 1).Value = pDescripcion
        dgvProductosAsignados.Item(3, dgvProductosAsignados.Rows.Count - 1).Value = pPrecio
        dgvProductosAsignados.Item(4, dgvProductosAsignados.Rows.Count - 1).Value = pPrecioDescripcion
        dgvProductosAsignados.Item(5, dgvProductosAsignados.Rows.Count - 1).Value = "Borrar"
        ' Scrolls the grid so that the newly added row is visible.
        dgvProductosAsignados.FirstDisplayedScrollingRowIndex = dgvProductosAsignados.Rows.Count - 1

    End Sub

    Private Sub LimpiarCamposProducto()
        tbProducto.Text = ""
        tbCodigoAlterno.Text = ""
        tbDescripcion.Text = ""
        cboPrecio.Items.Clear()
    End Sub

    ''' <summary>
    ''' Builds a state table with the same columns as EstadosSAT, holding only the rows of the
    ''' selected country.
    ''' </summary>
    Private Sub LlenarComboEstado()
        ' When no country is selected, this is Nothing and the filter becomes Pais='', which
        ' matches no row unless some row has an empty country code.
        Dim pPais As String = CType(cmbPais.SelectedValue, String)
        Dim dtEstados As DataTable = Nothing
        Dim rows() As DataRow
        Dim row As DataRow

        dtEstados = pDGyCP.Tables("EstadosSAT").Clone()

        rows = pDGyCP.Tables("EstadosSAT").Select("Pais='" & pPais & "'")
        For Each row In rows
            dtEstados.ImportRow(row)
        Next
        oProcGenerales.LlenarComboDS(cmbEstado, dtEstados, "Nombre", "Estado")
        ' Index 0 can be selected only when the selected country has at least one state.
        If dtEstados.Rows.Count > 0 Then cmbEstado.SelectedIndex = 0

    End Sub

    Private Sub LlenarComboMunicipio()
        Dim pPais As String = CType(cmbPais.SelectedValue, String)
        Dim pEstado As String = CType(cmbEstado.SelectedValue, String)
        Dim dtMunicipios As DataTable = Nothing
        Dim rows() As DataRow
        Dim row As DataRow
        dtMunicipios = pDGyCP.Tables("MunicipiosSAT").Clone()

        ' The filter text is built by concatenating the selected codes inside single quotes.
        rows = pDGyCP.Tables("MunicipiosSAT").Select("Pais='" & pPais & "' and Estado='" & pEstado & "'")
        For Each row In rows
            dtMunicipios.ImportRow(row)
        Next
        oProcGenerales.LlenarComboDS(cmbMunicipio, dtMunicipios, "Descripcion", "Municipio")
        ' Same rule for the municipalities of the selected country and state.
        If dtMunicipios.Rows.Count > 0 Then cmbMunicipio.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Binds every country and then selects the first row marked Predeterminado = 1. If no row is
    ''' marked, the selection stays as the binding left it.
    ''' </summary>
    Private Sub LlenarComboPais()
        Dim rows() As DataRow

        oProcGenerales.LlenarComboDS(cmbPais, pDGyCP.Tables("PaisesSAT"), "Descripcion", "Pais")

        If pDGyCP.Tables.Contains("PaisesSAT") = True Then
            rows = pDGyCP.Tables("PaisesSAT").Select("Predeterminado = 1")
            If rows.Length > 0 Then
                cmbPais.SelectedValue = rows(0).Item("Pais")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebinds the addenda list only when the Addendas table has rows; otherwise the current items
    ''' are kept. The list is hidden while its data source and members are changed.
    ''' </summary>
    Private Sub LlenaGridDeAddendas(ByVal DS As DataSet)
        If DS.Tables("Addendas").Rows.Count > 0 Then
            clbAddendas.Items.Clear()
            clbAddendas.Visible = False
            clbAddendas.DataSource = DS.Tables("Addendas")
            clbAddendas.DisplayMember = "Descripcion"
            clbAddendas.ValueMember = "Addenda"
            clbAddendas.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Clears the price-list box and rebinds it only when LDPB exists and has rows. If not, the box
    ''' is left empty.
    ''' </summary>
    Private Sub LlenarListasDePrecios()

        clbListasDePrecios.DataSource = Nothing
        clbListasDePrecios.Items.Clear()

        If pDGyCP.Tables.Contains("LDPB") = True AndAlso pDGyCP.Tables("LDPB").Rows.Count > 0 Then
            clbListasDePrecios.DataSource = pDGyCP.Tables("LDPB")
            clbListasDePrecios.DisplayMember = "Descripcion"
            clbListasDePrecios.ValueMember = "Lista"
        End If

    End Sub

    ''' <summary>
    ''' Copies the first row of the Cliente table into the form, then the bank accounts, addendas
    ''' and assigned products. It expects Cliente to have at least one row.
    ''' </summary>
    Private Sub MoverDatosRsAFormulario(ByVal DS As DataSet)
        Dim DR As DataRow

        DR = DS.Tables("Cliente").Rows(0)

        ' Activo is shown inverted: an active client leaves the cancelled box unchecked.
        chbRegistroCancelado.CheckState = IIf(CType(DR.Item("Activo"), Boolean) = True, CheckState.Unchecked, CheckState.Checked)
        tbRFC.Text = IIf(Len(DR.Item("RFC").ToString.Trim) = 0, "", DR.Item("RFC").ToString.Trim)

        ' Runs only after tbRFC holds the loaded RFC. RFCAnterior then records that same RFC, so
        ' later steps can compare it with what the user types.
        VerificaTipoDePersonaSAT()
        RFCAnterior = IIf(Len(DR.Item("RFC").ToString.Trim) = 0, "", DR.Item("RFC").ToString.Trim)
        tbNombre.Text = IIf(Len(DR.Item("Nombre").ToString.Trim) = 0, "", DR.Item("Nombre").ToString.Trim)
        tbRegimenDeCapital.Text = IIf(DR.Item("RegimenDeCapital").ToString.Trim.Length = 0, "", DR.Item("RegimenDeCapital").ToString.Trim())
        tbCalle.Text = IIf(DR.Item("Calle").ToString.Trim.Length = 0, "", DR.Item("Calle").ToString.Trim)
        tbNoExterior.Text = IIf(DR.Item("NoExterior").ToString.Trim.Length = 0, "", DR.Item("NoExterior").ToString.Trim)
        tbNoInterior.Text = IIf(DR.Item("NoInterior").ToString.Trim.Length = 0, "", DR.Item("NoInterior").ToString.Trim)
        tbColonia.Text = IIf(DR.Item("NombreColonia").ToString.Trim.Length = 0, "", DR.Item("NombreColonia").ToString.Trim)
        ' Country, state and municipality are assigned in that order, matching the order their
        ' lists depend on each other.
        cmbPais.SelectedValue = DR.Item("Pais")
        cmbEstado.SelectedValue = DR.Item("Estado")
        cmbMunicipio.SelectedValue = DR.Item("Municipio")
        tbCodigoPostal.Text = IIf(DR.Item("CodigoPostal").ToString.Trim.Length = 0, "", DR.Item("CodigoPostal").ToString.Trim)
        tbTelefono.Text = IIf(DR.Item("Telefono").ToString.Trim.Length = 0, "", DR.Item("Telefono").ToString.Trim)
        tbCelular.Text = IIf(DR.Item("Movil").ToString.Trim.Length = 0, "", DR.Item("Movil").ToString.Trim)
        tbEMail1.Text = IIf(DR.Item("e-mail1").ToString.Trim.Length = 0, "", DR.Item("e-mail1").ToString.Trim)
        tbEMail2.Text = IIf(DR.Item("e-mail2").ToString.Trim.Length = 0, "", DR.Item("e-mail2").ToString.Trim)
        tbRegimenFiscal.Text = IIf(DR.Item("ClaveRegimenFiscal").ToString.Trim.Length = 0, "", DR.Item("ClaveRegimenFiscal").ToString.Trim)
        tbRegimenFiscalDescripcion.Text = IIf(DR.Item("RegimenFiscalDescripcion").ToString.Trim.Length = 0, "", DR.Item("RegimenFiscalDescripcion").ToString.Trim)
        tbNIT.Text = IIf(DR.Item("NumRegIdTrib").ToString.Trim.Length = 0, "", DR.Item("NumRegIdTrib").ToString.Trim)
        tbRFCEmisorCtaOrd.Text = IIf(DR.Item("RfcEmisorCtaOrd").ToString.Trim.Length = 0, "", DR.Item("RfcEmisorCtaOrd").ToString.Trim)
        tbBancoExt.Text = IIf(DR.Item("NomBancoOrdExt").ToString.Trim.Length = 0, "", DR.Item("NomBancoOrdExt").ToString.Trim)

        CargarCuentasFinancieras()

        ' A limit of 1234567.5 is shown as 1,234,567.50; an empty value is shown as an empty box.
        tbLimiteDeCredito.Text = IIf(DR.Item("Limite de credito").ToString.Trim.Length = 0, "", Format(DR.Item("Limite de credito"), "###,###,###,##0.00"))
        tbListaAsignada.Text = IIf(DR.Item("Lista de precios asignada").ToString.Trim.Length = 0, "", DR.Item("Lista de precios asignada").ToString.Trim)
        ' A numeric list number selects that entry in the price-list box and makes sure it is
        ' checked; other check marks are left as they are.
        If IsNumeric(tbListaAsignada.Text) Then
            clbListasDePrecios.SelectedValue = CInt(tbListaAsignada.Text)

            If clbListasDePrecios.GetItemChecked(clbListasDePrecios.SelectedIndex) = False Then
                clbListasDePrecios.SetItemChecked(clbListasDePrecios.SelectedIndex, True)
            End If
        End If
        chbEnviarPDF.Checked = CType(DR.Item("Enviar factura por correo"), Boolean)
        chbEnviarXML.Checked = CType(DR.Item("Enviar XML por correo"), Boolean)

        'Se lleno el dataset de las addendas..
        LlenaGridDeAddendas(DS)

        'Vamos a cargar las addendas que tiene asignadas el cliente
        If DS.Tables("AddendasXCliente").Rows.Count > 0 Then
            Dim AR As DataRow
            Dim x As Integer
            Dim Asignadas As Integer = 0

            clbAddendas.Visible = False
            For Each AR In DS.Tables("AddendasXCliente").Rows
                ' Only addenda numbers above 0 are matched. Each one is compared as text against
                ' every bound item, and each match is checked and counted in tbAddendas.
                If AR.Item("Addenda") > 0 Then
                    For x = 0 To clbAddendas.Items.Count - 1
                        If CType(clbAddendas.Items(x), DataRowView).Item("Addenda").ToString = AR.Item("Addenda") Then
                            clbAddendas.SetItemCheckState(x, CheckState.Checked)
                            Asignadas = Asignadas + 1
                        End If
                    Next
                End If
            Next
            clbAddendas.Visible = True
            tbAddendas.Text = Asignadas
        End If

        ' Assigned products are loaded only when the dataset has an Asignados table with rows.
        If DS.Tables.Contains("Asignados") = True AndAlso DS.Tables("Asignados").Rows.Count > 0 Then
            MoverAsignadosAlFormulario(DS)
        End If

        tbUsuario.Text = IIf(DR.Item("Usuario").ToString.Trim.Length = 0, "", DR.Item("Usuario").ToString.Trim)
        ' The update time is shown as yyyy-MM-dd HH:mm:ss, built from two separate Format calls
        ' joined by a space.
        tbFechaDeActualizacion.Text = IIf(DR.Item("Fecha de actualizacion").ToString.Trim.Length = 0, "", Format(DR.Item("Fecha de actualizacion"), "yyyy-MM-dd") & " " & Format(DR.Item("Fecha de actualizacion"), "HH:mm:ss"))
    End Sub

End Class

' Supports the search and lookup side of a sale-reprint control. The search button resets paging
' through AccionTeclaInicio and saves the current filters with SaveSetting under AVI7/RIV, and the
' Load handler reads those keys back to rebuild the form. InicializarControl fills the warehouse,
' cash-register and currency combos from the shared pDGyCP dataset and a cash-register query,
' restoring selections saved under the separate ReImpVta section. Row-enter events store the
' current row of each grid in RenglonV, RenglonA and RenglonP, and the Consultar* methods read
' those indices to choose the sale, payment or product to show. Customer numbers come from a
' search dialog or the Enter key and are resolved to name and tax fields.
Imports clsAVI7N
Imports clsProcGenerales
Partial Public Class ucReimprimirVenta
    Inherits UserControl

    ''' <summary>
    ''' Runs the search first, then reads every filter control and stores it, so the next Load
    ''' restores the same criteria.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Dim TpoAlm As String = ""
        Dim Almacen As Integer = 0
        Dim Cliente As Integer = 0
        Dim IncFechas As Boolean = False
        Dim FecDsd = ""
        Dim FecHst = ""
        Dim Caja As Integer = 0
        Dim Facturadas = Nothing
        Dim MonNac As Boolean = True
        Dim Moneda = Nothing

        'Buscar informacion
        BuscarInformacion()

        'Salvar criterio de busqueda
        If rbtnLocal.Checked Then TpoAlm = "L"
        ' If no radio button is checked, TpoAlm stays empty, and Load then matches none of its
        ' three branches and leaves the radio buttons untouched.
        If rbtnOtro.Checked Then TpoAlm = "O"
        If rbtnTodos.Checked Then TpoAlm = "T"

        If cmbAlmacenes.SelectedIndex >= 0 Then Almacen = cmbAlmacenes.SelectedValue

        If IsNumeric(tbCliente.Text) Then Cliente = CInt(tbCliente.Text)

        ' The dates are saved only when this box is checked; otherwise empty strings are stored,
        ' and Load ignores them because IncFec is False.
        If chbIncluirFechas.Checked Then IncFechas = True

        If IncFechas Then
            ' The yyyy-MM-dd text is converted back to a Date when Load assigns it to the pickers'
            ' Value.
            FecDsd = Format(dtpFechaDesde.Value, "yyyy-MM-dd")
            FecHst = Format(dtpFechaHasta.Value, "yyyy-MM-dd")
        End If

        If chbSeleccionarCaja.Checked Then
            If cmbCajas.SelectedIndex >= 0 Then Caja = cmbCajas.SelectedValue
        End If

        ' Facturadas stays Nothing when nothing is selected or the text is not one of the three
        ' listed options.
        If cmbFacturadas.SelectedIndex >= 0 Then
            If cmbFacturadas.Text = "Si" Then Facturadas = "S"
            If cmbFacturadas.Text = "No" Then Facturadas = "N"
            If cmbFacturadas.Text = "Todo" Then Facturadas = "T"
        End If

        MonNac = chbMonedaNacional.Checked

        Moneda = cmbMoneda.SelectedValue

        ' The first failing SaveSetting ends the block and its error is ignored, so the keys after
        ' it keep their earlier stored values.
        Try
            SaveSetting("AVI7", "RIV", "TpoAlm", TpoAlm)
            SaveSetting("AVI7", "RIV", "ALM", Almacen)
            SaveSetting("AVI7", "RIV", "CLI", Cliente)
            SaveSetting("AVI7", "RIV", "IncFec", IncFechas)
            SaveSetting("AVI7", "RIV", "FecDsd", FecDsd)
            SaveSetting("AVI7", "RIV", "FecHst", FecHst)
            SaveSetting("AVI7", "RIV", "CJA", Caja)
            SaveSetting("AVI7", "RIV", "FAC", Facturadas)
            SaveSetting("AVI7", "RIV", "MonNac", MonNac)
            SaveSetting("AVI7", "RIV", "Moneda", Moneda)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the generic search dialog on AVI023CLI keyed by Cliente. A positive numeric Registro
    ''' is copied to tbCliente. The name box is cleared here and is refilled only on Enter in
    ''' tbCliente or on Load.
    ''' </summary>
    Private Sub btnBuscarCliente_Click(sender As Object, e As EventArgs) Handles btnBuscarCliente.Click
        Dim FormaBusqueda As New frmBuscar
        With FormaBusqueda
            .UcBuscar1.BaseDeDatos = pBaseDeDatos
            .UcBuscar1.Servidor = pServidor
            .UcBuscar1.TablaOVista = "AVI023CLI"
            .UcBuscar1.CampoLlave = "Cliente"
            .UcBuscar1.CampoDescripcion = "Nombre"
            .UcBuscar1.CampoFotografia = "Fotografia"
            .Visible = False
            .ShowDialog(Me)
            Try
                If IsNumeric(.UcBuscar1.Registro) Then
                    If .UcBuscar1.Registro > 0 Then
                        tbCliente.Text = .UcBuscar1.Registro
                        tbNombreDelCliente.Text = ""
                    End If
                End If
            Catch ex As Exception
                tbCliente.Text = "" : tbNombreDelCliente.Text = ""
            End Try

        End With
        ' A form shown with ShowDialog is not disposed when it closes, so it is released
        ' explicitly.
        FormaBusqueda.Dispose()
    End Sub

    ' Inicio
    Private Sub btnInicio_Click(sender As Object, e As EventArgs) Handles btnInicio.Click
        AccionTeclaInicio()
    End Sub
    ' Atras
    Private Sub btnAtras_Click(sender As Object, e As EventArgs) Handles btnAtras.Click
        AccionFlechaIzquierda()
    End Sub
    ' Adelante 
    Private Sub btnAdelante_Click(sender As Object, e As EventArgs) Handles btnAdelante.Click
        AccionFlechaDerecha()
    End Sub
    ' Fin
    Private Sub btnFinal_Click(sender As Object, e As EventArgs) Handles btnFinal.Click
        AccionTeclaFin()
    End Sub

    ''' <summary>
    ''' The pickers are editable only while dates are included, which matches when btnBuscar saves
    ''' them.
    ''' </summary>
    Private Sub chbIncluirFechas_CheckedChanged(sender As Object, e As EventArgs) Handles chbIncluirFechas.CheckedChanged
        If chbIncluirFechas.Checked Then
            dtpFechaDesde.Enabled = True
            dtpFechaHasta.Enabled = True
        Else
            dtpFechaDesde.Enabled = False
            dtpFechaHasta.Enabled = False
        End If
    End Sub

    Private Sub tbCliente_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbCliente.KeyPress
        ' The key is upper-cased and turned into its character code so it can be compared with
        ' Keys.Enter (13).
        Dim Tecla As Short = Asc(UCase(e.KeyChar))
        If Tecla = Keys.Enter Then
            Dim Cliente As Integer = 0
            ' Text that is not numeric looks up customer 0.
            If IsNumeric(tbCliente.Text) Then Cliente = CInt(tbCliente.Text)
            BuscarInformacionCliente(Cliente)
        Else
            ' SoloNumeros returns 0 for a key it rejects, and setting Handled keeps that key out
            ' of the text box.
            Tecla = oProcGenerales.SoloNumeros(Tecla, True)
            If Tecla = 0 Then e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Restores the saved search criteria. Missing keys use the defaults: local warehouse "L",
    ''' warehouse 1, customer 0, no dates, "T" for invoiced and national currency.
    ''' </summary>
    Private Sub ucReimprimirVenta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim TpoAlm As String = ""
        Dim Almacen As Integer = 0
        Dim Cliente As Integer = 0
        Dim IncFechas As Boolean = False
        Dim FecDsd = Nothing
        Dim FecHst = Nothing
        Dim Caja As Integer = 0
        Dim Facturadas = Nothing

        Dim MonNac As Boolean = True
        Dim Moneda = Nothing

        'Recuperar información y saturar formulario
        Try
            TpoAlm = GetSetting("AVI7", "RIV", "TpoAlm", "L")
            Almacen = CInt(GetSetting("AVI7", "RIV", "ALM", 1))
            Cliente = CInt(GetSetting("AVI7", "RIV", "CLI", 0))
            ' CBool accepts the default 0 (False) and also the "True"/"False" text that
            ' SaveSetting wrote from a Boolean.
            IncFechas = CBool(GetSetting("AVI7", "RIV", "IncFec", 0))
            FecDsd = GetSetting("AVI7", "RIV", "FecDsd", "")
            FecHst = GetSetting("AVI7", "RIV", "FecHst", "")
            Caja = CInt(GetSetting("AVI7", "RIV", "CJA", 0))
            Facturadas = GetSetting("AVI7", "RIV", "FAC", "T")
            MonNac = CBool(GetSetting("AVI7", "RIV", "MonNac", 1))
            Moneda = GetSetting("AVI7", "RIV", "Moneda", "")
        Catch ex As Exception

        End Try

        ' Only "L" and "O" restore a warehouse. "T" clears the selection so that no warehouse
        ' applies.
        If TpoAlm = "L" Then
            rbtnLocal.Checked = True
            cmbAlmacenes.SelectedValue = Almacen
        ElseIf TpoAlm = "O" Then
            rbtnOtro.Checked = True
            cmbAlmacenes.SelectedValue = Almacen
        ElseIf TpoAlm = "T" Then
            rbtnTodos.Checked = True
            cmbAlmacenes.SelectedIndex = -1
        End If

        ' A saved positive customer triggers the database lookup that fills the name and tax
        ' boxes.
        If Cliente > 0 Then
            tbCliente.Text = Cliente
            BuscarInformacionCliente(Cliente)
        End If

        ' In a single-line If, all three colon-separated statements depend on IncFechas, so the
        ' pickers are assigned only when dates were included.
        If IncFechas Then chbIncluirFechas.Checked = IncFechas : dtpFechaDesde.Value = FecDsd : dtpFechaHasta.Value = FecHst

        ' National currency shows the fixed text box and hides the combo. Otherwise the combo is
        ' shown and set to the saved currency code.
        If MonNac Then
            tbMonedaNacional.Visible = True
            cmbMoneda.Visible = False
            cmbMoneda.SelectedIndex = -1
        Else
            chbMonedaNacional.Checked = False
            tbMonedaNacional.Visible = False
            cmbMoneda.Visible = True
            cmbMoneda.SelectedValue = Moneda
        End If
    End Sub

    ''' <summary>
    ''' Each warehouse change is saved at once under ReImpVta/Alm, which InicializarControl reads
    ''' back. This is separate from the RIV keys written by btnBuscar.
    ''' </summary>
    Private Sub cmbAlmacenes_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbAlmacenes.SelectedValueChanged
        Try
            SaveSetting("AVI7", "ReImpVta", "Alm", cmbAlmacenes.SelectedValue)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbCajas_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbCajas.SelectedValueChanged
        Try
            SaveSetting("AVI7", "ReImpVta", "Caj", cmbCajas.SelectedValue)
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' All three grids share this handler. The late-bound sender name chooses which row index to
    ''' store for the Consultar* methods.
    ''' </summary>
    Private Sub Grids_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvVentas.RowEnter, dgvPagos.RowEnter, dgvArticulos.RowEnter

        Select Case sender.name
            Case "dgvVentas"
                RenglonV = e.RowIndex
            Case "dgvArticulos"
                RenglonA = e.RowIndex
            Case "dgvPagos"
                RenglonP = e.RowIndex
        End Select
        Exit Sub
    End Sub

    ''' <summary>
    ''' Cliente is untyped so IsNumeric can screen it before it is converted to Integer for the name
    ''' query.
    ''' </summary>
    Private Function BuscarInformacionCliente(ByVal Cliente) As Boolean
        Dim Encontrado As Boolean = False
        'Buscar informacion del cliente y saturar controles
        If IsNumeric(Cliente) Then
            tbNombreDelCliente.Text = BuscarNombreDelCliente(Cliente)
        End If
        Return Encontrado
    End Function


    ''' <summary>
    ''' Reads the first matching customer row, returns its trimmed name and fills the person-type,
    ''' RFC and tax-regime boxes as a side effect. When no row is found it warns and returns an
    ''' empty string. The reader is closed in both cases.
    ''' </summary>
    Private Function BuscarNombreDelCliente(ByVal Cliente As Integer) As String
        Dim NombreDelCliente As String = ""

        Dim dr As OleDb.OleDbDataReader = Nothing

        dr = oMantClientes.ConsultaDatosClientes(pBaseDeDatos, pServidor, Cliente)
        If dr.HasRows Then
            dr.Read()
            NombreDelCliente = dr("Nombre").ToString.Trim
            tbPersonaFoM.Text = dr("PersonaFisicaOMoral").ToString.Trim
            tbRFC.Text = dr("RFC").ToString.Trim
            tbRegimen.Text = dr("ClaveRegimenFiscal").ToString
        Else
            MsgBox("No se ha encontrado el registro del cliente especificado.", MsgBoxStyle.Exclamation, "PROVEEDOR")
        End If

        dr.Close()
        Return NombreDelCliente
    End Function


    Private Sub BuscarInformacion()

        ' The page box is reset to 1 before AccionTeclaInicio moves to the first page of results.
        tbPagina.Text = "1"

        Me.Cursor = Cursors.WaitCursor
        ' DoEvents lets the wait cursor paint before the work starts.
        Application.DoEvents()

        AccionTeclaInicio()

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Copies the "Permitir seleccionar almacen" flag from the first Generales row. The flag is
    ''' left unchanged when the table or its rows are missing.
    ''' </summary>
    Private Sub ConsultaDatosGenerales()
        If pDGyCP.Tables.Contains("Generales") Then
            If pDGyCP.Tables("Generales").Rows.Count > 0 Then
                PermitirSeleccionarAlmacen = pDGyCP.Tables("Generales").Rows(0)("Permitir seleccionar almacen")
            End If
        End If
    End Sub

    Private Sub ConsultarArticulos()
        Dim Venta As Integer = 0

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        ' The sale number comes from column 0 of the current dgvVentas row. A non-numeric cell
        ' gives sale 0.
        If IsNumeric(dgvVentas(0, RenglonV).Value) Then Venta = CInt(dgvVentas(0, RenglonV).Value)

        MostrarArticulos(Venta)

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    Private Sub ConsultarMetodoDePago()

        Dim MetodoDePago As New frmMetodoDePago
        MetodoDePago.StartPosition = FormStartPosition.CenterScreen
        MetodoDePago.ShowDialog()
        MetodoDePago.Dispose()

    End Sub
    Private Sub ConsultarFormaDePago()

    End Sub
    ''' <summary>
    ''' Configures the customer form with the connection, dataset, user and ClientesFactura mode,
    ''' and calls InicializarControl before showing it modally. The form is disposed afterwards.
    ''' </summary>
    Private Sub ConsultarCliente(ByVal Cliente As Integer, ByVal NombreCliente As String)

        Dim FormaDeCliente As New frmCliente

        FormaDeCliente.Visible = False
        FormaDeCliente.UcCliente1.Servidor = pServidor
        FormaDeCliente.UcCliente1.BaseDeDatos = pBaseDeDatos
        FormaDeCliente.UcCliente1.DGyCP = pDGyCP
        FormaDeCliente.UcCliente1.NombreDeUsuario = pUsuario

        FormaDeCliente.UcCliente1.Cliente = Cliente
        FormaDeCliente.UcCliente1.NombreCliente = NombreCliente
        FormaDeCliente.UcCliente1.ProcesoDeOperacion = TipoDeOperacion.ClientesFactura

        FormaDeCliente.UcCliente1.NombreDeUsuario = pUsuario

        FormaDeCliente.UcCliente1.InicializarControl()
        FormaDeCliente.WindowState = FormWindowState.Normal
        FormaDeCliente.StartPosition = FormStartPosition.CenterScreen
        FormaDeCliente.Tag = Me.Tag
        FormaDeCliente.ShowDialog(Me)
        FormaDeCliente.Dispose()

    End Sub
    Private Sub ConsultarFactura()

    End Sub
    Private Sub ConsultarPagos()
        Dim Venta As Integer = 0
        Dim Pago As Integer = 0

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        ' In dgvPagos, column 0 holds the sale and column 1 the payment number. A non-numeric cell
        ' passes 0.
        If IsNumeric(dgvPagos(0, RenglonP).Value) Then Venta = CInt(dgvPagos(0, RenglonP).Value)
        If IsNumeric(dgvPagos(1, RenglonP).Value) Then Pago = CInt(dgvPagos(1, RenglonP).Value)

        MostrarFormasDePago(Venta, Pago)

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Reads warehouse (column 13), product (14), lot (3) and currency (7) from the current article
    ''' row. The currency is then looked up in TdeMSAT for its sale value and description. Without a
    ''' match the defaults stay: "MXN", value 1, description Nothing.
    ''' </summary>
    Private Sub ConsultarProducto()
        Dim Almacen As Integer = 0
        Dim Producto As Integer = 0
        Dim Lote As String = Nothing
        Dim Moneda = "MXN"
        Dim ValorDeVenta As Decimal = 1
        Dim DescMoneda As String = Nothing


        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        If IsNumeric(dgvArticulos(13, RenglonA).Value) Then Almacen = CInt(dgvArticulos(13, RenglonA).Value)
        If IsNumeric(dgvArticulos(14, RenglonA).Value) Then Producto = CInt(dgvArticulos(14, RenglonA).Value)

        If dgvArticulos(3, RenglonA).Value.ToString.Trim.Length > 0 Then Lote = dgvArticulos(3, RenglonA).Value

        If dgvArticulos(7, RenglonA).Value.ToString.Trim.Length > 0 Then Moneda = dgvArticulos(7, RenglonA).Value

        Dim ArreglosDeRenglones As DataRow() = Nothing

        If pDGyCP.Tables.Contains("TdeMSAT") Then
            If pDGyCP.Tables("TdeMSAT").Rows.Count > 0 Then
                ' Apostrophes are doubled so a code containing one cannot break the
                ' DataTable.Select filter string.
                ArreglosDeRenglones = pDGyCP.Tables("TdeMSAT").Select("Moneda='" & Moneda.Trim.Replace("'", "''") & "'")
                If ArreglosDeRenglones.Length > 0 Then
                    ValorDeVenta = ArreglosDeRenglones(0).Item("ValorDeVenta")
                    DescMoneda = ArreglosDeRenglones(0).Item("Descripcion")
                End If
            End If
        End If

        MostrarArticulo(Almacen, Producto, Lote, Moneda, ValorDeVenta, DescMoneda)

        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Fills the warehouse combo and enables it by PermitirSeleccionarAlmacen. It then restores the
    ''' saved warehouse and cash register, loads currencies (which sets pMON before it is displayed)
    ''' and applies the SelCaj choice. Finally it selects the first invoiced option, reads the
    ''' general data and checks the local-warehouse option.
    ''' </summary>
    Public Sub InicializarControl()
        Dim Almacen As Integer = 0
        Dim Caja As Integer = 0
        Dim SelCaj As Boolean = False


        LlenarComboAlmacenes()

        If Me.PermitirSeleccionarAlmacen Then
            cmbAlmacenes.Enabled = True
        Else
            cmbAlmacenes.Enabled = False
        End If

        ' A stored 0 means no saved warehouse, so the next block falls back to pAlmacen.
        Almacen = GetSetting("AVI7", "ReImpVta", "Alm", 0)
        Caja = GetSetting("AVI7", "ReImpVta", "Caj", 0)
        SelCaj = GetSetting("AVI7", "ReImpVta", "SelCaj", False)

        Try
            If Almacen > 0 Then
                cmbAlmacenes.SelectedValue = Almacen
            Else
                cmbAlmacenes.SelectedValue = pAlmacen
            End If

        Catch ex As Exception
            ' If assigning the value throws, the first item is selected, or none when the combo is
            ' empty.
            If cmbAlmacenes.Items.Count > 0 Then
                cmbAlmacenes.SelectedIndex = 0
            Else
                cmbAlmacenes.SelectedIndex = -1
            End If
        End Try

        ' The cash-register list is loaded for pAlmacen with no specific cash register, so every
        ' cash register of that warehouse is listed.
        LlenarComboCajas(pAlmacen)
        Try
            If Caja > 0 Then
                cmbCajas.SelectedValue = Caja
            Else
                cmbCajas.SelectedValue = -1
            End If
        Catch ex As Exception
            If cmbCajas.Items.Count > 0 Then
                cmbCajas.SelectedIndex = 0
            Else
                cmbCajas.SelectedIndex = -1
            End If
        End Try

        LLenarComboDeMonedas()
        tbMonedaNacional.Text = Me.pMON

        ' This runs after the cash register is restored, so it sets the final state: the first
        ' cash register enabled when SelCaj is set, or no selection and a disabled combo
        ' otherwise.
        If SelCaj Then
            chbSeleccionarCaja.Checked = True
            If cmbCajas.Items.Count > 0 Then cmbCajas.SelectedIndex = 0
            cmbCajas.Enabled = True
        Else
            chbSeleccionarCaja.Checked = False
            cmbCajas.SelectedIndex = -1
            cmbCajas.Enabled = False
        End If

        cmbFacturadas.SelectedIndex = 0
        ConsultaDatosGenerales()

        rbtnLocal.Checked = True
    End Sub

    Private Sub LlenarComboAlmacenes()
        If pDGyCP.Tables.Contains("Almacenes") Then
            If pDGyCP.Tables("Almacenes").Rows.Count > 0 Then
                With cmbAlmacenes
                    .DataSource = pDGyCP.Tables("Almacenes")
                    .DisplayMember = "Nombre"
                    .ValueMember = "Almacen"
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' The query depends on which arguments are positive. Almacen only lists that warehouse's cash
    ''' registers, both narrow to one, and Caja only searches all warehouses. Example:
    ''' LlenarComboCajas(3) leaves Caja at 0 and calls ConsultaCajasPorAlmacen. With neither
    ''' positive, dr stays Nothing and the combo is left unchanged.
    ''' </summary>
    Private Sub LlenarComboCajas(ByVal Almacen As Integer, Optional ByVal Caja As Integer = 0)
        Dim dr As OleDb.OleDbDataReader = Nothing

        Dim MantCaja As New clsMantCajas

        If Almacen > 0 And Caja = 0 Then
            dr = MantCaja.ConsultaCajasPorAlmacen(pBaseDeDatos, pServidor, Almacen)
        ElseIf Almacen > 0 And Caja > 0 Then
            dr = MantCaja.ConsultaCajasPorAlmacenYCaja(pBaseDeDatos, pServidor, Almacen, Caja)
        ElseIf Almacen = 0 And Caja > 0 Then
            dr = MantCaja.ConsultaCajaTodosLosAlmacenes(pBaseDeDatos, pServidor, Caja)
        End If

        If dr IsNot Nothing AndAlso dr.HasRows Then
            dsCajas.Tables.Add("Cajas")
            dsCajas.Tables("Cajas").Load(dr)
            If dsCajas.Tables("Cajas").Rows.Count > 0 Then
                With cmbCajas
                    .DataSource = dsCajas.Tables("Cajas")
                    ' Display and value both resolve to the Caja column, because DataTable column
                    ' lookup ignores case when the names differ only by case.
                    .DisplayMember = "caja"
                    .ValueMember = "Caja"
                End With
            End If
        End If
        If dr IsNot Nothing Then dr.Close()

    End Sub

    ''' <summary>
    ''' Makes two passes over TdeMSAT. The row with Predeterminado=1 supplies the national-currency
    ''' globals (pMON, pDES, pDEC and the others). The rows whose Predeterminado is False are copied
    ''' into a separate table that backs cmbMoneda.
    ''' </summary>
    Private Sub LLenarComboDeMonedas()
        Dim RegistroSeleccionado As DataRow() = Nothing
        Dim Tabla As DataTable
        Dim Renglon As DataRow

        Dim TablaVacia As DataTable

        TablaVacia = pDGyCP.Tables("TdeMSAT").Clone

        RegistroSeleccionado = pDGyCP.Tables("TdeMSAT").Select("Predeterminado=1")
        ' When no row is marked as default, the p* globals keep whatever values they already had.
        If RegistroSeleccionado.Count > 0 Then
            pMON = RegistroSeleccionado.ElementAt(0)("Moneda")
            pDES = RegistroSeleccionado.ElementAt(0)("Descripcion")
            pDEC = RegistroSeleccionado.ElementAt(0)("Decimales")
            pPVAR = RegistroSeleccionado.ElementAt(0)("PorcentajeVariacion")
            pIVIG = RegistroSeleccionado.ElementAt(0)("InicioVigencia")
            pFVIG = RegistroSeleccionado.ElementAt(0)("FinVigencia")
            pVDC = RegistroSeleccionado.ElementAt(0)("ValorDeCompra")
            pVDV = RegistroSeleccionado.ElementAt(0)("ValorDeVenta")
            pVPM = RegistroSeleccionado.ElementAt(0)("ValorPromedio")
        End If

        Tabla = Nothing
        ' Clone copies only the schema, so the chosen rows are added with ImportRow. This leaves
        ' the shared TdeMSAT table unchanged.
        Tabla = pDGyCP.Tables("TdeMSAT").Clone
        Dim Renglones As DataRow() = pDGyCP.Tables("TdeMSAT").Select("Predeterminado = 'False'")
        For Each Renglon In Renglones
            Tabla.ImportRow(Renglon)
        Next

        If Tabla.Rows.Count > 0 Then
            With cmbMoneda
                .DataSource = Tabla
                .ValueMember = "Moneda"
                .DisplayMember = "Moneda"
                ' USD is preselected when present; otherwise the combo keeps its default
                ' selection.
                .SelectedValue = "USD"
            End With
        End If

    End Sub


End Class

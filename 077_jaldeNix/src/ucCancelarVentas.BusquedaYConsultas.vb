Option Strict Off
Option Explicit On

Imports clsAVI7N.clsGlobales
Imports clsAVI7N.clsVentas
Imports clsAVI7N

Partial Public Class ucCancelarVentas
    Inherits System.Windows.Forms.UserControl

#Region "Declaración de Variables"
    'Parámetros del usuario activo

    'Del Almacen

    'Moneda Nacional
    Private pIVIG As Object
    Private pFVIG As Object

    'Tipo Cambio

    'Para los procedimientos genericos

    'Clases

    'Controles

#End Region

#Region "Eventos de los Controles"

    ''' <summary>
    ''' Runs the search first, then reads every filter control and writes the filters to user
    ''' settings under section "RIV", where the Load handler reads them back.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Dim TipoDeAlmacen As String = ""
        Dim Almacen As Integer = 0
        Dim Cliente As Integer = 0
        Dim IncluirFechas As Boolean = False
        Dim FechaDesde As Object = ""
        Dim FechaHasta As Object = ""
        Dim Caja As Integer = 0
        Dim Facturada As Object = Nothing
        Dim MonedaNacional As Boolean = False
        Dim Moneda As Object = Nothing

        '---------------------------------------------------------------
        'Dando clic sobre este botón se almacena la información elegida
        '---------------------------------------------------------------

        'Consultando la información de las ventas
        BuscarInformacion()

        ' The three radio buttons map to "L", "O" or "T". If none is checked, an empty string is
        ' saved, and on load none of the three branches matches.
        If (rbtnLocal.Checked = True) Then
            TipoDeAlmacen = "L"
        End If
        If (rbtnOtro.Checked = True) Then
            TipoDeAlmacen = "O"
        End If
        If (rbtnTodos.Checked = True) Then
            TipoDeAlmacen = "T"
        End If

        'Obteniendo el almacen
        If (cmbAlmacenes.SelectedIndex >= 0) Then
            ' With Option Strict Off the bound value is converted implicitly to Integer. Without a
            ' selection the warehouse stays 0.
            Almacen = cmbAlmacenes.SelectedValue
        End If

        If (IsNumeric(tbCliente.Text) = True) Then
            ' Non-numeric client text leaves Cliente at 0, and 0 is what the Load handler treats
            ' as "no client".
            Cliente = tbCliente.Text
        End If

        If (chbIncluirFechas.Checked = True) Then
            IncluirFechas = True
        End If

        If (IncluirFechas = True) Then
            ' Dates are stored as "yyyy-MM-dd" text, for example 2024-03-05 becomes "2024-03-05".
            ' With the date box unchecked both values stay "" and are never applied on reload.
            FechaDesde = Format(dtpFechaDesde.Value, "yyyy-MM-dd")
            FechaHasta = Format(dtpFechaHasta.Value, "yyyy-MM-dd")
        End If

        'Obteniendo la caja
        If (chbSeleccionarCaja.Checked = True) Then
            ' A box is only taken when the box filter is checked, so an unchecked filter saves 0
            ' even if the combo shows a box.
            If (cmbCajas.SelectedIndex >= 0) Then
                Caja = cmbCajas.SelectedValue
            End If
        End If

        If (cmbFacturadas.SelectedIndex >= 0) Then
            If (cmbFacturadas.Text = "Si") Then
                Facturada = "S"
            End If
            If (cmbFacturadas.Text = "No") Then
                Facturada = "N"
            End If
            If (cmbFacturadas.Text = "Todo") Then
                Facturada = "T"
            End If
        End If

        If (chbMonedaNacional.Checked = True) Then
            MonedaNacional = True
        End If

        Moneda = cmbMoneda.SelectedValue

        Try
            ' Failures while writing settings are swallowed, so the search itself is never
            ' interrupted by a settings error.
            SaveSetting("AVI7", "RIV", "TpoAlm", TipoDeAlmacen)
            SaveSetting("AVI7", "RIV", "ALM", Almacen)
            SaveSetting("AVI7", "RIV", "CLI", Cliente)
            SaveSetting("AVI7", "RIV", "IncFec", IncluirFechas)
            SaveSetting("AVI7", "RIV", "FecDsd", FechaDesde)
            SaveSetting("AVI7", "RIV", "FecHst", FechaHasta)
            SaveSetting("AVI7", "RIV", "CJA", Caja)
            SaveSetting("AVI7", "RIV", "FAC", Facturada)
            SaveSetting("AVI7", "RIV", "MonNac", MonedaNacional)
            SaveSetting("AVI7", "RIV", "Moneda", Moneda)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Opens the generic lookup form over the client table. It keys on "Cliente", shows "Nombre"
    ''' and "Fotografia", and reuses this control's server and database.
    ''' </summary>
    Private Sub btnBuscarCliente_Click(sender As Object, e As EventArgs) Handles btnBuscarCliente.Click
        Dim frmB As New frmBuscar

        With frmB
            .UcBuscar1.BaseDeDatos = pBaseDeDatos
            .UcBuscar1.Servidor = pServidor
            .UcBuscar1.TablaOVista = "AVI023CLI"
            .UcBuscar1.CampoLlave = "Cliente"
            .UcBuscar1.CampoDescripcion = "Nombre"
            .UcBuscar1.CampoFotografia = "Fotografia"
            .Visible = False
            ' Shown modally with this control as owner, so execution waits here until the user
            ' closes the lookup.
            .ShowDialog(Me)

            'Consultando la Informacion del Cliente
            Try
                ' Only a positive numeric record replaces the client code. The name is cleared
                ' rather than filled, so the name lookup happens later, through Enter in tbCliente
                ' or the next load.
                If (IsNumeric(.UcBuscar1.Registro) = True) Then
                    If (.UcBuscar1.Registro > 0) Then
                        tbCliente.Text = .UcBuscar1.Registro
                        tbNombreDelCliente.Text = ""
                    End If
                End If
            Catch ex As Exception
                ' Any failure reading the chosen record leaves both client boxes empty rather than
                ' half-filled.
                tbCliente.Text = ""
                tbNombreDelCliente.Text = ""
            End Try

        End With
        ' The form was shown with ShowDialog, so it is disposed explicitly once the record has
        ' been read.
        frmB.Dispose()

    End Sub

    Private Sub btnInicio_Click(sender As Object, e As EventArgs) Handles btnInicio.Click
        AccionTeclaInicio()
    End Sub

    Private Sub btnAtras_Click(sender As Object, e As EventArgs) Handles btnAtras.Click
        AccionFlechaIzquierda()
    End Sub

    Private Sub btnAdelante_Click(sender As Object, e As EventArgs) Handles btnAdelante.Click
        AccionFlechaDerecha()
    End Sub

    Private Sub btnFinal_Click(sender As Object, e As EventArgs) Handles btnFinal.Click
        AccionTeclaFin()
    End Sub

    ''' <summary>
    ''' Keeps the date pickers usable only while the date filter is on. This matches
    ''' btnBuscar_Click, which reads the dates only when the box is checked.
    ''' </summary>
    Private Sub chbIncluirFechas_CheckedChanged(sender As Object, e As EventArgs) Handles chbIncluirFechas.CheckedChanged
        If (chbIncluirFechas.Checked = True) Then
            dtpFechaDesde.Enabled = True
            dtpFechaHasta.Enabled = True
        Else
            dtpFechaDesde.Enabled = False
            dtpFechaHasta.Enabled = False
        End If
    End Sub

    Private Sub tbCliente_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbCliente.KeyPress
        ' The key is upper-cased before taking its code, so letters are compared in their
        ' upper-case form.
        Dim KeyAscii As Short = Asc(UCase(e.KeyChar))

        ' Enter (13) looks up the typed client. Text that is not numeric becomes code 0, which is
        ' still passed on and queried.
        If (KeyAscii = 13) Then
            Dim CodigoCliente As Integer = 0

            If (IsNumeric(tbCliente.Text) = True) Then
                CodigoCliente = tbCliente.Text
            End If

            'Consultando el Cliente
            BuscarInformacionCliente(CodigoCliente)
        Else
            'Verificando si se deben permitir o no los espacios.
            KeyAscii = oProcGenerales.SoloNumeros(KeyAscii, True)

            ' SoloNumeros returning 0 marks the key as rejected, and Handled stops it from
            ' reaching the text box.
            If KeyAscii = 0 Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Restores the filters saved by btnBuscar_Click. Defaults apply when a setting is absent:
    ''' local warehouse 1, no client, no dates, invoiced "T" and national currency on.
    ''' </summary>
    Private Sub ucReimprimirVenta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim TipoDeAlmacen As String = ""
        Dim Almacen As Integer = 0
        Dim Cliente As Integer = 0
        Dim IncluirFechas As Boolean = False
        Dim FechaDesde As Object = Nothing
        Dim FechaHasta As Object = Nothing
        Dim Caja As Integer = 0
        Dim Facturada As Object = Nothing
        Dim MonedaNacional As Boolean = True
        Dim Moneda As Object = Nothing

        Try
            ' GetSetting returns text, and Option Strict Off converts it to each variable's type.
            ' For example, the saved "True" becomes Boolean True and the default 1 becomes True. A
            ' conversion error is swallowed, leaving the remaining defaults.
            TipoDeAlmacen = GetSetting("AVI7", "RIV", "TpoAlm", "L")
            Almacen = GetSetting("AVI7", "RIV", "ALM", 1)
            Cliente = GetSetting("AVI7", "RIV", "CLI", 0)
            IncluirFechas = GetSetting("AVI7", "RIV", "IncFec", 0)
            FechaDesde = GetSetting("AVI7", "RIV", "FecDsd", "")
            FechaHasta = GetSetting("AVI7", "RIV", "FecHst", "")
            Caja = GetSetting("AVI7", "RIV", "CJA", 0)
            Facturada = GetSetting("AVI7", "RIV", "FAC", "T")
            MonedaNacional = GetSetting("AVI7", "RIV", "MonNac", 1)
            Moneda = GetSetting("AVI7", "RIV", "Moneda", "")
        Catch ex As Exception

        End Try

        'Local, Otro
        If (TipoDeAlmacen = "L") Then
            rbtnLocal.Checked = True
            cmbAlmacenes.SelectedValue = Almacen
        ElseIf TipoDeAlmacen = "O" Then
            rbtnOtro.Checked = True
            cmbAlmacenes.SelectedValue = Almacen
        ElseIf TipoDeAlmacen = "T" Then
            rbtnTodos.Checked = True
            ' "All warehouses" clears the warehouse selection instead of restoring a saved one.
            cmbAlmacenes.SelectedIndex = -1
        End If

        'Cliente
        If (Cliente > 0) Then
            tbCliente.Text = Cliente
            ' The name, person type, RFC and regime boxes are refilled from the database, because
            ' only the code was saved.
            BuscarInformacionCliente(Cliente)
        End If

        'Fechas desde y hasta
        If (IncluirFechas = True) Then
            chbIncluirFechas.Checked = IncluirFechas
            ' The saved "yyyy-MM-dd" text is converted to a Date on assignment. This branch runs
            ' only when dates were included, so an empty saved date is never assigned.
            dtpFechaDesde.Value = FechaDesde
            dtpFechaHasta.Value = FechaHasta
        End If

        'Moneda Nacional, Moneda Extranjera
        If (MonedaNacional = True) Then
            tbMonedaNacional.Visible = True
            cmbMoneda.Visible = False
            ' With the national currency, cmbMoneda is hidden and its selection cleared so no
            ' foreign currency is left selected.
            cmbMoneda.SelectedIndex = -1
        Else
            tbMonedaNacional.Visible = False
            cmbMoneda.Visible = True
            cmbMoneda.SelectedValue = Moneda
        End If
    End Sub

    Private Sub cmbAlmacenes_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbAlmacenes.SelectedValueChanged

        'Guardando el valor seleccionado en el combo de Almacenes
        Try
            ' Kept in section "ReImpVta", separate from the "RIV" search filters.
            ' InicializarControl reads this "Alm" value back as the initial warehouse.
            SaveSetting("AVI7", "ReImpVta", "Alm", cmbAlmacenes.SelectedValue)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbCajas_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbCajas.SelectedValueChanged

        'Guardando el valor seleccionado en el combo de cajas
        Try
            ' Stored as "Caj" in "ReImpVta" and read back by InicializarControl to preselect the
            ' box.
            SaveSetting("AVI7", "ReImpVta", "Caj", cmbCajas.SelectedValue)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Tells the grids apart by the sender's control name (late-bound under Option Strict Off). The
    ''' row index is stored for the matching grid so later detail queries read the right row.
    ''' </summary>
    Private Sub Grids_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvVentas.RowEnter, dgvArticulos.RowEnter, dgvPagos.RowEnter

        Select Case sender.name
            Case "dgvVentas"
                'Renglón seleccionado
                RenglonV = e.RowIndex

            Case "dgvArticulos"
                'Renglón seleccionado
                RenglonA = e.RowIndex

            Case "dgvPagos"
                'Renglón seleccionado
                RenglonP = e.RowIndex

        End Select

    End Sub
#End Region

#Region "Funciones y Procedimientos Generales"
    ''' <summary>
    ''' Fills the client name box when the argument is numeric. The returned flag keeps its initial
    ''' value, False.
    ''' </summary>
    Private Function BuscarInformacionCliente(ByVal Cliente As Object) As Boolean
        Dim Encontrado As Boolean = False

        'Validando el código del cliente
        If IsNumeric(Cliente) = True Then
            tbNombreDelCliente.Text = BuscarNombreDelCliente(Cliente)
        End If

        Return Encontrado
    End Function

    ''' <summary>
    ''' Besides returning the trimmed name, it fills the person type, RFC and regime boxes from the
    ''' first record. When no record exists it shows a message and returns "".
    ''' </summary>
    Private Function BuscarNombreDelCliente(ByVal Cliente As Integer) As String
        Dim Nombre As String = ""
        Dim dr As OleDb.OleDbDataReader = Nothing

        dr = oMantClientes.ConsultaDatosClientes(pBaseDeDatos, pServidor, Cliente)
        If (dr.HasRows = True) Then
            'Leyendo el primer registro
            dr.Read()

            Nombre = dr("Nombre").ToString.Trim
            tbPersonaFoM.Text = dr("PersonaFisicaOMoral").ToString.Trim
            tbRFC.Text = dr("RFC").ToString.Trim
            tbRegimen.Text = dr("ClaveRegimenFiscal").ToString
        Else
            MsgBox("No se ha encontrado el registro del cliente especificado.", MsgBoxStyle.Exclamation, "PROVEEDOR")
        End If
        dr.Close()

        Return Nombre
    End Function

    ''' <summary>
    ''' Every new search restarts on page 1. The wait cursor and DoEvents let the cursor change
    ''' paint before the page is loaded.
    ''' </summary>
    Private Sub BuscarInformacion()
        'Obteniendo los datos especificados por parámetros
        tbPagina.Text = "1"

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        AccionTeclaInicio()

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    Private Sub ConsultaDatosGenerales()

        ' Only the first row of "Generales" is consulted. If the table or its rows are absent the
        ' flag keeps its previous value.
        If (pDGyCP.Tables.Contains("Generales") = True) Then
            If (pDGyCP.Tables("Generales").Rows.Count > 0) Then
                PermitirSeleccionarAlmacen = pDGyCP.Tables("Generales").Rows(0)("PermitirSeleccionarAlmacen")
            End If
        End If
    End Sub

    Private Sub ConsultarArticulos()
        Dim Venta As Integer = 0

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        ' The sale number comes from column 0 of the selected sale row. A non-numeric cell sends
        ' sale 0 to MostrarArticulos.
        If IsNumeric(dgvVentas(0, RenglonV).Value) Then
            Venta = dgvVentas(0, RenglonV).Value
        End If

        'Mostrando los articulos
        MostrarArticulos(Venta)

        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub

    Private Sub ConsultarMetodoDePago()

        'Muestra la ventana MetodoDePago
        Dim frApp As New frmMetodoDePago
        ' Modal and centred on screen. It is disposed right after it closes because ShowDialog
        ' does not dispose it.
        frApp.StartPosition = FormStartPosition.CenterScreen
        frApp.ShowDialog()
        frApp.Dispose()

    End Sub

    Private Sub ConsultarFormaDePago()

    End Sub

    ''' <summary>
    ''' Connection data, the shared dataset and the user are copied to the client control before
    ''' InicializarControl. That order lets the control load its data with those values already set,
    ''' before the modal window appears.
    ''' </summary>
    Private Sub ConsultarCliente(ByVal Cliente As Integer, ByVal NombreCliente As String)

        'Recibe el Codigo del Cliente para poder mostrar el detalle del mismo
        Dim frApp As New frmCliente
        frApp.Visible = False

        'Pasando las propiedades necesarias
        frApp.UcCliente1.Servidor = pServidor
        frApp.UcCliente1.BaseDeDatos = pBaseDeDatos
        frApp.UcCliente1.DGyCP() = pDGyCP
        frApp.UcCliente1.NombreDeUsuario = pUsuario
        frApp.UcCliente1.Cliente() = Cliente
        frApp.UcCliente1.NombreCliente = NombreCliente

        'Pasará como Proceso Actual=8 (Alta)
        frApp.UcCliente1.ProcesoDeOperacion = 8

        'Nombre de Usuario activo
        frApp.UcCliente1.NombreDeUsuario = pUsuario

        'Cargando información inicial de la pantalla
        frApp.UcCliente1.InicializarControl()

        frApp.WindowState = FormWindowState.Normal
        frApp.StartPosition = FormStartPosition.CenterScreen
        ' The caller's Tag is passed on so the client window carries the same tag as this control.
        frApp.Tag = Me.Tag
        frApp.ShowDialog(Me)
        frApp.Dispose()

    End Sub

    Private Sub ConsultarFactura()

    End Sub

    Private Sub ConsultarPagos()
        Dim Venta As Integer = 0
        Dim Pago As Integer = 0

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        ' Column 0 of the payments row holds the sale and column 1 the payment. Either one
        ' defaults to 0 when the cell is not numeric.
        If IsNumeric(dgvPagos(0, RenglonP).Value) Then
            Venta = dgvPagos(0, RenglonP).Value
        End If
        If IsNumeric(dgvPagos(1, RenglonP).Value) Then
            Pago = dgvPagos(1, RenglonP).Value
        End If

        'Mostrando los pagos
        MostrarFormasDePago(Venta, Pago)

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    Private Sub ConsultarProducto()
        Dim Almacen As Integer = 0
        Dim Articulo As Integer = 0
        Dim Modelo As String = Nothing
        ' Defaults used when the item row has no currency or the currency is not in the catalogue:
        ' "MXN" with a sale value of 1.0 and no description.
        Dim MonedaDeldetalle As String = "MXN"
        Dim ValorDeVenta As Decimal = 1.0
        Dim DescripcionMoneda As String = Nothing
        Dim drMonedas As DataRow() = Nothing

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        'Obteniendo valor del almacen al que pertenece la caja
        If IsNumeric(dgvArticulos(13, RenglonA).Value) Then
            Almacen = dgvArticulos(13, RenglonA).Value
        End If

        'Obteniendo valor del articulo
        If IsNumeric(dgvArticulos(14, RenglonA).Value) Then
            Articulo = dgvArticulos(14, RenglonA).Value
        End If

        'Verificando el modelo del articulo
        If dgvArticulos(3, RenglonA).Value.ToString.Trim.Length > 0 Then
            Modelo = dgvArticulos(3, RenglonA).Value
        End If

        If dgvArticulos(7, RenglonA).Value.ToString.Trim.Length > 0 Then
            MonedaDeldetalle = dgvArticulos(7, RenglonA).Value
        End If

        'Verificando si se tiene información de las monedas
        If (pDGyCP.Tables.Contains("TdeMSAT") = True) Then
            If (pDGyCP.Tables("TdeMSAT").Rows.Count > 0) Then
                ' Apostrophes are doubled so the code stays a valid DataTable filter literal; for
                ' example, a value containing ' becomes ''. Only the first matching row is used.
                drMonedas = pDGyCP.Tables("TdeMSAT").Select("Moneda='" & MonedaDeldetalle.Trim.Replace("'", "''") & "'")

                If (drMonedas.Length > 0) Then
                    ValorDeVenta = drMonedas(0)("ValorDeVenta")
                    DescripcionMoneda = drMonedas(0)("Descripcion")
                End If
            End If
        End If

        'Mostrando los articulos
        MostrarArticulo(Almacen, Articulo, Modelo, MonedaDeldetalle, ValorDeVenta, DescripcionMoneda)

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
#End Region

#Region "procedimientos particulares"
    ''' <summary>
    ''' Order matters here. Warehouses are bound before a saved warehouse is selected, boxes are
    ''' loaded before a box is chosen, and currencies are loaded before pMON is shown.
    ''' </summary>
    Public Sub InicializarControl()
        Dim Almacen As Integer = 0
        Dim Caja As Integer = 0
        Dim SeleccionarCaja As Boolean = False

        'Llenando el combo de almacenes
        LlenarComboAlmacenes()

        'Verificando si se pueden o no seleccionar los almacenes
        If PermitirSeleccionarAlmacen = True Then
            cmbAlmacenes.Enabled = True
        Else
            cmbAlmacenes.Enabled = False
        End If

        'Obteniendo el almacen
        Almacen = GetSetting("AVI7", "ReImpVta", "Alm", 0)
        Caja = GetSetting("AVI7", "ReImpVta", "Caj", 0)
        SeleccionarCaja = GetSetting("AVI7", "ReImpVta", "SelCaj", False)

        Try

            ' A saved warehouse wins. Otherwise the user's own pAlmacen is selected, and if
            ' assigning throws, the first item (or none) is selected instead.
            If Almacen > 0 Then
                cmbAlmacenes.SelectedValue = Almacen
            Else
                cmbAlmacenes.SelectedValue = pAlmacen
            End If

        Catch ex As Exception
            If cmbAlmacenes.Items.Count > 0 Then
                cmbAlmacenes.SelectedIndex = 0
            Else
                cmbAlmacenes.SelectedIndex = -1
            End If
        End Try

        'Llenando las cajas del almacen actual
        LlenarComboCajas(If(Almacen > 0, Almacen, pAlmacen))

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

        'Determinando si la moneda del almacen cuenta con tipos de cambios
        LLenarComboDeMonedas()

        'Obteniendo la moneda nacional
        tbMonedaNacional.Text = pMON

        'Seleccionando Caja
        If SeleccionarCaja = True Then

            'Check box marcado
            chbSeleccionarCaja.Checked = True

            'Mostrando la primera caja
            If cmbCajas.Items.Count > 0 Then
                cmbCajas.SelectedIndex = 0
            End If

            'Habilitando el combo de cajas
            cmbCajas.Enabled = True

        Else
            'Check box desmarcado
            chbSeleccionarCaja.Checked = False

            'Mostrando Ninguna caja
            cmbCajas.SelectedIndex = -1

            'Deshabilitando el combo de cajas
            cmbCajas.Enabled = False

        End If

        'Cancelada
        cmbFacturadas.SelectedIndex = 0

        'Consultando si podemos cambiar de almacen
        ConsultaDatosGenerales()

        'Local activado
        rbtnLocal.Checked = True
    End Sub

    ''' <summary>
    ''' Binds only when "Almacenes" exists and has rows, so an empty catalogue leaves the combo
    ''' unbound. "Nombre" is shown and "Almacen" becomes SelectedValue.
    ''' </summary>
    Private Sub LlenarComboAlmacenes()
        'Llenando el combo de almacenes
        If (pDGyCP.Tables.Contains("Almacenes") = True) Then
            If (pDGyCP.Tables("Almacenes").Rows.Count > 0) Then
                Me.cmbAlmacenes.DataSource = pDGyCP.Tables("Almacenes")
                Me.cmbAlmacenes.DisplayMember = "Nombre"
                Me.cmbAlmacenes.ValueMember = "Almacen"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Picks the query from the arguments. A warehouse alone lists its boxes, for example (3, 0).
    ''' Warehouse and box together query that box, and box with warehouse 0 searches every
    ''' warehouse.
    ''' </summary>
    Private Sub LlenarComboCajas(ByVal Almacen As Integer, Optional ByVal Caja As Integer = 0)
        Dim dr As OleDb.OleDbDataReader = Nothing
        Dim oCaja As New clsMantCajas

        If Almacen > 0 And Caja = 0 Then
            dr = oCaja.ConsultaCajasPorAlmacen(pBaseDeDatos, pServidor, Almacen)

        ElseIf Almacen > 0 And Caja > 0 Then
            dr = oCaja.ConsultaCajasPorAlmacenYCaja(pBaseDeDatos, pServidor, Almacen, Caja)

        ElseIf Almacen = 0 And Caja > 0 Then
            dr = oCaja.ConsultaCajaTodosLosAlmacenes(pBaseDeDatos, pServidor, Caja)
        End If

        If (dr.HasRows = True) Then

            'Filtrando la información especificada
            dsCajas.Tables.Add("Cajas")
            dsCajas.Tables("Cajas").Load(dr)

            If (dsCajas.Tables("Cajas").Rows.Count > 0) Then
                Me.cmbCajas.DataSource = dsCajas.Tables("Cajas")
                Me.cmbCajas.DisplayMember = "caja"
                Me.cmbCajas.ValueMember = "Caja"
            End If
        End If
        dr.Close()
    End Sub

    Private Sub LLenarComboDeMonedas()
        Dim dt As DataTable = Nothing
        Dim drMonedas As DataRow() = Nothing

        'NOTA: Este código se tuvo que meter dentro de esta función debido a que muchas veces el control visual asincrónico no lograba terminar su carga
        '      antes de que ejecutáramos la función de cargar los combos

        'Creando el dataset de monedas
        dt = pDGyCP.Tables("TdeMSAT").Clone

        'Obteniendo la Moneda Nacional y demas catalogos de la Moneda Nacional
        drMonedas = pDGyCP.Tables("TdeMSAT").Select("Predeterminado=1")
        If (drMonedas.Count > 0) Then
            pMON = drMonedas(0)("Moneda")
            pDES = drMonedas(0)("Descripcion")
            pDEC = drMonedas(0)("Decimales")
            pPVAR = drMonedas(0)("PorcentajeVariacion")
            pIVIG = drMonedas(0)("InicioVigencia")
            pFVIG = drMonedas(0)("FinVigencia")
            pVDC = drMonedas(0)("ValorDeCompra")
            pVDV = drMonedas(0)("ValorDeVenta")
            pVPM = drMonedas(0)("ValorPromedio")
        End If

        'Cargando las monedas que se muestran para hacer las modificaciones
        Dim dr As DataRow = Nothing
        ' Only non-default currencies are copied into the combo table, so the national currency
        ' never appears among the foreign options.
        Dim drr As DataRow() = pDGyCP.Tables("TdeMSAT").Select("Predeterminado = 'False'")
        For Each dr In drr
            dt.ImportRow(dr)
        Next
        'ACTUALIZA EL COMBOBOX DE MONEDAS
        If dt.Rows.Count > 0 Then
            ' Bound only when at least one foreign currency exists. "Moneda" is both shown and
            ' used as the value, and "USD" is selected first.
            cmbMoneda.DataSource = dt
            cmbMoneda.ValueMember = "Moneda"
            cmbMoneda.DisplayMember = "Moneda"
            cmbMoneda.SelectedValue = "USD"
        End If
    End Sub
    Private Sub LlenarGridVentas(ByVal DS As DataSet)

        ' New String(24) makes 25 empty elements (indices 0–24), one blank cell per column, which
        ' are filled in below.
        Dim r() As String = New String(24) {}

        ' Rows are appended, so the caller must clear dgvVentas first or the earlier results stay
        ' in the grid.
        For Each Renglon As DataRow In DS.Tables("Registros").Rows

            With dgvVentas
                .Rows.Add(r)
                .Item(0, dgvVentas.Rows.Count - 1).Value = Renglon.Item("IdVentaE")
                .Item(1, dgvVentas.Rows.Count - 1).Value = Renglon.Item("Almacen")
                .Item(2, dgvVentas.Rows.Count - 1).Value = Renglon.Item("Caja")
                .Item(3, dgvVentas.Rows.Count - 1).Value = Renglon.Item("IdVentaE")
                .Item(4, dgvVentas.Rows.Count - 1).Value = Renglon.Item("Credito")
                .Item(5, dgvVentas.Rows.Count - 1).Value = Renglon.Item("CreditoCliente")
                .Item(6, dgvVentas.Rows.Count - 1).Value = Renglon.Item("Fecha de Venta")
                .Item(7, dgvVentas.Rows.Count - 1).Value = Format(CDate(Renglon.Item("Hora de Venta")), "HH:mm:ss")
                .Item(8, dgvVentas.Rows.Count - 1).Value = Renglon.Item("Moneda")
                .Item(9, dgvVentas.Rows.Count - 1).Value = Renglon.Item("TipoCambio")
                .Item(10, dgvVentas.Rows.Count - 1).Value = Renglon.Item("MetodoDePago").ToString.Trim
                .Item(11, dgvVentas.Rows.Count - 1).Value = "Ver"
                .Item(12, dgvVentas.Rows.Count - 1).Value = Renglon.Item("Cliente")
                .Item(13, dgvVentas.Rows.Count - 1).Value = Renglon.Item("ClienteNombre").ToString.Trim
                .Item(14, dgvVentas.Rows.Count - 1).Value = Renglon.Item("RFC").ToString.Trim
                .Item(15, dgvVentas.Rows.Count - 1).Value = Renglon.Item("ImporteVenta")
                .Item(16, dgvVentas.Rows.Count - 1).Value = Renglon.Item("ImporteVentaMN")
                .Item(gv_SerieFactura, dgvVentas.Rows.Count - 1).Value = Renglon.Item("Letra de factura").ToString.Trim
                .Item(gv_NumeroFactura, dgvVentas.Rows.Count - 1).Value = Renglon.Item("Numero de factura").ToString.Trim
                .Item(gv_version, dgvVentas.Rows.Count - 1).Value = Renglon.Item("VersionDeFactura")
                .Item(gv_Cancelada, dgvVentas.Rows.Count - 1).Value = Renglon.Item("Operacion cancelada")
                .Item(gv_VerArticulos, dgvVentas.Rows.Count - 1).Value = "Articulos"
                ' Only sales paid with method PPD get an "Abonos" link; every other sale shows a
                ' blank cell.
                If Renglon.Item("MetodoDePago").ToString.Trim = "PPD" Then
                    .Item(gv_VerAbonos, dgvVentas.Rows.Count - 1).Value = "Abonos"
                Else
                    .Item(gv_VerAbonos, dgvVentas.Rows.Count - 1).Value = ""
                End If
                .Item(gv_Cancelar, dgvVentas.Rows.Count - 1).Value = "Cancelar"
            End With

        Next

        ' Column 15 holds the amount in the sale's currency. It is hidden when it would match the
        ' national-currency amount in column 16.
        If chbMonedaNacional.Checked Then
            dgvVentas.Columns(15).Visible = False
        Else
            If tbMonedaNacional.Text.Trim = cmbMoneda.SelectedValue Then
                dgvVentas.Columns(15).Visible = False
            Else
                dgvVentas.Columns(15).Visible = True
            End If
        End If

        dgvVentas.Refresh()
        Application.DoEvents()

    End Sub
    Private Sub MostrarArticulo(ByVal IdCompraE As Integer, ByVal IdCompraD As Integer, ByVal Producto As String, ByVal MON As String, ByVal TDC As Decimal, ByVal DDM As String)

        ' 11AGO20. Se cambió la forma de llamar a la pantalla de captura de productos para que tenga la misma información que se tomó de la compra.
        Dim FrmProductos As New frmProducto
        With FrmProductos
            .Text = "PRODUCTOS"
            .UcProducto1.ProcesoDeOperacion = 8 ' Resguardo del producto que existe en el sistema para que pueda ser devuelta si es que se cancela el producto en la pantalla siguiente
            .UcProducto1.SRV = pServidor
            .UcProducto1.BDD = pBaseDeDatos
            .UcProducto1.AlmacenCompra = pAlmacen
            .UcProducto1.IdCompraE = IdCompraE
            .UcProducto1.TipoDeCambio = TDC
            .UcProducto1.Moneda = MON
            .UcProducto1.TipoMoneda = DDM
            .UcProducto1.DGyCP = pDGyCP
            .UcProducto1.FormaDeIngreso = "CP"
            .UcProducto1.NombreDeUsuario = pUsuario.Trim
            .UcProducto1.InicializarControl()
            .UcProducto1.IdCompraD = IdCompraD
            If Producto IsNot Nothing Then .UcProducto1.Producto = Producto.Trim
            .StartPosition = FormStartPosition.CenterScreen
            .WindowState = FormWindowState.Normal
            .ShowDialog(Me)
        End With
        FrmProductos.Dispose()

    End Sub
    ''' <summary>
    ''' The grid is unbound and emptied before loading, so articles from the previous sale never
    ''' remain.
    ''' </summary>
    Private Sub MostrarArticulos(ByVal IdVentaE As Integer)

        Dim Articulos_Dr As OleDb.OleDbDataReader = Nothing

        dgvArticulos.DataSource = Nothing
        dgvArticulos.Rows.Clear()

        ObtenerInformacionDeArticulos(IdVentaE, Articulos_Dr)

        If Articulos_Dr.HasRows Then
            MoverInformacionDeArticulosAPantalla(Articulos_Dr)
        Else
            MsgBox("No se encontraron articulos de la venta seleccionada. Verifique con su administrador de sistemas.", vbInformation + vbOKOnly, "ARTICULOS DE VENTA NO ENCONTRADOS")
        End If

        ' The reader is closed only after its rows have been copied to the screen.
        Articulos_Dr.Close()

    End Sub
#End Region

End Class

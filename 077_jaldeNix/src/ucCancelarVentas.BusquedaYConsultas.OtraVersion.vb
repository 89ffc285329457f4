' Drives the search and lookup side of a sales screen with three grids for sales, articles and
' payments. It fills the warehouse, cash-box and currency combos from the shared pDGyCP dataset
' and the database, and restores and saves the user's earlier choices with the VB GetSetting and
' SaveSetting registry calls. The RowEnter handler records the current row of each grid in
' RenglonV, RenglonA or RenglonP, and the Consultar methods read key cells from that row before
' they open a modal dialog or reload a grid. InicializarControl must run after pDGyCP, pServidor,
' pBaseDeDatos and pAlmacen are set, because the fillers and lookups read them directly.
Imports clsGARLERA7N.clsVentas
Imports System.Data.OleDb
Imports clsProcGenerales
Imports clsGARLERA7N
Imports clsBuscar
Imports System.Drawing.Printing
Imports valbeLia


Partial Public Class ucCancelarVentas
    Inherits UserControl

    ''' <summary>
    ''' Opens the generic search dialog over table GARLERA023CLI, keyed by Cliente. A positive
    ''' numeric Registro is copied into tbCliente and the old name is cleared. The name is not
    ''' looked up here; it is filled when Enter is pressed in tbCliente. If reading or comparing
    ''' Registro throws, both fields are cleared.
    ''' </summary>
    Private Sub btnBuscarCliente_Click(sender As Object, e As EventArgs) Handles btnBuscarCliente.Click

        Dim fBuscar As New frmBuscar

        With fBuscar
            .UcBuscar1.BaseDeDatos = pBaseDeDatos
            .UcBuscar1.Servidor = pServidor
            .UcBuscar1.TablaOVista = "GARLERA023CLI"
            .UcBuscar1.CampoLlave = "Cliente"
            .UcBuscar1.CampoDescripcion = "Nombre"
            .UcBuscar1.CampoFotografia = "Fotografia"
            ' ShowDialog throws on a form that is already visible, so the dialog is hidden before
            ' it is shown modally.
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
                tbCliente.Text = ""
                tbNombreDelCliente.Text = ""
            End Try

        End With

        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
        ' explicitly once its result has been read.
        fBuscar.Dispose()

    End Sub

    ''' <summary>
    ''' Each of the four navigation buttons only forwards to the matching key-action routine, so
    ''' clicks and keyboard keys page through one shared path.
    ''' </summary>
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
    ''' The two date pickers are enabled exactly while the box is checked, so the date range only
    ''' takes effect when the user opts in.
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
    ''' <summary>
    ''' Enter (13) looks up the typed customer. Every other key goes through SoloNumeros, and a
    ''' return of 0 marks the key as handled so the character is dropped.
    ''' </summary>
    Private Sub tbCliente_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbCliente.KeyPress

        Dim KeyAscii As Short = Asc(UCase(e.KeyChar))

        Select Case KeyAscii
            Case 13

                ' Empty or non-numeric text leaves Cliente at 0, so Enter then looks up customer 0
                ' instead of skipping the lookup.
                Dim Cliente As Integer = 0

                If IsNumeric(tbCliente.Text) Then
                    ' Implicit conversion turns "125" into 125. Numeric text beyond the Integer
                    ' range, such as "3000000000", passes IsNumeric but throws on this assignment.
                    Cliente = tbCliente.Text
                End If

                BuscarInformacionCliente(Cliente)

            Case Else
                KeyAscii = oProcGenerales.SoloNumeros(KeyAscii, True)
                If KeyAscii = 0 Then e.Handled = True
        End Select

    End Sub
    ''' <summary>
    ''' Restores the filter state from section "RIV". All reads share one Try, so if any value fails
    ''' to convert, that variable and every later one keep their initial values.
    ''' </summary>
    Private Sub ucReimprimirVenta_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim TipoDeAlmacen As String = ""
        Dim ALM As Integer = 0
        Dim CLI As Integer = 0
        Dim IncluirFechas As Boolean = False
        Dim FechaDesde As Object = Nothing
        Dim FechaHasta As Object = Nothing
        Dim CJA As Integer = 0
        Dim MonedaNacional As Boolean = True
        Dim Moneda As Object = Nothing
        Dim FAC As String = ""

        Try
            TipoDeAlmacen = GetSetting("GARLERA7", "RIV", "TpoAlm", "L")
            ALM = GetSetting("GARLERA7", "RIV", "ALM", 1)
            CLI = GetSetting("GARLERA7", "RIV", "CLI", 0)
            ' GetSetting returns text. Stored text such as "0" or "1" converts to False or True
            ' when assigned to a Boolean.
            IncluirFechas = GetSetting("GARLERA7", "RIV", "IncFec", 0)
            FechaDesde = GetSetting("GARLERA7", "RIV", "FecDsd", "")
            FechaHasta = GetSetting("GARLERA7", "RIV", "FecHst", "")
            CJA = GetSetting("GARLERA7", "RIV", "CJA", 0)
            FAC = GetSetting("GARLERA7", "RIV", "FAC", "T")
            MonedaNacional = GetSetting("GARLERA7", "RIV", "MonNac", 1)
            Moneda = GetSetting("GARLERA7", "RIV", "Moneda", "")
        Catch ex As Exception

        End Try

        ' "L" and "O" select the saved warehouse and "T" clears the selection. Any other code
        ' leaves the radio buttons and the combo unchanged.
        If TipoDeAlmacen = "L" Then
            rbtnLocal.Checked = True
            cmbAlmacenes.SelectedValue = ALM
        ElseIf TipoDeAlmacen = "O" Then
            rbtnOtro.Checked = True
            cmbAlmacenes.SelectedValue = ALM
        ElseIf TipoDeAlmacen = "T" Then
            rbtnTodos.Checked = True
            cmbAlmacenes.SelectedIndex = -1
        End If

        If CLI > 0 Then
            tbCliente.Text = CLI
            BuscarInformacionCliente(CLI)
        End If

        ' These assignments are outside the Try, so the stored date text must convert to a date
        ' whenever IncluirFechas is set.
        If IncluirFechas Then
            chbIncluirFechas.Checked = IncluirFechas
            dtpFechaDesde.Value = FechaDesde
            dtpFechaHasta.Value = FechaHasta
        End If

        ' Exactly one of the fixed national-currency box and the foreign-currency combo is shown.
        ' The combo is cleared when hidden.
        If MonedaNacional Then
            tbMonedaNacional.Visible = True
            cmbMoneda.Visible = False
            cmbMoneda.SelectedIndex = -1
        Else
            tbMonedaNacional.Visible = False
            cmbMoneda.Visible = True
            cmbMoneda.SelectedValue = Moneda
        End If


    End Sub
    ''' <summary>
    ''' Every selection change is written to "ReImpVta"/"Alm", which InicializarControl reads on the
    ''' next run. Failures are ignored so a selection change never interrupts the user.
    ''' </summary>
    Private Sub cmbAlmacenes_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbAlmacenes.SelectedValueChanged

        Try
            SaveSetting("GARLERA7", "ReImpVta", "Alm", cmbAlmacenes.SelectedValue)
        Catch ex As Exception

        End Try

    End Sub
    Private Sub cmbCajas_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbCajas.SelectedValueChanged

        Try
            SaveSetting("GARLERA7", "ReImpVta", "Caj", cmbCajas.SelectedValue)
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Dispatches on the late-bound control name, so renaming one of the grids would silently stop
    ''' its row from being tracked. The stored index is what the Consultar methods read from.
    ''' </summary>
    Private Sub Grids_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvVentas.RowEnter, dgvArticulos.RowEnter, dgvPagos.RowEnter

        Select Case sender.name
            Case "dgvVentas"
                RenglonV = e.RowIndex
            Case "dgvArticulos"
                RenglonA = e.RowIndex
            Case "dgvPagos"
                RenglonP = e.RowIndex
        End Select

    End Sub

    ''' <summary>
    ''' Returns False in every case; the useful effect is filling tbNombreDelCliente and, through
    ''' BuscarNombreDelCliente, the tax fields.
    ''' </summary>
    Private Function BuscarInformacionCliente(ByVal Cliente As Object) As Boolean

        BuscarInformacionCliente = False

        If IsNumeric(Cliente) Then
            tbNombreDelCliente.Text = BuscarNombreDelCliente(Cliente)
        End If

    End Function
    ''' <summary>
    ''' Reads only the first row returned for the customer and fills the person type, RFC and tax
    ''' regime boxes as a side effect. When no row exists it warns and returns "". The reader is
    ''' closed on both paths.
    ''' </summary>
    Private Function BuscarNombreDelCliente(ByVal Cliente As Integer) As String

        Dim NombreDelCliente As String = ""
        Dim Cliente_dr As OleDbDataReader = Nothing

        Cliente_dr = oMantClientes.ConsultaDatosClientes(pBaseDeDatos, pServidor, Cliente)

        If Cliente_dr.HasRows Then
            Cliente_dr.Read()
            NombreDelCliente = Cliente_dr("Nombre").ToString.Trim
            tbPersonaFoM.Text = Cliente_dr("PersonaFisicaOMoral").ToString.Trim
            tbRFC.Text = Cliente_dr("RFC").ToString.Trim
            tbRegimen.Text = Cliente_dr("ClaveRegimenFiscal").ToString
        Else
            MsgBox("No se ha encontrado el registro del cliente especificado.", vbExclamation + vbOKOnly, "PROVEEDOR")
        End If
        Cliente_dr.Close()

        Return NombreDelCliente

    End Function
    ''' <summary>
    ''' Resets the page to 1 and reloads from the start. DoEvents lets the wait cursor paint before
    ''' the load and the default cursor paint after it.
    ''' </summary>
    Private Sub BuscarInformacion()

        tbPagina.Text = "1"

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        AccionTeclaInicio()

        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Takes the flag from the first row of "Generales". If that table is missing or empty,
    ''' PermitirSeleccionarAlmacen keeps whatever value it already had.
    ''' </summary>
    Private Sub ConsultaDatosGenerales()

        If pDGyCP.Tables.Contains("Generales") AndAlso pDGyCP.Tables("Generales").Rows.Count > 0 Then
            PermitirSeleccionarAlmacen = pDGyCP.Tables("Generales").Rows(0).Item("Permitir seleccionar almacen")
        End If

    End Sub
    ''' <summary>
    ''' Column 0 of the sales grid holds IdVentaE (set in LlenarGridVentas). A non-numeric cell
    ''' passes 0 to MostrarArticulos.
    ''' </summary>
    Private Sub ConsultarArticulos()

        Dim IdVentaE As Integer = 0

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        If IsNumeric(dgvVentas.Item(0, RenglonV).Value) Then
            IdVentaE = dgvVentas.Item(0, RenglonV).Value
        End If

        MostrarArticulos(IdVentaE)

        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Shows the payment-method dialog centered on the screen and disposes it after it closes.
    ''' </summary>
    Private Sub ConsultarMetodoDePago()

        Dim fMetodoDePago As New frmMetodoDePago
        fMetodoDePago.StartPosition = FormStartPosition.CenterScreen
        fMetodoDePago.ShowDialog()
        fMetodoDePago.Dispose()

    End Sub
    Private Sub ConsultarFormaDePago()

    End Sub
    ''' <summary>
    ''' Hands the dialog's control the connection, the shared dataset, the user and the customer.
    ''' Mode 8 is set before InicializarControl so that initialization sees every property. The
    ''' caller's Tag is passed on to the dialog.
    ''' </summary>
    Private Sub ConsultarCliente(ByVal Cliente As Integer, ByVal NombreCliente As String)

        Dim fCliente As New frmCliente

        fCliente.Visible = False
        fCliente.UcCliente1.Servidor = pServidor
        fCliente.UcCliente1.BaseDeDatos = pBaseDeDatos
        fCliente.UcCliente1.DGyCP = pDGyCP
        fCliente.UcCliente1.NombreDeUsuario = pUsuario
        fCliente.UcCliente1.Cliente = Cliente
        fCliente.UcCliente1.NombreCliente = NombreCliente
        fCliente.UcCliente1.ProcesoDeOperacion = 8
        fCliente.UcCliente1.NombreDeUsuario = pUsuario
        fCliente.UcCliente1.InicializarControl()
        fCliente.WindowState = FormWindowState.Normal
        fCliente.StartPosition = FormStartPosition.CenterScreen
        fCliente.Tag = Me.Tag
        fCliente.ShowDialog(Me)
        fCliente.Dispose()

    End Sub
    Private Sub ConsultarFactura()

    End Sub
    ''' <summary>
    ''' Column 0 of the payments row is the sale id and column 1 the payment form. Either one falls
    ''' back to 0 when its cell is not numeric.
    ''' </summary>
    Private Sub ConsultarPagos()

        Dim IdVentaE As Integer = 0
        Dim FormaDePAgo As Integer = 0

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        If IsNumeric(dgvPagos.Item(0, RenglonP).Value) Then
            IdVentaE = dgvPagos.Item(0, RenglonP).Value
        End If

        If IsNumeric(dgvPagos.Item(1, RenglonP).Value) Then
            FormaDePAgo = dgvPagos.Item(1, RenglonP).Value
        End If

        MostrarFormasDePago(IdVentaE, FormaDePAgo)

        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Gathers the purchase header and detail ids (columns 13 and 14), the product (column 3) and
    ''' the currency (column 7) from the current article row. It then looks up that currency's sale
    ''' rate and description in "TdeMSAT".
    ''' </summary>
    Private Sub ConsultarProducto()

        Dim IdCompraE As Integer = 0
        Dim IdCompraD As Integer = 0
        Dim Producto As String = Nothing
        Dim MON As String = "MXN"
        Dim TDC As Decimal = 1
        Dim DDM As String = Nothing

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        If IsNumeric(dgvArticulos.Item(13, RenglonA).Value) Then
            IdCompraE = dgvArticulos.Item(13, RenglonA).Value
        End If

        If IsNumeric(dgvArticulos.Item(14, RenglonA).Value) Then
            IdCompraD = dgvArticulos.Item(14, RenglonA).Value
        End If

        If dgvArticulos.Item(3, RenglonA).Value.ToString.Trim.Length > 0 Then
            Producto = dgvArticulos.Item(3, RenglonA).Value
        End If

        If dgvArticulos.Item(7, RenglonA).Value.ToString.Trim.Length > 0 Then
            MON = dgvArticulos.Item(7, RenglonA).Value
        End If

        Dim DRs As DataRow() = Nothing

        ' With a "USD" row whose ValorDeVenta is 17.5, TDC becomes 17.5 and DDM that row's
        ' description. With no matching row, TDC stays 1 and DDM stays Nothing, while MON keeps
        ' "MXN" unless the row gave another currency.
        If pDGyCP.Tables.Contains("TdeMSAT") AndAlso pDGyCP.Tables("TdeMSAT").Rows.Count > 0 Then
            DRs = pDGyCP.Tables("TdeMSAT").Select("Moneda='" & MON.Trim & "'")
            If DRs.Length > 0 Then
                TDC = DRs(0).Item("ValorDeVenta")
                DDM = DRs(0).Item("Descripcion")
            End If
        End If

        MostrarArticulo(IdCompraE, IdCompraD, Producto, MON, TDC, DDM)

        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Order matters here: warehouses are bound first so the saved value can be selected, and then
    ''' cash boxes and currencies are filled. If selecting the saved warehouse throws, the combo
    ''' falls back to its first item, or to none when it is empty.
    ''' </summary>
    Public Sub InicializarControl()

        Dim Almacen As Integer = 0
        Dim Caja As Integer = 0
        Dim SelCaja As Boolean = False

        LlenarComboAlmacenes()

        If PermitirSeleccionarAlmacen Then
            cmbAlmacenes.Enabled = True
        Else
            cmbAlmacenes.Enabled = False
        End If

        ' Obtener informacion de almacen, caja, etc., que el usuario tecleó en la corrida anterior
        Almacen = GetSetting("GARLERA7", "ReImpVta", "Alm", 0)
        Caja = GetSetting("GARLERA7", "ReImpVta", "Caj", 0)
        SelCaja = GetSetting("GARLERA7", "ReImpVta", "SelCaj", False)

        Try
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

        ' The cash-box combo is filled for pAlmacen, whatever warehouse the combo above ended up
        ' showing.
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

        ' LLenarComboDeMonedas sets pMON, so it must run before pMON is copied into the
        ' national-currency box.
        LLenarComboDeMonedas()
        tbMonedaNacional.Text = pMON

        ' The check box decides the final cash-box state. When it is off, the box restored above
        ' is cleared and the combo is disabled. When it is on, the first cash box is selected.
        If SelCaja Then
            chbSeleccionarCaja.Checked = True
            If cmbCajas.Items.Count > 0 Then cmbCajas.SelectedIndex = 0
            cmbCajas.Enabled = True
        Else
            chbSeleccionarCaja.Checked = False
            cmbCajas.SelectedIndex = -1
            cmbCajas.Enabled = False
        End If

        ' Defaults the invoiced filter to its first item, loads the general flags and leaves the
        ' local-warehouse option selected.
        cmbFacturadas.SelectedIndex = 0
        ConsultaDatosGenerales()
        rbtnLocal.Checked = True

    End Sub
    ''' <summary>
    ''' Binds only when "Almacenes" exists and has rows. The combo then shows Nombre and uses
    ''' Almacen as the value that SelectedValue is matched against.
    ''' </summary>
    Private Sub LlenarComboAlmacenes()

        If pDGyCP.Tables.Contains("Almacenes") AndAlso pDGyCP.Tables("Almacenes").Rows.Count > 0 Then
            cmbAlmacenes.DataSource = pDGyCP.Tables("Almacenes")
            cmbAlmacenes.DisplayMember = "Nombre"
            cmbAlmacenes.ValueMember = "Almacen"
        End If

    End Sub
    ''' <summary>
    ''' For example, LlenarComboCajas(3) runs mode (1) and lists every cash box of warehouse 3. The
    ''' reader is loaded into a new "Cajas" table of dsCajas, and that table becomes the combo's
    ''' data source.
    ''' </summary>
    Private Sub LlenarComboCajas(ByVal Almacen As Integer, Optional ByVal Caja As Integer = 0)

        Dim Cajas_dr As OleDbDataReader = Nothing
        Dim oMantCajas As New clsMantCajas

        If Almacen > 0 And Caja = 0 Then					'(1) Llenar el combo con todas las cajas del almacen especificado
            Cajas_dr = oMantCajas.ConsultaCajasPorAlmacen(pBaseDeDatos, pServidor, Almacen)
        ElseIf Almacen > 0 And Caja > 0 Then				'(2) Obtener la información de la caja especificada para el almacen indicado
            Cajas_dr = oMantCajas.ConsultaCajasPorAlmacenYCaja(pBaseDeDatos, pServidor, Almacen, Caja)
        ElseIf Almacen = 0 And Caja > 0 Then				'(3) Obtener la información de la caja especificada para todos los almacenes
            Cajas_dr = oMantCajas.ConsultaCajaTodosLosAlmacenes(pBaseDeDatos, pServidor, Caja)
        End If

        If Cajas_dr.HasRows Then
            dsCajas.Tables.Add("Cajas")
            dsCajas.Tables("Cajas").Load(Cajas_dr)

            If dsCajas.Tables("Cajas").Rows.Count > 0 Then
                cmbCajas.DataSource = dsCajas.Tables("Cajas")
                cmbCajas.DisplayMember = "caja"
                cmbCajas.ValueMember = "Caja"
            End If

        End If
        Cajas_dr.Close()

    End Sub
    ''' <summary>
    ''' The first row flagged Predeterminado becomes the national currency, and its rate and
    ''' validity values are copied into the p fields. Only the non-default currencies go into
    ''' cmbMoneda, with USD preselected.
    ''' </summary>
    Private Sub LLenarComboDeMonedas()

        Dim DRs As DataRow() = Nothing
        Dim T As DataTable = pDGyCP.Tables("TdeMSAT").Clone

        DRs = pDGyCP.Tables("TdeMSAT").Select("Predeterminado=1")

        If DRs.Count > 0 Then
            pMON = DRs.ElementAt(0).Item("Moneda")
            pDES = DRs.ElementAt(0).Item("Descripcion")
            pDEC = DRs.ElementAt(0).Item("Decimales")
            pPVAR = DRs.ElementAt(0).Item("PorcentajeVariacion")
            pIVIG = DRs.ElementAt(0).Item("InicioVigencia")
            pFVIG = DRs.ElementAt(0).Item("FinVigencia")
            pVDC = DRs.ElementAt(0).Item("ValorDeCompra")
            pVDV = DRs.ElementAt(0).Item("ValorDeVenta")
            pVPM = DRs.ElementAt(0).Item("ValorPromedio")
        End If

        ' Clone copies only the schema, so ImportRow fills a separate table and the shared
        ' "TdeMSAT" is left untouched. With MXN as the default and USD and EUR otherwise, pMON is
        ' "MXN" and the combo lists USD and EUR.
        Dim Tabla As DataTable = pDGyCP.Tables("TdeMSAT").Clone

        Dim DA As DataRow() = pDGyCP.Tables("TdeMSAT").Select("Predeterminado = 'False'")

        For Each row As DataRow In DA
            Tabla.ImportRow(row)
        Next

        If Tabla.Rows.Count > 0 Then
            cmbMoneda.DataSource = Tabla
            cmbMoneda.ValueMember = "Moneda"
            cmbMoneda.DisplayMember = "Moneda"
            cmbMoneda.SelectedValue = "USD"
        End If

    End Sub
    ''' <summary>
    ''' Appends one grid row per record in "Registros" and adds to any rows already present. r holds
    ''' 25 empty strings, which create a blank row that is then filled cell by cell through the
    ''' last-row index.
    ''' </summary>
    Private Sub LlenarGridVentas(ByVal DS As DataSet)

        Dim r() As String = New String(24) {}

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
                ' The stored sale time is reformatted to a 24-hour clock, so 3:05 PM shows as
                ' 15:05:00.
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
                ' The Abonos link text appears only for PPD sales. Other methods of payment get an
                ' empty cell.
                If Renglon.Item("MetodoDePago").ToString.Trim = "PPD" Then
                    .Item(gv_VerAbonos, dgvVentas.Rows.Count - 1).Value = "Abonos"
                Else
                    .Item(gv_VerAbonos, dgvVentas.Rows.Count - 1).Value = ""
                End If
                .Item(gv_Cancelar, dgvVentas.Rows.Count - 1).Value = "Cancelar"
            End With

        Next

        ' Column 15 (ImporteVenta) is hidden when national currency is checked or the chosen
        ' currency equals the national one. With "MXN" shown as national and "USD" selected, it
        ' stays visible.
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
    ''' <summary>
    ''' All purchase context is set before InicializarControl. IdCompraD and Producto are assigned
    ''' only afterwards, so initialization runs without them.
    ''' </summary>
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
    ''' The grid is unbound before Rows.Clear, because clearing rows throws on a data-bound grid.
    ''' ObtenerInformacionDeArticulos is relied on to assign Articulos_Dr, which is then read and
    ''' closed here.
    ''' </summary>
    Private Sub MostrarArticulos(ByVal IdVentaE As Integer)

        Dim Articulos_Dr As OleDbDataReader = Nothing

        dgvArticulos.DataSource = Nothing
        dgvArticulos.Rows.Clear()

        ObtenerInformacionDeArticulos(IdVentaE, Articulos_Dr)

        If Articulos_Dr.HasRows Then
            MoverInformacionDeArticulosAPantalla(Articulos_Dr)
        Else
            MsgBox("No se encontraron articulos de la venta seleccionada. Verifique con su administrador de sistemas.", vbInformation + vbOKOnly, "ARTICULOS DE VENTA NO ENCONTRADOS")
        End If

        Articulos_Dr.Close()

    End Sub


End Class

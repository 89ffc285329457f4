Imports melbeTra.mdlDefinicionesGlobales
Imports melbeTra.mdlProcesosGlobales
Imports CrystalDecisions.CrystalReports.Engine

Public Class ucExistenciasPorCompra
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' DataSet shared by the search and the report. btnBuscar_Click replaces it on every search,
    ''' and GenerarReporte later reads its "Encabezado" and "Compras" tables, so the report always
    ''' shows the results of the last search.
    ''' </summary>
    Dim DS As New DataSet
    Dim pSVR As String = ""
    ''' <summary>
    ''' Write-only connection settings: the host sets the server and database, and every query and
    ''' every child form opened from this control receives them.
    ''' </summary>
    Public WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            pSVR = value
        End Set
    End Property
    Dim pBDD As String = ""
    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            pBDD = value
        End Set
    End Property
    ''' <summary>
    ''' Configuration and lookup tables supplied by the host. LlenarComboAlmacenes reads its
    ''' "Almacenes" table during Load, so this must be set before the control loads, and it is
    ''' passed on to the purchase and supplier forms.
    ''' </summary>
    Dim pDGyCP As DataSet = Nothing
    Public Property DGyCP() As DataSet
        Get
            Return pDGyCP
        End Get
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property
    ''' <summary>
    ''' Home warehouse number. The Local radio selects it in the combo, the report header query
    ''' falls back to it when no warehouse was chosen, and it is the warehouse handed to the
    ''' purchase form.
    ''' </summary>
    Dim pAlmacen As Integer = 0
    Public WriteOnly Property Almacen() As Integer
        Set(ByVal value As Integer)
            pAlmacen = value
        End Set
    End Property
    ''' <summary>
    ''' Read with Trim in btnConsultarClick, so it must be set before a purchase is opened from the
    ''' grid.
    ''' </summary>
    Dim pAlmacenNombre As String = Nothing
    Public WriteOnly Property AlmacenNombre() As String
        Set(ByVal value As String)
            pAlmacenNombre = value
        End Set
    End Property
    Dim pUsuario = Nothing
    Public WriteOnly Property Usuario() As String
        Set(ByVal value As String)
            pUsuario = value
        End Set
    End Property
    Dim pPFIJO = Nothing
    ''' <summary>
    ''' Text put in front of the report file name in GenerarReporte; Nothing is treated there as an
    ''' empty prefix.
    ''' </summary>
    Public WriteOnly Property Prefijo() As String
        Set(ByVal value As String)
            pPFIJO = value
        End Set
    End Property

    ''' <summary>
    ''' Almacena el dato del RFC 
    ''' </summary>
    Dim RFC As String = Nothing
    ''' <summary>
    ''' Almacena el dato de RegimenFiscal 
    ''' </summary>
    Dim RegimenFiscal As Integer = Nothing
    ''' <summary>
    ''' Almacena el dato de Persona 
    ''' </summary>
    Dim PersonaFoM As String = Nothing

    ''' <summary>
    ''' Reads the filters, runs the header and purchase queries into a new DataSet, rebuilds the
    ''' grid columns and rows, and finally stores the filters in the registry so Load can restore
    ''' them next time.
    ''' </summary>
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click

        Dim DRLocal As OleDb.OleDbDataReader = Nothing
        Dim DREncabezado As OleDb.OleDbDataReader = Nothing

        Dim Almacen As Integer = 0
        Dim Todos As Boolean = True
        Dim Proveedor As Integer = 0
        Dim TSinProveedor As Boolean = True
        Dim FechaInicio As Object = Nothing
        Dim FechaFinal As Object = Nothing

        ' Local and Otro both take the warehouse from the combo. Local has already forced the
        ' combo to pAlmacen and disabled it, so only Otro lets the user pick a different one.
        If rbtnLocal.Checked Or rbtnOtro.Checked Then
            Todos = False
            If cmbAlmacenes.SelectedIndex >= 0 Then Almacen = cmbAlmacenes.SelectedValue
        ElseIf rbtnTodos.Checked Then
            Todos = True
            Almacen = 0
        End If

        ''PROVEEDOR
        If IsNumeric(tbProveedor.Text) Then Proveedor = tbProveedor.Text
        ' A blank or non-numeric supplier box leaves Proveedor at 0, which means every supplier;
        ' TSinProveedor records that for the column definition.
        If Proveedor > 0 Then
            TSinProveedor = False
        Else
            TSinProveedor = True
        End If

        ' When the date check box is off, both dates stay Nothing and are passed that way to the
        ' query, so no date range is applied. When it is on, a start date later than the end date
        ' stops the search before anything is cleared.
        If chbUsarFechas.Checked = True Then
            FechaInicio = dtpFechaDesde.Value
            FechaFinal = dtpFechaHasta.Value
            If CDate(FechaInicio) > CDate(FechaFinal) Then
                MsgBox("La fecha de inicio debe ser menor o igual a la fecha final", MsgBoxStyle.Critical, "ERROR EN FECHAS")
                Exit Sub
            End If
        End If

        ' Unbinds and empties the grid so the rows of the previous search never mix with the new
        ' ones.
        dgvCompras.DataSource = Nothing
        dgvCompras.Rows.Clear()

        ' A fresh DataSet is required because Tables.Add with a name the set already holds, such
        ' as "Compras", would throw on a second search.
        DS = New DataSet()

        If Almacen > 0 Then
            DREncabezado = oMantAlmacenes.EncabezadoDeReportes(pBDD, pSVR, Almacen)
        Else
            DREncabezado = oMantAlmacenes.EncabezadoDeReportes(pBDD, pSVR, pAlmacen)
        End If
        ' The header table is added only when the reader has rows. If it has none, the user is
        ' told so, but the search still goes on to the purchase query.
        If (DREncabezado.HasRows) Then
            DS.Tables.Add("Encabezado")
            DS.Tables("Encabezado").Load(DREncabezado)
        Else
            MsgBox("No se ha encontrado informacion con los parametros especificados.", MsgBoxStyle.Information, "SIN INFORMACION")
        End If
        DREncabezado.Close()

        ' Almacen 0 and Proveedor 0 are sent as-is, so the query receives "no warehouse" and "no
        ' supplier" as zeros.
        DRLocal = oMantExistencias.ConsultaExistenciasXAPFS(pBDD, pSVR, Almacen, Proveedor, FechaInicio, FechaFinal)
        If DRLocal.HasRows Then
            DS.Tables.Add("Compras")
            DS.Tables("Compras").Load(DRLocal)
            If DS.Tables.Contains("Compras") Then
                If DS.Tables("Compras").Rows.Count > 0 Then
                    ' On a repeat search the grid still has the 27 columns from the last one. They
                    ' are removed from index 26 down to 0, because removing from the end never
                    ' shifts the indexes still waiting to be removed.
                    If dgvCompras.ColumnCount > 0 Then
                        For w As Integer = 26 To 0 Step -1
                            dgvCompras.Columns.RemoveAt(w)
                        Next
                    End If
                    ' The columns are rebuilt on every search because their definition depends on
                    ' whether all warehouses and all suppliers were requested.
                    CrearDefinicionGridCompras(dgvCompras, Todos, TSinProveedor)
                    LlenarGridDeCompras(DS)
                    dgvCompras.AutoResizeColumns()
                Else
                    MsgBox("No se ha encontrado informacion con los parametros especificados.", MsgBoxStyle.Information, "SIN INFORMACION")
                End If
            Else
                MsgBox("No se ha encontrado informacion con los parametros especificados.", MsgBoxStyle.Information, "SIN INFORMACION")
            End If
        Else
            MsgBox("No se ha encontrado informacion con los parametros especificados.", MsgBoxStyle.Information, "SIN INFORMACION")
        End If
        DRLocal.Close()
        ' The filters are saved whenever the search gets past the date check, even when nothing
        ' was found, because Load restores exactly these keys. Radio states are stored as "1" or
        ' "0" so that CBool can read them back.
        SaveSetting("AVI7", "CEXC", "RBTNL", CStr(IIf(rbtnLocal.Checked = True, "1", "0")))
        SaveSetting("AVI7", "CEXC", "RBTNO", CStr(IIf(rbtnOtro.Checked = True, "1", "0")))
        SaveSetting("AVI7", "CEXC", "RBTNT", CStr(IIf(rbtnTodos.Checked = True, "1", "0")))
        ' Stores 0 when all warehouses were requested; otherwise it stores the combo's value, for
        ' example 4 when warehouse 4 is picked under Otro.
        SaveSetting("AVI7", "CEXC", "ALM", CStr(Almacen))
        SaveSetting("AVI7", "CEXC", "PRO", CStr(IIf(IsNumeric(tbProveedor.Text), tbProveedor.Text.Trim, "0")))
        SaveSetting("AVI7", "CEXC", "NPRO", CStr(IIf(IsNumeric(tbNombreProveedor.Text), tbNombreProveedor.Text.Trim, "")))
        SaveSetting("AVI7", "CEXC", "UFEC", CStr(IIf(chbUsarFechas.Checked, "1", "0")))
        ' Dates are written as day-month-year separated by dashes, and an empty string when the
        ' date filter is off.
        SaveSetting("AVI7", "CEXC", "FECD", CStr(IIf(chbUsarFechas.Checked, Format(dtpFechaDesde.Value, "dd-MM-yyyy"), "")))
        SaveSetting("AVI7", "CEXC", "FECH", CStr(IIf(chbUsarFechas.Checked, Format(dtpFechaHasta.Value, "dd-MM-yyyy"), "")))
    End Sub

    ''' <summary>
    ''' Opens the supplier search dialog. The number and name are copied into the text boxes only
    ''' when a non-blank key comes back, so cancelling leaves the current supplier untouched.
    ''' </summary>
    Private Sub btnBuscarProveedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarProveedor.Click
        Dim Llave = Nothing
        Dim Descripcion = Nothing
        BuscarProveedor(Llave, Descripcion)
        If Not IsNothing(Llave) AndAlso Llave.ToString.Trim.Length > 0 Then
            tbProveedor.Text = Llave.ToString.Trim
            If Not IsNothing(Descripcion) Then tbNombreProveedor.Text = Descripcion.ToString.Trim
        End If
    End Sub

    ''' <summary>
    ''' Local pins the combo to the home warehouse and disables it, so the search always uses
    ''' pAlmacen.
    ''' </summary>
    Private Sub rbtnLocal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnLocal.CheckedChanged
        If rbtnLocal.Checked Then
            cmbAlmacenes.SelectedValue = pAlmacen
            cmbAlmacenes.Enabled = False
            cmbAlmacenes.Visible = True
        End If
    End Sub

    Private Sub rbtnOtro_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnOtro.CheckedChanged
        If rbtnOtro.Checked Then
            cmbAlmacenes.Enabled = True
            cmbAlmacenes.Visible = True
        End If
    End Sub

    Private Sub rbtnTodos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnTodos.CheckedChanged
        If rbtnTodos.Checked Then
            cmbAlmacenes.Enabled = False
            cmbAlmacenes.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The date pickers can only be edited while the check box is on, which matches the only case
    ''' in which btnBuscar_Click reads them.
    ''' </summary>
    Private Sub chbUsarFechas_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbUsarFechas.CheckedChanged
        If chbUsarFechas.Checked = True Then
            pnlFechas.Enabled = True
        Else
            pnlFechas.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Clicking the purchase id column opens that purchase; clicking the supplier column opens the
    ''' supplier whose number is in column 3 of the clicked row. Header clicks arrive with row -1
    ''' and are skipped by the row check.
    ''' </summary>
    Private Sub dgvCompras_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCompras.CellClick
        If e.ColumnIndex >= 0 Then
            If dgvCompras.Columns(e.ColumnIndex).Name = "dgvIdCompraE" AndAlso e.RowIndex >= 0 Then
                btnConsultarClick()
            ElseIf dgvCompras.Columns(e.ColumnIndex).Name = "dgvProveedor" Then
                Dim Proveedor As Integer = 0
                If e.RowIndex >= 0 AndAlso IsNumeric(dgvCompras(3, e.RowIndex).Value) Then
                    Proveedor = dgvCompras(3, e.RowIndex).Value
                End If
                If Proveedor > 0 Then ConsultarProveedor(Proveedor)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Enter looks up the supplier name for the typed number, and a number that is not positive
    ''' clears the name. Any other key goes through oProcGenerales.SoloNumeros, and a result of 0
    ''' discards the key.
    ''' </summary>
    Private Sub tbProveedor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbProveedor.KeyPress
        Dim KeyAscii As Short = Asc(UCase(e.KeyChar))
        If KeyAscii = 13 Then
            Dim Proveedor As Integer = 0
            If IsNumeric(tbProveedor.Text) Then
                Proveedor = tbProveedor.Text
            End If
            If Proveedor > 0 Then
                tbNombreProveedor.Text = BuscarNombreDelProveedor(pBDD, pSVR, Proveedor, RFC, RegimenFiscal, PersonaFoM)
            Else
                tbNombreProveedor.Text = ""
            End If
        Else
            KeyAscii = oProcGenerales.SoloNumeros(KeyAscii, True)
            If KeyAscii = 0 Then
                e.Handled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Restores the filters btnBuscar_Click saved. The combo is filled first so that SelectedValue
    ''' can match a warehouse, then the radios are set, whose handlers adjust the combo, and then
    ''' the saved warehouse overrides the selection.
    ''' </summary>
    Private Sub ucExistenciasPorCompra_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Local As Boolean = False
        Dim Otro As Boolean = False
        Dim Todos As Boolean = False
        Dim Almacen As Integer = 0
        Dim NAlmacen As Object = Nothing
        Dim Proveedor As Integer = 0
        Dim NProveedor As Object = Nothing
        Dim FechasActivadas As Boolean = False
        Dim FechaDesde = Nothing
        Dim FechaHasta = Nothing
        ' Missing keys default to "0" or an empty string, so a first run yields no radio, no
        ' warehouse, no supplier and no date filter.
        Local = CBool(GetSetting("AVI7", "CEXC", "RBTNL", CStr(0)))
        Otro = CBool(GetSetting("AVI7", "CEXC", "RBTNO", CStr(0)))
        Todos = CBool(GetSetting("AVI7", "CEXC", "RBTNT", CStr(0)))
        Almacen = CInt(GetSetting("AVI7", "CEXC", "ALM", CStr(0)))
        NAlmacen = GetSetting("AVI7", "CEXC", "NALM", CStr(""))
        Proveedor = CInt(GetSetting("AVI7", "CEXC", "PRO", CStr(0)))
        NProveedor = GetSetting("AVI7", "CEXC", "NPRO", CStr(""))
        FechasActivadas = CBool(GetSetting("AVI7", "CEXC", "UFEC", CStr(0)))
        FechaDesde = GetSetting("AVI7", "CEXC", "FECD", CStr(Now.Date))
        FechaHasta = GetSetting("AVI7", "CEXC", "FECH", CStr(Now.Date))
        ' Any exception in these steps, for example a stored date that is not day-month-year or a
        ' missing DGyCP, is swallowed. The steps after the failing one are not applied.
        Try
            LlenarComboAlmacenes()
            ' When no saved radio is on, as on a first run, Local is checked. Its handler then
            ' selects pAlmacen in the combo.
            If Local Or Otro Or Todos Then
                rbtnLocal.Checked = Local
                rbtnOtro.Checked = Otro
                rbtnTodos.Checked = Todos
            Else
                rbtnLocal.Checked = True
            End If
            If Almacen > 0 Then
                cmbAlmacenes.SelectedValue = Almacen
            Else
                cmbAlmacenes.SelectedValue = pAlmacen
            End If

            If Proveedor > 0 Then
                tbProveedor.Text = Int32.Parse(Proveedor)
                tbNombreProveedor.Text = BuscarNombreDelProveedor(pBDD, pSVR, Proveedor, RFC, RegimenFiscal, PersonaFoM)
            Else
                tbProveedor.Text = ""
                tbNombreProveedor.Text = ""
            End If

            ' Saved dates are parsed only when the date filter was on; otherwise both pickers are
            ' reset to the current moment.
            If FechasActivadas Then
                chbUsarFechas.Checked = True
                dtpFechaDesde.Value = Date.ParseExact(CStr(FechaDesde), "dd-MM-yyyy", System.Globalization.CultureInfo.InvariantCulture)
                dtpFechaHasta.Value = Date.ParseExact(CStr(FechaHasta), "dd-MM-yyyy", System.Globalization.CultureInfo.InvariantCulture)
            Else
                chbUsarFechas.Checked = False
                dtpFechaDesde.Value = Now
                dtpFechaHasta.Value = Now
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Row and column of the grid cell last entered. btnConsultarClick reads the row to find which
    ''' purchase to open.
    ''' </summary>
    Dim pRenglonC As Integer = 0
    Dim pColumnaC As Integer = 0
    ''' <summary>
    ''' RowEnter fires before CellClick, so by the time the click handler runs, pRenglonC already
    ''' holds the clicked row.
    ''' </summary>
    Private Sub dgvCompras_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCompras.RowEnter
        pRenglonC = e.RowIndex
        pColumnaC = e.ColumnIndex
    End Sub
    Dim pRenglonD As Integer = 0
    Dim pColumnaD As Integer = 0
    ''' <summary>
    ''' Data access objects created once per control instance and reused by every search.
    ''' </summary>
    Dim oMantAlmacenes As New clsAVI7N.clsMantAlmacenes
    Dim oMantExistencias As New clsAVI7N.clsMantExistencias
    Private Sub dgvDetalle_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        pRenglonD = e.RowIndex
        pColumnaD = e.ColumnIndex
    End Sub

    ''' <summary>
    ''' The report is rebuilt from DS every time the report tab is selected, so it reflects the
    ''' latest search.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedTab Is tpReporte Then
            GenerarReporte()
        End If
    End Sub

    ''' <summary>
    ''' On leaving the supplier box, the name is looked up only when the name box is empty and the
    ''' number is positive; a name already shown is kept.
    ''' </summary>
    Private Sub tbProveedor_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbProveedor.Validating
        If IsNumeric(tbProveedor.Text) Then
            Dim Proveedor As Integer = 0
            If IsNumeric(tbProveedor.Text) Then
                Proveedor = tbProveedor.Text
            End If
            If tbNombreProveedor.Text.Trim.Length = 0 Then
                If Proveedor > 0 Then
                    tbNombreProveedor.Text = BuscarNombreDelProveedor(pBDD, pSVR, Proveedor, RFC, RegimenFiscal, PersonaFoM)
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Opens the purchase in the selected row. Detail rows leave column 0 empty, so only header
    ''' rows, whose column 0 holds IdCompraE, open anything.
    ''' </summary>
    Private Sub btnConsultarClick()
        Dim IdCompraE As Integer = 0
        If dgvCompras.Rows.Count = 0 Then
            MsgBox("No hay ningun documumento registrado para consultar.", MsgBoxStyle.Information, "SIN DOCUMENTOS REGISTRADOS")
            Exit Sub
        End If
        If IsNumeric(dgvCompras.Item(0, pRenglonC).Value) Then IdCompraE = dgvCompras.Item(0, pRenglonC).Value
        If IdCompraE > 0 Then
            ' The purchase form is shown non-modally and maximized, so several purchases can be
            ' open at once alongside this screen.
            Dim oFormaF8 As New velraTec.frmCompra
            With oFormaF8
                .UcCompra1.BaseDeDatos = pBDD 'VARIABLE LOCAL CON LA BASE DE DATOS ACTUAL
                .UcCompra1.Servidor = pSVR 'VARIABLE LOCAL CON LA INSTANCIA ACTUAL
                .UcCompra1.AlmacenCompra = pAlmacen 'NUMERO DE ALMACEN
                .UcCompra1.AlmacenNombre = pAlmacenNombre.Trim 'NOMBRE DEL ALMACEN NECESARIO PARA LAS BUSQUEDAS AUXILIARES
                .UcCompra1.DGyCP = pDGyCP 'TABLAS DE CONFIGURACION Y DATOS AUXILIARES NECESARIOS PARA EL PROCESO
                .UcCompra1.ProcesoDeOperacion = 7  'VARIABLE LOCAL QUE INDICA LA CLAVE DEL PROCESO A REALIZAR
                .UcCompra1.IdCompraE = IdCompraE

                .UcCompra1.NombreDeUsuario = pUsuario
                .UcCompra1.InicializarControl()
                .WindowState = FormWindowState.Maximized
                .Show()
            End With
        End If
    End Sub


    ''' <summary>
    ''' Shows the supplier form modally, owned by this control, with the same connection and user
    ''' data, and passes this control's Tag along.
    ''' </summary>
    Private Sub ConsultarProveedor(ByVal Proveedor As Integer)
        Dim oFormaF8 As New aviProveedores.frmProveedor
        With oFormaF8
            .Text = "PROVEEDORES"
            .UcProveedores1.Servidor = pSVR
            .UcProveedores1.BaseDeDatos = pBDD
            .UcProveedores1.DGyCP = pDGyCP
            .UcProveedores1.NombreDeUsuario = pUsuario
            .UcProveedores1.ProcesoDeOperacion = 7
            .UcProveedores1.InicializarControl()
            .UcProveedores1.Proveedor = Proveedor
            .StartPosition = FormStartPosition.CenterScreen
            .WindowState = FormWindowState.Normal
            .Tag = Me.Tag
            .ShowDialog(Me)
        End With
        oFormaF8.Dispose()
    End Sub

    ''' <summary>
    ''' Runs a modal lookup over AVI010PRV, using Proveedor as the key and Nombre as the
    ''' description. Llave and Descripcion are filled through ByRef only when a record was chosen.
    ''' </summary>
    Private Sub BuscarProveedor(ByRef Llave As Object, ByRef Descripcion As Object)
        Dim oFA15 As New clsBuscar.frmBuscar
        With oFA15
            .UcBuscar1.BaseDeDatos = pBDD
            .UcBuscar1.Servidor = pSVR
            .UcBuscar1.TablaOVista = "AVI010PRV"
            .UcBuscar1.CampoLlave = "Proveedor"
            .UcBuscar1.CampoDescripcion = "Nombre"
            .Visible = False
            .StartPosition = FormStartPosition.CenterScreen
            .ShowDialog(Me)
            Try
                If Len(.UcBuscar1.Registro) > 0 Then
                    Llave = .UcBuscar1.Registro
                    Descripcion = .UcBuscar1.Descripcion
                End If
            Catch ex As Exception
                ' If reading the chosen record throws, both outputs become empty strings, which
                ' the caller treats as "nothing chosen".
                Llave = ""
                Descripcion = ""
            End Try
        End With
        ' The dialog was shown with ShowDialog, so it is not disposed automatically on close and
        ' must be disposed here.
        oFA15.Dispose()
    End Sub

    ''' <summary>
    ''' Loads the report file from the application folder, binds the header subreport and the main
    ''' report to the two tables of the last search, and shows the result in the viewer.
    ''' </summary>
    Private Sub GenerarReporte()
        Dim IndexP As String = ""
        Dim CodigoError As Integer = 0
        Dim ArchivoCR As String = ""

        Dim ps As New System.Drawing.Printing.PrinterSettings
        Dim port As String = ps.PrinterName
        ' With prefix "XY", for example, the file searched for is XYrptExistenciasXC.rpt in the
        ' startup folder.
        If IsNothing(pPFIJO) Then pPFIJO = ""
        ''ARMA LA RUTA DEL ARCHIVO DE REPORTE
        ArchivoCR = IO.Path.Combine(Application.StartupPath, pPFIJO.ToString.Trim & "rptExistenciasXC.rpt")
        '' VERIFICAR SI EXISTE EL ARCHIVO DE REPORTE
        If Not IO.File.Exists(ArchivoCR) Then
            MsgBox("No se encuentra el archivo " & ArchivoCR & " necesario para generar el reporte.", MsgBoxStyle.Critical, "ARCHIVO NO ENCONTRADO")
            CodigoError = 10 : Return
        End If
        '' PREPARAR EL REPORTE
        CerrarElReporteAnterior(CrystalReportViewer1)
        If Not DS.Tables.Contains("Encabezado") OrElse Not DS.Tables.Contains("Compras") Then Return
        Dim OR1 As New ReportDocument
        ' The subreport named rptEncabezadoGV.rpt gets the header table, and the main report gets
        ' the purchase rows.
        OR1.Load(ArchivoCR)
        ' INSERTAR LOS DATOS DEL REPORTE
        OR1.Subreports("rptEncabezadoGV.rpt").SetDataSource(DS.Tables("Encabezado"))
        OR1.SetDataSource(DS.Tables("Compras"))
        CrystalReportViewer1.ReportSource = OR1
        CrystalReportViewer1.Show()
        CrystalReportViewer1.Visible = True
    End Sub

    ''' <summary>
    ''' The combo is bound only when DGyCP holds a non-empty "Almacenes" table. Its displayed text
    ''' is Nombre and its SelectedValue is the Almacen number.
    ''' </summary>
    Private Sub LlenarComboAlmacenes()
        If pDGyCP.Tables.Contains("Almacenes") Then
            If pDGyCP.Tables("Almacenes").Rows.Count > 0 Then
                cmbAlmacenes.DataSource = pDGyCP.Tables("Almacenes")
                cmbAlmacenes.DisplayMember = "Nombre"
                cmbAlmacenes.ValueMember = "Almacen"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds a two-level list. A header row carries the purchase totals; below it, one light green
    ''' row per line of that purchase carries its detail values in the same column positions.
    ''' </summary>
    Private Sub LlenarGridDeCompras(ByVal DS As DataSet)
        ' The grid is hidden while rows are added one by one, which avoids repainting after each
        ' change, and is shown again at the end.
        dgvCompras.Visible = False
        Dim IdCompraE As Integer = 0

        If DS.Tables.Contains("Compras") Then
            If DS.Tables("Compras").Rows.Count > 0 Then
                For Each ROW As DataRow In DS.Tables("Compras").Rows
                    ' A header is written only when IdCompraE differs from the previous row's id,
                    ' so the rows must arrive grouped by purchase. For ids 5, 5, 8 the result is
                    ' header 5 with two lines, then header 8 with one line. Because the starting
                    ' id is 0, a row whose IdCompraE is 0 never gets a header.
                    If ROW("IdCompraE") <> IdCompraE Then
                        ' An array of unset strings used as the blank values of each new row
                        ' before its cells are filled individually.
                        Dim Item(27) As String
                        dgvCompras.Rows.Add(Item)
                        dgvCompras.Item(0, dgvCompras.Rows.Count - 1).Value = ROW("IdCompraE")
                        dgvCompras.Item(1, dgvCompras.Rows.Count - 1).Value = ROW("AlmacenCompra")
                        dgvCompras.Item(2, dgvCompras.Rows.Count - 1).Value = ROW("AlmacenNombreCompra").ToString.Trim
                        dgvCompras.Item(3, dgvCompras.Rows.Count - 1).Value = ROW("Proveedor")
                        dgvCompras.Item(4, dgvCompras.Rows.Count - 1).Value = ROW("ProveedorNombre").ToString.Trim
                        dgvCompras.Item(5, dgvCompras.Rows.Count - 1).Value = ROW("TipoDeDocumentoDescripcion").ToString.Trim
                        dgvCompras.Item(6, dgvCompras.Rows.Count - 1).Value = ROW("FechaSurtido")
                        dgvCompras.Item(7, dgvCompras.Rows.Count - 1).Value = ROW("PorcentajeDescuento")
                        dgvCompras.Item(8, dgvCompras.Rows.Count - 1).Value = ROW("CostoFinal")
                        dgvCompras.Item(9, dgvCompras.Rows.Count - 1).Value = ROW("CostoFinalMN")
                        dgvCompras.Item(10, dgvCompras.Rows.Count - 1).Value = ROW("Moneda").ToString.Trim
                        dgvCompras.Item(11, dgvCompras.Rows.Count - 1).Value = ROW("TipoCambio")
                        dgvCompras.Item(12, dgvCompras.Rows.Count - 1).Value = ROW("MetodoDePago").ToString.Trim
                        dgvCompras.Item(13, dgvCompras.Rows.Count - 1).Value = ROW("FormaDePagoDescripcion").ToString.Trim
                        dgvCompras.Item(14, dgvCompras.Rows.Count - 1).Value = ROW("PiezasTSurtidas")
                        dgvCompras.Item(15, dgvCompras.Rows.Count - 1).Value = ROW("PiezasTDProveedor")
                        dgvCompras.Item(16, dgvCompras.Rows.Count - 1).Value = ROW("PiezasATTraspasadas")
                        dgvCompras.Item(17, dgvCompras.Rows.Count - 1).Value = ROW("PiezasRTTraspasadas")
                        dgvCompras.Item(18, dgvCompras.Rows.Count - 1).Value = ROW("PiezasATConvertidas")
                        dgvCompras.Item(19, dgvCompras.Rows.Count - 1).Value = ROW("PiezasRTConvertidas")
                        dgvCompras.Item(20, dgvCompras.Rows.Count - 1).Value = ROW("PiezasTVendidas")
                        dgvCompras.Item(21, dgvCompras.Rows.Count - 1).Value = ROW("PiezasTDCliente")
                        dgvCompras.Item(22, dgvCompras.Rows.Count - 1).Value = ROW("PiezasTMerma")
                        dgvCompras.Item(23, dgvCompras.Rows.Count - 1).Value = ROW("PiezasTAInventario")
                        dgvCompras.Item(24, dgvCompras.Rows.Count - 1).Value = ROW("PiezasTRInventario")
                        dgvCompras.Item(25, dgvCompras.Rows.Count - 1).Value = ROW("PiezasTExistencia")
                        dgvCompras.Item(26, dgvCompras.Rows.Count - 1).Value = ROW("PiezasTApartado")

                        ''BUSCAR DETALLE DE LA COMPRA
                        Dim DT As DataTable = Nothing
                        Dim DR() As DataRow = Nothing
                        DT = DS.Tables("Compras").Clone
                        ' Collects every row of the same purchase, one per purchase line, to write
                        ' its detail rows under the header just added.
                        DR = DS.Tables("Compras").Select("IdCompraE=" & ROW("IdCompraE"))
                        If DR.Count > 0 Then
                            Dim rowDT As DataRow
                            For Each rowDT In DR
                                dgvCompras.Rows.Add(Item)
                                dgvCompras.Rows(dgvCompras.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGreen
                                ' In detail rows, column 3 holds IdCompraD and column 5 the line
                                ' description; columns 14 to 26 hold the line's piece counts
                                ' instead of the purchase totals.
                                dgvCompras.Item(3, dgvCompras.Rows.Count - 1).Value = rowDT("IdCompraD")
                                dgvCompras.Item(5, dgvCompras.Rows.Count - 1).Value = rowDT("Descripcion").ToString.Trim
                                dgvCompras.Item(8, dgvCompras.Rows.Count - 1).Value = rowDT("DCostoFinal")
                                dgvCompras.Item(9, dgvCompras.Rows.Count - 1).Value = rowDT("DCostoFinalMN")
                                dgvCompras.Item(14, dgvCompras.Rows.Count - 1).Value = rowDT("PiezasSurtidas")
                                dgvCompras.Item(15, dgvCompras.Rows.Count - 1).Value = rowDT("PiezasDProveedor")
                                dgvCompras.Item(16, dgvCompras.Rows.Count - 1).Value = rowDT("PiezasATraspasadas")
                                dgvCompras.Item(17, dgvCompras.Rows.Count - 1).Value = rowDT("PiezasRTraspasadas")
                                dgvCompras.Item(18, dgvCompras.Rows.Count - 1).Value = rowDT("PiezasAConvertidas")
                                dgvCompras.Item(19, dgvCompras.Rows.Count - 1).Value = rowDT("PiezasRConvertidas")
                                dgvCompras.Item(20, dgvCompras.Rows.Count - 1).Value = rowDT("PiezasVendidas")
                                dgvCompras.Item(21, dgvCompras.Rows.Count - 1).Value = rowDT("PiezasDCliente")
                                dgvCompras.Item(22, dgvCompras.Rows.Count - 1).Value = rowDT("PiezasMerma")
                                dgvCompras.Item(23, dgvCompras.Rows.Count - 1).Value = rowDT("PiezasAInventario")
                                dgvCompras.Item(24, dgvCompras.Rows.Count - 1).Value = rowDT("PiezasRInventario")
                                dgvCompras.Item(25, dgvCompras.Rows.Count - 1).Value = rowDT("PiezasExistencia")
                                dgvCompras.Item(26, dgvCompras.Rows.Count - 1).Value = rowDT("PiezasApartado")
                            Next
                        End If
                        ' Remembers this purchase so the following rows of the same purchase,
                        ' already listed as detail rows, are skipped.
                        IdCompraE = ROW("IdCompraE")
                    End If
                Next
            End If
        End If
        ' Freezing column 6 also freezes every column to its left, so the id, warehouse, supplier,
        ' document type and date stay visible while the piece columns scroll.
        dgvCompras.Columns(6).Frozen = True
        ''RESALTAR LA COLUMNA DE EXISTENCIA
        dgvCompras.Columns(25).DefaultCellStyle.BackColor = Color.LightBlue
        dgvCompras.Refresh()
        dgvCompras.Visible = True
    End Sub

End Class

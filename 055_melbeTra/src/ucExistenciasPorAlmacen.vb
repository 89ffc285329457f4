Imports clsAVI7N.Reglas
Imports clsProcGenerales.mdlProcesosGlobales
Imports clsProcGenerales.clsMensajesAlUsuario
Imports clsAVI7N.clsSesion
Imports clsAVI7N.clsParametros
Imports clsAVI7N.clsRecibeParametros
Imports clsAVI7N.clsEstructuras
Imports norraNix.clsCampos
Imports aviProveedores.clsCampos
Imports clsBuscar.clsFunciones
Imports clsAVI7N.clsMovtosAlmacen
Imports clsAVI7N.reglas.clsManejoDeLlaves
Imports norraNix.clsCatalogos
Imports clsAVI7N.datos.clsCadenaDeConexion
Imports System.Data.OleDb

Public Class ucExistenciasPorAlmacen

    ''' <summary>
    ''' Holds the result of the last search, with its "Encabezado" and "Productos" tables;
    ''' GenerarReporte binds the report to it, so the report always shows the most recent search.
    ''' </summary>
    Dim DS As New DataSet
    ''' <summary>
    ''' The server and database names are passed to every data query, to the filter control and to
    ''' the detail forms; the host must set them before the control loads.
    ''' </summary>
    Private pSVR As String = ""
    Private pBDD As String = ""
    Public WriteOnly Property Servidor() As String
        Set(ByVal vNewValue As String)
            pSVR = vNewValue
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal vNewValue As String)
            pBDD = vNewValue
        End Set
    End Property
    ''' <summary>
    ''' Shared dataset whose "Almacenes" table fills the warehouse combo; it is also handed on to
    ''' the filter control and to the detail forms.
    ''' </summary>
    Private pDGyCP As DataSet = Nothing
    Public Property DGyCP() As DataSet
        Get
            Return pDGyCP
        End Get
        Set(ByVal vNewValue As DataSet)
            pDGyCP = vNewValue
        End Set
    End Property
    ''' <summary>
    ''' The session's own warehouse number. The Local option selects it, and the report header falls
    ''' back to it when the search passes warehouse 0.
    ''' </summary>
    Private pAlmacen As Integer = 0
    Public WriteOnly Property Almacen() As Integer
        Set(ByVal vNewValue As Integer)
            pAlmacen = vNewValue
        End Set
    End Property
    Private pAlmacenNombre As String = Nothing
    Public WriteOnly Property AlmacenNombre() As String
        Set(ByVal vNewValue As String)
            pAlmacenNombre = vNewValue
        End Set
    End Property
    Private pUsuario = Nothing
    Public WriteOnly Property Usuario() As String
        Set(ByVal vNewValue As String)
            pUsuario = vNewValue
        End Set
    End Property
    Private pPFIJO = Nothing
    Public WriteOnly Property Prefijo() As String
        Set(ByVal vNewValue As String)
            pPFIJO = vNewValue
        End Set
    End Property
    Private RFC As String = Nothing
    Private RegimenFiscal As Integer = Nothing
    Private PersonaFoM As String = Nothing
    ''' <summary>
    ''' Keeps the check box caption in step with its state, so a checked box reads "Si" and an
    ''' unchecked one reads "No".
    ''' </summary>
    Private Sub chbConExistencia_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbConExistencia.CheckedChanged
        If chbConExistencia.Checked = True Then
            chbConExistencia.Text = "Si"
        Else
            chbConExistencia.Text = "No"
        End If
    End Sub
    ''' <summary>
    ''' Local locks the combo to the session warehouse. Because this handler also runs when Load
    ''' restores the saved option, the combo must already be bound by then for SelectedValue to
    ''' match.
    ''' </summary>
    Private Sub rbtnLocal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnLocal.CheckedChanged
        If rbtnLocal.Checked Then
            cmbAlmacenes.SelectedValue = pAlmacen
            cmbAlmacenes.Enabled = False
            cmbAlmacenes.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Otro lets the user pick any warehouse in the combo.
    ''' </summary>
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
    ''' Clicks on the two link columns open detail forms. "dgvAlmacen" reads the warehouse number
    ''' from cell 0, and "dgvDistribuidores" reads the product from cell 2 and its description from
    ''' cell 3. These positions match the value order in LlenarGridDeAlmacenes.
    ''' </summary>
    Private Sub dgvAlmacenes_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAlmacenes.CellClick
        If dgvAlmacenes.Rows.Count = 0 Then
            MsgBox("No hay ningun registro para consultar.", MsgBoxStyle.Information, "SIN REGISTROS")
            Exit Sub
        End If
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            If dgvAlmacenes.Columns(e.ColumnIndex).Name = "dgvAlmacen" Then
                Dim liAlmacen As Integer = 0
                ' A cell that is empty or not numeric leaves liAlmacen at 0, so no form opens.
                If IsNumeric(dgvAlmacenes.Item(0, e.RowIndex).Value) Then liAlmacen = dgvAlmacenes.Item(0, e.RowIndex).Value
                If liAlmacen > 0 Then ConsultarAlmacen(liAlmacen)
            ElseIf dgvAlmacenes.Columns(e.ColumnIndex).Name = "dgvDistribuidores" Then
                Dim liProveedor = Nothing
                Dim lsDescripcion = Nothing
                If dgvAlmacenes.Item(2, e.RowIndex).Value.ToString.Trim.Length > 0 Then
                    liProveedor = dgvAlmacenes.Item(2, e.RowIndex).Value.ToString.Trim
                End If
                If dgvAlmacenes.Item(3, e.RowIndex).Value.ToString.Trim.Length > 0 Then
                    lsDescripcion = dgvAlmacenes.Item(3, e.RowIndex).Value.ToString.Trim
                End If
                If liProveedor > "" Then ConsultarDistribuidores(liProveedor, lsDescripcion)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Restores the last choices from the per-user settings store, under application "AVI7" and
    ''' section "CEXA". The saved values come back as strings, and their defaults of 0 or empty mean
    ''' nothing was stored.
    ''' </summary>
    Private Sub ucExistenciasPorCompra_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lbRBTNL As Boolean = False
        Dim lbRBTNO As Boolean = False
        Dim lbRBTNT As Boolean = False
        Dim liAlmacen As Integer = 0
        Dim lsAlmacen = Nothing
        Dim liConEx As Integer = 0
        lbRBTNL = GetSetting("AVI7", "CEXA", "RBTNL", 0)
        lbRBTNO = GetSetting("AVI7", "CEXA", "RBTNO", 0)
        lbRBTNT = GetSetting("AVI7", "CEXA", "RBTNT", 0)
        liAlmacen = GetSetting("AVI7", "CEXA", "ALM", 0)
        lsAlmacen = GetSetting("AVI7", "CEXA", "NALM", "")
        liConEx = GetSetting("AVI7", "CEXA", "CE", 0)

        Try
            ' The combo must be bound before the radio buttons change, because their handlers set
            ' SelectedValue.
            LlenarComboAlmacenes()
            ' If any saved flag is true, all three are restored as saved. If none is true, the
            ' control falls back to Local.
            If lbRBTNL Or lbRBTNO Or lbRBTNT Then
                rbtnLocal.Checked = lbRBTNL
                rbtnOtro.Checked = lbRBTNO
                rbtnTodos.Checked = lbRBTNT
            Else
                rbtnLocal.Checked = True
            End If
            ' A saved warehouse above 0 replaces the selection the radio handler made. Otherwise
            ' the combo shows the session warehouse.
            If liAlmacen > 0 Then
                cmbAlmacenes.SelectedValue = liAlmacen
            Else
                cmbAlmacenes.SelectedValue = pAlmacen
            End If
            ' Any nonzero saved value checks the box. This also fires its handler, which sets the
            ' caption.
            chbConExistencia.Checked = Not liConEx = 0
        Catch ex As Exception
        End Try

        ' The filter control gets the connection and session values, and its selection-type,
        ' compare and top-N options are turned off. All of this has to happen before
        ' InicializarControl.
        UcFiltroGeneral1.SRV = pSVR
        UcFiltroGeneral1.BDD = pBDD
        UcFiltroGeneral1.DGyCP = pDGyCP
        UcFiltroGeneral1.Formulario = "EPA"
        UcFiltroGeneral1.VideoTutorial = ""
        UcFiltroGeneral1.Almacen = pAlmacen
        UcFiltroGeneral1.AlmacenNombre = pAlmacenNombre
        UcFiltroGeneral1.NombreDeUsuario = pUsuario
        UcFiltroGeneral1.HabilitarTipoDeSeleccion = False
        UcFiltroGeneral1.HabilitarComparar = False
        UcFiltroGeneral1.HabilitarPrimeros = False
        UcFiltroGeneral1.InicializarControl()

    End Sub
    ''' <summary>
    ''' Runs when the filter control asks for a search. It decides the warehouse scope from the
    ''' radio buttons, collects every filter value and runs the header and stock queries. It then
    ''' rebuilds the grid and stores the tables in DS for the report.
    ''' </summary>
    Private Sub UcFiltroGeneral1_BuscandoInformacion() Handles UcFiltroGeneral1.BuscandoInformacion
        Dim liAlmacen As Integer = 0
        Dim lbMostrarColumnas As Boolean = True

        If rbtnLocal.Checked Or rbtnOtro.Checked Then
            lbMostrarColumnas = False
            If cmbAlmacenes.SelectedIndex >= 0 Then liAlmacen = cmbAlmacenes.SelectedValue
        ElseIf rbtnTodos.Checked Then
            lbMostrarColumnas = True
            liAlmacen = 0
        End If
        Dim Departamento = UcFiltroGeneral1.Departamento
        Dim Familia = UcFiltroGeneral1.Familia
        Dim Marca = UcFiltroGeneral1.Marca
        Dim Medida = UcFiltroGeneral1.Medida
        Dim Color = UcFiltroGeneral1.Color
        Dim Modelo = UcFiltroGeneral1.Modelo
        Dim TipoDeRegistros As Integer = UcFiltroGeneral1.TipoDeSeleccion
        Dim TipoDePeriodo = UcFiltroGeneral1.TipoDePeriodo
        Dim Periodo = UcFiltroGeneral1.Periodo
        Dim Ano = UcFiltroGeneral1.Año
        Dim FechaDeInicio = UcFiltroGeneral1.FechaDeInicio
        Dim FechaDeTermino = UcFiltroGeneral1.FechaDeTermino
        Dim CompararPeriodo = UcFiltroGeneral1.CompararPeriodo
        Dim PeriodoAComparar = UcFiltroGeneral1.PeriodoAComparar
        Dim AnoAComparar = UcFiltroGeneral1.AñoAComparar
        Dim SoloLosPrimeros = UcFiltroGeneral1.SoloLosPrimeros
        Dim Primeros = UcFiltroGeneral1.Primeros
        Dim Orden = UcFiltroGeneral1.Orden
        Dim Direccion = UcFiltroGeneral1.Direccion
        Dim ProductoEspecifico = UcFiltroGeneral1.Producto
        Dim liConEx As Integer

        ' The in-stock flag goes to the query as 1 or 0.
        If chbConExistencia.Checked = True Then
            liConEx = 1
        Else
            liConEx = 0
        End If

        Dim RSEx As OleDbDataReader
        Dim dsConsulta As DataSet = New DataSet()
        Dim RSEncabezado As OleDbDataReader
        Dim olEnca As clsGARLERA7N.clsConsEncabezados = New clsGARLERA7N.clsConsEncabezados

        If liAlmacen > 0 Then
            RSEncabezado = olEnca.RSEncabezadoDeReportes(pBDD, pSVR, liAlmacen)
        Else
            RSEncabezado = olEnca.RSEncabezadoDeReportes(pBDD, pSVR, pAlmacen)
        End If
        RSEx = oMantExistencias.ConsultaExistenciasXA(pBDD, pSVR, liAlmacen, Departamento, Familia, Marca, Medida, Color, Modelo, TipoDeRegistros,
                                                      TipoDePeriodo, Periodo, Ano, FechaDeInicio, FechaDeTermino, CompararPeriodo, PeriodoAComparar, AnoAComparar,
                                                      SoloLosPrimeros, Primeros, Orden, Direccion, ProductoEspecifico, liConEx)
        ' A table is added only when its reader returns rows. If the stock query returns none, the
        ' grid is cleared and DS has no "Productos" table.
        If RSEncabezado.HasRows Then
            dsConsulta.Tables.Add("Encabezado")
            dsConsulta.Tables("Encabezado").Load(RSEncabezado)
        End If
        If RSEx.HasRows Then
            dsConsulta.Tables.Add("Productos")
            dsConsulta.Tables("Productos").Load(RSEx)
            If dsConsulta.Tables("Productos").Rows.Count > 0 Then
                ' Columns are removed from the highest index down, so each index still points at
                ' an existing column while the loop runs.
                If dgvAlmacenes.ColumnCount > 0 Then
                    For i As Integer = 17 To 0 Step -1
                        dgvAlmacenes.Columns.RemoveAt(i)
                    Next
                End If
                ' The column layout is rebuilt for the current scope before any rows are added,
                ' because LlenarGridDeAlmacenes adds values by position.
                CrearDefinicionGridAlmacenes(dgvAlmacenes, lbMostrarColumnas)
                LlenarGridDeAlmacenes(dsConsulta)
                dgvAlmacenes.AutoResizeColumns()
            Else
                MsgBox("No se ha encontrado informacion con los parametros especificados.", MsgBoxStyle.Information, "SIN INFORMACION")
            End If
        Else
            dgvAlmacenes.Rows.Clear()
            MsgBox("No se ha encontrado informacion con los parametros especificados.", MsgBoxStyle.Information, "SIN INFORMACION")
        End If
        RSEncabezado.Close()
        RSEx.Close()
        ' Replaced on every search, even when a query returned nothing, so the report tab reflects
        ' this search.
        DS = dsConsulta

    End Sub
    ''' <summary>
    ''' The row and column of the last cell entered in the grid, updated on RowEnter.
    ''' </summary>
    Private pRenglonC As Integer = 0
    Private pColumnaC As Integer = 0
    Private pRenglonD As Integer = 0
    Private pColumnaD As Integer = 0
    Dim oMantAlmacenes As New clsAVI7N.clsMantAlmacenes
    Dim oMantExistencias As New clsAVI7N.clsMantExistencias

    Private Sub dgvCompras_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAlmacenes.RowEnter
        pRenglonC = e.RowIndex
        pColumnaC = e.ColumnIndex
    End Sub
    Private Sub dgvDetalle_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        pRenglonD = e.RowIndex
        pColumnaD = e.ColumnIndex
    End Sub

    ''' <summary>
    ''' The report is rebuilt from DS every time the Reporte tab is selected.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedTab Is tpReporte Then
            GenerarReporte()
        End If
    End Sub
    ''' <summary>
    ''' Opens the warehouse form modally over this control. Its inner control gets the warehouse and
    ''' connection values before InicializarControl runs.
    ''' </summary>
    Private Sub ConsultarAlmacen(ByVal ALM As Integer)
        If ALM > 0 Then
            Dim f As New norraNix.frmAlmacen
            With f
                .Text = "ALMACENES"
                .UcAlmacen1.Almacen = ALM
                .UcAlmacen1.Servidor = pSVR
                .UcAlmacen1.BaseDeDatos = pBDD
                .UcAlmacen1.DGyCP = pDGyCP
                .UcAlmacen1.NombreDeUsuario = pUsuario
                .UcAlmacen1.ProcesoDeOperacion = 7
                .UcAlmacen1.InicializarControl()
                .StartPosition = FormStartPosition.CenterParent
                .WindowState = FormWindowState.Normal
                .Tag = Me.Tag
                .ShowDialog(Me)
            End With
        End If
    End Sub
    ''' <summary>
    ''' Opens the distributors form modally for one product, passing the product key and description
    ''' taken from the clicked row.
    ''' </summary>
    Private Sub ConsultarDistribuidores(ByVal Producto, ByVal Descripcion)
        Dim f As New frmDistribuidores
        With f
            .Text = "DISTRIBUIDORES"
            .Servidor = pSVR
            .BaseDeDatos = pBDD
            .Producto = Producto
            .Descripcion = Descripcion
            .DGyCP = pDGyCP
            .Usuario = pUsuario
            .StartPosition = FormStartPosition.CenterScreen
            .WindowState = FormWindowState.Normal
            .Tag = Me.Tag
            .ShowDialog(Me)
        End With
    End Sub
    ''' <summary>
    ''' Returns the chosen provider through the ByRef arguments only if a record was picked. If
    ''' reading the result throws, both become empty strings, and otherwise they keep their incoming
    ''' values.
    ''' </summary>
    Private Sub BuscarProveedor(ByRef Llave, ByRef Descripcion)
        Dim VentanaBuscar As New clsBuscar.frmBuscar
        With VentanaBuscar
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
                Llave = ""
                Descripcion = ""
            End Try
        End With
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' after its values have been read.
        VentanaBuscar.Dispose()
    End Sub
    ''' <summary>
    ''' Loads the report file from the application folder, named as the prefix followed by
    ''' "rptExistenciasXA.rpt". For example, prefix "AB" gives "ABrptExistenciasXA.rpt". The
    ''' subreport is bound to the header table and the main report to the product table.
    ''' </summary>
    Private Sub GenerarReporte()
        Dim lsRpt As String = ""
        Dim llError As Integer = 0
        Dim lsNomRPT As String = ""
        Dim Impresora As New System.Drawing.Printing.PrinterSettings
        Dim lsImpresora = Impresora.PrinterName

        ' A missing prefix becomes empty, so the file name is just "rptExistenciasXA.rpt".
        If IsNothing(pPFIJO) Then pPFIJO = ""
        lsNomRPT = IO.Path.Combine(Application.StartupPath, pPFIJO.ToString.Trim & "rptExistenciasXA.rpt")

        ' If the file is missing, the user is told and the viewer keeps whatever report it showed
        ' before.
        If IO.File.Exists(lsNomRPT) = False Then
            MsgBox("No se encuentra el archivo " & lsNomRPT & " necesario para generar el reporte.", _
                    MsgBoxStyle.Critical, "ARCHIVO NO ENCONTRADO")
            llError = 10
            Exit Sub
        End If

        If Not DS.Tables.Contains("Encabezado") OrElse Not DS.Tables.Contains("Productos") Then
            MsgBox("No hay informacion para generar el reporte.", MsgBoxStyle.Information, "SIN INFORMACION")
            Exit Sub
        End If

        Dim RPT As CrystalDecisions.CrystalReports.Engine.ReportDocument
        RPT = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        RPT.Load(lsNomRPT)
        RPT.Subreports("rptEncabezadoGV.rpt").SetDataSource(DS.Tables("Encabezado"))
        RPT.SetDataSource(DS.Tables("Productos"))
        CerrarElReporteAnterior(CrystalReportViewer1)
        CrystalReportViewer1.ReportSource = RPT
        CrystalReportViewer1.Show()
        CrystalReportViewer1.Visible = True
    End Sub

    ''' <summary>
    ''' The combo is bound only when the shared dataset has a non-empty "Almacenes" table. It shows
    ''' "Nombre" and uses "Almacen" as SelectedValue, the warehouse number read by the search and by
    ''' Local.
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
    ''' Adds one grid row per product row, with values in column order: warehouse and its name,
    ''' product and description, the piece counts, then "Ver" as the link text. The grid is hidden
    ''' while it fills and shown again at the end.
    ''' </summary>
    Private Sub LlenarGridDeAlmacenes(ByVal DS As DataSet)
        dgvAlmacenes.Visible = False
        If DS.Tables.Contains("Productos") Then
            If DS.Tables("Productos").Rows.Count > 0 Then
                For Each Renglon As DataRow In DS.Tables("Productos").Rows
                    dgvAlmacenes.Rows.Add(New String() {Renglon("AlmacenCompra"), Renglon("AlmacenNombre").ToString.Trim,
                                                        Renglon("Producto"), Renglon("Descripcion").ToString.Trim,
                                                        Renglon("PiezasSurtidas"), Renglon("PiezasDProveedor"),
                                                        Renglon("PiezasATraspasadas"), Renglon("PiezasRTraspasadas"),
                                                        Renglon("PiezasAConvertidas"), Renglon("PiezasRConvertidas"),
                                                        Renglon("PiezasVendidas"), Renglon("PiezasDCliente"),
                                                        Renglon("PiezasMerma"), Renglon("PiezasAInventario"),
                                                        Renglon("PiezasRInventario"), Renglon("PiezasExistencia"),
                                                        Renglon("PiezasApartado"), "Ver", Nothing})
                Next
            End If
        End If
        If rbtnLocal.Checked Or rbtnOtro.Checked Then
            dgvAlmacenes.Columns(0).Visible = False
            dgvAlmacenes.Columns(1).Visible = False

        ElseIf rbtnTodos.Checked Then
            dgvAlmacenes.Columns(0).Visible = True
            dgvAlmacenes.Columns(1).Visible = True

        End If
        ' Column 15 holds PiezasExistencia and is tinted light blue.
        dgvAlmacenes.Columns(15).DefaultCellStyle.BackColor = Color.LightBlue
        dgvAlmacenes.Refresh()
        dgvAlmacenes.Visible = True
    End Sub
End Class

Imports System.Data
Imports System.Data.OleDb
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports clsAVI7N.clsLogin.clsLogin
Public Class frmPagoServicios

#Region "VARIABLES GENERALES"

    ''' <summary>
    ''' Server, database and pALM are written by the caller through the properties below and passed
    ''' to every query. They must be set before the form loads, because Load already queries the
    ''' registers.
    ''' </summary>
    Dim pSVR As String = Nothing
    Dim pBDD As String = Nothing
    Dim pALM As Integer = 0
    Dim pFD = Nothing
    Dim pFH = Nothing
    Dim pPFIJO = Nothing

    ''' <summary>
    ''' True while LlenarCombos rebinds the combos. The category SelectedIndexChanged handler checks
    ''' it so that rebinding does not start its own subcategory query.
    ''' </summary>
    Dim LlenandoCombos As Boolean = False
#End Region

#Region "OBJETOS DE CONSULTA / MANTENIMIENTO"

    Dim oConsCajas As New clsAVI7N.clsMantCajas
    Dim oConsCategorias As New clsALVIVIO.clsMantProductosYServicios
    Dim oConsSCategorias As New clsALVIVIO.clsMantProductosYServicios
    Dim oConsEncabezados As New clsGARLERA7N.clsConsEncabezados
    Dim oMantPYS As New clsALVIVIO.clsMantProductosYServicios
#End Region

#Region "PROPIEDADES GENERALES"

    Public WriteOnly Property SVR As String
        Set(ByVal value As String)
            pSVR = value
        End Set
    End Property
    Public WriteOnly Property BDD As String
        Set(ByVal value As String)
            pBDD = value
        End Set
    End Property
    Public WriteOnly Property ALM As Integer
        Set(ByVal value As Integer)
            pALM = value
        End Set
    End Property
    Public WriteOnly Property PFIJO
        Set(ByVal value)
            pPFIJO = value
        End Set
    End Property
#End Region

#Region "EVENTOS"

    ''' <summary>
    ''' Printing always rebuilds the report from the database; no earlier result is reused.
    ''' </summary>
    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        GenerarReporte()
    End Sub

    ''' <summary>
    ''' Ticking the box loads categories and their subcategories. Unticking it resets both combos to
    ''' index -1 and disables the subcategory checkbox, so GenerarReporte reads no category or
    ''' subcategory.
    ''' </summary>
    Private Sub chbUsarC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbUsarC.CheckedChanged
        If chbUsarC.Checked = True Then
            chbUsarC.Text = "Si"
            cmbCategorias.Enabled = True
            LlenarCombos()
            InicializarCombos()
        Else
            chbUsarC.Text = "No"
            cmbCategorias.Enabled = False
            cmbCategorias.SelectedIndex = -1
            chbUsarSC.Text = "No"
            chbUsarSC.Enabled = False
            cmbSubCategorias.Enabled = False
            cmbSubCategorias.SelectedIndex = -1
        End If
    End Sub
    ''' <summary>
    ''' SelectedIndex -1 is what makes GenerarReporte send Nothing as the subcategory, so unticking
    ''' removes that filter.
    ''' </summary>
    Private Sub chbUsarSC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbUsarSC.CheckedChanged
        If chbUsarSC.Checked = True Then
            chbUsarSC.Text = "Si"
            cmbSubCategorias.Enabled = True
            cmbSubCategorias.SelectedIndex = 0
        Else
            chbUsarSC.Text = "No"
            cmbSubCategorias.Enabled = False
            cmbSubCategorias.SelectedIndex = -1
        End If
    End Sub
    Private Sub frmPagoServicios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both date pickers start on the current date and time.
        dtpFechaDesde.Value = Now
        dtpFechaHasta.Value = Now
        ' Each step has its own Try, so an error while loading registers does not stop the
        ' category step.
        Try
            ConsultarCajas()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
        Try
            ' The designer leaves the box unticked, so with default settings categories load only
            ' when the user ticks it.
            If chbUsarC.Checked = True Then
                LlenarCombos()
                InicializarCombos()
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cmbCategorias_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCategorias.SelectedIndexChanged
        ' Binding the category list fires this event. The flag stops a subcategory query here,
        ' because LlenarCombos runs that query itself once binding is done.
        If LlenandoCombos = False Then
            If cmbCategorias.SelectedIndex >= 0 Then
                If cmbCategorias.SelectedValue > "" Then
                    ConsultarSubCategorias()
                End If
            End If
        End If
    End Sub

#End Region

#Region "DATA"

#Region "CONSULTAS"

    Private Sub ConsultarCajas()
        Dim RS_Datos As OleDbDataReader = Nothing
        Dim Ds_Datos As New DataSet

        ' DataSource is cleared before Items.Clear because a data-bound ComboBox does not allow
        ' its Items to be changed directly.
        cmbCaja.DataSource = Nothing
        cmbCaja.Items.Clear()


        RS_Datos = oConsCajas.ConsultaCajasPorAlmacen(pBDD, pSVR, pALM)

        ' A table is added only when the reader has rows. The Contains check below therefore
        ' doubles as the empty-result test, and an empty result leaves the combo unbound and
        ' empty.
        If RS_Datos.HasRows Then
            Ds_Datos.Tables.Add("CAJ")
            Ds_Datos.Tables("CAJ").Load(RS_Datos)
        Else
            RS_Datos.Close()
        End If

        If Ds_Datos.Tables.Contains("CAJ") Then
            If Ds_Datos.Tables("CAJ").Rows.Count > 0 Then
                cmbCaja.DataSource = Ds_Datos.Tables("CAJ")
                cmbCaja.DisplayMember = "Caja"
                ' Caja is both the display and the value member, so SelectedValue is the register
                ' value itself, which GenerarReporte sends as pCajas.
                cmbCaja.ValueMember = "Caja"
            End If
        End If

    End Sub
    Private Sub ConsultarCategorias()
        Dim RS_Datos As OleDbDataReader = Nothing
        Dim Ds_Datos As New DataSet

        ' The subcategory list is emptied too, because its contents belong to whichever category
        ' was selected before.
        cmbCategorias.DataSource = Nothing
        cmbCategorias.Items.Clear()

        cmbSubCategorias.DataSource = Nothing
        cmbSubCategorias.Items.Clear()

        RS_Datos = oConsCategorias.ConsultaCategoriasPYSPorDescripcion(pBDD, pSVR)

        If RS_Datos.HasRows Then
            Ds_Datos.Tables.Add("CAT")
            Ds_Datos.Tables("CAT").Load(RS_Datos)
        Else
            RS_Datos.Close()
        End If

        If Ds_Datos.Tables.Contains("CAT") Then
            If Ds_Datos.Tables("CAT").Rows.Count > 0 Then
                cmbCategorias.DataSource = Ds_Datos.Tables("CAT")
                cmbCategorias.DisplayMember = "Descripcion"
                cmbCategorias.ValueMember = "Categoria"
                ' The subcategory checkbox becomes usable only once there are categories to choose
                ' under.
                chbUsarSC.Enabled = True

            Else
                cmbCategorias.DataSource = Nothing
                cmbCategorias.Items.Clear()
                chbUsarSC.Enabled = False
            End If
        End If

    End Sub
    Private Sub ConsultarSubCategorias()
        Dim RS_Datos As OleDbDataReader = Nothing
        Dim Ds_Datos As New DataSet
        Dim Categoria = Nothing

        cmbSubCategorias.DataSource = Nothing
        cmbSubCategorias.Items.Clear()

        ' With no category selected, the subcategory combo stays cleared and no query is made.
        If cmbCategorias.SelectedIndex >= 0 Then
            Categoria = cmbCategorias.SelectedValue
            RS_Datos = oConsCategorias.ConsultaSubCategoriasPYSPorCategoria(pBDD, pSVR, Categoria)

            If RS_Datos.HasRows Then
                Ds_Datos.Tables.Add("SCAT")
                Ds_Datos.Tables("SCAT").Load(RS_Datos)
            Else
                RS_Datos.Close()
            End If

            If Ds_Datos.Tables.Contains("SCAT") Then
                If Ds_Datos.Tables("SCAT").Rows.Count > 0 Then
                    cmbSubCategorias.DataSource = Ds_Datos.Tables("SCAT")
                    cmbSubCategorias.DisplayMember = "Descripcion"
                    cmbSubCategorias.ValueMember = "SubCategoria"
                    ' Subcategories are always loaded, but they are selected only when their
                    ' checkbox is ticked. Otherwise index -1 keeps the subcategory filter out of
                    ' the report.
                    If chbUsarSC.Checked Then
                        cmbSubCategorias.Enabled = True
                        cmbSubCategorias.SelectedIndex = 0
                    Else
                        cmbSubCategorias.Enabled = False
                        cmbSubCategorias.SelectedIndex = -1
                    End If
                Else
                    cmbSubCategorias.DataSource = Nothing
                    cmbSubCategorias.Items.Clear()
                    cmbSubCategorias.Enabled = False
                End If
            End If

        End If

    End Sub

#End Region

#End Region

#Region "REPORTE"

    ''' <summary>
    ''' Reads the current selections, locates the report file, loads the header and product data
    ''' into one DataSet and binds them to the report and its header subreport in the viewer.
    ''' </summary>
    Sub GenerarReporte()
        Dim rpt As String = "rptPagoServicios.rpt"
        Dim Rpt_A1 As String = ""
        Dim Pr_Imp As New Printing.PrinterSettings
        Dim Prt_Imp As String = Pr_Imp.PrinterName
        Dim Dsd_Imp As New DataSet
        Dim RS_Enc As OleDbDataReader = Nothing
        Dim RS_Prod As OleDbDataReader = Nothing
        Dim pCajas = 0
        Dim pCategoria = Nothing
        Dim pSubCategoria = Nothing

        ' Missing selections fall back to 0 for the register and Nothing for category and
        ' subcategory. A disabled filter always has index -1, so its parameter is Nothing.
        If cmbCaja.SelectedIndex >= 0 Then pCajas = cmbCaja.SelectedValue
        If cmbCategorias.SelectedIndex >= 0 Then pCategoria = cmbCategorias.SelectedValue
        If cmbSubCategorias.SelectedIndex >= 0 Then pSubCategoria = cmbSubCategorias.SelectedValue
        ' The range is the one the two date pickers show, whole days.
        pFD = dtpFechaDesde.Value.Date
        pFH = dtpFechaHasta.Value.Date


        ' The file name is the trimmed PFIJO prefix followed by rptPagoServicios.rpt, in the
        ' application folder. For example, PFIJO " A" gives ArptPagoServicios.rpt. PFIJO must be
        ' set before printing.
        Rpt_A1 = IO.Path.Combine(Application.StartupPath, pPFIJO.Trim + rpt)

        If Not IO.File.Exists(Rpt_A1) Then
            MsgBox("No se encuentra el archivo " & Rpt_A1 & " necesario para generar el reporte.", MsgBoxStyle.Critical, "ARCHIVO NO ENCONTRADO")
            Exit Sub
        End If

        RS_Enc = oConsEncabezados.RSEncabezadoDeReportes(pBDD, pSVR, pALM)

        RS_Prod = oMantPYS.RSProductosYServiciosEgresados(pBDD, pSVR, pALM, pCajas, pFD, pFH, pCategoria, pSubCategoria)

        Dsd_Imp.Tables.Add("Encabezado")
        Dsd_Imp.Tables("Encabezado").Load(RS_Enc)

        If RS_Prod.HasRows Then
            Dsd_Imp.Tables.Add("PYS")
            Dsd_Imp.Tables("PYS").Load(RS_Prod)
        Else
            RS_Prod.Close()
        End If

        Dim oRptAnt As ReportDocument = TryCast(Me.CrystalReportViewer1.ReportSource, ReportDocument)
        Me.CrystalReportViewer1.ReportSource = Nothing
        If oRptAnt IsNot Nothing Then
            oRptAnt.Close()
            oRptAnt.Dispose()
        End If

        ' The report is rebound only when product rows came back. With no rows the viewer is
        ' left empty.
        If Dsd_Imp.Tables.Contains("PYS") Then
            Dim oRpt As ReportDocument
            oRpt = New ReportDocument
            oRpt.Load(Rpt_A1)
            ' The subreport name must match the subreport embedded in the .rpt file; it receives
            ' only the header table.
            oRpt.Subreports.Item("rptEncabezadoGV.rpt").SetDataSource(Dsd_Imp.Tables("Encabezado"))
            oRpt.SetDataSource(Dsd_Imp.Tables("PYS"))
            Me.CrystalReportViewer1.ReportSource = oRpt
            Me.CrystalReportViewer1.Show()
            Me.CrystalReportViewer1.Visible = True
        End If

    End Sub

#End Region

#Region "METODOS"

    Private Sub InicializarCombos()
    End Sub
    ''' <summary>
    ''' Categories are bound first, then subcategories are queried for whichever category the
    ''' binding left selected. That order is why the flag stays set until both steps finish.
    ''' </summary>
    Private Sub LlenarCombos()
        LlenandoCombos = True
        ConsultarCategorias()
        ConsultarSubCategorias()
        LlenandoCombos = False
    End Sub

#End Region


End Class

Imports clsGARLERA7N
Imports CrystalDecisions.CrystalReports.Engine
''' <summary>
''' Shows a daily purchases, sales and profit report in the embedded Crystal viewer. The host sets
''' the server, database, store, prefix and the DGyCP dataset, then calls InicializarControl, which
''' binds the store combo from DGyCP's "Almacenes" table. Clicking the button runs GenerarReporte:
''' it finds the prefixed report file beside the executable, fetches a dataset for the chosen date
''' and optional register, and binds its tables to the report and its header subreport. The store
''' sent to the query comes from the Almacen property, not from the combo.
''' </summary>
Public Class ucCompraVentaUtilidadDiaria

    ''' <summary>
    ''' Appended to the prefix: prefix "ABC" gives "ABCrptCVUXDDetalle.rpt" in the startup folder.
    ''' </summary>
    Const rptCVUXD As String = "rptCVUXDDetalle.rpt"

    Private rptTkt As String = ""

    ''' <summary>
    ''' These fields are untyped Object; the trailing comments give the intended types.
    ''' </summary>
    Private pSVR = Nothing ' As String
    Private pBDD = Nothing ' As String
    ''' <summary>
    ''' Starts as an empty DataSet, so binding the combo does nothing if DGyCP is never set.
    ''' </summary>
    Private pDGyCP As New DataSet 'datos de almacenes, grupos y cajas registradoras
    Private pAlmacen = Nothing ' As Integer
    Private pPFIJO = Nothing ' As String

    Private oMantVentas As New clsAVI7N.clsMantOpCaja

    Public WriteOnly Property SVR() As String
        Set(ByVal Value As String)
            pSVR = Value
        End Set
    End Property

    Public WriteOnly Property BDD() As String
        Set(ByVal Value As String)
            pBDD = Value
        End Set
    End Property

    Public WriteOnly Property Almacen() As Integer
        Set(ByVal Value As Integer)
            pAlmacen = Value
        End Set
    End Property

    Public Property DGyCP() As DataSet
        Set(ByVal Value As DataSet)
            pDGyCP = Value
        End Set

        Get
            Return pDGyCP
        End Get
    End Property

    Public WriteOnly Property Prefijo() As String
        Set(ByVal Value As String)
            pPFIJO = Value
        End Set
    End Property


    Private Sub chbCajas_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbCajas.CheckedChanged
        If chbCajas.Checked Then
            chbCajas.Text = "Si"
            nudCaja.Enabled = True
            nudCaja.Visible = True
        Else
            chbCajas.Text = "No"
            nudCaja.Enabled = False
            nudCaja.Visible = False
        End If
    End Sub

    Private Sub chbAlmacen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbAlmacen.CheckedChanged
        If chbAlmacen.Checked = True Then
            cmbAlmacen.Visible = True
            cmbAlmacen.Refresh()
        Else
            cmbAlmacen.Visible = False
            ' Clears the selection so the hidden combo keeps no store chosen.
            cmbAlmacen.SelectedIndex = -1
            cmbAlmacen.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' DGyCP must be set first, because the combo is bound from it only here.
    ''' </summary>
    Public Sub InicializarControl()
        Dim ds As New DataSet 'datos de almacenes y grupos

        LlenarComboAlmacenes()

        dtpFecha.Value = Now

        chbCajas.Text = "No"
        nudCaja.Enabled = False
        nudCaja.Visible = False
    End Sub

    Private Sub LlenarComboAlmacenes()
        ' Binds only when the table exists and has rows; otherwise the combo keeps its previous
        ' source.
        If pDGyCP.Tables.Contains("Almacenes") Then
            If pDGyCP.Tables("Almacenes").Rows.Count > 0 Then
                cmbAlmacen.DataSource = pDGyCP.Tables("Almacenes")
                cmbAlmacen.DisplayMember = "Nombre"
                cmbAlmacen.ValueMember = "Almacen"
            End If
        End If
    End Sub

    Private Sub GenerarReporte()
        Dim rpt As String = ""
        ' Stays 0 when the register box is unchecked; the spinner's 1–99 range keeps 0 apart from
        ' any chosen register.
        Dim cja As Integer = 0

        Dim oPrinter As New Printing.PrinterSettings
        Dim impresora As String = oPrinter.PrinterName

        ' Replacing Nothing with "" lets ToString and Trim below run without a null error.
        If IsNothing(pPFIJO) Then
            pPFIJO = ""
        End If

        If chbCajas.Checked Then
            cja = Convert.ToInt32(nudCaja.Value)
        End If

        rpt = IO.Path.Combine(Application.StartupPath, pPFIJO.ToString.Trim & rptCVUXD)

        ' Stops before querying the database when the report file is absent.
        If Not IO.File.Exists(rpt) Then
            MsgBox("No se encuentra el archivo " & rpt & " necesario para generar el reporte.", MsgBoxStyle.Critical, "ARCHIVO NO ENCONTRADO")
            Exit Sub
        End If

        Dim dsRep As New DataSet

        dsRep = oMantVentas.DSCompraVentaUtilidadXDiaDetalle(pBDD, pSVR, pAlmacen, dtpFecha.Value, cja)

        Dim objRptCVUXD As New ReportDocument
        objRptCVUXD.Load(rpt)

        ' The subreport name must match the one stored in the .rpt, and the dataset must contain
        ' "Encabezado" and "Detalle" tables.
        objRptCVUXD.Subreports.Item("rptEncabezadoGV.rpt").SetDataSource(dsRep.Tables("Encabezado"))

        objRptCVUXD.SetDataSource(dsRep.Tables("Detalle"))

        Dim objRptAnterior As ReportDocument = TryCast(CrystalReportViewer1.ReportSource, ReportDocument)

        CrystalReportViewer1.ReportSource = objRptCVUXD

        If objRptAnterior IsNot Nothing AndAlso objRptAnterior IsNot objRptCVUXD Then
            objRptAnterior.Close()
            objRptAnterior.Dispose()
        End If

        CrystalReportViewer1.Show()
        CrystalReportViewer1.Visible = True
    End Sub

    Private Sub btnGenerarReporte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerarReporte.Click
        GenerarReporte()
    End Sub
End Class

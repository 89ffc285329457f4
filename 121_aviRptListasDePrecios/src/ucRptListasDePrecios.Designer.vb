<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucRptListasDePrecios
    Inherits System.Windows.Forms.UserControl

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblOrdenadoPor = New System.Windows.Forms.Label()
        Me.cmbOrdenadoPor = New System.Windows.Forms.ComboBox()
        Me.btnGenerar = New System.Windows.Forms.Button()
        Me.CrystalReportViewer1 = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.SuspendLayout()
        '
        'lblOrdenadoPor, cmbOrdenadoPor
        '
        Me.lblOrdenadoPor.Location = New System.Drawing.Point(3, 6)
        Me.lblOrdenadoPor.Name = "lblOrdenadoPor"
        Me.lblOrdenadoPor.Size = New System.Drawing.Size(90, 20)
        Me.lblOrdenadoPor.Text = "Ordenado por"
        Me.cmbOrdenadoPor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOrdenadoPor.Items.AddRange(New Object() {"Producto", "Descripcion"})
        Me.cmbOrdenadoPor.Location = New System.Drawing.Point(96, 4)
        Me.cmbOrdenadoPor.Name = "cmbOrdenadoPor"
        Me.cmbOrdenadoPor.Size = New System.Drawing.Size(150, 21)
        '
        'btnGenerar
        '
        Me.btnGenerar.Location = New System.Drawing.Point(260, 2)
        Me.btnGenerar.Name = "btnGenerar"
        Me.btnGenerar.Size = New System.Drawing.Size(150, 25)
        Me.btnGenerar.Text = "Generar reporte"
        '
        'CrystalReportViewer1
        '
        Me.CrystalReportViewer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CrystalReportViewer1.Location = New System.Drawing.Point(3, 34)
        Me.CrystalReportViewer1.Name = "CrystalReportViewer1"
        Me.CrystalReportViewer1.Size = New System.Drawing.Size(794, 413)
        '
        'ucRptListasDePrecios
        '
        Me.Controls.Add(Me.lblOrdenadoPor)
        Me.Controls.Add(Me.cmbOrdenadoPor)
        Me.Controls.Add(Me.btnGenerar)
        Me.Controls.Add(Me.CrystalReportViewer1)
        Me.Name = "ucRptListasDePrecios"
        Me.Size = New System.Drawing.Size(800, 450)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lblOrdenadoPor As System.Windows.Forms.Label
    Friend WithEvents cmbOrdenadoPor As System.Windows.Forms.ComboBox
    Friend WithEvents btnGenerar As System.Windows.Forms.Button
    Friend WithEvents CrystalReportViewer1 As CrystalDecisions.Windows.Forms.CrystalReportViewer
End Class

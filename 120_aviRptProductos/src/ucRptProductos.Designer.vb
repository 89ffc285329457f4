<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucRptProductos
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
        Me.tbAlmacenNombre = New System.Windows.Forms.TextBox()
        Me.lblMarca = New System.Windows.Forms.Label()
        Me.cmbMarca = New System.Windows.Forms.ComboBox()
        Me.lblDepartamento = New System.Windows.Forms.Label()
        Me.cmbDepartamento = New System.Windows.Forms.ComboBox()
        Me.lblFamilia = New System.Windows.Forms.Label()
        Me.cmbFamilia = New System.Windows.Forms.ComboBox()
        Me.lblOrdenadoPor = New System.Windows.Forms.Label()
        Me.cmbOrdenadoPor = New System.Windows.Forms.ComboBox()
        Me.btnGenerar = New System.Windows.Forms.Button()
        Me.CrystalReportViewer1 = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.SuspendLayout()
        '
        'tbAlmacenNombre
        '
        Me.tbAlmacenNombre.Location = New System.Drawing.Point(3, 3)
        Me.tbAlmacenNombre.Name = "tbAlmacenNombre"
        Me.tbAlmacenNombre.ReadOnly = True
        Me.tbAlmacenNombre.Size = New System.Drawing.Size(400, 20)
        '
        'lblMarca, cmbMarca
        '
        Me.lblMarca.Location = New System.Drawing.Point(3, 32)
        Me.lblMarca.Name = "lblMarca"
        Me.lblMarca.Size = New System.Drawing.Size(90, 20)
        Me.lblMarca.Text = "Marca"
        Me.cmbMarca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMarca.Location = New System.Drawing.Point(96, 30)
        Me.cmbMarca.Name = "cmbMarca"
        Me.cmbMarca.Size = New System.Drawing.Size(200, 21)
        '
        'lblDepartamento, cmbDepartamento
        '
        Me.lblDepartamento.Location = New System.Drawing.Point(3, 59)
        Me.lblDepartamento.Name = "lblDepartamento"
        Me.lblDepartamento.Size = New System.Drawing.Size(90, 20)
        Me.lblDepartamento.Text = "Departamento"
        Me.cmbDepartamento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDepartamento.Location = New System.Drawing.Point(96, 57)
        Me.cmbDepartamento.Name = "cmbDepartamento"
        Me.cmbDepartamento.Size = New System.Drawing.Size(200, 21)
        '
        'lblFamilia, cmbFamilia
        '
        Me.lblFamilia.Location = New System.Drawing.Point(3, 86)
        Me.lblFamilia.Name = "lblFamilia"
        Me.lblFamilia.Size = New System.Drawing.Size(90, 20)
        Me.lblFamilia.Text = "Familia"
        Me.cmbFamilia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFamilia.Location = New System.Drawing.Point(96, 84)
        Me.cmbFamilia.Name = "cmbFamilia"
        Me.cmbFamilia.Size = New System.Drawing.Size(200, 21)
        '
        'lblOrdenadoPor, cmbOrdenadoPor
        '
        Me.lblOrdenadoPor.Location = New System.Drawing.Point(310, 32)
        Me.lblOrdenadoPor.Name = "lblOrdenadoPor"
        Me.lblOrdenadoPor.Size = New System.Drawing.Size(90, 20)
        Me.lblOrdenadoPor.Text = "Ordenado por"
        Me.cmbOrdenadoPor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOrdenadoPor.Items.AddRange(New Object() {"Producto", "Descripcion"})
        Me.cmbOrdenadoPor.Location = New System.Drawing.Point(403, 30)
        Me.cmbOrdenadoPor.Name = "cmbOrdenadoPor"
        Me.cmbOrdenadoPor.Size = New System.Drawing.Size(150, 21)
        '
        'btnGenerar
        '
        Me.btnGenerar.Location = New System.Drawing.Point(403, 82)
        Me.btnGenerar.Name = "btnGenerar"
        Me.btnGenerar.Size = New System.Drawing.Size(150, 25)
        Me.btnGenerar.Text = "Generar reporte"
        '
        'CrystalReportViewer1
        '
        Me.CrystalReportViewer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CrystalReportViewer1.Location = New System.Drawing.Point(3, 115)
        Me.CrystalReportViewer1.Name = "CrystalReportViewer1"
        Me.CrystalReportViewer1.Size = New System.Drawing.Size(794, 370)
        '
        'ucRptProductos
        '
        Me.Controls.Add(Me.tbAlmacenNombre)
        Me.Controls.Add(Me.lblMarca)
        Me.Controls.Add(Me.cmbMarca)
        Me.Controls.Add(Me.lblDepartamento)
        Me.Controls.Add(Me.cmbDepartamento)
        Me.Controls.Add(Me.lblFamilia)
        Me.Controls.Add(Me.cmbFamilia)
        Me.Controls.Add(Me.lblOrdenadoPor)
        Me.Controls.Add(Me.cmbOrdenadoPor)
        Me.Controls.Add(Me.btnGenerar)
        Me.Controls.Add(Me.CrystalReportViewer1)
        Me.Name = "ucRptProductos"
        Me.Size = New System.Drawing.Size(800, 488)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents tbAlmacenNombre As System.Windows.Forms.TextBox
    Friend WithEvents lblMarca As System.Windows.Forms.Label
    Friend WithEvents cmbMarca As System.Windows.Forms.ComboBox
    Friend WithEvents lblDepartamento As System.Windows.Forms.Label
    Friend WithEvents cmbDepartamento As System.Windows.Forms.ComboBox
    Friend WithEvents lblFamilia As System.Windows.Forms.Label
    Friend WithEvents cmbFamilia As System.Windows.Forms.ComboBox
    Friend WithEvents lblOrdenadoPor As System.Windows.Forms.Label
    Friend WithEvents cmbOrdenadoPor As System.Windows.Forms.ComboBox
    Friend WithEvents btnGenerar As System.Windows.Forms.Button
    Friend WithEvents CrystalReportViewer1 As CrystalDecisions.Windows.Forms.CrystalReportViewer
End Class

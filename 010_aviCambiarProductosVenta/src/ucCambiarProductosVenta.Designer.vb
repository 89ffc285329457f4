<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucCambiarProductosVenta
    Inherits System.Windows.Forms.UserControl

    <System.Diagnostics.DebuggerNonUserCode()>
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

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.pnlBusqueda = New System.Windows.Forms.Panel()
        Me.lblCaja = New System.Windows.Forms.Label()
        Me.tbCaja = New System.Windows.Forms.TextBox()
        Me.lblFecha = New System.Windows.Forms.Label()
        Me.dtpFecha = New System.Windows.Forms.DateTimePicker()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.dgvVentas = New System.Windows.Forms.DataGridView()
        Me.dgvArticulos = New System.Windows.Forms.DataGridView()
        Me.pnlCambio = New System.Windows.Forms.Panel()
        Me.lblProductoNuevo = New System.Windows.Forms.Label()
        Me.tbProductoNuevo = New System.Windows.Forms.TextBox()
        Me.btnCambiar = New System.Windows.Forms.Button()
        Me.pnlBusqueda.SuspendLayout()
        Me.pnlCambio.SuspendLayout()
        CType(Me.dgvVentas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvArticulos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBusqueda
        '
        Me.pnlBusqueda.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblCaja, Me.tbCaja, Me.lblFecha, Me.dtpFecha, Me.btnBuscar})
        Me.pnlBusqueda.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlBusqueda.Name = "pnlBusqueda"
        Me.pnlBusqueda.Size = New System.Drawing.Size(800, 36)
        Me.lblCaja.AutoSize = True
        Me.lblCaja.Location = New System.Drawing.Point(8, 11)
        Me.lblCaja.Name = "lblCaja"
        Me.lblCaja.Text = "Caja:"
        Me.tbCaja.Location = New System.Drawing.Point(48, 8)
        Me.tbCaja.Name = "tbCaja"
        Me.tbCaja.Size = New System.Drawing.Size(50, 20)
        Me.lblFecha.AutoSize = True
        Me.lblFecha.Location = New System.Drawing.Point(112, 11)
        Me.lblFecha.Name = "lblFecha"
        Me.lblFecha.Text = "Fecha:"
        Me.dtpFecha.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpFecha.Location = New System.Drawing.Point(160, 8)
        Me.dtpFecha.Name = "dtpFecha"
        Me.dtpFecha.Size = New System.Drawing.Size(100, 20)
        Me.btnBuscar.Location = New System.Drawing.Point(272, 6)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(80, 24)
        Me.btnBuscar.Text = "Buscar"
        '
        'dgvVentas
        '
        Me.dgvVentas.AllowUserToAddRows = False
        Me.dgvVentas.AllowUserToDeleteRows = False
        Me.dgvVentas.Dock = System.Windows.Forms.DockStyle.Top
        Me.dgvVentas.Name = "dgvVentas"
        Me.dgvVentas.ReadOnly = True
        Me.dgvVentas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvVentas.Size = New System.Drawing.Size(800, 200)
        '
        'dgvArticulos
        '
        Me.dgvArticulos.AllowUserToAddRows = False
        Me.dgvArticulos.AllowUserToDeleteRows = False
        Me.dgvArticulos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvArticulos.Name = "dgvArticulos"
        Me.dgvArticulos.ReadOnly = True
        Me.dgvArticulos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'pnlCambio
        '
        Me.pnlCambio.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblProductoNuevo, Me.tbProductoNuevo, Me.btnCambiar})
        Me.pnlCambio.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlCambio.Name = "pnlCambio"
        Me.pnlCambio.Size = New System.Drawing.Size(800, 36)
        Me.lblProductoNuevo.AutoSize = True
        Me.lblProductoNuevo.Location = New System.Drawing.Point(8, 11)
        Me.lblProductoNuevo.Name = "lblProductoNuevo"
        Me.lblProductoNuevo.Text = "Cambiar por el producto:"
        Me.tbProductoNuevo.Location = New System.Drawing.Point(140, 8)
        Me.tbProductoNuevo.MaxLength = 30
        Me.tbProductoNuevo.Name = "tbProductoNuevo"
        Me.tbProductoNuevo.Size = New System.Drawing.Size(160, 20)
        Me.btnCambiar.Location = New System.Drawing.Point(312, 6)
        Me.btnCambiar.Name = "btnCambiar"
        Me.btnCambiar.Size = New System.Drawing.Size(80, 24)
        Me.btnCambiar.Text = "Cambiar"
        '
        'ucCambiarProductosVenta
        '
        Me.Controls.Add(Me.dgvArticulos)
        Me.Controls.Add(Me.pnlCambio)
        Me.Controls.Add(Me.dgvVentas)
        Me.Controls.Add(Me.pnlBusqueda)
        Me.Name = "ucCambiarProductosVenta"
        Me.Size = New System.Drawing.Size(800, 500)
        Me.pnlBusqueda.ResumeLayout(False)
        Me.pnlBusqueda.PerformLayout()
        Me.pnlCambio.ResumeLayout(False)
        Me.pnlCambio.PerformLayout()
        CType(Me.dgvVentas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvArticulos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnlBusqueda As System.Windows.Forms.Panel
    Friend WithEvents lblCaja As System.Windows.Forms.Label
    Friend WithEvents tbCaja As System.Windows.Forms.TextBox
    Friend WithEvents lblFecha As System.Windows.Forms.Label
    Friend WithEvents dtpFecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents dgvVentas As System.Windows.Forms.DataGridView
    Friend WithEvents dgvArticulos As System.Windows.Forms.DataGridView
    Friend WithEvents pnlCambio As System.Windows.Forms.Panel
    Friend WithEvents lblProductoNuevo As System.Windows.Forms.Label
    Friend WithEvents tbProductoNuevo As System.Windows.Forms.TextBox
    Friend WithEvents btnCambiar As System.Windows.Forms.Button
End Class

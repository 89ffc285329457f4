<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucReimprimirCotizacion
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
        Me.chbIncluirFechas = New System.Windows.Forms.CheckBox()
        Me.dtpFechaDesde = New System.Windows.Forms.DateTimePicker()
        Me.dtpFechaHasta = New System.Windows.Forms.DateTimePicker()
        Me.lblCliente = New System.Windows.Forms.Label()
        Me.tbCliente = New System.Windows.Forms.TextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.dgvCotizaciones = New System.Windows.Forms.DataGridView()
        Me.pnlPaginacion = New System.Windows.Forms.Panel()
        Me.btnInicio = New System.Windows.Forms.Button()
        Me.btnAtras = New System.Windows.Forms.Button()
        Me.tbPagina = New System.Windows.Forms.TextBox()
        Me.tbPaginas = New System.Windows.Forms.TextBox()
        Me.btnAdelante = New System.Windows.Forms.Button()
        Me.btnFinal = New System.Windows.Forms.Button()
        Me.btnReimprimir = New System.Windows.Forms.Button()
        Me.pnlBusqueda.SuspendLayout()
        Me.pnlPaginacion.SuspendLayout()
        CType(Me.dgvCotizaciones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBusqueda
        '
        Me.pnlBusqueda.Controls.AddRange(New System.Windows.Forms.Control() {Me.chbIncluirFechas, Me.dtpFechaDesde, Me.dtpFechaHasta, Me.lblCliente, Me.tbCliente, Me.btnBuscar})
        Me.pnlBusqueda.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlBusqueda.Name = "pnlBusqueda"
        Me.pnlBusqueda.Size = New System.Drawing.Size(816, 36)
        Me.chbIncluirFechas.AutoSize = True
        Me.chbIncluirFechas.Location = New System.Drawing.Point(8, 10)
        Me.chbIncluirFechas.Name = "chbIncluirFechas"
        Me.chbIncluirFechas.Text = "Fechas"
        Me.dtpFechaDesde.Enabled = False
        Me.dtpFechaDesde.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpFechaDesde.Location = New System.Drawing.Point(80, 8)
        Me.dtpFechaDesde.Name = "dtpFechaDesde"
        Me.dtpFechaDesde.Size = New System.Drawing.Size(100, 20)
        Me.dtpFechaHasta.Enabled = False
        Me.dtpFechaHasta.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpFechaHasta.Location = New System.Drawing.Point(188, 8)
        Me.dtpFechaHasta.Name = "dtpFechaHasta"
        Me.dtpFechaHasta.Size = New System.Drawing.Size(100, 20)
        Me.lblCliente.AutoSize = True
        Me.lblCliente.Location = New System.Drawing.Point(300, 11)
        Me.lblCliente.Name = "lblCliente"
        Me.lblCliente.Text = "Cliente:"
        Me.tbCliente.Location = New System.Drawing.Point(352, 8)
        Me.tbCliente.Name = "tbCliente"
        Me.tbCliente.Size = New System.Drawing.Size(70, 20)
        Me.btnBuscar.Location = New System.Drawing.Point(436, 6)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(80, 24)
        Me.btnBuscar.Text = "Buscar"
        '
        'dgvCotizaciones
        '
        Me.dgvCotizaciones.AllowUserToAddRows = False
        Me.dgvCotizaciones.AllowUserToDeleteRows = False
        Me.dgvCotizaciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCotizaciones.Name = "dgvCotizaciones"
        Me.dgvCotizaciones.ReadOnly = True
        Me.dgvCotizaciones.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'pnlPaginacion
        '
        Me.pnlPaginacion.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnInicio, Me.btnAtras, Me.tbPagina, Me.tbPaginas, Me.btnAdelante, Me.btnFinal, Me.btnReimprimir})
        Me.pnlPaginacion.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlPaginacion.Name = "pnlPaginacion"
        Me.pnlPaginacion.Size = New System.Drawing.Size(816, 36)
        Me.btnInicio.Location = New System.Drawing.Point(8, 6)
        Me.btnInicio.Name = "btnInicio"
        Me.btnInicio.Size = New System.Drawing.Size(32, 24)
        Me.btnInicio.Text = "|<"
        Me.btnAtras.Location = New System.Drawing.Point(44, 6)
        Me.btnAtras.Name = "btnAtras"
        Me.btnAtras.Size = New System.Drawing.Size(32, 24)
        Me.btnAtras.Text = "<"
        Me.tbPagina.Location = New System.Drawing.Point(82, 8)
        Me.tbPagina.Name = "tbPagina"
        Me.tbPagina.Size = New System.Drawing.Size(40, 20)
        Me.tbPagina.Text = "1"
        Me.tbPaginas.Location = New System.Drawing.Point(126, 8)
        Me.tbPaginas.Name = "tbPaginas"
        Me.tbPaginas.ReadOnly = True
        Me.tbPaginas.Size = New System.Drawing.Size(40, 20)
        Me.tbPaginas.Text = "1"
        Me.btnAdelante.Location = New System.Drawing.Point(172, 6)
        Me.btnAdelante.Name = "btnAdelante"
        Me.btnAdelante.Size = New System.Drawing.Size(32, 24)
        Me.btnAdelante.Text = ">"
        Me.btnFinal.Location = New System.Drawing.Point(208, 6)
        Me.btnFinal.Name = "btnFinal"
        Me.btnFinal.Size = New System.Drawing.Size(32, 24)
        Me.btnFinal.Text = ">|"
        Me.btnReimprimir.Location = New System.Drawing.Point(260, 6)
        Me.btnReimprimir.Name = "btnReimprimir"
        Me.btnReimprimir.Size = New System.Drawing.Size(100, 24)
        Me.btnReimprimir.Text = "Reimprimir"
        '
        'ucReimprimirCotizacion
        '
        Me.Controls.Add(Me.dgvCotizaciones)
        Me.Controls.Add(Me.pnlPaginacion)
        Me.Controls.Add(Me.pnlBusqueda)
        Me.Name = "ucReimprimirCotizacion"
        Me.Size = New System.Drawing.Size(816, 543)
        Me.pnlBusqueda.ResumeLayout(False)
        Me.pnlBusqueda.PerformLayout()
        Me.pnlPaginacion.ResumeLayout(False)
        Me.pnlPaginacion.PerformLayout()
        CType(Me.dgvCotizaciones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnlBusqueda As System.Windows.Forms.Panel
    Friend WithEvents chbIncluirFechas As System.Windows.Forms.CheckBox
    Friend WithEvents dtpFechaDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFechaHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblCliente As System.Windows.Forms.Label
    Friend WithEvents tbCliente As System.Windows.Forms.TextBox
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents dgvCotizaciones As System.Windows.Forms.DataGridView
    Friend WithEvents pnlPaginacion As System.Windows.Forms.Panel
    Friend WithEvents btnInicio As System.Windows.Forms.Button
    Friend WithEvents btnAtras As System.Windows.Forms.Button
    Friend WithEvents tbPagina As System.Windows.Forms.TextBox
    Friend WithEvents tbPaginas As System.Windows.Forms.TextBox
    Friend WithEvents btnAdelante As System.Windows.Forms.Button
    Friend WithEvents btnFinal As System.Windows.Forms.Button
    Friend WithEvents btnReimprimir As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucRepAlamacenCompras
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucRepAlamacenCompras))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnAdelante = New System.Windows.Forms.Button()
        Me.btnAtras = New System.Windows.Forms.Button()
        Me.btnFinal = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbPagina = New System.Windows.Forms.TextBox()
        Me.btnInicio = New System.Windows.Forms.Button()
        Me.tbPaginas = New System.Windows.Forms.TextBox()
        Me.pnlPaginar = New System.Windows.Forms.Panel()
        Me.tpReporte = New System.Windows.Forms.TabPage()
        Me.CrystalReportViewer1 = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.tpInformacion = New System.Windows.Forms.TabPage()
        Me.dgvCompras = New System.Windows.Forms.DataGridView()
        Me.dgvIdCompraE = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvProveedor = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dgvProveedorNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTipoDeDocumento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPiezasSurtidas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTotalSurtido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvValorVentaL0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMDP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFDP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMoneda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMonedaDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvTipoCambio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvAnticipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvACredito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPagado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.pnlTotales = New System.Windows.Forms.Panel()
        Me.lblPiezasSurtidas = New System.Windows.Forms.Label()
        Me.lblTotalSurtido = New System.Windows.Forms.Label()
        Me.tbPiezasSurtidas = New System.Windows.Forms.TextBox()
        Me.lblVentaEstimada = New System.Windows.Forms.Label()
        Me.lblPagado = New System.Windows.Forms.Label()
        Me.lblACredito = New System.Windows.Forms.Label()
        Me.lblAnticipo = New System.Windows.Forms.Label()
        Me.tbTotalSurtido = New System.Windows.Forms.TextBox()
        Me.tbVentaEstimada = New System.Windows.Forms.TextBox()
        Me.tbAnticipo = New System.Windows.Forms.TextBox()
        Me.tbACredito = New System.Windows.Forms.TextBox()
        Me.tbPagado = New System.Windows.Forms.TextBox()
        Me.UcFiltroDivInt1 = New clsUIFiltros.ucFiltroDivInt()
        Me.pnlPaginar.SuspendLayout()
        Me.tpReporte.SuspendLayout()
        Me.tpInformacion.SuspendLayout()
        CType(Me.dgvCompras, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.pnlTotales.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnAdelante
        '
        Me.btnAdelante.BackgroundImage = CType(resources.GetObject("btnAdelante.BackgroundImage"), System.Drawing.Image)
        Me.btnAdelante.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAdelante.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdelante.ForeColor = System.Drawing.Color.Transparent
        Me.btnAdelante.Location = New System.Drawing.Point(239, 4)
        Me.btnAdelante.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAdelante.Name = "btnAdelante"
        Me.btnAdelante.Size = New System.Drawing.Size(31, 28)
        Me.btnAdelante.TabIndex = 5
        Me.btnAdelante.UseVisualStyleBackColor = True
        '
        'btnAtras
        '
        Me.btnAtras.BackgroundImage = CType(resources.GetObject("btnAtras.BackgroundImage"), System.Drawing.Image)
        Me.btnAtras.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAtras.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAtras.ForeColor = System.Drawing.Color.Transparent
        Me.btnAtras.Location = New System.Drawing.Point(39, 4)
        Me.btnAtras.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAtras.Name = "btnAtras"
        Me.btnAtras.Size = New System.Drawing.Size(31, 28)
        Me.btnAtras.TabIndex = 1
        Me.btnAtras.UseVisualStyleBackColor = True
        '
        'btnFinal
        '
        Me.btnFinal.BackgroundImage = CType(resources.GetObject("btnFinal.BackgroundImage"), System.Drawing.Image)
        Me.btnFinal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFinal.ForeColor = System.Drawing.Color.Transparent
        Me.btnFinal.Location = New System.Drawing.Point(273, 4)
        Me.btnFinal.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFinal.Name = "btnFinal"
        Me.btnFinal.Size = New System.Drawing.Size(31, 28)
        Me.btnFinal.TabIndex = 6
        Me.btnFinal.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(137, 7)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 20)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "de"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbPagina
        '
        Me.tbPagina.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPagina.Location = New System.Drawing.Point(72, 4)
        Me.tbPagina.Margin = New System.Windows.Forms.Padding(4)
        Me.tbPagina.MaxLength = 7
        Me.tbPagina.Name = "tbPagina"
        Me.tbPagina.Size = New System.Drawing.Size(61, 26)
        Me.tbPagina.TabIndex = 2
        '
        'btnInicio
        '
        Me.btnInicio.BackgroundImage = CType(resources.GetObject("btnInicio.BackgroundImage"), System.Drawing.Image)
        Me.btnInicio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnInicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInicio.ForeColor = System.Drawing.Color.Transparent
        Me.btnInicio.Location = New System.Drawing.Point(4, 4)
        Me.btnInicio.Margin = New System.Windows.Forms.Padding(4)
        Me.btnInicio.Name = "btnInicio"
        Me.btnInicio.Size = New System.Drawing.Size(31, 28)
        Me.btnInicio.TabIndex = 0
        Me.btnInicio.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnInicio.UseVisualStyleBackColor = True
        '
        'tbPaginas
        '
        Me.tbPaginas.Enabled = False
        Me.tbPaginas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPaginas.Location = New System.Drawing.Point(171, 4)
        Me.tbPaginas.Margin = New System.Windows.Forms.Padding(4)
        Me.tbPaginas.Name = "tbPaginas"
        Me.tbPaginas.ReadOnly = True
        Me.tbPaginas.Size = New System.Drawing.Size(61, 26)
        Me.tbPaginas.TabIndex = 4
        Me.tbPaginas.TabStop = False
        '
        'pnlPaginar
        '
        Me.pnlPaginar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPaginar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPaginar.Controls.Add(Me.btnAtras)
        Me.pnlPaginar.Controls.Add(Me.tbPaginas)
        Me.pnlPaginar.Controls.Add(Me.btnInicio)
        Me.pnlPaginar.Controls.Add(Me.tbPagina)
        Me.pnlPaginar.Controls.Add(Me.Label2)
        Me.pnlPaginar.Controls.Add(Me.btnFinal)
        Me.pnlPaginar.Controls.Add(Me.btnAdelante)
        Me.pnlPaginar.Location = New System.Drawing.Point(874, 218)
        Me.pnlPaginar.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlPaginar.Name = "pnlPaginar"
        Me.pnlPaginar.Size = New System.Drawing.Size(311, 35)
        Me.pnlPaginar.TabIndex = 25
        '
        'tpReporte
        '
        Me.tpReporte.Controls.Add(Me.CrystalReportViewer1)
        Me.tpReporte.Location = New System.Drawing.Point(4, 25)
        Me.tpReporte.Margin = New System.Windows.Forms.Padding(4)
        Me.tpReporte.Name = "tpReporte"
        Me.tpReporte.Padding = New System.Windows.Forms.Padding(4)
        Me.tpReporte.Size = New System.Drawing.Size(1235, 418)
        Me.tpReporte.TabIndex = 2
        Me.tpReporte.Text = "Reporte"
        Me.tpReporte.UseVisualStyleBackColor = True
        '
        'CrystalReportViewer1
        '
        Me.CrystalReportViewer1.ActiveViewIndex = -1
        Me.CrystalReportViewer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CrystalReportViewer1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CrystalReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CrystalReportViewer1.Location = New System.Drawing.Point(4, 4)
        Me.CrystalReportViewer1.Margin = New System.Windows.Forms.Padding(4)
        Me.CrystalReportViewer1.Name = "CrystalReportViewer1"
        Me.CrystalReportViewer1.ShowCloseButton = False
        Me.CrystalReportViewer1.ShowLogo = False
        Me.CrystalReportViewer1.ShowParameterPanelButton = False
        Me.CrystalReportViewer1.ShowRefreshButton = False
        Me.CrystalReportViewer1.Size = New System.Drawing.Size(1227, 410)
        Me.CrystalReportViewer1.TabIndex = 19
        Me.CrystalReportViewer1.ToolPanelWidth = 267
        '
        'tpInformacion
        '
        Me.tpInformacion.Controls.Add(Me.pnlTotales)
        Me.tpInformacion.Controls.Add(Me.dgvCompras)
        Me.tpInformacion.Location = New System.Drawing.Point(4, 25)
        Me.tpInformacion.Margin = New System.Windows.Forms.Padding(4)
        Me.tpInformacion.Name = "tpInformacion"
        Me.tpInformacion.Padding = New System.Windows.Forms.Padding(4)
        Me.tpInformacion.Size = New System.Drawing.Size(1235, 418)
        Me.tpInformacion.TabIndex = 0
        Me.tpInformacion.Text = "Información"
        Me.tpInformacion.UseVisualStyleBackColor = True
        '
        'dgvCompras
        '
        Me.dgvCompras.AllowUserToAddRows = False
        Me.dgvCompras.AllowUserToDeleteRows = False
        Me.dgvCompras.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvCompras.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCompras.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvCompras.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvCompras.ColumnHeadersHeight = 29
        Me.dgvCompras.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvCompras.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdCompraE, Me.dgvProveedor, Me.dgvProveedorNombre, Me.dgvTipoDeDocumento, Me.dgvFecha, Me.dgvPiezasSurtidas, Me.dgvTotalSurtido, Me.dgvValorVentaL0, Me.dgvMDP, Me.dgvFDP, Me.dgvMoneda, Me.dgvMonedaDescripcion, Me.dgvTipoCambio, Me.dgvAnticipo, Me.dgvACredito, Me.dgvPagado})
        Me.dgvCompras.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvCompras.Location = New System.Drawing.Point(4, 4)
        Me.dgvCompras.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvCompras.Name = "dgvCompras"
        Me.dgvCompras.RowHeadersWidth = 51
        Me.dgvCompras.Size = New System.Drawing.Size(1227, 348)
        Me.dgvCompras.TabIndex = 22
        '
        'dgvIdCompraE
        '
        Me.dgvIdCompraE.HeaderText = "IdCompraE"
        Me.dgvIdCompraE.MinimumWidth = 6
        Me.dgvIdCompraE.Name = "dgvIdCompraE"
        Me.dgvIdCompraE.ReadOnly = True
        Me.dgvIdCompraE.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvIdCompraE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgvIdCompraE.Width = 104
        '
        'dgvProveedor
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvProveedor.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvProveedor.HeaderText = "Proveedor"
        Me.dgvProveedor.MinimumWidth = 6
        Me.dgvProveedor.Name = "dgvProveedor"
        Me.dgvProveedor.ReadOnly = True
        Me.dgvProveedor.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvProveedor.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'dgvProveedorNombre
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvProveedorNombre.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvProveedorNombre.HeaderText = "Nombre"
        Me.dgvProveedorNombre.MinimumWidth = 6
        Me.dgvProveedorNombre.Name = "dgvProveedorNombre"
        Me.dgvProveedorNombre.ReadOnly = True
        Me.dgvProveedorNombre.Width = 85
        '
        'dgvTipoDeDocumento
        '
        Me.dgvTipoDeDocumento.HeaderText = "Tipo de documento"
        Me.dgvTipoDeDocumento.MinimumWidth = 6
        Me.dgvTipoDeDocumento.Name = "dgvTipoDeDocumento"
        Me.dgvTipoDeDocumento.ReadOnly = True
        Me.dgvTipoDeDocumento.Width = 153
        '
        'dgvFecha
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvFecha.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgvFecha.HeaderText = "Fecha"
        Me.dgvFecha.MinimumWidth = 6
        Me.dgvFecha.Name = "dgvFecha"
        Me.dgvFecha.ReadOnly = True
        Me.dgvFecha.Width = 74
        '
        'dgvPiezasSurtidas
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.NullValue = "0"
        Me.dgvPiezasSurtidas.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvPiezasSurtidas.HeaderText = "Piezas surtidas"
        Me.dgvPiezasSurtidas.MinimumWidth = 6
        Me.dgvPiezasSurtidas.Name = "dgvPiezasSurtidas"
        Me.dgvPiezasSurtidas.ReadOnly = True
        Me.dgvPiezasSurtidas.Width = 127
        '
        'dgvTotalSurtido
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.NullValue = "0"
        Me.dgvTotalSurtido.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgvTotalSurtido.HeaderText = "Total documento"
        Me.dgvTotalSurtido.MinimumWidth = 6
        Me.dgvTotalSurtido.Name = "dgvTotalSurtido"
        Me.dgvTotalSurtido.ReadOnly = True
        Me.dgvTotalSurtido.Width = 137
        '
        'dgvValorVentaL0
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.NullValue = "0"
        Me.dgvValorVentaL0.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgvValorVentaL0.HeaderText = "Estimado de venta"
        Me.dgvValorVentaL0.MinimumWidth = 6
        Me.dgvValorVentaL0.Name = "dgvValorVentaL0"
        Me.dgvValorVentaL0.ReadOnly = True
        Me.dgvValorVentaL0.Width = 148
        '
        'dgvMDP
        '
        Me.dgvMDP.HeaderText = "Metodo de pago"
        Me.dgvMDP.MinimumWidth = 6
        Me.dgvMDP.Name = "dgvMDP"
        Me.dgvMDP.ReadOnly = True
        Me.dgvMDP.Width = 136
        '
        'dgvFDP
        '
        Me.dgvFDP.HeaderText = "Forma de pago"
        Me.dgvFDP.MinimumWidth = 6
        Me.dgvFDP.Name = "dgvFDP"
        Me.dgvFDP.ReadOnly = True
        Me.dgvFDP.Width = 129
        '
        'dgvMoneda
        '
        Me.dgvMoneda.HeaderText = "Moneda"
        Me.dgvMoneda.MinimumWidth = 6
        Me.dgvMoneda.Name = "dgvMoneda"
        Me.dgvMoneda.ReadOnly = True
        Me.dgvMoneda.Width = 86
        '
        'dgvMonedaDescripcion
        '
        Me.dgvMonedaDescripcion.HeaderText = "Nombre moneda"
        Me.dgvMonedaDescripcion.MinimumWidth = 6
        Me.dgvMonedaDescripcion.Name = "dgvMonedaDescripcion"
        Me.dgvMonedaDescripcion.ReadOnly = True
        Me.dgvMonedaDescripcion.Width = 138
        '
        'dgvTipoCambio
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.NullValue = "0"
        Me.dgvTipoCambio.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgvTipoCambio.HeaderText = "Tipo cambio"
        Me.dgvTipoCambio.MinimumWidth = 6
        Me.dgvTipoCambio.Name = "dgvTipoCambio"
        Me.dgvTipoCambio.ReadOnly = True
        Me.dgvTipoCambio.Width = 112
        '
        'dgvAnticipo
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.NullValue = "0"
        Me.dgvAnticipo.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgvAnticipo.HeaderText = "Anticipo"
        Me.dgvAnticipo.MinimumWidth = 6
        Me.dgvAnticipo.Name = "dgvAnticipo"
        Me.dgvAnticipo.ReadOnly = True
        Me.dgvAnticipo.Width = 84
        '
        'dgvACredito
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.NullValue = "0"
        Me.dgvACredito.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgvACredito.HeaderText = "A Credito"
        Me.dgvACredito.MinimumWidth = 6
        Me.dgvACredito.Name = "dgvACredito"
        Me.dgvACredito.ReadOnly = True
        Me.dgvACredito.Width = 91
        '
        'dgvPagado
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.NullValue = "0"
        Me.dgvPagado.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgvPagado.HeaderText = "Pagado"
        Me.dgvPagado.MinimumWidth = 6
        Me.dgvPagado.Name = "dgvPagado"
        Me.dgvPagado.ReadOnly = True
        Me.dgvPagado.Width = 85
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tpInformacion)
        Me.TabControl1.Controls.Add(Me.tpReporte)
        Me.TabControl1.Location = New System.Drawing.Point(9, 240)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1243, 447)
        Me.TabControl1.TabIndex = 20
        '
        'pnlTotales
        '
        Me.pnlTotales.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTotales.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTotales.Controls.Add(Me.tbPagado)
        Me.pnlTotales.Controls.Add(Me.tbACredito)
        Me.pnlTotales.Controls.Add(Me.tbAnticipo)
        Me.pnlTotales.Controls.Add(Me.tbVentaEstimada)
        Me.pnlTotales.Controls.Add(Me.tbTotalSurtido)
        Me.pnlTotales.Controls.Add(Me.lblPagado)
        Me.pnlTotales.Controls.Add(Me.lblACredito)
        Me.pnlTotales.Controls.Add(Me.lblAnticipo)
        Me.pnlTotales.Controls.Add(Me.lblVentaEstimada)
        Me.pnlTotales.Controls.Add(Me.tbPiezasSurtidas)
        Me.pnlTotales.Controls.Add(Me.lblTotalSurtido)
        Me.pnlTotales.Controls.Add(Me.lblPiezasSurtidas)
        Me.pnlTotales.Location = New System.Drawing.Point(4, 361)
        Me.pnlTotales.Name = "pnlTotales"
        Me.pnlTotales.Size = New System.Drawing.Size(1227, 54)
        Me.pnlTotales.TabIndex = 23
        '
        'lblPiezasSurtidas
        '
        Me.lblPiezasSurtidas.AutoSize = True
        Me.lblPiezasSurtidas.Location = New System.Drawing.Point(4, 4)
        Me.lblPiezasSurtidas.Name = "lblPiezasSurtidas"
        Me.lblPiezasSurtidas.Size = New System.Drawing.Size(100, 16)
        Me.lblPiezasSurtidas.TabIndex = 0
        Me.lblPiezasSurtidas.Text = "Piezas Surtidas"
        '
        'lblTotalSurtido
        '
        Me.lblTotalSurtido.AutoSize = True
        Me.lblTotalSurtido.Location = New System.Drawing.Point(142, 4)
        Me.lblTotalSurtido.Name = "lblTotalSurtido"
        Me.lblTotalSurtido.Size = New System.Drawing.Size(83, 16)
        Me.lblTotalSurtido.TabIndex = 1
        Me.lblTotalSurtido.Text = "Total Surtido"
        '
        'tbPiezasSurtidas
        '
        Me.tbPiezasSurtidas.Location = New System.Drawing.Point(3, 27)
        Me.tbPiezasSurtidas.Name = "tbPiezasSurtidas"
        Me.tbPiezasSurtidas.ReadOnly = True
        Me.tbPiezasSurtidas.Size = New System.Drawing.Size(100, 22)
        Me.tbPiezasSurtidas.TabIndex = 2
        Me.tbPiezasSurtidas.TabStop = False
        Me.tbPiezasSurtidas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblVentaEstimada
        '
        Me.lblVentaEstimada.AutoSize = True
        Me.lblVentaEstimada.Location = New System.Drawing.Point(280, 4)
        Me.lblVentaEstimada.Name = "lblVentaEstimada"
        Me.lblVentaEstimada.Size = New System.Drawing.Size(102, 16)
        Me.lblVentaEstimada.TabIndex = 3
        Me.lblVentaEstimada.Text = "Venta Estimada"
        '
        'lblPagado
        '
        Me.lblPagado.AutoSize = True
        Me.lblPagado.Location = New System.Drawing.Point(744, 4)
        Me.lblPagado.Name = "lblPagado"
        Me.lblPagado.Size = New System.Drawing.Size(56, 16)
        Me.lblPagado.TabIndex = 6
        Me.lblPagado.Text = "Pagado"
        '
        'lblACredito
        '
        Me.lblACredito.AutoSize = True
        Me.lblACredito.Location = New System.Drawing.Point(597, 4)
        Me.lblACredito.Name = "lblACredito"
        Me.lblACredito.Size = New System.Drawing.Size(62, 16)
        Me.lblACredito.TabIndex = 5
        Me.lblACredito.Text = "A Credito"
        '
        'lblAnticipo
        '
        Me.lblAnticipo.AutoSize = True
        Me.lblAnticipo.Location = New System.Drawing.Point(443, 4)
        Me.lblAnticipo.Name = "lblAnticipo"
        Me.lblAnticipo.Size = New System.Drawing.Size(55, 16)
        Me.lblAnticipo.TabIndex = 4
        Me.lblAnticipo.Text = "Anticipo"
        '
        'tbTotalSurtido
        '
        Me.tbTotalSurtido.Location = New System.Drawing.Point(109, 27)
        Me.tbTotalSurtido.Name = "tbTotalSurtido"
        Me.tbTotalSurtido.ReadOnly = True
        Me.tbTotalSurtido.Size = New System.Drawing.Size(143, 22)
        Me.tbTotalSurtido.TabIndex = 7
        Me.tbTotalSurtido.TabStop = False
        Me.tbTotalSurtido.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbVentaEstimada
        '
        Me.tbVentaEstimada.Location = New System.Drawing.Point(255, 27)
        Me.tbVentaEstimada.Name = "tbVentaEstimada"
        Me.tbVentaEstimada.ReadOnly = True
        Me.tbVentaEstimada.Size = New System.Drawing.Size(143, 22)
        Me.tbVentaEstimada.TabIndex = 8
        Me.tbVentaEstimada.TabStop = False
        Me.tbVentaEstimada.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbAnticipo
        '
        Me.tbAnticipo.Location = New System.Drawing.Point(404, 27)
        Me.tbAnticipo.Name = "tbAnticipo"
        Me.tbAnticipo.ReadOnly = True
        Me.tbAnticipo.Size = New System.Drawing.Size(143, 22)
        Me.tbAnticipo.TabIndex = 9
        Me.tbAnticipo.TabStop = False
        Me.tbAnticipo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbACredito
        '
        Me.tbACredito.Location = New System.Drawing.Point(553, 27)
        Me.tbACredito.Name = "tbACredito"
        Me.tbACredito.ReadOnly = True
        Me.tbACredito.Size = New System.Drawing.Size(143, 22)
        Me.tbACredito.TabIndex = 10
        Me.tbACredito.TabStop = False
        Me.tbACredito.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbPagado
        '
        Me.tbPagado.Location = New System.Drawing.Point(702, 27)
        Me.tbPagado.Name = "tbPagado"
        Me.tbPagado.ReadOnly = True
        Me.tbPagado.Size = New System.Drawing.Size(143, 22)
        Me.tbPagado.TabIndex = 11
        Me.tbPagado.TabStop = False
        Me.tbPagado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'UcFiltroDivInt1
        '
        Me.UcFiltroDivInt1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcFiltroDivInt1.Location = New System.Drawing.Point(3, 3)
        Me.UcFiltroDivInt1.Name = "UcFiltroDivInt1"
        Me.UcFiltroDivInt1.Size = New System.Drawing.Size(1245, 235)
        Me.UcFiltroDivInt1.TabIndex = 26
        '
        'ucRepAlamacenCompras
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlPaginar)
        Me.Controls.Add(Me.UcFiltroDivInt1)
        Me.Controls.Add(Me.TabControl1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "ucRepAlamacenCompras"
        Me.Size = New System.Drawing.Size(1256, 690)
        Me.pnlPaginar.ResumeLayout(False)
        Me.pnlPaginar.PerformLayout()
        Me.tpReporte.ResumeLayout(False)
        Me.tpInformacion.ResumeLayout(False)
        CType(Me.dgvCompras, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.pnlTotales.ResumeLayout(False)
        Me.pnlTotales.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnAdelante As Button
    Friend WithEvents btnAtras As Button
    Friend WithEvents btnFinal As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents tbPagina As TextBox
    Friend WithEvents btnInicio As Button
    Friend WithEvents tbPaginas As TextBox
    Friend WithEvents pnlPaginar As Panel
    Friend WithEvents tpReporte As TabPage
    Friend WithEvents CrystalReportViewer1 As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents tpInformacion As TabPage
    Friend WithEvents dgvCompras As DataGridView
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents UcFiltroDivInt1 As clsUIFiltros.ucFiltroDivInt
    Friend WithEvents dgvIdCompraE As DataGridViewButtonColumn
    Friend WithEvents dgvProveedor As DataGridViewButtonColumn
    Friend WithEvents dgvProveedorNombre As DataGridViewTextBoxColumn
    Friend WithEvents dgvTipoDeDocumento As DataGridViewTextBoxColumn
    Friend WithEvents dgvFecha As DataGridViewTextBoxColumn
    Friend WithEvents dgvPiezasSurtidas As DataGridViewTextBoxColumn
    Friend WithEvents dgvTotalSurtido As DataGridViewTextBoxColumn
    Friend WithEvents dgvValorVentaL0 As DataGridViewTextBoxColumn
    Friend WithEvents dgvMDP As DataGridViewTextBoxColumn
    Friend WithEvents dgvFDP As DataGridViewTextBoxColumn
    Friend WithEvents dgvMoneda As DataGridViewTextBoxColumn
    Friend WithEvents dgvMonedaDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents dgvTipoCambio As DataGridViewTextBoxColumn
    Friend WithEvents dgvAnticipo As DataGridViewTextBoxColumn
    Friend WithEvents dgvACredito As DataGridViewTextBoxColumn
    Friend WithEvents dgvPagado As DataGridViewTextBoxColumn
    Friend WithEvents pnlTotales As Panel
    Friend WithEvents lblVentaEstimada As Label
    Friend WithEvents tbPiezasSurtidas As TextBox
    Friend WithEvents lblTotalSurtido As Label
    Friend WithEvents lblPiezasSurtidas As Label
    Friend WithEvents tbPagado As TextBox
    Friend WithEvents tbACredito As TextBox
    Friend WithEvents tbAnticipo As TextBox
    Friend WithEvents tbVentaEstimada As TextBox
    Friend WithEvents tbTotalSurtido As TextBox
    Friend WithEvents lblPagado As Label
    Friend WithEvents lblACredito As Label
    Friend WithEvents lblAnticipo As Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucCorteDeCaja
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCorteDeCaja))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tcMovimientos = New System.Windows.Forms.TabControl()
        Me.tpVentas = New System.Windows.Forms.TabPage()
        Me.dgvVentas = New System.Windows.Forms.DataGridView()
        Me.tpAbonos = New System.Windows.Forms.TabPage()
        Me.dgvAbonos = New System.Windows.Forms.DataGridView()
        Me.tpServicios = New System.Windows.Forms.TabPage()
        Me.dgvServicios = New System.Windows.Forms.DataGridView()
        Me.btnCorte = New System.Windows.Forms.Button()
        Me.lblVentasRegistradas = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblTotalTickets = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnCancelaVenta = New System.Windows.Forms.Button()
        Me.btnReimprimeTicket = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblCaja = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbAlmacenNombre = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblAbonosRegistrados = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dtpFecha = New System.Windows.Forms.DateTimePicker()
        Me.btnProcesar = New System.Windows.Forms.Button()
        Me.pnlVentas = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblVentasCanceladas = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblAbonosCancelados = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblServiciosCancelados = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblServiciosRegistrados = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblCreditosCancelados = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblCreditosRegistrados = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.tcTotales = New System.Windows.Forms.TabControl()
        Me.tpTVentas = New System.Windows.Forms.TabPage()
        Me.dgvTotalesVXFDP = New System.Windows.Forms.DataGridView()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.tpTAbonos = New System.Windows.Forms.TabPage()
        Me.dgvTotalesAXFDP = New System.Windows.Forms.DataGridView()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.tpTServicios = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblTotalGeneralMN = New System.Windows.Forms.Label()
        Me.lblTotalServiciosMN = New System.Windows.Forms.Label()
        Me.lblTotalMN = New System.Windows.Forms.Label()
        Me.lblTotalCambioMN = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblTotalPagadoMN = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblTotalGeneral = New System.Windows.Forms.Label()
        Me.lblTotalServicios = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.lblTotalCambio = New System.Windows.Forms.Label()
        Me.lblTotalPagado = New System.Windows.Forms.Label()
        Me.lblVentasRegistradasMN = New System.Windows.Forms.Label()
        Me.lblVentasCanceladasMN = New System.Windows.Forms.Label()
        Me.lblAbonosRegistradosMN = New System.Windows.Forms.Label()
        Me.lblAbonosCanceladosMN = New System.Windows.Forms.Label()
        Me.lblCreditosRegistradosMN = New System.Windows.Forms.Label()
        Me.lblCreditosCanceladosMN = New System.Windows.Forms.Label()
        Me.lblServiciosRegistradosMN = New System.Windows.Forms.Label()
        Me.lblServiciosCanceladosMN = New System.Windows.Forms.Label()
        Me.tcMovimientos.SuspendLayout()
        Me.tpVentas.SuspendLayout()
        CType(Me.dgvVentas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpAbonos.SuspendLayout()
        CType(Me.dgvAbonos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpServicios.SuspendLayout()
        CType(Me.dgvServicios, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlVentas.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.tcTotales.SuspendLayout()
        Me.tpTVentas.SuspendLayout()
        CType(Me.dgvTotalesVXFDP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpTAbonos.SuspendLayout()
        CType(Me.dgvTotalesAXFDP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'tcMovimientos
        '
        Me.tcMovimientos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tcMovimientos.Controls.Add(Me.tpVentas)
        Me.tcMovimientos.Controls.Add(Me.tpAbonos)
        Me.tcMovimientos.Controls.Add(Me.tpServicios)
        Me.tcMovimientos.Location = New System.Drawing.Point(126, 77)
        Me.tcMovimientos.Name = "tcMovimientos"
        Me.tcMovimientos.SelectedIndex = 0
        Me.tcMovimientos.Size = New System.Drawing.Size(1022, 221)
        Me.tcMovimientos.TabIndex = 7
        '
        'tpVentas
        '
        Me.tpVentas.Controls.Add(Me.dgvVentas)
        Me.tpVentas.Location = New System.Drawing.Point(4, 22)
        Me.tpVentas.Name = "tpVentas"
        Me.tpVentas.Padding = New System.Windows.Forms.Padding(3)
        Me.tpVentas.Size = New System.Drawing.Size(1014, 195)
        Me.tpVentas.TabIndex = 0
        Me.tpVentas.Text = "Ventas"
        Me.tpVentas.UseVisualStyleBackColor = True
        '
        'dgvVentas
        '
        Me.dgvVentas.AllowUserToAddRows = False
        Me.dgvVentas.AllowUserToDeleteRows = False
        Me.dgvVentas.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.White
        Me.dgvVentas.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvVentas.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvVentas.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvVentas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvVentas.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvVentas.Location = New System.Drawing.Point(3, 3)
        Me.dgvVentas.Name = "dgvVentas"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.Turquoise
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvVentas.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.LightBlue
        Me.dgvVentas.RowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvVentas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvVentas.Size = New System.Drawing.Size(1008, 189)
        Me.dgvVentas.TabIndex = 0
        '
        'tpAbonos
        '
        Me.tpAbonos.Controls.Add(Me.dgvAbonos)
        Me.tpAbonos.Location = New System.Drawing.Point(4, 22)
        Me.tpAbonos.Name = "tpAbonos"
        Me.tpAbonos.Padding = New System.Windows.Forms.Padding(3)
        Me.tpAbonos.Size = New System.Drawing.Size(1014, 195)
        Me.tpAbonos.TabIndex = 1
        Me.tpAbonos.Text = "Abonos"
        Me.tpAbonos.UseVisualStyleBackColor = True
        '
        'dgvAbonos
        '
        Me.dgvAbonos.AllowUserToAddRows = False
        Me.dgvAbonos.AllowUserToDeleteRows = False
        Me.dgvAbonos.AllowUserToResizeRows = False
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.White
        Me.dgvAbonos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvAbonos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvAbonos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvAbonos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvAbonos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvAbonos.Location = New System.Drawing.Point(3, 3)
        Me.dgvAbonos.Name = "dgvAbonos"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.Turquoise
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvAbonos.RowHeadersDefaultCellStyle = DataGridViewCellStyle11
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.LightBlue
        Me.dgvAbonos.RowsDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvAbonos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvAbonos.Size = New System.Drawing.Size(1008, 189)
        Me.dgvAbonos.TabIndex = 10
        '
        'tpServicios
        '
        Me.tpServicios.Controls.Add(Me.dgvServicios)
        Me.tpServicios.Location = New System.Drawing.Point(4, 22)
        Me.tpServicios.Name = "tpServicios"
        Me.tpServicios.Size = New System.Drawing.Size(1014, 195)
        Me.tpServicios.TabIndex = 2
        Me.tpServicios.Text = "Servicios"
        Me.tpServicios.UseVisualStyleBackColor = True
        '
        'dgvServicios
        '
        Me.dgvServicios.AllowUserToAddRows = False
        Me.dgvServicios.AllowUserToDeleteRows = False
        Me.dgvServicios.AllowUserToResizeRows = False
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.White
        Me.dgvServicios.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvServicios.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvServicios.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvServicios.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvServicios.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvServicios.Location = New System.Drawing.Point(0, 0)
        Me.dgvServicios.Name = "dgvServicios"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.Turquoise
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvServicios.RowHeadersDefaultCellStyle = DataGridViewCellStyle14
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.LightBlue
        Me.dgvServicios.RowsDefaultCellStyle = DataGridViewCellStyle15
        Me.dgvServicios.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvServicios.Size = New System.Drawing.Size(1014, 195)
        Me.dgvServicios.TabIndex = 11
        '
        'btnCorte
        '
        Me.btnCorte.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCorte.BackgroundImage = CType(resources.GetObject("btnCorte.BackgroundImage"), System.Drawing.Image)
        Me.btnCorte.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnCorte.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCorte.Location = New System.Drawing.Point(7, 511)
        Me.btnCorte.Name = "btnCorte"
        Me.btnCorte.Size = New System.Drawing.Size(78, 70)
        Me.btnCorte.TabIndex = 15
        Me.btnCorte.Text = "Corte"
        Me.btnCorte.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCorte.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnCorte.UseVisualStyleBackColor = True
        '
        'lblVentasRegistradas
        '
        Me.lblVentasRegistradas.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblVentasRegistradas.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVentasRegistradas.Location = New System.Drawing.Point(70, 27)
        Me.lblVentasRegistradas.Name = "lblVentasRegistradas"
        Me.lblVentasRegistradas.Size = New System.Drawing.Size(120, 20)
        Me.lblVentasRegistradas.TabIndex = 2
        Me.lblVentasRegistradas.Text = "0"
        Me.lblVentasRegistradas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(53, 2)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(79, 20)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "VENTAS"
        '
        'lblTotalTickets
        '
        Me.lblTotalTickets.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotalTickets.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalTickets.ForeColor = System.Drawing.Color.Blue
        Me.lblTotalTickets.Location = New System.Drawing.Point(7, 273)
        Me.lblTotalTickets.Name = "lblTotalTickets"
        Me.lblTotalTickets.Size = New System.Drawing.Size(111, 21)
        Me.lblTotalTickets.TabIndex = 11
        Me.lblTotalTickets.Text = "0"
        Me.lblTotalTickets.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 253)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 20)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Total Tickets"
        '
        'btnCancelaVenta
        '
        Me.btnCancelaVenta.BackgroundImage = CType(resources.GetObject("btnCancelaVenta.BackgroundImage"), System.Drawing.Image)
        Me.btnCancelaVenta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnCancelaVenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelaVenta.Location = New System.Drawing.Point(7, 176)
        Me.btnCancelaVenta.Name = "btnCancelaVenta"
        Me.btnCancelaVenta.Size = New System.Drawing.Size(111, 74)
        Me.btnCancelaVenta.TabIndex = 9
        Me.btnCancelaVenta.Text = "Cancela"
        Me.btnCancelaVenta.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCancelaVenta.UseVisualStyleBackColor = True
        '
        'btnReimprimeTicket
        '
        Me.btnReimprimeTicket.BackgroundImage = CType(resources.GetObject("btnReimprimeTicket.BackgroundImage"), System.Drawing.Image)
        Me.btnReimprimeTicket.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnReimprimeTicket.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReimprimeTicket.Location = New System.Drawing.Point(7, 96)
        Me.btnReimprimeTicket.Name = "btnReimprimeTicket"
        Me.btnReimprimeTicket.Size = New System.Drawing.Size(111, 74)
        Me.btnReimprimeTicket.TabIndex = 8
        Me.btnReimprimeTicket.Text = "Reimprime"
        Me.btnReimprimeTicket.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnReimprimeTicket.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(189, 33)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(122, 19)
        Me.Label20.TabIndex = 3
        Me.Label20.Text = "Fecha de Corte"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCaja
        '
        Me.lblCaja.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCaja.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaja.ForeColor = System.Drawing.Color.Red
        Me.lblCaja.Location = New System.Drawing.Point(126, 53)
        Me.lblCaja.Name = "lblCaja"
        Me.lblCaja.Size = New System.Drawing.Size(57, 21)
        Me.lblCaja.TabIndex = 4
        Me.lblCaja.Text = "0"
        Me.lblCaja.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(126, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 20)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Caja"
        '
        'tbAlmacenNombre
        '
        Me.tbAlmacenNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbAlmacenNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbAlmacenNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAlmacenNombre.Location = New System.Drawing.Point(126, 3)
        Me.tbAlmacenNombre.Name = "tbAlmacenNombre"
        Me.tbAlmacenNombre.ReadOnly = True
        Me.tbAlmacenNombre.Size = New System.Drawing.Size(1022, 26)
        Me.tbAlmacenNombre.TabIndex = 1
        Me.tbAlmacenNombre.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(7, 5)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(78, 20)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Almacen"
        '
        'lblAbonosRegistrados
        '
        Me.lblAbonosRegistrados.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAbonosRegistrados.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAbonosRegistrados.ForeColor = System.Drawing.Color.Black
        Me.lblAbonosRegistrados.Location = New System.Drawing.Point(70, 28)
        Me.lblAbonosRegistrados.Name = "lblAbonosRegistrados"
        Me.lblAbonosRegistrados.Size = New System.Drawing.Size(120, 20)
        Me.lblAbonosRegistrados.TabIndex = 2
        Me.lblAbonosRegistrados.Text = "0"
        Me.lblAbonosRegistrados.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(57, 2)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 20)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "ABONOS"
        '
        'dtpFecha
        '
        Me.dtpFecha.CustomFormat = "yyyy/MM/dd"
        Me.dtpFecha.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFecha.Location = New System.Drawing.Point(189, 55)
        Me.dtpFecha.Name = "dtpFecha"
        Me.dtpFecha.Size = New System.Drawing.Size(122, 20)
        Me.dtpFecha.TabIndex = 5
        '
        'btnProcesar
        '
        Me.btnProcesar.BackColor = System.Drawing.Color.Transparent
        Me.btnProcesar.BackgroundImage = CType(resources.GetObject("btnProcesar.BackgroundImage"), System.Drawing.Image)
        Me.btnProcesar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnProcesar.Location = New System.Drawing.Point(315, 32)
        Me.btnProcesar.Name = "btnProcesar"
        Me.btnProcesar.Size = New System.Drawing.Size(48, 43)
        Me.btnProcesar.TabIndex = 6
        Me.btnProcesar.Text = "Buscar"
        Me.btnProcesar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnProcesar.UseVisualStyleBackColor = False
        '
        'pnlVentas
        '
        Me.pnlVentas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlVentas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlVentas.Controls.Add(Me.lblVentasCanceladasMN)
        Me.pnlVentas.Controls.Add(Me.lblVentasRegistradasMN)
        Me.pnlVentas.Controls.Add(Me.Label5)
        Me.pnlVentas.Controls.Add(Me.lblVentasCanceladas)
        Me.pnlVentas.Controls.Add(Me.Label2)
        Me.pnlVentas.Controls.Add(Me.Label6)
        Me.pnlVentas.Controls.Add(Me.lblVentasRegistradas)
        Me.pnlVentas.Location = New System.Drawing.Point(133, 299)
        Me.pnlVentas.Name = "pnlVentas"
        Me.pnlVentas.Size = New System.Drawing.Size(198, 79)
        Me.pnlVentas.TabIndex = 12
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 55)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Canceladas"
        '
        'lblVentasCanceladas
        '
        Me.lblVentasCanceladas.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblVentasCanceladas.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVentasCanceladas.Location = New System.Drawing.Point(70, 51)
        Me.lblVentasCanceladas.Name = "lblVentasCanceladas"
        Me.lblVentasCanceladas.Size = New System.Drawing.Size(120, 20)
        Me.lblVentasCanceladas.TabIndex = 4
        Me.lblVentasCanceladas.Text = "0"
        Me.lblVentasCanceladas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Registradas"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblAbonosCanceladosMN)
        Me.Panel1.Controls.Add(Me.lblAbonosRegistradosMN)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.lblAbonosCancelados)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.lblAbonosRegistrados)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Location = New System.Drawing.Point(337, 299)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(198, 79)
        Me.Panel1.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 56)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(63, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Cancelados"
        '
        'lblAbonosCancelados
        '
        Me.lblAbonosCancelados.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAbonosCancelados.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAbonosCancelados.Location = New System.Drawing.Point(70, 52)
        Me.lblAbonosCancelados.Name = "lblAbonosCancelados"
        Me.lblAbonosCancelados.Size = New System.Drawing.Size(120, 20)
        Me.lblAbonosCancelados.TabIndex = 4
        Me.lblAbonosCancelados.Text = "0"
        Me.lblAbonosCancelados.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 32)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(63, 13)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Registrados"
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.lblServiciosCanceladosMN)
        Me.Panel3.Controls.Add(Me.lblServiciosRegistradosMN)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.lblServiciosCancelados)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.lblServiciosRegistrados)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Location = New System.Drawing.Point(745, 299)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(198, 79)
        Me.Panel3.TabIndex = 15
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 56)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(63, 13)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Cancelados"
        '
        'lblServiciosCancelados
        '
        Me.lblServiciosCancelados.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblServiciosCancelados.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServiciosCancelados.ForeColor = System.Drawing.Color.DarkRed
        Me.lblServiciosCancelados.Location = New System.Drawing.Point(70, 52)
        Me.lblServiciosCancelados.Name = "lblServiciosCancelados"
        Me.lblServiciosCancelados.Size = New System.Drawing.Size(120, 20)
        Me.lblServiciosCancelados.TabIndex = 4
        Me.lblServiciosCancelados.Text = "0"
        Me.lblServiciosCancelados.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 32)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(63, 13)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Registrados"
        '
        'lblServiciosRegistrados
        '
        Me.lblServiciosRegistrados.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblServiciosRegistrados.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServiciosRegistrados.ForeColor = System.Drawing.Color.DarkRed
        Me.lblServiciosRegistrados.Location = New System.Drawing.Point(70, 28)
        Me.lblServiciosRegistrados.Name = "lblServiciosRegistrados"
        Me.lblServiciosRegistrados.Size = New System.Drawing.Size(120, 20)
        Me.lblServiciosRegistrados.TabIndex = 2
        Me.lblServiciosRegistrados.Text = "0"
        Me.lblServiciosRegistrados.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(49, 2)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(107, 20)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "SERVICIOS"
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.lblCreditosCanceladosMN)
        Me.Panel4.Controls.Add(Me.lblCreditosRegistradosMN)
        Me.Panel4.Controls.Add(Me.Label11)
        Me.Panel4.Controls.Add(Me.lblCreditosCancelados)
        Me.Panel4.Controls.Add(Me.Label21)
        Me.Panel4.Controls.Add(Me.lblCreditosRegistrados)
        Me.Panel4.Controls.Add(Me.Label25)
        Me.Panel4.Location = New System.Drawing.Point(540, 299)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(198, 79)
        Me.Panel4.TabIndex = 16
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 56)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(63, 13)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Cancelados"
        '
        'lblCreditosCancelados
        '
        Me.lblCreditosCancelados.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCreditosCancelados.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreditosCancelados.ForeColor = System.Drawing.Color.DarkRed
        Me.lblCreditosCancelados.Location = New System.Drawing.Point(70, 52)
        Me.lblCreditosCancelados.Name = "lblCreditosCancelados"
        Me.lblCreditosCancelados.Size = New System.Drawing.Size(120, 20)
        Me.lblCreditosCancelados.TabIndex = 4
        Me.lblCreditosCancelados.Text = "0"
        Me.lblCreditosCancelados.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(3, 32)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(63, 13)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "Registrados"
        '
        'lblCreditosRegistrados
        '
        Me.lblCreditosRegistrados.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCreditosRegistrados.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreditosRegistrados.ForeColor = System.Drawing.Color.DarkRed
        Me.lblCreditosRegistrados.Location = New System.Drawing.Point(70, 28)
        Me.lblCreditosRegistrados.Name = "lblCreditosRegistrados"
        Me.lblCreditosRegistrados.Size = New System.Drawing.Size(120, 20)
        Me.lblCreditosRegistrados.TabIndex = 2
        Me.lblCreditosRegistrados.Text = "0"
        Me.lblCreditosRegistrados.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(45, 2)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(105, 20)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "A CREDITO"
        '
        'tcTotales
        '
        Me.tcTotales.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tcTotales.Controls.Add(Me.tpTVentas)
        Me.tcTotales.Controls.Add(Me.tpTAbonos)
        Me.tcTotales.Controls.Add(Me.tpTServicios)
        Me.tcTotales.Location = New System.Drawing.Point(126, 384)
        Me.tcTotales.Name = "tcTotales"
        Me.tcTotales.SelectedIndex = 0
        Me.tcTotales.Size = New System.Drawing.Size(1022, 135)
        Me.tcTotales.TabIndex = 18
        '
        'tpTVentas
        '
        Me.tpTVentas.Controls.Add(Me.dgvTotalesVXFDP)
        Me.tpTVentas.Controls.Add(Me.Label23)
        Me.tpTVentas.Location = New System.Drawing.Point(4, 22)
        Me.tpTVentas.Name = "tpTVentas"
        Me.tpTVentas.Padding = New System.Windows.Forms.Padding(3)
        Me.tpTVentas.Size = New System.Drawing.Size(1014, 109)
        Me.tpTVentas.TabIndex = 0
        Me.tpTVentas.Text = "Ventas"
        Me.tpTVentas.UseVisualStyleBackColor = True
        '
        'dgvTotalesVXFDP
        '
        Me.dgvTotalesVXFDP.AllowUserToAddRows = False
        Me.dgvTotalesVXFDP.AllowUserToDeleteRows = False
        Me.dgvTotalesVXFDP.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgvTotalesVXFDP.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvTotalesVXFDP.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvTotalesVXFDP.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvTotalesVXFDP.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvTotalesVXFDP.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvTotalesVXFDP.Location = New System.Drawing.Point(4, 27)
        Me.dgvTotalesVXFDP.Name = "dgvTotalesVXFDP"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Turquoise
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTotalesVXFDP.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvTotalesVXFDP.RowHeadersVisible = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.LightBlue
        Me.dgvTotalesVXFDP.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvTotalesVXFDP.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTotalesVXFDP.Size = New System.Drawing.Size(1007, 76)
        Me.dgvTotalesVXFDP.TabIndex = 4
        '
        'Label23
        '
        Me.Label23.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label23.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(4, 5)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(1007, 19)
        Me.Label23.TabIndex = 3
        Me.Label23.Text = "TOTAL VENTA"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tpTAbonos
        '
        Me.tpTAbonos.Controls.Add(Me.dgvTotalesAXFDP)
        Me.tpTAbonos.Controls.Add(Me.Label29)
        Me.tpTAbonos.Location = New System.Drawing.Point(4, 22)
        Me.tpTAbonos.Name = "tpTAbonos"
        Me.tpTAbonos.Padding = New System.Windows.Forms.Padding(3)
        Me.tpTAbonos.Size = New System.Drawing.Size(1014, 109)
        Me.tpTAbonos.TabIndex = 1
        Me.tpTAbonos.Text = "Abonos"
        Me.tpTAbonos.UseVisualStyleBackColor = True
        '
        'dgvTotalesAXFDP
        '
        Me.dgvTotalesAXFDP.AllowUserToAddRows = False
        Me.dgvTotalesAXFDP.AllowUserToDeleteRows = False
        Me.dgvTotalesAXFDP.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.White
        Me.dgvTotalesAXFDP.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvTotalesAXFDP.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvTotalesAXFDP.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvTotalesAXFDP.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvTotalesAXFDP.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvTotalesAXFDP.Location = New System.Drawing.Point(4, 27)
        Me.dgvTotalesAXFDP.Name = "dgvTotalesAXFDP"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Turquoise
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTotalesAXFDP.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvTotalesAXFDP.RowHeadersVisible = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.LightBlue
        Me.dgvTotalesAXFDP.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvTotalesAXFDP.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTotalesAXFDP.Size = New System.Drawing.Size(1007, 76)
        Me.dgvTotalesAXFDP.TabIndex = 6
        '
        'Label29
        '
        Me.Label29.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label29.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Location = New System.Drawing.Point(4, 5)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(1007, 19)
        Me.Label29.TabIndex = 5
        Me.Label29.Text = "TOTAL ABONOS"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tpTServicios
        '
        Me.tpTServicios.Location = New System.Drawing.Point(4, 22)
        Me.tpTServicios.Name = "tpTServicios"
        Me.tpTServicios.Size = New System.Drawing.Size(1014, 109)
        Me.tpTServicios.TabIndex = 2
        Me.tpTServicios.Text = "Servicios"
        Me.tpTServicios.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.lblTotalGeneralMN)
        Me.Panel2.Controls.Add(Me.lblTotalServiciosMN)
        Me.Panel2.Controls.Add(Me.lblTotalMN)
        Me.Panel2.Controls.Add(Me.lblTotalCambioMN)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.lblTotalGeneral)
        Me.Panel2.Controls.Add(Me.lblTotalServicios)
        Me.Panel2.Controls.Add(Me.lblTotal)
        Me.Panel2.Controls.Add(Me.lblTotalCambio)
        Me.Panel2.Controls.Add(Me.lblTotalPagadoMN)
        Me.Panel2.Controls.Add(Me.lblTotalPagado)
        Me.Panel2.Location = New System.Drawing.Point(133, 525)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(635, 56)
        Me.Panel2.TabIndex = 5
        '
        'lblTotalGeneralMN
        '
        Me.lblTotalGeneralMN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotalGeneralMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalGeneralMN.Location = New System.Drawing.Point(515, 27)
        Me.lblTotalGeneralMN.Name = "lblTotalGeneralMN"
        Me.lblTotalGeneralMN.Size = New System.Drawing.Size(100, 20)
        Me.lblTotalGeneralMN.TabIndex = 15
        Me.lblTotalGeneralMN.Text = "0"
        Me.lblTotalGeneralMN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalServiciosMN
        '
        Me.lblTotalServiciosMN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotalServiciosMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalServiciosMN.Location = New System.Drawing.Point(365, 27)
        Me.lblTotalServiciosMN.Name = "lblTotalServiciosMN"
        Me.lblTotalServiciosMN.Size = New System.Drawing.Size(100, 20)
        Me.lblTotalServiciosMN.TabIndex = 12
        Me.lblTotalServiciosMN.Text = "0"
        Me.lblTotalServiciosMN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalMN
        '
        Me.lblTotalMN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotalMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalMN.Location = New System.Drawing.Point(240, 27)
        Me.lblTotalMN.Name = "lblTotalMN"
        Me.lblTotalMN.Size = New System.Drawing.Size(100, 20)
        Me.lblTotalMN.TabIndex = 9
        Me.lblTotalMN.Text = "0"
        Me.lblTotalMN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalCambioMN
        '
        Me.lblTotalCambioMN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotalCambioMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalCambioMN.Location = New System.Drawing.Point(138, 27)
        Me.lblTotalCambioMN.Name = "lblTotalCambioMN"
        Me.lblTotalCambioMN.Size = New System.Drawing.Size(100, 20)
        Me.lblTotalCambioMN.TabIndex = 6
        Me.lblTotalCambioMN.Text = "0"
        Me.lblTotalCambioMN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 31)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(30, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "M.N."
        '
        'lblTotalPagadoMN
        '
        Me.lblTotalPagadoMN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotalPagadoMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalPagadoMN.Location = New System.Drawing.Point(35, 27)
        Me.lblTotalPagadoMN.Name = "lblTotalPagadoMN"
        Me.lblTotalPagadoMN.Size = New System.Drawing.Size(100, 20)
        Me.lblTotalPagadoMN.TabIndex = 2
        Me.lblTotalPagadoMN.Text = "0"
        Me.lblTotalPagadoMN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(517, 5)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(96, 13)
        Me.Label24.TabIndex = 13
        Me.Label24.Text = "TOTAL GENERAL"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(385, 5)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(64, 13)
        Me.Label18.TabIndex = 10
        Me.Label18.Text = "SERVICIOS"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(273, 5)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(42, 13)
        Me.Label17.TabIndex = 7
        Me.Label17.Text = "TOTAL"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(171, 5)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(48, 13)
        Me.Label19.TabIndex = 4
        Me.Label19.Text = "CAMBIO"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(68, 5)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(52, 13)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "PAGADO"
        '
        'lblTotalGeneral
        '
        Me.lblTotalGeneral.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotalGeneral.Enabled = False
        Me.lblTotalGeneral.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalGeneral.Location = New System.Drawing.Point(515, 27)
        Me.lblTotalGeneral.Name = "lblTotalGeneral"
        Me.lblTotalGeneral.Size = New System.Drawing.Size(100, 20)
        Me.lblTotalGeneral.TabIndex = 14
        Me.lblTotalGeneral.Text = "0"
        Me.lblTotalGeneral.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTotalGeneral.Visible = False
        '
        'lblTotalServicios
        '
        Me.lblTotalServicios.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotalServicios.Enabled = False
        Me.lblTotalServicios.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalServicios.Location = New System.Drawing.Point(365, 27)
        Me.lblTotalServicios.Name = "lblTotalServicios"
        Me.lblTotalServicios.Size = New System.Drawing.Size(100, 20)
        Me.lblTotalServicios.TabIndex = 11
        Me.lblTotalServicios.Text = "0"
        Me.lblTotalServicios.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTotalServicios.Visible = False
        '
        'lblTotal
        '
        Me.lblTotal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotal.Enabled = False
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(240, 27)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(100, 20)
        Me.lblTotal.TabIndex = 8
        Me.lblTotal.Text = "0"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTotal.Visible = False
        '
        'lblTotalCambio
        '
        Me.lblTotalCambio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotalCambio.Enabled = False
        Me.lblTotalCambio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalCambio.Location = New System.Drawing.Point(138, 27)
        Me.lblTotalCambio.Name = "lblTotalCambio"
        Me.lblTotalCambio.Size = New System.Drawing.Size(100, 20)
        Me.lblTotalCambio.TabIndex = 5
        Me.lblTotalCambio.Text = "0"
        Me.lblTotalCambio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTotalCambio.Visible = False
        '
        'lblTotalPagado
        '
        Me.lblTotalPagado.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotalPagado.Enabled = False
        Me.lblTotalPagado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalPagado.Location = New System.Drawing.Point(35, 27)
        Me.lblTotalPagado.Name = "lblTotalPagado"
        Me.lblTotalPagado.Size = New System.Drawing.Size(100, 20)
        Me.lblTotalPagado.TabIndex = 1
        Me.lblTotalPagado.Text = "0"
        Me.lblTotalPagado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTotalPagado.Visible = False
        '
        'lblVentasRegistradasMN
        '
        Me.lblVentasRegistradasMN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblVentasRegistradasMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVentasRegistradasMN.Location = New System.Drawing.Point(69, 27)
        Me.lblVentasRegistradasMN.Name = "lblVentasRegistradasMN"
        Me.lblVentasRegistradasMN.Size = New System.Drawing.Size(120, 20)
        Me.lblVentasRegistradasMN.TabIndex = 5
        Me.lblVentasRegistradasMN.Text = "0"
        Me.lblVentasRegistradasMN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVentasCanceladasMN
        '
        Me.lblVentasCanceladasMN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblVentasCanceladasMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVentasCanceladasMN.Location = New System.Drawing.Point(70, 51)
        Me.lblVentasCanceladasMN.Name = "lblVentasCanceladasMN"
        Me.lblVentasCanceladasMN.Size = New System.Drawing.Size(120, 20)
        Me.lblVentasCanceladasMN.TabIndex = 6
        Me.lblVentasCanceladasMN.Text = "0"
        Me.lblVentasCanceladasMN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAbonosRegistradosMN
        '
        Me.lblAbonosRegistradosMN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAbonosRegistradosMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAbonosRegistradosMN.ForeColor = System.Drawing.Color.Black
        Me.lblAbonosRegistradosMN.Location = New System.Drawing.Point(70, 28)
        Me.lblAbonosRegistradosMN.Name = "lblAbonosRegistradosMN"
        Me.lblAbonosRegistradosMN.Size = New System.Drawing.Size(120, 20)
        Me.lblAbonosRegistradosMN.TabIndex = 5
        Me.lblAbonosRegistradosMN.Text = "0"
        Me.lblAbonosRegistradosMN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAbonosCanceladosMN
        '
        Me.lblAbonosCanceladosMN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAbonosCanceladosMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAbonosCanceladosMN.Location = New System.Drawing.Point(70, 50)
        Me.lblAbonosCanceladosMN.Name = "lblAbonosCanceladosMN"
        Me.lblAbonosCanceladosMN.Size = New System.Drawing.Size(120, 20)
        Me.lblAbonosCanceladosMN.TabIndex = 6
        Me.lblAbonosCanceladosMN.Text = "0"
        Me.lblAbonosCanceladosMN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCreditosRegistradosMN
        '
        Me.lblCreditosRegistradosMN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCreditosRegistradosMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreditosRegistradosMN.ForeColor = System.Drawing.Color.DarkRed
        Me.lblCreditosRegistradosMN.Location = New System.Drawing.Point(70, 28)
        Me.lblCreditosRegistradosMN.Name = "lblCreditosRegistradosMN"
        Me.lblCreditosRegistradosMN.Size = New System.Drawing.Size(120, 20)
        Me.lblCreditosRegistradosMN.TabIndex = 5
        Me.lblCreditosRegistradosMN.Text = "0"
        Me.lblCreditosRegistradosMN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCreditosCanceladosMN
        '
        Me.lblCreditosCanceladosMN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCreditosCanceladosMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreditosCanceladosMN.ForeColor = System.Drawing.Color.DarkRed
        Me.lblCreditosCanceladosMN.Location = New System.Drawing.Point(70, 52)
        Me.lblCreditosCanceladosMN.Name = "lblCreditosCanceladosMN"
        Me.lblCreditosCanceladosMN.Size = New System.Drawing.Size(120, 20)
        Me.lblCreditosCanceladosMN.TabIndex = 6
        Me.lblCreditosCanceladosMN.Text = "0"
        Me.lblCreditosCanceladosMN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblServiciosRegistradosMN
        '
        Me.lblServiciosRegistradosMN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblServiciosRegistradosMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServiciosRegistradosMN.ForeColor = System.Drawing.Color.DarkRed
        Me.lblServiciosRegistradosMN.Location = New System.Drawing.Point(70, 28)
        Me.lblServiciosRegistradosMN.Name = "lblServiciosRegistradosMN"
        Me.lblServiciosRegistradosMN.Size = New System.Drawing.Size(120, 20)
        Me.lblServiciosRegistradosMN.TabIndex = 5
        Me.lblServiciosRegistradosMN.Text = "0"
        Me.lblServiciosRegistradosMN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblServiciosCanceladosMN
        '
        Me.lblServiciosCanceladosMN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblServiciosCanceladosMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServiciosCanceladosMN.ForeColor = System.Drawing.Color.DarkRed
        Me.lblServiciosCanceladosMN.Location = New System.Drawing.Point(70, 52)
        Me.lblServiciosCanceladosMN.Name = "lblServiciosCanceladosMN"
        Me.lblServiciosCanceladosMN.Size = New System.Drawing.Size(120, 20)
        Me.lblServiciosCanceladosMN.TabIndex = 6
        Me.lblServiciosCanceladosMN.Text = "0"
        Me.lblServiciosCanceladosMN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ucCorteDeCaja
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.tcTotales)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlVentas)
        Me.Controls.Add(Me.btnCorte)
        Me.Controls.Add(Me.btnProcesar)
        Me.Controls.Add(Me.dtpFecha)
        Me.Controls.Add(Me.tbAlmacenNombre)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.lblTotalTickets)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnCancelaVenta)
        Me.Controls.Add(Me.btnReimprimeTicket)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.lblCaja)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tcMovimientos)
        Me.Name = "ucCorteDeCaja"
        Me.Size = New System.Drawing.Size(1151, 585)
        Me.tcMovimientos.ResumeLayout(False)
        Me.tpVentas.ResumeLayout(False)
        CType(Me.dgvVentas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpAbonos.ResumeLayout(False)
        CType(Me.dgvAbonos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpServicios.ResumeLayout(False)
        CType(Me.dgvServicios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlVentas.ResumeLayout(False)
        Me.pnlVentas.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.tcTotales.ResumeLayout(False)
        Me.tpTVentas.ResumeLayout(False)
        CType(Me.dgvTotalesVXFDP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpTAbonos.ResumeLayout(False)
        CType(Me.dgvTotalesAXFDP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tcMovimientos As TabControl
    Friend WithEvents tpVentas As TabPage
    Friend WithEvents dgvVentas As DataGridView
    Friend WithEvents tpAbonos As TabPage
    Friend WithEvents dgvAbonos As DataGridView
    Friend WithEvents lblVentasRegistradas As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents btnCorte As Button
    Friend WithEvents lblTotalTickets As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents btnCancelaVenta As Button
    Friend WithEvents btnReimprimeTicket As Button
    Friend WithEvents Label20 As Label
    Friend WithEvents lblCaja As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents tbAlmacenNombre As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents lblAbonosRegistrados As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents tpServicios As TabPage
    Friend WithEvents dgvServicios As DataGridView
    Friend WithEvents dtpFecha As DateTimePicker
    Friend WithEvents btnProcesar As Button
    Friend WithEvents pnlVentas As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents lblVentasCanceladas As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label8 As Label
    Friend WithEvents lblAbonosCancelados As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label9 As Label
    Friend WithEvents lblServiciosCancelados As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents lblServiciosRegistrados As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Label11 As Label
    Friend WithEvents lblCreditosCancelados As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents lblCreditosRegistrados As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents tcTotales As TabControl
    Friend WithEvents tpTVentas As TabPage
    Friend WithEvents Panel2 As Panel
    Friend WithEvents lblTotalGeneralMN As Label
    Friend WithEvents lblTotalServiciosMN As Label
    Friend WithEvents lblTotalMN As Label
    Friend WithEvents lblTotalCambioMN As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents lblTotalPagadoMN As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents lblTotalGeneral As Label
    Friend WithEvents lblTotalServicios As Label
    Friend WithEvents lblTotal As Label
    Friend WithEvents lblTotalCambio As Label
    Friend WithEvents lblTotalPagado As Label
    Friend WithEvents dgvTotalesVXFDP As DataGridView
    Friend WithEvents Label23 As Label
    Friend WithEvents tpTAbonos As TabPage
    Friend WithEvents tpTServicios As TabPage
    Friend WithEvents dgvTotalesAXFDP As DataGridView
    Friend WithEvents Label29 As Label
    Friend WithEvents lblVentasRegistradasMN As Label
    Friend WithEvents lblVentasCanceladasMN As Label
    Friend WithEvents lblAbonosCanceladosMN As Label
    Friend WithEvents lblAbonosRegistradosMN As Label
    Friend WithEvents lblServiciosCanceladosMN As Label
    Friend WithEvents lblServiciosRegistradosMN As Label
    Friend WithEvents lblCreditosCanceladosMN As Label
    Friend WithEvents lblCreditosRegistradosMN As Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucEstructuras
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucEstructuras))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.btnEliminar = New System.Windows.Forms.Button()
        Me.btnModificar = New System.Windows.Forms.Button()
        Me.btnAgregar = New System.Windows.Forms.Button()
        Me.lblN5 = New System.Windows.Forms.Label()
        Me.lblN4 = New System.Windows.Forms.Label()
        Me.lblN3 = New System.Windows.Forms.Label()
        Me.lblN2 = New System.Windows.Forms.Label()
        Me.lblN1 = New System.Windows.Forms.Label()
        Me.lblRN5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblRN4 = New System.Windows.Forms.Label()
        Me.tcConfiguracion = New System.Windows.Forms.TabControl()
        Me.tpHistorial = New System.Windows.Forms.TabPage()
        Me.lblMensaje = New System.Windows.Forms.Label()
        Me.dgvHistorial = New System.Windows.Forms.DataGridView()
        Me.dgvId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvUso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvNivel1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvNivel2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvNivel3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvNivel4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvNivel5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvNivel6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvUtilizar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.tpInstrucciones = New System.Windows.Forms.TabPage()
        Me.pnlInstrucciones = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblRN3 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.lblRN2 = New System.Windows.Forms.Label()
        Me.lblRN1 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblRN6 = New System.Windows.Forms.Label()
        Me.lblDscN6 = New System.Windows.Forms.Label()
        Me.lblDscN5 = New System.Windows.Forms.Label()
        Me.lblDscN4 = New System.Windows.Forms.Label()
        Me.lblDscN3 = New System.Windows.Forms.Label()
        Me.lblDscN2 = New System.Windows.Forms.Label()
        Me.lblDscN1 = New System.Windows.Forms.Label()
        Me.tcConfiguracion.SuspendLayout()
        Me.tpHistorial.SuspendLayout()
        CType(Me.dgvHistorial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpInstrucciones.SuspendLayout()
        Me.pnlInstrucciones.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnConsultar
        '
        Me.btnConsultar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnConsultar.BackgroundImage = CType(resources.GetObject("btnConsultar.BackgroundImage"), System.Drawing.Image)
        Me.btnConsultar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnConsultar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConsultar.Location = New System.Drawing.Point(147, 352)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Size = New System.Drawing.Size(69, 55)
        Me.btnConsultar.TabIndex = 15
        Me.btnConsultar.Text = "&Consultar"
        Me.btnConsultar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnConsultar.UseVisualStyleBackColor = True
        '
        'btnEliminar
        '
        Me.btnEliminar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEliminar.BackgroundImage = CType(resources.GetObject("btnEliminar.BackgroundImage"), System.Drawing.Image)
        Me.btnEliminar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnEliminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEliminar.Location = New System.Drawing.Point(217, 352)
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(69, 55)
        Me.btnEliminar.TabIndex = 16
        Me.btnEliminar.Text = "Borrar"
        Me.btnEliminar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEliminar.UseVisualStyleBackColor = True
        '
        'btnModificar
        '
        Me.btnModificar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnModificar.BackgroundImage = CType(resources.GetObject("btnModificar.BackgroundImage"), System.Drawing.Image)
        Me.btnModificar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnModificar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModificar.Location = New System.Drawing.Point(78, 352)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(69, 55)
        Me.btnModificar.TabIndex = 14
        Me.btnModificar.Text = "&Modifica"
        Me.btnModificar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnModificar.UseVisualStyleBackColor = True
        '
        'btnAgregar
        '
        Me.btnAgregar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAgregar.BackgroundImage = CType(resources.GetObject("btnAgregar.BackgroundImage"), System.Drawing.Image)
        Me.btnAgregar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAgregar.Location = New System.Drawing.Point(3, 352)
        Me.btnAgregar.Name = "btnAgregar"
        Me.btnAgregar.Size = New System.Drawing.Size(74, 55)
        Me.btnAgregar.TabIndex = 13
        Me.btnAgregar.Text = "Agregar"
        Me.btnAgregar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAgregar.UseVisualStyleBackColor = True
        '
        'lblN5
        '
        Me.lblN5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblN5.Location = New System.Drawing.Point(375, 17)
        Me.lblN5.Name = "lblN5"
        Me.lblN5.Size = New System.Drawing.Size(55, 19)
        Me.lblN5.TabIndex = 10
        Me.lblN5.Text = "Nivel:5"
        Me.lblN5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblN4
        '
        Me.lblN4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblN4.Location = New System.Drawing.Point(320, 17)
        Me.lblN4.Name = "lblN4"
        Me.lblN4.Size = New System.Drawing.Size(55, 19)
        Me.lblN4.TabIndex = 8
        Me.lblN4.Text = "Nivel:4"
        Me.lblN4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblN3
        '
        Me.lblN3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblN3.Location = New System.Drawing.Point(265, 17)
        Me.lblN3.Name = "lblN3"
        Me.lblN3.Size = New System.Drawing.Size(55, 19)
        Me.lblN3.TabIndex = 6
        Me.lblN3.Text = "Nivel:3"
        Me.lblN3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblN2
        '
        Me.lblN2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblN2.Location = New System.Drawing.Point(210, 17)
        Me.lblN2.Name = "lblN2"
        Me.lblN2.Size = New System.Drawing.Size(55, 19)
        Me.lblN2.TabIndex = 4
        Me.lblN2.Text = "Nivel:2"
        Me.lblN2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblN1
        '
        Me.lblN1.BackColor = System.Drawing.SystemColors.Control
        Me.lblN1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblN1.Location = New System.Drawing.Point(155, 17)
        Me.lblN1.Name = "lblN1"
        Me.lblN1.Size = New System.Drawing.Size(55, 19)
        Me.lblN1.TabIndex = 2
        Me.lblN1.Text = "Nivel:1"
        Me.lblN1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRN5
        '
        Me.lblRN5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRN5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRN5.Location = New System.Drawing.Point(375, 36)
        Me.lblRN5.Name = "lblRN5"
        Me.lblRN5.Size = New System.Drawing.Size(55, 19)
        Me.lblRN5.TabIndex = 11
        Me.lblRN5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(167, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(283, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Definición de cada nivel del código del producto"
        '
        'lblRN4
        '
        Me.lblRN4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRN4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRN4.Location = New System.Drawing.Point(320, 36)
        Me.lblRN4.Name = "lblRN4"
        Me.lblRN4.Size = New System.Drawing.Size(55, 19)
        Me.lblRN4.TabIndex = 9
        Me.lblRN4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'tcConfiguracion
        '
        Me.tcConfiguracion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tcConfiguracion.Controls.Add(Me.tpHistorial)
        Me.tcConfiguracion.Controls.Add(Me.tpInstrucciones)
        Me.tcConfiguracion.Location = New System.Drawing.Point(3, 77)
        Me.tcConfiguracion.Name = "tcConfiguracion"
        Me.tcConfiguracion.SelectedIndex = 0
        Me.tcConfiguracion.Size = New System.Drawing.Size(712, 275)
        Me.tcConfiguracion.TabIndex = 12
        '
        'tpHistorial
        '
        Me.tpHistorial.Controls.Add(Me.lblMensaje)
        Me.tpHistorial.Controls.Add(Me.dgvHistorial)
        Me.tpHistorial.Location = New System.Drawing.Point(4, 22)
        Me.tpHistorial.Name = "tpHistorial"
        Me.tpHistorial.Size = New System.Drawing.Size(704, 249)
        Me.tpHistorial.TabIndex = 7
        Me.tpHistorial.Text = "Historial"
        Me.tpHistorial.UseVisualStyleBackColor = True
        '
        'lblMensaje
        '
        Me.lblMensaje.AutoSize = True
        Me.lblMensaje.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMensaje.Location = New System.Drawing.Point(261, 129)
        Me.lblMensaje.Name = "lblMensaje"
        Me.lblMensaje.Size = New System.Drawing.Size(236, 13)
        Me.lblMensaje.TabIndex = 1
        Me.lblMensaje.Text = "Cargando informacion. Espere por favor."
        Me.lblMensaje.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'dgvHistorial
        '
        Me.dgvHistorial.AllowUserToAddRows = False
        Me.dgvHistorial.AllowUserToDeleteRows = False
        Me.dgvHistorial.AllowUserToOrderColumns = True
        Me.dgvHistorial.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvHistorial.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvHistorial.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvHistorial.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHistorial.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvId, Me.dgvUso, Me.dgvNivel1, Me.dgvNivel2, Me.dgvNivel3, Me.dgvNivel4, Me.dgvNivel5, Me.dgvNivel6, Me.dgvUtilizar})
        Me.dgvHistorial.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvHistorial.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvHistorial.Location = New System.Drawing.Point(0, 0)
        Me.dgvHistorial.Name = "dgvHistorial"
        Me.dgvHistorial.Size = New System.Drawing.Size(704, 249)
        Me.dgvHistorial.TabIndex = 0
        '
        'dgvId
        '
        Me.dgvId.HeaderText = "Id"
        Me.dgvId.Name = "dgvId"
        Me.dgvId.ReadOnly = True
        Me.dgvId.Width = 41
        '
        'dgvUso
        '
        Me.dgvUso.HeaderText = "Uso"
        Me.dgvUso.Name = "dgvUso"
        Me.dgvUso.ReadOnly = True
        Me.dgvUso.Width = 51
        '
        'dgvNivel1
        '
        Me.dgvNivel1.HeaderText = "Nivel1"
        Me.dgvNivel1.Name = "dgvNivel1"
        Me.dgvNivel1.ReadOnly = True
        Me.dgvNivel1.Width = 62
        '
        'dgvNivel2
        '
        Me.dgvNivel2.HeaderText = "Nivel2"
        Me.dgvNivel2.Name = "dgvNivel2"
        Me.dgvNivel2.ReadOnly = True
        Me.dgvNivel2.Width = 62
        '
        'dgvNivel3
        '
        Me.dgvNivel3.HeaderText = "Nivel3"
        Me.dgvNivel3.Name = "dgvNivel3"
        Me.dgvNivel3.ReadOnly = True
        Me.dgvNivel3.Width = 62
        '
        'dgvNivel4
        '
        Me.dgvNivel4.HeaderText = "Nivel4"
        Me.dgvNivel4.Name = "dgvNivel4"
        Me.dgvNivel4.ReadOnly = True
        Me.dgvNivel4.Width = 62
        '
        'dgvNivel5
        '
        Me.dgvNivel5.HeaderText = "Nivel5"
        Me.dgvNivel5.Name = "dgvNivel5"
        Me.dgvNivel5.ReadOnly = True
        Me.dgvNivel5.Width = 62
        '
        'dgvNivel6
        '
        Me.dgvNivel6.HeaderText = "Nivel6"
        Me.dgvNivel6.Name = "dgvNivel6"
        Me.dgvNivel6.ReadOnly = True
        Me.dgvNivel6.Width = 62
        '
        'dgvUtilizar
        '
        Me.dgvUtilizar.HeaderText = "Utilizar"
        Me.dgvUtilizar.Name = "dgvUtilizar"
        Me.dgvUtilizar.ReadOnly = True
        Me.dgvUtilizar.Width = 44
        '
        'tpInstrucciones
        '
        Me.tpInstrucciones.Controls.Add(Me.pnlInstrucciones)
        Me.tpInstrucciones.Location = New System.Drawing.Point(4, 22)
        Me.tpInstrucciones.Name = "tpInstrucciones"
        Me.tpInstrucciones.Padding = New System.Windows.Forms.Padding(3)
        Me.tpInstrucciones.Size = New System.Drawing.Size(704, 268)
        Me.tpInstrucciones.TabIndex = 0
        Me.tpInstrucciones.Text = "Instrucciones"
        Me.tpInstrucciones.UseVisualStyleBackColor = True
        '
        'pnlInstrucciones
        '
        Me.pnlInstrucciones.Controls.Add(Me.Label7)
        Me.pnlInstrucciones.Controls.Add(Me.Label6)
        Me.pnlInstrucciones.Controls.Add(Me.Label5)
        Me.pnlInstrucciones.Controls.Add(Me.Label4)
        Me.pnlInstrucciones.Controls.Add(Me.Label3)
        Me.pnlInstrucciones.Controls.Add(Me.Label2)
        Me.pnlInstrucciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInstrucciones.Location = New System.Drawing.Point(3, 3)
        Me.pnlInstrucciones.Name = "pnlInstrucciones"
        Me.pnlInstrucciones.Size = New System.Drawing.Size(698, 262)
        Me.pnlInstrucciones.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(3, 183)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(502, 44)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = resources.GetString("Label7.Text")
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(3, 165)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(502, 17)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Se recomienda que el último nivel sea numérico."
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(3, 121)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(502, 44)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = resources.GetString("Label5.Text")
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(3, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(502, 57)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = resources.GetString("Label4.Text")
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(3, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(502, 30)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Utilizar ésta herramienta para generar códigos para nuestro producto, definiendo " & _
            "las reglas que se aplicarán para cada segmento partícipe en el código final."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(102, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Objetivo General"
        '
        'lblRN3
        '
        Me.lblRN3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRN3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRN3.Location = New System.Drawing.Point(265, 36)
        Me.lblRN3.Name = "lblRN3"
        Me.lblRN3.Size = New System.Drawing.Size(55, 19)
        Me.lblRN3.TabIndex = 7
        Me.lblRN3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(6, 36)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(142, 17)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "Estructura en uso:"
        '
        'lblRN2
        '
        Me.lblRN2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRN2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRN2.Location = New System.Drawing.Point(210, 36)
        Me.lblRN2.Name = "lblRN2"
        Me.lblRN2.Size = New System.Drawing.Size(55, 19)
        Me.lblRN2.TabIndex = 5
        Me.lblRN2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblRN1
        '
        Me.lblRN1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRN1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRN1.Location = New System.Drawing.Point(155, 36)
        Me.lblRN1.Name = "lblRN1"
        Me.lblRN1.Size = New System.Drawing.Size(55, 19)
        Me.lblRN1.TabIndex = 3
        Me.lblRN1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Location = New System.Drawing.Point(430, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 19)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Nivel:6"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRN6
        '
        Me.lblRN6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRN6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRN6.Location = New System.Drawing.Point(430, 36)
        Me.lblRN6.Name = "lblRN6"
        Me.lblRN6.Size = New System.Drawing.Size(55, 19)
        Me.lblRN6.TabIndex = 18
        Me.lblRN6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblDscN6
        '
        Me.lblDscN6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDscN6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDscN6.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblDscN6.Location = New System.Drawing.Point(430, 55)
        Me.lblDscN6.Name = "lblDscN6"
        Me.lblDscN6.Size = New System.Drawing.Size(55, 19)
        Me.lblDscN6.TabIndex = 24
        Me.lblDscN6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblDscN5
        '
        Me.lblDscN5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDscN5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDscN5.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblDscN5.Location = New System.Drawing.Point(375, 55)
        Me.lblDscN5.Name = "lblDscN5"
        Me.lblDscN5.Size = New System.Drawing.Size(55, 19)
        Me.lblDscN5.TabIndex = 23
        Me.lblDscN5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblDscN4
        '
        Me.lblDscN4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDscN4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDscN4.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblDscN4.Location = New System.Drawing.Point(320, 55)
        Me.lblDscN4.Name = "lblDscN4"
        Me.lblDscN4.Size = New System.Drawing.Size(55, 19)
        Me.lblDscN4.TabIndex = 22
        Me.lblDscN4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblDscN3
        '
        Me.lblDscN3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDscN3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDscN3.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblDscN3.Location = New System.Drawing.Point(265, 55)
        Me.lblDscN3.Name = "lblDscN3"
        Me.lblDscN3.Size = New System.Drawing.Size(55, 19)
        Me.lblDscN3.TabIndex = 21
        Me.lblDscN3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblDscN2
        '
        Me.lblDscN2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDscN2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDscN2.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblDscN2.Location = New System.Drawing.Point(210, 55)
        Me.lblDscN2.Name = "lblDscN2"
        Me.lblDscN2.Size = New System.Drawing.Size(55, 19)
        Me.lblDscN2.TabIndex = 20
        Me.lblDscN2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblDscN1
        '
        Me.lblDscN1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDscN1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDscN1.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblDscN1.Location = New System.Drawing.Point(155, 55)
        Me.lblDscN1.Name = "lblDscN1"
        Me.lblDscN1.Size = New System.Drawing.Size(55, 19)
        Me.lblDscN1.TabIndex = 19
        Me.lblDscN1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ucEstructuras
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblDscN6)
        Me.Controls.Add(Me.lblDscN5)
        Me.Controls.Add(Me.lblDscN4)
        Me.Controls.Add(Me.lblDscN3)
        Me.Controls.Add(Me.lblDscN2)
        Me.Controls.Add(Me.lblDscN1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblRN6)
        Me.Controls.Add(Me.btnConsultar)
        Me.Controls.Add(Me.btnEliminar)
        Me.Controls.Add(Me.btnModificar)
        Me.Controls.Add(Me.btnAgregar)
        Me.Controls.Add(Me.lblN5)
        Me.Controls.Add(Me.lblN4)
        Me.Controls.Add(Me.lblN3)
        Me.Controls.Add(Me.lblN2)
        Me.Controls.Add(Me.lblN1)
        Me.Controls.Add(Me.lblRN5)
        Me.Controls.Add(Me.lblRN4)
        Me.Controls.Add(Me.tcConfiguracion)
        Me.Controls.Add(Me.lblRN3)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.lblRN2)
        Me.Controls.Add(Me.lblRN1)
        Me.Controls.Add(Me.Label1)
        Me.Name = "ucEstructuras"
        Me.Size = New System.Drawing.Size(718, 410)
        Me.tcConfiguracion.ResumeLayout(False)
        Me.tpHistorial.ResumeLayout(False)
        Me.tpHistorial.PerformLayout()
        CType(Me.dgvHistorial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpInstrucciones.ResumeLayout(False)
        Me.pnlInstrucciones.ResumeLayout(False)
        Me.pnlInstrucciones.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnConsultar As System.Windows.Forms.Button
    Friend WithEvents btnEliminar As System.Windows.Forms.Button
    Friend WithEvents btnModificar As System.Windows.Forms.Button
    Friend WithEvents btnAgregar As System.Windows.Forms.Button
    Friend WithEvents lblN5 As System.Windows.Forms.Label
    Friend WithEvents lblN4 As System.Windows.Forms.Label
    Friend WithEvents lblN3 As System.Windows.Forms.Label
    Friend WithEvents lblN2 As System.Windows.Forms.Label
    Friend WithEvents lblN1 As System.Windows.Forms.Label
    Friend WithEvents lblRN5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblRN4 As System.Windows.Forms.Label
    Friend WithEvents tcConfiguracion As System.Windows.Forms.TabControl
    Friend WithEvents tpInstrucciones As System.Windows.Forms.TabPage
    Friend WithEvents pnlInstrucciones As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tpHistorial As System.Windows.Forms.TabPage
    Friend WithEvents dgvHistorial As System.Windows.Forms.DataGridView
    Friend WithEvents lblMensaje As System.Windows.Forms.Label
    Friend WithEvents lblRN3 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents lblRN2 As System.Windows.Forms.Label
    Friend WithEvents lblRN1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblRN6 As System.Windows.Forms.Label
    Friend WithEvents dgvId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvUso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvNivel1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvNivel2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvNivel3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvNivel4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvNivel5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvNivel6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvUtilizar As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents lblDscN6 As System.Windows.Forms.Label
    Friend WithEvents lblDscN5 As System.Windows.Forms.Label
    Friend WithEvents lblDscN4 As System.Windows.Forms.Label
    Friend WithEvents lblDscN3 As System.Windows.Forms.Label
    Friend WithEvents lblDscN2 As System.Windows.Forms.Label
    Friend WithEvents lblDscN1 As System.Windows.Forms.Label

End Class

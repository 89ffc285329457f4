Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCapturaNiveles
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCapturaNiveles))
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.tbActualizar = New System.Windows.Forms.TextBox()
        Me.btnModificar = New System.Windows.Forms.Button()
        Me.btnNuevo = New System.Windows.Forms.Button()
        Me.tbBuscar = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvRegistros = New System.Windows.Forms.DataGridView()
        Me.dgvIdEstructura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbPaginas = New System.Windows.Forms.TextBox()
        Me.tbPagina = New System.Windows.Forms.TextBox()
        Me.btnFinal = New System.Windows.Forms.Button()
        Me.btnAdelante = New System.Windows.Forms.Button()
        Me.btnAtras = New System.Windows.Forms.Button()
        Me.btnInicio = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnBorrar = New System.Windows.Forms.Button()
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rbtnDescripcion = New System.Windows.Forms.RadioButton()
        Me.rbtnId = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnlPaginacion = New System.Windows.Forms.Panel()
        Me.lblRN5 = New System.Windows.Forms.Label()
        Me.lblRN4 = New System.Windows.Forms.Label()
        Me.lblRN3 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.lblRN2 = New System.Windows.Forms.Label()
        Me.lblRN1 = New System.Windows.Forms.Label()
        Me.lblN1 = New System.Windows.Forms.Label()
        Me.lblN2 = New System.Windows.Forms.Label()
        Me.lblN3 = New System.Windows.Forms.Label()
        Me.lblN4 = New System.Windows.Forms.Label()
        Me.lblN5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblCorrespondeA = New System.Windows.Forms.Label()
        Me.lblN6 = New System.Windows.Forms.Label()
        Me.lblRN6 = New System.Windows.Forms.Label()
        CType(Me.dgvRegistros, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.pnlPaginacion.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnBuscar
        '
        Me.btnBuscar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBuscar.BackgroundImage = CType(resources.GetObject("btnBuscar.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBuscar.Location = New System.Drawing.Point(425, 63)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(59, 58)
        Me.btnBuscar.TabIndex = 19
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'tbActualizar
        '
        Me.tbActualizar.BackColor = System.Drawing.Color.Yellow
        Me.tbActualizar.Enabled = False
        Me.tbActualizar.Location = New System.Drawing.Point(719, 394)
        Me.tbActualizar.Name = "tbActualizar"
        Me.tbActualizar.Size = New System.Drawing.Size(17, 20)
        Me.tbActualizar.TabIndex = 26
        Me.tbActualizar.Visible = False
        '
        'btnModificar
        '
        Me.btnModificar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnModificar.BackgroundImage = CType(resources.GetObject("btnModificar.BackgroundImage"), System.Drawing.Image)
        Me.btnModificar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnModificar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModificar.Location = New System.Drawing.Point(67, 370)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(62, 55)
        Me.btnModificar.TabIndex = 23
        Me.btnModificar.Text = "&Modifica"
        Me.btnModificar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnModificar.UseVisualStyleBackColor = True
        '
        'btnNuevo
        '
        Me.btnNuevo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNuevo.BackgroundImage = CType(resources.GetObject("btnNuevo.BackgroundImage"), System.Drawing.Image)
        Me.btnNuevo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnNuevo.Location = New System.Drawing.Point(5, 370)
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(62, 55)
        Me.btnNuevo.TabIndex = 22
        Me.btnNuevo.Text = "Nuevo"
        Me.btnNuevo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNuevo.UseVisualStyleBackColor = True
        '
        'tbBuscar
        '
        Me.tbBuscar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbBuscar.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbBuscar.Location = New System.Drawing.Point(88, 92)
        Me.tbBuscar.Name = "tbBuscar"
        Me.tbBuscar.Size = New System.Drawing.Size(333, 29)
        Me.tbBuscar.TabIndex = 18
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 94)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 24)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Buscar"
        '
        'dgvRegistros
        '
        Me.dgvRegistros.AllowUserToAddRows = False
        Me.dgvRegistros.AllowUserToDeleteRows = False
        Me.dgvRegistros.AllowUserToOrderColumns = True
        Me.dgvRegistros.AllowUserToResizeRows = False
        Me.dgvRegistros.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvRegistros.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvRegistros.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvRegistros.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdEstructura, Me.dgvIdN, Me.dgvDescripcion})
        Me.dgvRegistros.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvRegistros.Location = New System.Drawing.Point(5, 127)
        Me.dgvRegistros.Name = "dgvRegistros"
        Me.dgvRegistros.Size = New System.Drawing.Size(753, 240)
        Me.dgvRegistros.TabIndex = 21
        '
        'dgvIdEstructura
        '
        Me.dgvIdEstructura.HeaderText = "IdEstructura"
        Me.dgvIdEstructura.Name = "dgvIdEstructura"
        Me.dgvIdEstructura.ReadOnly = True
        Me.dgvIdEstructura.Visible = False
        '
        'dgvIdN
        '
        Me.dgvIdN.HeaderText = "IdN"
        Me.dgvIdN.Name = "dgvIdN"
        Me.dgvIdN.ReadOnly = True
        Me.dgvIdN.Width = 49
        '
        'dgvDescripcion
        '
        Me.dgvDescripcion.HeaderText = "Descripcion"
        Me.dgvDescripcion.Name = "dgvDescripcion"
        Me.dgvDescripcion.ReadOnly = True
        Me.dgvDescripcion.Width = 88
        '
        'tbPaginas
        '
        Me.tbPaginas.Enabled = False
        Me.tbPaginas.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPaginas.Location = New System.Drawing.Point(153, 4)
        Me.tbPaginas.Name = "tbPaginas"
        Me.tbPaginas.ReadOnly = True
        Me.tbPaginas.Size = New System.Drawing.Size(47, 29)
        Me.tbPaginas.TabIndex = 4
        Me.tbPaginas.TabStop = False
        '
        'tbPagina
        '
        Me.tbPagina.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPagina.Location = New System.Drawing.Point(70, 4)
        Me.tbPagina.MaxLength = 7
        Me.tbPagina.Name = "tbPagina"
        Me.tbPagina.Size = New System.Drawing.Size(47, 29)
        Me.tbPagina.TabIndex = 2
        '
        'btnFinal
        '
        Me.btnFinal.BackgroundImage = CType(resources.GetObject("btnFinal.BackgroundImage"), System.Drawing.Image)
        Me.btnFinal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnFinal.ForeColor = System.Drawing.Color.Transparent
        Me.btnFinal.Location = New System.Drawing.Point(235, 1)
        Me.btnFinal.Name = "btnFinal"
        Me.btnFinal.Size = New System.Drawing.Size(33, 35)
        Me.btnFinal.TabIndex = 6
        Me.btnFinal.UseVisualStyleBackColor = True
        '
        'btnAdelante
        '
        Me.btnAdelante.BackgroundImage = CType(resources.GetObject("btnAdelante.BackgroundImage"), System.Drawing.Image)
        Me.btnAdelante.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAdelante.ForeColor = System.Drawing.Color.Transparent
        Me.btnAdelante.Location = New System.Drawing.Point(202, 1)
        Me.btnAdelante.Name = "btnAdelante"
        Me.btnAdelante.Size = New System.Drawing.Size(33, 35)
        Me.btnAdelante.TabIndex = 5
        Me.btnAdelante.UseVisualStyleBackColor = True
        '
        'btnAtras
        '
        Me.btnAtras.BackgroundImage = CType(resources.GetObject("btnAtras.BackgroundImage"), System.Drawing.Image)
        Me.btnAtras.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAtras.ForeColor = System.Drawing.Color.Transparent
        Me.btnAtras.Location = New System.Drawing.Point(35, 1)
        Me.btnAtras.Name = "btnAtras"
        Me.btnAtras.Size = New System.Drawing.Size(33, 35)
        Me.btnAtras.TabIndex = 1
        Me.btnAtras.UseVisualStyleBackColor = True
        '
        'btnInicio
        '
        Me.btnInicio.BackgroundImage = CType(resources.GetObject("btnInicio.BackgroundImage"), System.Drawing.Image)
        Me.btnInicio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnInicio.ForeColor = System.Drawing.Color.Transparent
        Me.btnInicio.Location = New System.Drawing.Point(2, 1)
        Me.btnInicio.Name = "btnInicio"
        Me.btnInicio.Size = New System.Drawing.Size(33, 35)
        Me.btnInicio.TabIndex = 0
        Me.btnInicio.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnInicio.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(119, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "de"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnBorrar
        '
        Me.btnBorrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnBorrar.BackgroundImage = CType(resources.GetObject("btnBorrar.BackgroundImage"), System.Drawing.Image)
        Me.btnBorrar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBorrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBorrar.Location = New System.Drawing.Point(191, 370)
        Me.btnBorrar.Name = "btnBorrar"
        Me.btnBorrar.Size = New System.Drawing.Size(62, 55)
        Me.btnBorrar.TabIndex = 25
        Me.btnBorrar.Text = "&Borrar"
        Me.btnBorrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBorrar.UseVisualStyleBackColor = True
        '
        'btnConsultar
        '
        Me.btnConsultar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnConsultar.BackgroundImage = CType(resources.GetObject("btnConsultar.BackgroundImage"), System.Drawing.Image)
        Me.btnConsultar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnConsultar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConsultar.Location = New System.Drawing.Point(129, 370)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Size = New System.Drawing.Size(62, 55)
        Me.btnConsultar.TabIndex = 24
        Me.btnConsultar.Text = "&Consultar"
        Me.btnConsultar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnConsultar.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.rbtnDescripcion)
        Me.Panel1.Controls.Add(Me.rbtnId)
        Me.Panel1.Location = New System.Drawing.Point(88, 64)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(333, 25)
        Me.Panel1.TabIndex = 16
        '
        'rbtnDescripcion
        '
        Me.rbtnDescripcion.AutoSize = True
        Me.rbtnDescripcion.Location = New System.Drawing.Point(3, 3)
        Me.rbtnDescripcion.Name = "rbtnDescripcion"
        Me.rbtnDescripcion.Size = New System.Drawing.Size(81, 17)
        Me.rbtnDescripcion.TabIndex = 0
        Me.rbtnDescripcion.TabStop = True
        Me.rbtnDescripcion.Text = "Descripción"
        Me.rbtnDescripcion.UseVisualStyleBackColor = True
        '
        'rbtnId
        '
        Me.rbtnId.AutoSize = True
        Me.rbtnId.Location = New System.Drawing.Point(90, 3)
        Me.rbtnId.Name = "rbtnId"
        Me.rbtnId.Size = New System.Drawing.Size(34, 17)
        Me.rbtnId.TabIndex = 1
        Me.rbtnId.TabStop = True
        Me.rbtnId.Text = "Id"
        Me.rbtnId.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Buscar en:"
        '
        'pnlPaginacion
        '
        Me.pnlPaginacion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPaginacion.Controls.Add(Me.tbPaginas)
        Me.pnlPaginacion.Controls.Add(Me.btnAtras)
        Me.pnlPaginacion.Controls.Add(Me.tbPagina)
        Me.pnlPaginacion.Controls.Add(Me.Label2)
        Me.pnlPaginacion.Controls.Add(Me.btnFinal)
        Me.pnlPaginacion.Controls.Add(Me.btnInicio)
        Me.pnlPaginacion.Controls.Add(Me.btnAdelante)
        Me.pnlPaginacion.Location = New System.Drawing.Point(487, 80)
        Me.pnlPaginacion.Name = "pnlPaginacion"
        Me.pnlPaginacion.Size = New System.Drawing.Size(273, 40)
        Me.pnlPaginacion.TabIndex = 20
        '
        'lblRN5
        '
        Me.lblRN5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRN5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRN5.Location = New System.Drawing.Point(373, 22)
        Me.lblRN5.Name = "lblRN5"
        Me.lblRN5.Size = New System.Drawing.Size(55, 19)
        Me.lblRN5.TabIndex = 10
        Me.lblRN5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblRN4
        '
        Me.lblRN4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRN4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRN4.Location = New System.Drawing.Point(318, 22)
        Me.lblRN4.Name = "lblRN4"
        Me.lblRN4.Size = New System.Drawing.Size(55, 19)
        Me.lblRN4.TabIndex = 8
        Me.lblRN4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblRN3
        '
        Me.lblRN3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRN3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRN3.Location = New System.Drawing.Point(263, 22)
        Me.lblRN3.Name = "lblRN3"
        Me.lblRN3.Size = New System.Drawing.Size(55, 19)
        Me.lblRN3.TabIndex = 6
        Me.lblRN3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(11, 22)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(142, 17)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "Estructura en uso:"
        '
        'lblRN2
        '
        Me.lblRN2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRN2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRN2.Location = New System.Drawing.Point(208, 22)
        Me.lblRN2.Name = "lblRN2"
        Me.lblRN2.Size = New System.Drawing.Size(55, 19)
        Me.lblRN2.TabIndex = 4
        Me.lblRN2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblRN1
        '
        Me.lblRN1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRN1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRN1.Location = New System.Drawing.Point(153, 22)
        Me.lblRN1.Name = "lblRN1"
        Me.lblRN1.Size = New System.Drawing.Size(55, 19)
        Me.lblRN1.TabIndex = 2
        Me.lblRN1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblN1
        '
        Me.lblN1.BackColor = System.Drawing.SystemColors.Control
        Me.lblN1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblN1.Location = New System.Drawing.Point(153, 3)
        Me.lblN1.Name = "lblN1"
        Me.lblN1.Size = New System.Drawing.Size(55, 19)
        Me.lblN1.TabIndex = 1
        Me.lblN1.Text = "Nivel:1"
        Me.lblN1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblN2
        '
        Me.lblN2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblN2.Location = New System.Drawing.Point(208, 3)
        Me.lblN2.Name = "lblN2"
        Me.lblN2.Size = New System.Drawing.Size(55, 19)
        Me.lblN2.TabIndex = 3
        Me.lblN2.Text = "Nivel:2"
        Me.lblN2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblN3
        '
        Me.lblN3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblN3.Location = New System.Drawing.Point(263, 3)
        Me.lblN3.Name = "lblN3"
        Me.lblN3.Size = New System.Drawing.Size(55, 19)
        Me.lblN3.TabIndex = 5
        Me.lblN3.Text = "Nivel:3"
        Me.lblN3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblN4
        '
        Me.lblN4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblN4.Location = New System.Drawing.Point(318, 3)
        Me.lblN4.Name = "lblN4"
        Me.lblN4.Size = New System.Drawing.Size(55, 19)
        Me.lblN4.TabIndex = 7
        Me.lblN4.Text = "Nivel:4"
        Me.lblN4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblN5
        '
        Me.lblN5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblN5.Location = New System.Drawing.Point(373, 3)
        Me.lblN5.Name = "lblN5"
        Me.lblN5.Size = New System.Drawing.Size(55, 19)
        Me.lblN5.TabIndex = 9
        Me.lblN5.Text = "Nivel:5"
        Me.lblN5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 43)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 17)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Corresponde a:"
        '
        'lblCorrespondeA
        '
        Me.lblCorrespondeA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCorrespondeA.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCorrespondeA.Location = New System.Drawing.Point(153, 42)
        Me.lblCorrespondeA.Name = "lblCorrespondeA"
        Me.lblCorrespondeA.Size = New System.Drawing.Size(607, 19)
        Me.lblCorrespondeA.TabIndex = 14
        Me.lblCorrespondeA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblN6
        '
        Me.lblN6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblN6.Location = New System.Drawing.Point(428, 3)
        Me.lblN6.Name = "lblN6"
        Me.lblN6.Size = New System.Drawing.Size(55, 19)
        Me.lblN6.TabIndex = 11
        Me.lblN6.Text = "Nivel:6"
        Me.lblN6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRN6
        '
        Me.lblRN6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRN6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRN6.Location = New System.Drawing.Point(428, 22)
        Me.lblRN6.Name = "lblRN6"
        Me.lblRN6.Size = New System.Drawing.Size(55, 19)
        Me.lblRN6.TabIndex = 12
        Me.lblRN6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ucCapturaNiveles
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblN6)
        Me.Controls.Add(Me.lblRN6)
        Me.Controls.Add(Me.lblCorrespondeA)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblN5)
        Me.Controls.Add(Me.lblN4)
        Me.Controls.Add(Me.lblN3)
        Me.Controls.Add(Me.lblN2)
        Me.Controls.Add(Me.lblN1)
        Me.Controls.Add(Me.lblRN5)
        Me.Controls.Add(Me.lblRN4)
        Me.Controls.Add(Me.lblRN3)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.lblRN2)
        Me.Controls.Add(Me.lblRN1)
        Me.Controls.Add(Me.pnlPaginacion)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnConsultar)
        Me.Controls.Add(Me.btnBorrar)
        Me.Controls.Add(Me.btnBuscar)
        Me.Controls.Add(Me.tbActualizar)
        Me.Controls.Add(Me.btnModificar)
        Me.Controls.Add(Me.btnNuevo)
        Me.Controls.Add(Me.tbBuscar)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dgvRegistros)
        Me.Name = "ucCapturaNiveles"
        Me.Size = New System.Drawing.Size(763, 428)
        CType(Me.dgvRegistros, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlPaginacion.ResumeLayout(False)
        Me.pnlPaginacion.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnBuscar As Button
    Friend WithEvents tbActualizar As TextBox
    Friend WithEvents btnModificar As Button
    Friend WithEvents btnNuevo As Button
    Friend WithEvents tbBuscar As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents dgvRegistros As DataGridView
    Friend WithEvents tbPaginas As TextBox
    Friend WithEvents tbPagina As TextBox
    Friend WithEvents btnFinal As Button
    Friend WithEvents btnAdelante As Button
    Friend WithEvents btnAtras As Button
    Friend WithEvents btnInicio As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents btnBorrar As Button
    Friend WithEvents btnConsultar As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents rbtnDescripcion As RadioButton
    Friend WithEvents rbtnId As RadioButton
    Friend WithEvents Label3 As Label
    Friend WithEvents pnlPaginacion As Panel
    Friend WithEvents dgvIdEstructura As DataGridViewTextBoxColumn
    Friend WithEvents dgvIdN As DataGridViewTextBoxColumn
    Friend WithEvents dgvDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents lblRN5 As Label
    Friend WithEvents lblRN4 As Label
    Friend WithEvents lblRN3 As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents lblRN2 As Label
    Friend WithEvents lblRN1 As Label
    Friend WithEvents lblN1 As Label
    Friend WithEvents lblN2 As Label
    Friend WithEvents lblN3 As Label
    Friend WithEvents lblN4 As Label
    Friend WithEvents lblN5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents lblCorrespondeA As Label
    Friend WithEvents lblN6 As Label
    Friend WithEvents lblRN6 As Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPuntoDeVentaConfiguracion
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucPuntoDeVentaConfiguracion))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpFechaDeOperacion = New System.Windows.Forms.DateTimePicker()
        Me.dgvCajas = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblEstadoDeLaCaja = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbCajaSeleccionada = New System.Windows.Forms.TextBox()
        Me.btnAbrirCaja = New System.Windows.Forms.Button()
        Me.btnSeleccionarImpresoras = New System.Windows.Forms.Button()
        Me.tbSalir = New System.Windows.Forms.TextBox()
        CType(Me.dgvCajas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Fecha de movimiento"
        '
        'dtpFechaDeOperacion
        '
        Me.dtpFechaDeOperacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFechaDeOperacion.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaDeOperacion.Location = New System.Drawing.Point(134, 7)
        Me.dtpFechaDeOperacion.Name = "dtpFechaDeOperacion"
        Me.dtpFechaDeOperacion.Size = New System.Drawing.Size(105, 21)
        Me.dtpFechaDeOperacion.TabIndex = 1
        '
        'dgvCajas
        '
        Me.dgvCajas.AllowUserToAddRows = False
        Me.dgvCajas.AllowUserToDeleteRows = False
        Me.dgvCajas.AllowUserToOrderColumns = True
        Me.dgvCajas.AllowUserToResizeRows = False
        Me.dgvCajas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvCajas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCajas.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvCajas.Location = New System.Drawing.Point(3, 34)
        Me.dgvCajas.Name = "dgvCajas"
        Me.dgvCajas.Size = New System.Drawing.Size(695, 269)
        Me.dgvCajas.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblEstadoDeLaCaja)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.tbCajaSeleccionada)
        Me.Panel1.Location = New System.Drawing.Point(3, 307)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(276, 68)
        Me.Panel1.TabIndex = 3
        '
        'lblEstadoDeLaCaja
        '
        Me.lblEstadoDeLaCaja.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEstadoDeLaCaja.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstadoDeLaCaja.Location = New System.Drawing.Point(113, 31)
        Me.lblEstadoDeLaCaja.Name = "lblEstadoDeLaCaja"
        Me.lblEstadoDeLaCaja.Size = New System.Drawing.Size(153, 29)
        Me.lblEstadoDeLaCaja.TabIndex = 2
        Me.lblEstadoDeLaCaja.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Caja Seleccionada"
        '
        'tbCajaSeleccionada
        '
        Me.tbCajaSeleccionada.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCajaSeleccionada.Location = New System.Drawing.Point(7, 32)
        Me.tbCajaSeleccionada.Name = "tbCajaSeleccionada"
        Me.tbCajaSeleccionada.Size = New System.Drawing.Size(100, 26)
        Me.tbCajaSeleccionada.TabIndex = 1
        '
        'btnAbrirCaja
        '
        Me.btnAbrirCaja.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAbrirCaja.BackColor = System.Drawing.SystemColors.Control
        Me.btnAbrirCaja.BackgroundImage = CType(resources.GetObject("btnAbrirCaja.BackgroundImage"), System.Drawing.Image)
        Me.btnAbrirCaja.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAbrirCaja.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAbrirCaja.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAbrirCaja.Location = New System.Drawing.Point(285, 309)
        Me.btnAbrirCaja.Name = "btnAbrirCaja"
        Me.btnAbrirCaja.Size = New System.Drawing.Size(74, 62)
        Me.btnAbrirCaja.TabIndex = 4
        Me.btnAbrirCaja.Text = "Abrir caja"
        Me.btnAbrirCaja.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAbrirCaja.UseVisualStyleBackColor = True
        '
        'btnSeleccionarImpresoras
        '
        Me.btnSeleccionarImpresoras.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSeleccionarImpresoras.BackColor = System.Drawing.Color.Orange
        Me.btnSeleccionarImpresoras.BackgroundImage = CType(resources.GetObject("btnSeleccionarImpresoras.BackgroundImage"), System.Drawing.Image)
        Me.btnSeleccionarImpresoras.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnSeleccionarImpresoras.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionarImpresoras.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSeleccionarImpresoras.Location = New System.Drawing.Point(361, 309)
        Me.btnSeleccionarImpresoras.Name = "btnSeleccionarImpresoras"
        Me.btnSeleccionarImpresoras.Size = New System.Drawing.Size(111, 62)
        Me.btnSeleccionarImpresoras.TabIndex = 5
        Me.btnSeleccionarImpresoras.Text = "Configurar caja"
        Me.btnSeleccionarImpresoras.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSeleccionarImpresoras.UseVisualStyleBackColor = False
        '
        'tbSalir
        '
        Me.tbSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbSalir.BackColor = System.Drawing.Color.Yellow
        Me.tbSalir.Enabled = False
        Me.tbSalir.Location = New System.Drawing.Point(521, 339)
        Me.tbSalir.Name = "tbSalir"
        Me.tbSalir.Size = New System.Drawing.Size(17, 20)
        Me.tbSalir.TabIndex = 6
        Me.tbSalir.Text = "S"
        Me.tbSalir.Visible = False
        '
        'ucPuntoDeVentaConfiguracion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tbSalir)
        Me.Controls.Add(Me.btnSeleccionarImpresoras)
        Me.Controls.Add(Me.btnAbrirCaja)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.dgvCajas)
        Me.Controls.Add(Me.dtpFechaDeOperacion)
        Me.Controls.Add(Me.Label1)
        Me.Name = "ucPuntoDeVentaConfiguracion"
        Me.Size = New System.Drawing.Size(701, 380)
        CType(Me.dgvCajas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents dtpFechaDeOperacion As DateTimePicker
    Friend WithEvents dgvCajas As DataGridView
    Friend WithEvents Panel1 As Panel
    Friend WithEvents lblEstadoDeLaCaja As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents tbCajaSeleccionada As TextBox
    Friend WithEvents btnAbrirCaja As Button
    Friend WithEvents btnSeleccionarImpresoras As Button
    Friend WithEvents tbSalir As TextBox
End Class

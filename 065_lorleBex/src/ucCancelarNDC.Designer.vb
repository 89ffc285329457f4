<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCancelarNDC
    Inherits System.Windows.Forms.UserControl

    'Control reemplaza a Dispose para limpiar la lista de componentes.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCancelarNDC))
        Me.lblNotaDeCredito = New System.Windows.Forms.Label()
        Me.lblAplicada = New System.Windows.Forms.Label()
        Me.chbIdVentaE = New System.Windows.Forms.CheckBox()
        Me.lblIdVentaE = New System.Windows.Forms.Label()
        Me.btnIdVentaE = New System.Windows.Forms.Button()
        Me.btnIdNDCEO = New System.Windows.Forms.Button()
        Me.lblIdNDCEO = New System.Windows.Forms.Label()
        Me.chbNotaPorSobrante = New System.Windows.Forms.CheckBox()
        Me.lblNotaPorSobrante = New System.Windows.Forms.Label()
        Me.tbDescripcion = New System.Windows.Forms.TextBox()
        Me.lblDescripcion = New System.Windows.Forms.Label()
        Me.tbFecha = New System.Windows.Forms.TextBox()
        Me.lblFecha = New System.Windows.Forms.Label()
        Me.tbHora = New System.Windows.Forms.TextBox()
        Me.lblHora = New System.Windows.Forms.Label()
        Me.lblCliente = New System.Windows.Forms.Label()
        Me.btnCliente = New System.Windows.Forms.Button()
        Me.tbClienteNombre = New System.Windows.Forms.TextBox()
        Me.tbMoneda = New System.Windows.Forms.TextBox()
        Me.lblMoneda = New System.Windows.Forms.Label()
        Me.lblTDC = New System.Windows.Forms.Label()
        Me.tbTDC = New System.Windows.Forms.TextBox()
        Me.lblUUID = New System.Windows.Forms.Label()
        Me.tbUUID = New System.Windows.Forms.TextBox()
        Me.chbNotaCancelada = New System.Windows.Forms.CheckBox()
        Me.lblNotaCancelada = New System.Windows.Forms.Label()
        Me.tbUsuario = New System.Windows.Forms.TextBox()
        Me.lblUsuario = New System.Windows.Forms.Label()
        Me.tbMotivo = New System.Windows.Forms.TextBox()
        Me.lblMotivo = New System.Windows.Forms.Label()
        Me.tbHoraCancelacion = New System.Windows.Forms.TextBox()
        Me.lblHoraCancelacion = New System.Windows.Forms.Label()
        Me.tbFechaCancelacion = New System.Windows.Forms.TextBox()
        Me.lblFechaCancelacion = New System.Windows.Forms.Label()
        Me.pnlCancelacion = New System.Windows.Forms.Panel()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.pbVideoTutorial = New System.Windows.Forms.PictureBox()
        Me.btnIdNDCE = New System.Windows.Forms.Button()
        Me.pnlCancelacion.SuspendLayout()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblNotaDeCredito
        '
        Me.lblNotaDeCredito.AutoSize = True
        Me.lblNotaDeCredito.Location = New System.Drawing.Point(4, 10)
        Me.lblNotaDeCredito.Name = "lblNotaDeCredito"
        Me.lblNotaDeCredito.Size = New System.Drawing.Size(80, 13)
        Me.lblNotaDeCredito.TabIndex = 0
        Me.lblNotaDeCredito.Text = "Nota de crédito"
        '
        'lblAplicada
        '
        Me.lblAplicada.AutoSize = True
        Me.lblAplicada.Location = New System.Drawing.Point(194, 10)
        Me.lblAplicada.Name = "lblAplicada"
        Me.lblAplicada.Size = New System.Drawing.Size(48, 13)
        Me.lblAplicada.TabIndex = 2
        Me.lblAplicada.Text = "Aplicada"
        '
        'chbIdVentaE
        '
        Me.chbIdVentaE.AutoSize = True
        Me.chbIdVentaE.Enabled = False
        Me.chbIdVentaE.Location = New System.Drawing.Point(292, 9)
        Me.chbIdVentaE.Name = "chbIdVentaE"
        Me.chbIdVentaE.Size = New System.Drawing.Size(40, 17)
        Me.chbIdVentaE.TabIndex = 3
        Me.chbIdVentaE.TabStop = False
        Me.chbIdVentaE.Text = "No"
        Me.chbIdVentaE.UseVisualStyleBackColor = True
        '
        'lblIdVentaE
        '
        Me.lblIdVentaE.AutoSize = True
        Me.lblIdVentaE.Location = New System.Drawing.Point(347, 10)
        Me.lblIdVentaE.Name = "lblIdVentaE"
        Me.lblIdVentaE.Size = New System.Drawing.Size(90, 13)
        Me.lblIdVentaE.TabIndex = 4
        Me.lblIdVentaE.Text = "Id Venta aplicada"
        '
        'btnIdVentaE
        '
        Me.btnIdVentaE.BackColor = System.Drawing.Color.Orange
        Me.btnIdVentaE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIdVentaE.Location = New System.Drawing.Point(443, 4)
        Me.btnIdVentaE.Name = "btnIdVentaE"
        Me.btnIdVentaE.Size = New System.Drawing.Size(90, 24)
        Me.btnIdVentaE.TabIndex = 5
        Me.btnIdVentaE.UseVisualStyleBackColor = False
        '
        'btnIdNDCEO
        '
        Me.btnIdNDCEO.BackColor = System.Drawing.Color.Orange
        Me.btnIdNDCEO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIdNDCEO.Location = New System.Drawing.Point(443, 30)
        Me.btnIdNDCEO.Name = "btnIdNDCEO"
        Me.btnIdNDCEO.Size = New System.Drawing.Size(90, 24)
        Me.btnIdNDCEO.TabIndex = 9
        Me.btnIdNDCEO.UseVisualStyleBackColor = False
        '
        'lblIdNDCEO
        '
        Me.lblIdNDCEO.AutoSize = True
        Me.lblIdNDCEO.Location = New System.Drawing.Point(347, 36)
        Me.lblIdNDCEO.Name = "lblIdNDCEO"
        Me.lblIdNDCEO.Size = New System.Drawing.Size(76, 13)
        Me.lblIdNDCEO.TabIndex = 8
        Me.lblIdNDCEO.Text = "Id NDC Origen"
        '
        'chbNotaPorSobrante
        '
        Me.chbNotaPorSobrante.AutoSize = True
        Me.chbNotaPorSobrante.Enabled = False
        Me.chbNotaPorSobrante.Location = New System.Drawing.Point(292, 35)
        Me.chbNotaPorSobrante.Name = "chbNotaPorSobrante"
        Me.chbNotaPorSobrante.Size = New System.Drawing.Size(40, 17)
        Me.chbNotaPorSobrante.TabIndex = 7
        Me.chbNotaPorSobrante.TabStop = False
        Me.chbNotaPorSobrante.Text = "No"
        Me.chbNotaPorSobrante.UseVisualStyleBackColor = True
        '
        'lblNotaPorSobrante
        '
        Me.lblNotaPorSobrante.AutoSize = True
        Me.lblNotaPorSobrante.Location = New System.Drawing.Point(194, 36)
        Me.lblNotaPorSobrante.Name = "lblNotaPorSobrante"
        Me.lblNotaPorSobrante.Size = New System.Drawing.Size(92, 13)
        Me.lblNotaPorSobrante.TabIndex = 6
        Me.lblNotaPorSobrante.Text = "Nota por sobrante"
        '
        'tbDescripcion
        '
        Me.tbDescripcion.Location = New System.Drawing.Point(88, 56)
        Me.tbDescripcion.Multiline = True
        Me.tbDescripcion.Name = "tbDescripcion"
        Me.tbDescripcion.ReadOnly = True
        Me.tbDescripcion.Size = New System.Drawing.Size(497, 77)
        Me.tbDescripcion.TabIndex = 11
        Me.tbDescripcion.TabStop = False
        '
        'lblDescripcion
        '
        Me.lblDescripcion.AutoSize = True
        Me.lblDescripcion.Location = New System.Drawing.Point(4, 59)
        Me.lblDescripcion.Name = "lblDescripcion"
        Me.lblDescripcion.Size = New System.Drawing.Size(66, 13)
        Me.lblDescripcion.TabIndex = 10
        Me.lblDescripcion.Text = "Descripción:"
        '
        'tbFecha
        '
        Me.tbFecha.Location = New System.Drawing.Point(88, 139)
        Me.tbFecha.Name = "tbFecha"
        Me.tbFecha.ReadOnly = True
        Me.tbFecha.Size = New System.Drawing.Size(100, 20)
        Me.tbFecha.TabIndex = 13
        Me.tbFecha.TabStop = False
        '
        'lblFecha
        '
        Me.lblFecha.AutoSize = True
        Me.lblFecha.Location = New System.Drawing.Point(4, 142)
        Me.lblFecha.Name = "lblFecha"
        Me.lblFecha.Size = New System.Drawing.Size(37, 13)
        Me.lblFecha.TabIndex = 12
        Me.lblFecha.Text = "Fecha"
        '
        'tbHora
        '
        Me.tbHora.Location = New System.Drawing.Point(223, 140)
        Me.tbHora.Name = "tbHora"
        Me.tbHora.ReadOnly = True
        Me.tbHora.Size = New System.Drawing.Size(100, 20)
        Me.tbHora.TabIndex = 15
        Me.tbHora.TabStop = False
        '
        'lblHora
        '
        Me.lblHora.AutoSize = True
        Me.lblHora.Location = New System.Drawing.Point(190, 143)
        Me.lblHora.Name = "lblHora"
        Me.lblHora.Size = New System.Drawing.Size(30, 13)
        Me.lblHora.TabIndex = 14
        Me.lblHora.Text = "Hora"
        '
        'lblCliente
        '
        Me.lblCliente.AutoSize = True
        Me.lblCliente.Location = New System.Drawing.Point(4, 168)
        Me.lblCliente.Name = "lblCliente"
        Me.lblCliente.Size = New System.Drawing.Size(39, 13)
        Me.lblCliente.TabIndex = 20
        Me.lblCliente.Text = "Cliente"
        '
        'btnCliente
        '
        Me.btnCliente.BackColor = System.Drawing.Color.Orange
        Me.btnCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCliente.Location = New System.Drawing.Point(88, 162)
        Me.btnCliente.Name = "btnCliente"
        Me.btnCliente.Size = New System.Drawing.Size(90, 24)
        Me.btnCliente.TabIndex = 21
        Me.btnCliente.UseVisualStyleBackColor = False
        '
        'tbClienteNombre
        '
        Me.tbClienteNombre.Location = New System.Drawing.Point(88, 188)
        Me.tbClienteNombre.Name = "tbClienteNombre"
        Me.tbClienteNombre.ReadOnly = True
        Me.tbClienteNombre.Size = New System.Drawing.Size(497, 20)
        Me.tbClienteNombre.TabIndex = 22
        Me.tbClienteNombre.TabStop = False
        '
        'tbMoneda
        '
        Me.tbMoneda.Location = New System.Drawing.Point(382, 140)
        Me.tbMoneda.Name = "tbMoneda"
        Me.tbMoneda.ReadOnly = True
        Me.tbMoneda.Size = New System.Drawing.Size(41, 20)
        Me.tbMoneda.TabIndex = 17
        Me.tbMoneda.TabStop = False
        '
        'lblMoneda
        '
        Me.lblMoneda.AutoSize = True
        Me.lblMoneda.Location = New System.Drawing.Point(330, 143)
        Me.lblMoneda.Name = "lblMoneda"
        Me.lblMoneda.Size = New System.Drawing.Size(49, 13)
        Me.lblMoneda.TabIndex = 16
        Me.lblMoneda.Text = "Moneda:"
        '
        'lblTDC
        '
        Me.lblTDC.AutoSize = True
        Me.lblTDC.Location = New System.Drawing.Point(429, 142)
        Me.lblTDC.Name = "lblTDC"
        Me.lblTDC.Size = New System.Drawing.Size(45, 13)
        Me.lblTDC.TabIndex = 18
        Me.lblTDC.Text = "T. de C."
        '
        'tbTDC
        '
        Me.tbTDC.Location = New System.Drawing.Point(480, 140)
        Me.tbTDC.Name = "tbTDC"
        Me.tbTDC.ReadOnly = True
        Me.tbTDC.Size = New System.Drawing.Size(66, 20)
        Me.tbTDC.TabIndex = 19
        Me.tbTDC.TabStop = False
        Me.tbTDC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblUUID
        '
        Me.lblUUID.AutoSize = True
        Me.lblUUID.Location = New System.Drawing.Point(4, 214)
        Me.lblUUID.Name = "lblUUID"
        Me.lblUUID.Size = New System.Drawing.Size(34, 13)
        Me.lblUUID.TabIndex = 23
        Me.lblUUID.Text = "UUID"
        '
        'tbUUID
        '
        Me.tbUUID.Location = New System.Drawing.Point(88, 211)
        Me.tbUUID.Name = "tbUUID"
        Me.tbUUID.ReadOnly = True
        Me.tbUUID.Size = New System.Drawing.Size(497, 20)
        Me.tbUUID.TabIndex = 24
        Me.tbUUID.TabStop = False
        '
        'chbNotaCancelada
        '
        Me.chbNotaCancelada.AutoSize = True
        Me.chbNotaCancelada.Enabled = False
        Me.chbNotaCancelada.Location = New System.Drawing.Point(102, 4)
        Me.chbNotaCancelada.Name = "chbNotaCancelada"
        Me.chbNotaCancelada.Size = New System.Drawing.Size(40, 17)
        Me.chbNotaCancelada.TabIndex = 1
        Me.chbNotaCancelada.TabStop = False
        Me.chbNotaCancelada.Text = "No"
        Me.chbNotaCancelada.UseVisualStyleBackColor = True
        '
        'lblNotaCancelada
        '
        Me.lblNotaCancelada.AutoSize = True
        Me.lblNotaCancelada.Location = New System.Drawing.Point(4, 5)
        Me.lblNotaCancelada.Name = "lblNotaCancelada"
        Me.lblNotaCancelada.Size = New System.Drawing.Size(83, 13)
        Me.lblNotaCancelada.TabIndex = 0
        Me.lblNotaCancelada.Text = "Nota cancelada"
        '
        'tbUsuario
        '
        Me.tbUsuario.Location = New System.Drawing.Point(88, 375)
        Me.tbUsuario.Name = "tbUsuario"
        Me.tbUsuario.ReadOnly = True
        Me.tbUsuario.Size = New System.Drawing.Size(100, 20)
        Me.tbUsuario.TabIndex = 27
        Me.tbUsuario.TabStop = False
        '
        'lblUsuario
        '
        Me.lblUsuario.AutoSize = True
        Me.lblUsuario.Location = New System.Drawing.Point(4, 378)
        Me.lblUsuario.Name = "lblUsuario"
        Me.lblUsuario.Size = New System.Drawing.Size(43, 13)
        Me.lblUsuario.TabIndex = 26
        Me.lblUsuario.Text = "Usuario"
        '
        'tbMotivo
        '
        Me.tbMotivo.Location = New System.Drawing.Point(84, 27)
        Me.tbMotivo.MaxLength = 150
        Me.tbMotivo.Multiline = True
        Me.tbMotivo.Name = "tbMotivo"
        Me.tbMotivo.Size = New System.Drawing.Size(492, 77)
        Me.tbMotivo.TabIndex = 3
        '
        'lblMotivo
        '
        Me.lblMotivo.AutoSize = True
        Me.lblMotivo.Location = New System.Drawing.Point(4, 30)
        Me.lblMotivo.Name = "lblMotivo"
        Me.lblMotivo.Size = New System.Drawing.Size(39, 13)
        Me.lblMotivo.TabIndex = 2
        Me.lblMotivo.Text = "Motivo"
        '
        'tbHoraCancelacion
        '
        Me.tbHoraCancelacion.Location = New System.Drawing.Point(223, 111)
        Me.tbHoraCancelacion.Name = "tbHoraCancelacion"
        Me.tbHoraCancelacion.ReadOnly = True
        Me.tbHoraCancelacion.Size = New System.Drawing.Size(100, 20)
        Me.tbHoraCancelacion.TabIndex = 7
        Me.tbHoraCancelacion.TabStop = False
        '
        'lblHoraCancelacion
        '
        Me.lblHoraCancelacion.AutoSize = True
        Me.lblHoraCancelacion.Location = New System.Drawing.Point(190, 114)
        Me.lblHoraCancelacion.Name = "lblHoraCancelacion"
        Me.lblHoraCancelacion.Size = New System.Drawing.Size(30, 13)
        Me.lblHoraCancelacion.TabIndex = 6
        Me.lblHoraCancelacion.Text = "Hora"
        '
        'tbFechaCancelacion
        '
        Me.tbFechaCancelacion.Location = New System.Drawing.Point(84, 110)
        Me.tbFechaCancelacion.Name = "tbFechaCancelacion"
        Me.tbFechaCancelacion.ReadOnly = True
        Me.tbFechaCancelacion.Size = New System.Drawing.Size(100, 20)
        Me.tbFechaCancelacion.TabIndex = 5
        Me.tbFechaCancelacion.TabStop = False
        '
        'lblFechaCancelacion
        '
        Me.lblFechaCancelacion.AutoSize = True
        Me.lblFechaCancelacion.Location = New System.Drawing.Point(4, 113)
        Me.lblFechaCancelacion.Name = "lblFechaCancelacion"
        Me.lblFechaCancelacion.Size = New System.Drawing.Size(37, 13)
        Me.lblFechaCancelacion.TabIndex = 4
        Me.lblFechaCancelacion.Text = "Fecha"
        '
        'pnlCancelacion
        '
        Me.pnlCancelacion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCancelacion.Controls.Add(Me.tbMotivo)
        Me.pnlCancelacion.Controls.Add(Me.tbHoraCancelacion)
        Me.pnlCancelacion.Controls.Add(Me.lblNotaCancelada)
        Me.pnlCancelacion.Controls.Add(Me.lblHoraCancelacion)
        Me.pnlCancelacion.Controls.Add(Me.chbNotaCancelada)
        Me.pnlCancelacion.Controls.Add(Me.tbFechaCancelacion)
        Me.pnlCancelacion.Controls.Add(Me.lblMotivo)
        Me.pnlCancelacion.Controls.Add(Me.lblFechaCancelacion)
        Me.pnlCancelacion.Location = New System.Drawing.Point(3, 236)
        Me.pnlCancelacion.Name = "pnlCancelacion"
        Me.pnlCancelacion.Size = New System.Drawing.Size(582, 136)
        Me.pnlCancelacion.TabIndex = 25
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAceptar.Location = New System.Drawing.Point(523, 375)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(62, 62)
        Me.btnAceptar.TabIndex = 28
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'pbVideoTutorial
        '
        Me.pbVideoTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbVideoTutorial.BackgroundImage = CType(resources.GetObject("pbVideoTutorial.BackgroundImage"), System.Drawing.Image)
        Me.pbVideoTutorial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbVideoTutorial.Location = New System.Drawing.Point(560, 3)
        Me.pbVideoTutorial.Name = "pbVideoTutorial"
        Me.pbVideoTutorial.Size = New System.Drawing.Size(25, 25)
        Me.pbVideoTutorial.TabIndex = 87
        Me.pbVideoTutorial.TabStop = False
        '
        'btnIdNDCE
        '
        Me.btnIdNDCE.BackColor = System.Drawing.Color.Orange
        Me.btnIdNDCE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIdNDCE.Location = New System.Drawing.Point(90, 3)
        Me.btnIdNDCE.Name = "btnIdNDCE"
        Me.btnIdNDCE.Size = New System.Drawing.Size(98, 24)
        Me.btnIdNDCE.TabIndex = 1
        Me.btnIdNDCE.UseVisualStyleBackColor = False
        '
        'ucCancelarNDC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnIdNDCE)
        Me.Controls.Add(Me.pbVideoTutorial)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.pnlCancelacion)
        Me.Controls.Add(Me.tbUsuario)
        Me.Controls.Add(Me.lblUsuario)
        Me.Controls.Add(Me.tbUUID)
        Me.Controls.Add(Me.lblUUID)
        Me.Controls.Add(Me.tbTDC)
        Me.Controls.Add(Me.lblTDC)
        Me.Controls.Add(Me.tbMoneda)
        Me.Controls.Add(Me.lblMoneda)
        Me.Controls.Add(Me.tbClienteNombre)
        Me.Controls.Add(Me.btnCliente)
        Me.Controls.Add(Me.lblCliente)
        Me.Controls.Add(Me.tbHora)
        Me.Controls.Add(Me.lblHora)
        Me.Controls.Add(Me.tbFecha)
        Me.Controls.Add(Me.lblFecha)
        Me.Controls.Add(Me.tbDescripcion)
        Me.Controls.Add(Me.lblDescripcion)
        Me.Controls.Add(Me.btnIdNDCEO)
        Me.Controls.Add(Me.lblIdNDCEO)
        Me.Controls.Add(Me.chbNotaPorSobrante)
        Me.Controls.Add(Me.lblNotaPorSobrante)
        Me.Controls.Add(Me.btnIdVentaE)
        Me.Controls.Add(Me.lblIdVentaE)
        Me.Controls.Add(Me.chbIdVentaE)
        Me.Controls.Add(Me.lblAplicada)
        Me.Controls.Add(Me.lblNotaDeCredito)
        Me.Name = "ucCancelarNDC"
        Me.Size = New System.Drawing.Size(591, 440)
        Me.pnlCancelacion.ResumeLayout(False)
        Me.pnlCancelacion.PerformLayout()
        CType(Me.pbVideoTutorial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblNotaDeCredito As System.Windows.Forms.Label
    Friend WithEvents lblAplicada As System.Windows.Forms.Label
    Friend WithEvents chbIdVentaE As System.Windows.Forms.CheckBox
    Friend WithEvents lblIdVentaE As System.Windows.Forms.Label
    Friend WithEvents btnIdVentaE As System.Windows.Forms.Button
    Friend WithEvents btnIdNDCEO As System.Windows.Forms.Button
    Friend WithEvents lblIdNDCEO As System.Windows.Forms.Label
    Friend WithEvents chbNotaPorSobrante As System.Windows.Forms.CheckBox
    Friend WithEvents lblNotaPorSobrante As System.Windows.Forms.Label
    Friend WithEvents tbDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents lblDescripcion As System.Windows.Forms.Label
    Friend WithEvents tbFecha As System.Windows.Forms.TextBox
    Friend WithEvents lblFecha As System.Windows.Forms.Label
    Friend WithEvents tbHora As System.Windows.Forms.TextBox
    Friend WithEvents lblHora As System.Windows.Forms.Label
    Friend WithEvents lblCliente As System.Windows.Forms.Label
    Friend WithEvents btnCliente As System.Windows.Forms.Button
    Friend WithEvents tbClienteNombre As System.Windows.Forms.TextBox
    Friend WithEvents tbMoneda As System.Windows.Forms.TextBox
    Friend WithEvents lblMoneda As System.Windows.Forms.Label
    Friend WithEvents lblTDC As System.Windows.Forms.Label
    Friend WithEvents tbTDC As System.Windows.Forms.TextBox
    Friend WithEvents lblUUID As System.Windows.Forms.Label
    Friend WithEvents tbUUID As System.Windows.Forms.TextBox
    Friend WithEvents chbNotaCancelada As System.Windows.Forms.CheckBox
    Friend WithEvents lblNotaCancelada As System.Windows.Forms.Label
    Friend WithEvents tbUsuario As System.Windows.Forms.TextBox
    Friend WithEvents lblUsuario As System.Windows.Forms.Label
    Friend WithEvents tbMotivo As System.Windows.Forms.TextBox
    Friend WithEvents lblMotivo As System.Windows.Forms.Label
    Friend WithEvents tbHoraCancelacion As System.Windows.Forms.TextBox
    Friend WithEvents lblHoraCancelacion As System.Windows.Forms.Label
    Friend WithEvents tbFechaCancelacion As System.Windows.Forms.TextBox
    Friend WithEvents lblFechaCancelacion As System.Windows.Forms.Label
    Friend WithEvents pnlCancelacion As System.Windows.Forms.Panel
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents pbVideoTutorial As System.Windows.Forms.PictureBox
    Friend WithEvents btnIdNDCE As System.Windows.Forms.Button

End Class

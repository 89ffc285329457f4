<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucDispersarValor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucDispersarValor))
        Me.tbResultado = New System.Windows.Forms.TextBox()
        Me.lblResultado = New System.Windows.Forms.Label()
        Me.tbDispersarEn = New System.Windows.Forms.TextBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.tbValor = New System.Windows.Forms.TextBox()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.lblDispersarEn = New System.Windows.Forms.Label()
        Me.SuspendLayout
        '
        'tbResultado
        '
        Me.tbResultado.Font = New System.Drawing.Font("Microsoft Sans Serif", 16!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.tbResultado.Location = New System.Drawing.Point(3, 140)
        Me.tbResultado.Name = "tbResultado"
        Me.tbResultado.ReadOnly = true
        Me.tbResultado.Size = New System.Drawing.Size(211, 32)
        Me.tbResultado.TabIndex = 5
        Me.tbResultado.TabStop = false
        Me.tbResultado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblResultado
        '
        Me.lblResultado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblResultado.Location = New System.Drawing.Point(3, 119)
        Me.lblResultado.Name = "lblResultado"
        Me.lblResultado.Size = New System.Drawing.Size(211, 23)
        Me.lblResultado.TabIndex = 4
        Me.lblResultado.Text = "Resultado de la dispersión"
        Me.lblResultado.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbDispersarEn
        '
        Me.tbDispersarEn.Font = New System.Drawing.Font("Microsoft Sans Serif", 16!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.tbDispersarEn.Location = New System.Drawing.Point(3, 85)
        Me.tbDispersarEn.Name = "tbDispersarEn"
        Me.tbDispersarEn.Size = New System.Drawing.Size(211, 32)
        Me.tbDispersarEn.TabIndex = 3
        Me.tbDispersarEn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnAceptar
        '
        Me.btnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"),System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btnAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAceptar.Location = New System.Drawing.Point(3, 176)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(211, 55)
        Me.btnAceptar.TabIndex = 6
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = true
        '
        'tbValor
        '
        Me.tbValor.Font = New System.Drawing.Font("Microsoft Sans Serif", 16!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.tbValor.Location = New System.Drawing.Point(3, 29)
        Me.tbValor.Name = "tbValor"
        Me.tbValor.Size = New System.Drawing.Size(211, 32)
        Me.tbValor.TabIndex = 1
        Me.tbValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTitulo
        '
        Me.lblTitulo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblTitulo.Location = New System.Drawing.Point(3, 3)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(211, 23)
        Me.lblTitulo.TabIndex = 0
        Me.lblTitulo.Text = "Productos a dispersar"
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDispersarEn
        '
        Me.lblDispersarEn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblDispersarEn.Location = New System.Drawing.Point(3, 64)
        Me.lblDispersarEn.Name = "lblDispersarEn"
        Me.lblDispersarEn.Size = New System.Drawing.Size(211, 23)
        Me.lblDispersarEn.TabIndex = 2
        Me.lblDispersarEn.Text = "Dispersar cada uno en"
        Me.lblDispersarEn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ucDispersarValor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGreen
        Me.Controls.Add(Me.tbResultado)
        Me.Controls.Add(Me.lblResultado)
        Me.Controls.Add(Me.tbDispersarEn)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.tbValor)
        Me.Controls.Add(Me.lblTitulo)
        Me.Controls.Add(Me.lblDispersarEn)
        Me.Name = "ucDispersarValor"
        Me.Size = New System.Drawing.Size(217, 233)
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub

    Friend WithEvents tbResultado As TextBox
    Friend WithEvents lblResultado As Label
    Friend WithEvents tbDispersarEn As TextBox
    Friend WithEvents btnAceptar As Button
    Friend WithEvents tbValor As TextBox
    Friend WithEvents lblTitulo As Label
    Friend WithEvents lblDispersarEn As Label
End Class

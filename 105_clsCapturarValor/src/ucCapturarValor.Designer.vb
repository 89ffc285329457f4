<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCapturarValor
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
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCapturarValor))
      Me.lblTitulo = New System.Windows.Forms.Label()
      Me.tbValor = New System.Windows.Forms.TextBox()
      Me.btnAceptar = New System.Windows.Forms.Button()
      Me.SuspendLayout()
      '
      'lblTitulo
      '
      Me.lblTitulo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
      Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lblTitulo.Location = New System.Drawing.Point(4, 4)
      Me.lblTitulo.Name = "lblTitulo"
      Me.lblTitulo.Size = New System.Drawing.Size(211, 23)
      Me.lblTitulo.TabIndex = 0
      Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'tbValor
      '
      Me.tbValor.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.tbValor.Location = New System.Drawing.Point(4, 30)
      Me.tbValor.Name = "tbValor"
      Me.tbValor.Size = New System.Drawing.Size(211, 32)
      Me.tbValor.TabIndex = 82
      Me.tbValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
      '
      'btnAceptar
      '
      Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.btnAceptar.BackColor = System.Drawing.SystemColors.Control
      Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
      Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
      Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.btnAceptar.ForeColor = System.Drawing.SystemColors.ControlText
      Me.btnAceptar.Location = New System.Drawing.Point(4, 66)
      Me.btnAceptar.Name = "btnAceptar"
      Me.btnAceptar.Size = New System.Drawing.Size(211, 55)
      Me.btnAceptar.TabIndex = 83
      Me.btnAceptar.Text = "Aceptar"
      Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
      Me.btnAceptar.UseVisualStyleBackColor = True
      '
      'ucCapturarValor
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.Controls.Add(Me.btnAceptar)
      Me.Controls.Add(Me.tbValor)
      Me.Controls.Add(Me.lblTitulo)
      Me.Name = "ucCapturarValor"
      Me.Size = New System.Drawing.Size(220, 126)
      Me.ResumeLayout(False)
      Me.PerformLayout()

   End Sub
   Friend WithEvents lblTitulo As System.Windows.Forms.Label
   Friend WithEvents tbValor As System.Windows.Forms.TextBox
   Friend WithEvents btnAceptar As System.Windows.Forms.Button

End Class

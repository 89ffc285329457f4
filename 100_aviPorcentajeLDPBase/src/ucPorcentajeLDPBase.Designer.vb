<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPorcentajeLDPBase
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucPorcentajeLDPBase))
        Me.tbPorcentaje = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.tbLista = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.chbMostrarOP = New System.Windows.Forms.CheckBox
        Me.tbCantidadDeProducto = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.chbRequiereAutorizacion = New System.Windows.Forms.CheckBox
        Me.tbDescripcion = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.tbFecha = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.tbUsuario = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'tbPorcentaje
        '
        Me.tbPorcentaje.Location = New System.Drawing.Point(85, 25)
        Me.tbPorcentaje.Name = "tbPorcentaje"
        Me.tbPorcentaje.Size = New System.Drawing.Size(48, 20)
        Me.tbPorcentaje.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Porcentaje"
        '
        'tbLista
        '
        Me.tbLista.Location = New System.Drawing.Point(85, 3)
        Me.tbLista.Name = "tbLista"
        Me.tbLista.ReadOnly = True
        Me.tbLista.Size = New System.Drawing.Size(48, 20)
        Me.tbLista.TabIndex = 1
        Me.tbLista.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Lista"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(77, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(10, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "-"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(136, 29)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(152, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "(Siempre se asignará negativo)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 51)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(153, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Mostrar como opción de precio"
        '
        'chbMostrarOP
        '
        Me.chbMostrarOP.AutoSize = True
        Me.chbMostrarOP.Location = New System.Drawing.Point(163, 49)
        Me.chbMostrarOP.Name = "chbMostrarOP"
        Me.chbMostrarOP.Size = New System.Drawing.Size(40, 17)
        Me.chbMostrarOP.TabIndex = 7
        Me.chbMostrarOP.Text = "No"
        Me.chbMostrarOP.UseVisualStyleBackColor = True
        '
        'tbCantidadDeProducto
        '
        Me.tbCantidadDeProducto.Location = New System.Drawing.Point(118, 69)
        Me.tbCantidadDeProducto.Name = "tbCantidadDeProducto"
        Me.tbCantidadDeProducto.Size = New System.Drawing.Size(73, 20)
        Me.tbCantidadDeProducto.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 73)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(109, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Cantidad de producto"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(194, 73)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(145, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Requiere autorización de uso"
        '
        'chbRequiereAutorizacion
        '
        Me.chbRequiereAutorizacion.AutoSize = True
        Me.chbRequiereAutorizacion.Location = New System.Drawing.Point(345, 71)
        Me.chbRequiereAutorizacion.Name = "chbRequiereAutorizacion"
        Me.chbRequiereAutorizacion.Size = New System.Drawing.Size(40, 17)
        Me.chbRequiereAutorizacion.TabIndex = 11
        Me.chbRequiereAutorizacion.Text = "No"
        Me.chbRequiereAutorizacion.UseVisualStyleBackColor = True
        '
        'tbDescripcion
        '
        Me.tbDescripcion.Location = New System.Drawing.Point(77, 92)
        Me.tbDescripcion.Name = "tbDescripcion"
        Me.tbDescripcion.ReadOnly = True
        Me.tbDescripcion.Size = New System.Drawing.Size(534, 20)
        Me.tbDescripcion.TabIndex = 13
        Me.tbDescripcion.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 96)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(63, 13)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Descripcion"
        '
        'tbFecha
        '
        Me.tbFecha.Location = New System.Drawing.Point(326, 116)
        Me.tbFecha.Name = "tbFecha"
        Me.tbFecha.ReadOnly = True
        Me.tbFecha.Size = New System.Drawing.Size(123, 20)
        Me.tbFecha.TabIndex = 17
        Me.tbFecha.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(203, 120)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(117, 13)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Fecha de actualizacion"
        '
        'tbUsuario
        '
        Me.tbUsuario.Location = New System.Drawing.Point(77, 116)
        Me.tbUsuario.Name = "tbUsuario"
        Me.tbUsuario.ReadOnly = True
        Me.tbUsuario.Size = New System.Drawing.Size(123, 20)
        Me.tbUsuario.TabIndex = 15
        Me.tbUsuario.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 120)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(43, 13)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "Usuario"
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAceptar.Location = New System.Drawing.Point(549, 134)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(62, 62)
        Me.btnAceptar.TabIndex = 18
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'ucPorcentajeLDPBase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.tbFecha)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.tbUsuario)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.tbDescripcion)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.chbRequiereAutorizacion)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.tbCantidadDeProducto)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.chbMostrarOP)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tbPorcentaje)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tbLista)
        Me.Controls.Add(Me.Label1)
        Me.Name = "ucPorcentajeLDPBase"
        Me.Size = New System.Drawing.Size(615, 199)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbPorcentaje As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbLista As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chbMostrarOP As System.Windows.Forms.CheckBox
    Friend WithEvents tbCantidadDeProducto As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chbRequiereAutorizacion As System.Windows.Forms.CheckBox
    Friend WithEvents tbDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tbFecha As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tbUsuario As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnAceptar As System.Windows.Forms.Button

End Class

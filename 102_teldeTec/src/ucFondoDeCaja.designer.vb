<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucFondoDeCaja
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucFondoDeCaja))
        Me.btnAbrir = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tbTotalDeEfectivo = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.tbIncremento6 = New System.Windows.Forms.TextBox()
        Me.tbHoraIncremento6 = New System.Windows.Forms.TextBox()
        Me.tbIncremento5 = New System.Windows.Forms.TextBox()
        Me.tbHoraIncremento5 = New System.Windows.Forms.TextBox()
        Me.tbIncremento4 = New System.Windows.Forms.TextBox()
        Me.tbHoraIncremento4 = New System.Windows.Forms.TextBox()
        Me.tbIncremento3 = New System.Windows.Forms.TextBox()
        Me.tbHoraIncremento3 = New System.Windows.Forms.TextBox()
        Me.tbIncremento2 = New System.Windows.Forms.TextBox()
        Me.tbHoraIncremento2 = New System.Windows.Forms.TextBox()
        Me.tbIncremento1 = New System.Windows.Forms.TextBox()
        Me.tbHoraIncremento1 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tbEfectivoAlIniciarElDia = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tbFechaDeOperacion = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnAbrir
        '
        Me.btnAbrir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAbrir.BackColor = System.Drawing.SystemColors.Control
        Me.btnAbrir.BackgroundImage = CType(resources.GetObject("btnAbrir.BackgroundImage"), System.Drawing.Image)
        Me.btnAbrir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAbrir.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAbrir.Location = New System.Drawing.Point(247, 246)
        Me.btnAbrir.Name = "btnAbrir"
        Me.btnAbrir.Size = New System.Drawing.Size(62, 62)
        Me.btnAbrir.TabIndex = 30
        Me.btnAbrir.Text = "Abrir"
        Me.btnAbrir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAbrir.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(111, 225)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(87, 13)
        Me.Label8.TabIndex = 28
        Me.Label8.Text = "Total de efectivo"
        '
        'tbTotalDeEfectivo
        '
        Me.tbTotalDeEfectivo.Location = New System.Drawing.Point(204, 222)
        Me.tbTotalDeEfectivo.Name = "tbTotalDeEfectivo"
        Me.tbTotalDeEfectivo.ReadOnly = True
        Me.tbTotalDeEfectivo.Size = New System.Drawing.Size(100, 20)
        Me.tbTotalDeEfectivo.TabIndex = 29
        Me.tbTotalDeEfectivo.TabStop = False
        Me.tbTotalDeEfectivo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.tbIncremento6)
        Me.GroupBox1.Controls.Add(Me.tbHoraIncremento6)
        Me.GroupBox1.Controls.Add(Me.tbIncremento5)
        Me.GroupBox1.Controls.Add(Me.tbHoraIncremento5)
        Me.GroupBox1.Controls.Add(Me.tbIncremento4)
        Me.GroupBox1.Controls.Add(Me.tbHoraIncremento4)
        Me.GroupBox1.Controls.Add(Me.tbIncremento3)
        Me.GroupBox1.Controls.Add(Me.tbHoraIncremento3)
        Me.GroupBox1.Controls.Add(Me.tbIncremento2)
        Me.GroupBox1.Controls.Add(Me.tbHoraIncremento2)
        Me.GroupBox1.Controls.Add(Me.tbIncremento1)
        Me.GroupBox1.Controls.Add(Me.tbHoraIncremento1)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 48)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(304, 168)
        Me.GroupBox1.TabIndex = 27
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Incrementos"
        '
        'tbIncremento6
        '
        Me.tbIncremento6.Location = New System.Drawing.Point(199, 140)
        Me.tbIncremento6.Name = "tbIncremento6"
        Me.tbIncremento6.Size = New System.Drawing.Size(100, 20)
        Me.tbIncremento6.TabIndex = 13
        Me.tbIncremento6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbHoraIncremento6
        '
        Me.tbHoraIncremento6.Location = New System.Drawing.Point(42, 140)
        Me.tbHoraIncremento6.Name = "tbHoraIncremento6"
        Me.tbHoraIncremento6.ReadOnly = True
        Me.tbHoraIncremento6.Size = New System.Drawing.Size(59, 20)
        Me.tbHoraIncremento6.TabIndex = 12
        Me.tbHoraIncremento6.TabStop = False
        '
        'tbIncremento5
        '
        Me.tbIncremento5.Location = New System.Drawing.Point(199, 117)
        Me.tbIncremento5.Name = "tbIncremento5"
        Me.tbIncremento5.Size = New System.Drawing.Size(100, 20)
        Me.tbIncremento5.TabIndex = 11
        Me.tbIncremento5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbHoraIncremento5
        '
        Me.tbHoraIncremento5.Location = New System.Drawing.Point(42, 117)
        Me.tbHoraIncremento5.Name = "tbHoraIncremento5"
        Me.tbHoraIncremento5.ReadOnly = True
        Me.tbHoraIncremento5.Size = New System.Drawing.Size(59, 20)
        Me.tbHoraIncremento5.TabIndex = 10
        Me.tbHoraIncremento5.TabStop = False
        '
        'tbIncremento4
        '
        Me.tbIncremento4.Location = New System.Drawing.Point(199, 94)
        Me.tbIncremento4.Name = "tbIncremento4"
        Me.tbIncremento4.Size = New System.Drawing.Size(100, 20)
        Me.tbIncremento4.TabIndex = 9
        Me.tbIncremento4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbHoraIncremento4
        '
        Me.tbHoraIncremento4.Location = New System.Drawing.Point(42, 94)
        Me.tbHoraIncremento4.Name = "tbHoraIncremento4"
        Me.tbHoraIncremento4.ReadOnly = True
        Me.tbHoraIncremento4.Size = New System.Drawing.Size(59, 20)
        Me.tbHoraIncremento4.TabIndex = 8
        Me.tbHoraIncremento4.TabStop = False
        '
        'tbIncremento3
        '
        Me.tbIncremento3.Location = New System.Drawing.Point(199, 71)
        Me.tbIncremento3.Name = "tbIncremento3"
        Me.tbIncremento3.Size = New System.Drawing.Size(100, 20)
        Me.tbIncremento3.TabIndex = 7
        Me.tbIncremento3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbHoraIncremento3
        '
        Me.tbHoraIncremento3.Location = New System.Drawing.Point(42, 71)
        Me.tbHoraIncremento3.Name = "tbHoraIncremento3"
        Me.tbHoraIncremento3.ReadOnly = True
        Me.tbHoraIncremento3.Size = New System.Drawing.Size(59, 20)
        Me.tbHoraIncremento3.TabIndex = 6
        Me.tbHoraIncremento3.TabStop = False
        '
        'tbIncremento2
        '
        Me.tbIncremento2.Location = New System.Drawing.Point(199, 48)
        Me.tbIncremento2.Name = "tbIncremento2"
        Me.tbIncremento2.Size = New System.Drawing.Size(100, 20)
        Me.tbIncremento2.TabIndex = 5
        Me.tbIncremento2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbHoraIncremento2
        '
        Me.tbHoraIncremento2.Location = New System.Drawing.Point(42, 48)
        Me.tbHoraIncremento2.Name = "tbHoraIncremento2"
        Me.tbHoraIncremento2.ReadOnly = True
        Me.tbHoraIncremento2.Size = New System.Drawing.Size(59, 20)
        Me.tbHoraIncremento2.TabIndex = 4
        Me.tbHoraIncremento2.TabStop = False
        '
        'tbIncremento1
        '
        Me.tbIncremento1.Location = New System.Drawing.Point(199, 25)
        Me.tbIncremento1.Name = "tbIncremento1"
        Me.tbIncremento1.Size = New System.Drawing.Size(100, 20)
        Me.tbIncremento1.TabIndex = 3
        Me.tbIncremento1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbHoraIncremento1
        '
        Me.tbHoraIncremento1.Location = New System.Drawing.Point(42, 25)
        Me.tbHoraIncremento1.Name = "tbHoraIncremento1"
        Me.tbHoraIncremento1.ReadOnly = True
        Me.tbHoraIncremento1.Size = New System.Drawing.Size(59, 20)
        Me.tbHoraIncremento1.TabIndex = 1
        Me.tbHoraIncremento1.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(133, 28)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Incremento"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 28)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(30, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Hora"
        '
        'tbEfectivoAlIniciarElDia
        '
        Me.tbEfectivoAlIniciarElDia.Location = New System.Drawing.Point(204, 25)
        Me.tbEfectivoAlIniciarElDia.Name = "tbEfectivoAlIniciarElDia"
        Me.tbEfectivoAlIniciarElDia.Size = New System.Drawing.Size(100, 20)
        Me.tbEfectivoAlIniciarElDia.TabIndex = 26
        Me.tbEfectivoAlIniciarElDia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(4, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(115, 13)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "Efectivo al iniciar el dia"
        '
        'tbFechaDeOperacion
        '
        Me.tbFechaDeOperacion.Location = New System.Drawing.Point(125, 2)
        Me.tbFechaDeOperacion.Name = "tbFechaDeOperacion"
        Me.tbFechaDeOperacion.ReadOnly = True
        Me.tbFechaDeOperacion.Size = New System.Drawing.Size(179, 20)
        Me.tbFechaDeOperacion.TabIndex = 17
        Me.tbFechaDeOperacion.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 13)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Fecha de operacion"
        '
        'ucFondoDeCaja
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnAbrir)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.tbTotalDeEfectivo)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tbEfectivoAlIniciarElDia)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.tbFechaDeOperacion)
        Me.Controls.Add(Me.Label1)
        Me.Name = "ucFondoDeCaja"
        Me.Size = New System.Drawing.Size(312, 311)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnAbrir As Windows.Forms.Button
    Friend WithEvents Label8 As Windows.Forms.Label
    Friend WithEvents tbTotalDeEfectivo As Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As Windows.Forms.GroupBox
    Friend WithEvents tbIncremento6 As Windows.Forms.TextBox
    Friend WithEvents tbHoraIncremento6 As Windows.Forms.TextBox
    Friend WithEvents tbIncremento5 As Windows.Forms.TextBox
    Friend WithEvents tbHoraIncremento5 As Windows.Forms.TextBox
    Friend WithEvents tbIncremento4 As Windows.Forms.TextBox
    Friend WithEvents tbHoraIncremento4 As Windows.Forms.TextBox
    Friend WithEvents tbIncremento3 As Windows.Forms.TextBox
    Friend WithEvents tbHoraIncremento3 As Windows.Forms.TextBox
    Friend WithEvents tbIncremento2 As Windows.Forms.TextBox
    Friend WithEvents tbHoraIncremento2 As Windows.Forms.TextBox
    Friend WithEvents tbIncremento1 As Windows.Forms.TextBox
    Friend WithEvents tbHoraIncremento1 As Windows.Forms.TextBox
    Friend WithEvents Label7 As Windows.Forms.Label
    Friend WithEvents Label6 As Windows.Forms.Label
    Friend WithEvents tbEfectivoAlIniciarElDia As Windows.Forms.TextBox
    Friend WithEvents Label5 As Windows.Forms.Label
    Friend WithEvents tbFechaDeOperacion As Windows.Forms.TextBox
    Friend WithEvents Label1 As Windows.Forms.Label
End Class

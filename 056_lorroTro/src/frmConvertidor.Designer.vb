<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConvertidor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConvertidor))
        Me.tbtSalir = New System.Windows.Forms.TextBox()
        Me.lblResultado = New System.Windows.Forms.Label()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.tcConvertidores = New System.Windows.Forms.TabControl()
        Me.tpUS = New System.Windows.Forms.TabPage()
        Me.rbtnSuperficie = New System.Windows.Forms.RadioButton()
        Me.rbtnUnidad = New System.Windows.Forms.RadioButton()
        Me.tbSuperficieCubrir = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.tbUnidadCobertura = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.tpSV = New System.Windows.Forms.TabPage()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tbLado3 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tbLado2 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tbLado1 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tpTC = New System.Windows.Forms.TabPage()
        Me.tbSegundos = New System.Windows.Forms.TextBox()
        Me.tbMinutos = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbHoras = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tpKLI = New System.Windows.Forms.TabPage()
        Me.tbPrecio = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tbUnidad = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tbPrecioXKL = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ConfiguraciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSV = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiTC = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiKLI = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiUS = New System.Windows.Forms.ToolStripMenuItem()
        Me.tcConvertidores.SuspendLayout()
        Me.tpUS.SuspendLayout()
        Me.tpSV.SuspendLayout()
        Me.tpTC.SuspendLayout()
        Me.tpKLI.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbtSalir
        '
        Me.tbtSalir.BackColor = System.Drawing.Color.Yellow
        Me.tbtSalir.Enabled = False
        Me.tbtSalir.Location = New System.Drawing.Point(189, 141)
        Me.tbtSalir.Margin = New System.Windows.Forms.Padding(2)
        Me.tbtSalir.Name = "tbtSalir"
        Me.tbtSalir.Size = New System.Drawing.Size(13, 20)
        Me.tbtSalir.TabIndex = 12
        Me.tbtSalir.TabStop = False
        Me.tbtSalir.Text = "S"
        Me.tbtSalir.Visible = False
        '
        'lblResultado
        '
        Me.lblResultado.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResultado.Font = New System.Drawing.Font("Calibri", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResultado.ForeColor = System.Drawing.Color.Blue
        Me.lblResultado.Location = New System.Drawing.Point(3, 125)
        Me.lblResultado.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblResultado.Name = "lblResultado"
        Me.lblResultado.Size = New System.Drawing.Size(182, 33)
        Me.lblResultado.TabIndex = 10
        Me.lblResultado.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnAceptar
        '
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.Location = New System.Drawing.Point(206, 125)
        Me.btnAceptar.Margin = New System.Windows.Forms.Padding(2)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(59, 60)
        Me.btnAceptar.TabIndex = 11
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'tcConvertidores
        '
        Me.tcConvertidores.Controls.Add(Me.tpUS)
        Me.tcConvertidores.Controls.Add(Me.tpSV)
        Me.tcConvertidores.Controls.Add(Me.tpTC)
        Me.tcConvertidores.Controls.Add(Me.tpKLI)
        Me.tcConvertidores.Location = New System.Drawing.Point(3, 25)
        Me.tcConvertidores.Margin = New System.Windows.Forms.Padding(2)
        Me.tcConvertidores.Name = "tcConvertidores"
        Me.tcConvertidores.SelectedIndex = 0
        Me.tcConvertidores.Size = New System.Drawing.Size(265, 98)
        Me.tcConvertidores.TabIndex = 9
        '
        'tpUS
        '
        Me.tpUS.Controls.Add(Me.rbtnSuperficie)
        Me.tpUS.Controls.Add(Me.rbtnUnidad)
        Me.tpUS.Controls.Add(Me.tbSuperficieCubrir)
        Me.tpUS.Controls.Add(Me.Label15)
        Me.tpUS.Controls.Add(Me.tbUnidadCobertura)
        Me.tpUS.Controls.Add(Me.Label16)
        Me.tpUS.Location = New System.Drawing.Point(4, 22)
        Me.tpUS.Name = "tpUS"
        Me.tpUS.Padding = New System.Windows.Forms.Padding(3)
        Me.tpUS.Size = New System.Drawing.Size(257, 72)
        Me.tpUS.TabIndex = 3
        Me.tpUS.Text = "Unidad <-> Superficie"
        Me.tpUS.UseVisualStyleBackColor = True
        '
        'rbtnSuperficie
        '
        Me.rbtnSuperficie.AutoSize = True
        Me.rbtnSuperficie.Location = New System.Drawing.Point(6, 38)
        Me.rbtnSuperficie.Name = "rbtnSuperficie"
        Me.rbtnSuperficie.Size = New System.Drawing.Size(72, 17)
        Me.rbtnSuperficie.TabIndex = 16
        Me.rbtnSuperficie.TabStop = True
        Me.rbtnSuperficie.Text = "Superficie"
        Me.rbtnSuperficie.UseVisualStyleBackColor = True
        '
        'rbtnUnidad
        '
        Me.rbtnUnidad.AutoSize = True
        Me.rbtnUnidad.Location = New System.Drawing.Point(6, 9)
        Me.rbtnUnidad.Name = "rbtnUnidad"
        Me.rbtnUnidad.Size = New System.Drawing.Size(59, 17)
        Me.rbtnUnidad.TabIndex = 15
        Me.rbtnUnidad.TabStop = True
        Me.rbtnUnidad.Text = "Unidad"
        Me.rbtnUnidad.UseVisualStyleBackColor = True
        '
        'tbSuperficieCubrir
        '
        Me.tbSuperficieCubrir.Font = New System.Drawing.Font("Calibri", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSuperficieCubrir.Location = New System.Drawing.Point(176, 28)
        Me.tbSuperficieCubrir.Margin = New System.Windows.Forms.Padding(2)
        Me.tbSuperficieCubrir.MaxLength = 6
        Me.tbSuperficieCubrir.Name = "tbSuperficieCubrir"
        Me.tbSuperficieCubrir.Size = New System.Drawing.Size(74, 34)
        Me.tbSuperficieCubrir.TabIndex = 11
        Me.tbSuperficieCubrir.Text = "0.000"
        Me.tbSuperficieCubrir.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(174, 12)
        Me.Label15.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(77, 13)
        Me.Label15.TabIndex = 14
        Me.Label15.Text = "Superficie (m2)"
        '
        'tbUnidadCobertura
        '
        Me.tbUnidadCobertura.Font = New System.Drawing.Font("Calibri", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbUnidadCobertura.Location = New System.Drawing.Point(88, 27)
        Me.tbUnidadCobertura.Margin = New System.Windows.Forms.Padding(2)
        Me.tbUnidadCobertura.MaxLength = 6
        Me.tbUnidadCobertura.Name = "tbUnidadCobertura"
        Me.tbUnidadCobertura.Size = New System.Drawing.Size(74, 34)
        Me.tbUnidadCobertura.TabIndex = 10
        Me.tbUnidadCobertura.Text = "0.000"
        Me.tbUnidadCobertura.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(76, 11)
        Me.Label16.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(96, 13)
        Me.Label16.TabIndex = 13
        Me.Label16.Text = "Unidad (Cobertura)"
        '
        'tpSV
        '
        Me.tpSV.Controls.Add(Me.Label11)
        Me.tpSV.Controls.Add(Me.Label10)
        Me.tpSV.Controls.Add(Me.tbLado3)
        Me.tpSV.Controls.Add(Me.Label9)
        Me.tpSV.Controls.Add(Me.tbLado2)
        Me.tpSV.Controls.Add(Me.Label8)
        Me.tpSV.Controls.Add(Me.tbLado1)
        Me.tpSV.Controls.Add(Me.Label7)
        Me.tpSV.Location = New System.Drawing.Point(4, 22)
        Me.tpSV.Margin = New System.Windows.Forms.Padding(2)
        Me.tpSV.Name = "tpSV"
        Me.tpSV.Padding = New System.Windows.Forms.Padding(2)
        Me.tpSV.Size = New System.Drawing.Size(257, 72)
        Me.tpSV.TabIndex = 2
        Me.tpSV.Text = "Superficie/Volumen"
        Me.tpSV.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(168, 13)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(12, 13)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "x"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(80, 13)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(12, 13)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "x"
        '
        'tbLado3
        '
        Me.tbLado3.Font = New System.Drawing.Font("Calibri", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbLado3.Location = New System.Drawing.Point(180, 28)
        Me.tbLado3.Margin = New System.Windows.Forms.Padding(2)
        Me.tbLado3.MaxLength = 6
        Me.tbLado3.Name = "tbLado3"
        Me.tbLado3.Size = New System.Drawing.Size(74, 34)
        Me.tbLado3.TabIndex = 2
        Me.tbLado3.Text = "0.000"
        Me.tbLado3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(201, 12)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(31, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Lado"
        '
        'tbLado2
        '
        Me.tbLado2.Font = New System.Drawing.Font("Calibri", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbLado2.Location = New System.Drawing.Point(92, 29)
        Me.tbLado2.Margin = New System.Windows.Forms.Padding(2)
        Me.tbLado2.MaxLength = 6
        Me.tbLado2.Name = "tbLado2"
        Me.tbLado2.Size = New System.Drawing.Size(74, 34)
        Me.tbLado2.TabIndex = 1
        Me.tbLado2.Text = "0.000"
        Me.tbLado2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(113, 13)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(31, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Lado"
        '
        'tbLado1
        '
        Me.tbLado1.Font = New System.Drawing.Font("Calibri", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbLado1.Location = New System.Drawing.Point(4, 28)
        Me.tbLado1.Margin = New System.Windows.Forms.Padding(2)
        Me.tbLado1.MaxLength = 6
        Me.tbLado1.Name = "tbLado1"
        Me.tbLado1.Size = New System.Drawing.Size(74, 34)
        Me.tbLado1.TabIndex = 0
        Me.tbLado1.Text = "0.000"
        Me.tbLado1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(26, 12)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Lado"
        '
        'tpTC
        '
        Me.tpTC.Controls.Add(Me.tbSegundos)
        Me.tpTC.Controls.Add(Me.tbMinutos)
        Me.tpTC.Controls.Add(Me.Label3)
        Me.tpTC.Controls.Add(Me.Label2)
        Me.tpTC.Controls.Add(Me.tbHoras)
        Me.tpTC.Controls.Add(Me.Label1)
        Me.tpTC.Location = New System.Drawing.Point(4, 22)
        Me.tpTC.Margin = New System.Windows.Forms.Padding(2)
        Me.tpTC.Name = "tpTC"
        Me.tpTC.Padding = New System.Windows.Forms.Padding(2)
        Me.tpTC.Size = New System.Drawing.Size(257, 72)
        Me.tpTC.TabIndex = 0
        Me.tpTC.Text = "Tiempo -> Cantidad"
        Me.tpTC.UseVisualStyleBackColor = True
        '
        'tbSegundos
        '
        Me.tbSegundos.Font = New System.Drawing.Font("Calibri", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSegundos.Location = New System.Drawing.Point(96, 30)
        Me.tbSegundos.Margin = New System.Windows.Forms.Padding(2)
        Me.tbSegundos.MaxLength = 2
        Me.tbSegundos.Name = "tbSegundos"
        Me.tbSegundos.Size = New System.Drawing.Size(42, 34)
        Me.tbSegundos.TabIndex = 5
        Me.tbSegundos.Text = "00"
        Me.tbSegundos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbMinutos
        '
        Me.tbMinutos.Font = New System.Drawing.Font("Calibri", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbMinutos.Location = New System.Drawing.Point(50, 30)
        Me.tbMinutos.Margin = New System.Windows.Forms.Padding(2)
        Me.tbMinutos.MaxLength = 2
        Me.tbMinutos.Name = "tbMinutos"
        Me.tbMinutos.Size = New System.Drawing.Size(42, 34)
        Me.tbMinutos.TabIndex = 3
        Me.tbMinutos.Text = "00"
        Me.tbMinutos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(106, 14)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(21, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "SS"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(61, 14)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(25, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "MM"
        '
        'tbHoras
        '
        Me.tbHoras.Font = New System.Drawing.Font("Calibri", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbHoras.Location = New System.Drawing.Point(4, 30)
        Me.tbHoras.Margin = New System.Windows.Forms.Padding(2)
        Me.tbHoras.MaxLength = 2
        Me.tbHoras.Name = "tbHoras"
        Me.tbHoras.Size = New System.Drawing.Size(42, 34)
        Me.tbHoras.TabIndex = 1
        Me.tbHoras.Text = "00"
        Me.tbHoras.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 14)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "HH"
        '
        'tpKLI
        '
        Me.tpKLI.Controls.Add(Me.tbPrecio)
        Me.tpKLI.Controls.Add(Me.Label6)
        Me.tpKLI.Controls.Add(Me.tbUnidad)
        Me.tpKLI.Controls.Add(Me.Label5)
        Me.tpKLI.Controls.Add(Me.tbPrecioXKL)
        Me.tpKLI.Controls.Add(Me.Label4)
        Me.tpKLI.Location = New System.Drawing.Point(4, 22)
        Me.tpKLI.Margin = New System.Windows.Forms.Padding(2)
        Me.tpKLI.Name = "tpKLI"
        Me.tpKLI.Size = New System.Drawing.Size(257, 72)
        Me.tpKLI.TabIndex = 1
        Me.tpKLI.Text = "Kilos/Litros -> Cantidad"
        Me.tpKLI.UseVisualStyleBackColor = True
        '
        'tbPrecio
        '
        Me.tbPrecio.Location = New System.Drawing.Point(160, 37)
        Me.tbPrecio.Name = "tbPrecio"
        Me.tbPrecio.Size = New System.Drawing.Size(95, 20)
        Me.tbPrecio.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(160, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(92, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Importe a comprar"
        '
        'tbUnidad
        '
        Me.tbUnidad.Enabled = False
        Me.tbUnidad.Location = New System.Drawing.Point(104, 37)
        Me.tbUnidad.Name = "tbUnidad"
        Me.tbUnidad.Size = New System.Drawing.Size(20, 20)
        Me.tbUnidad.TabIndex = 5
        Me.tbUnidad.TabStop = False
        Me.tbUnidad.Text = "1"
        Me.tbUnidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(95, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Unidad"
        '
        'tbPrecioXKL
        '
        Me.tbPrecioXKL.Location = New System.Drawing.Point(4, 37)
        Me.tbPrecioXKL.Name = "tbPrecioXKL"
        Me.tbPrecioXKL.Size = New System.Drawing.Size(95, 20)
        Me.tbPrecioXKL.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Precio x Kilo/Litro"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConfiguraciónToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(268, 24)
        Me.MenuStrip1.TabIndex = 13
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ConfiguraciónToolStripMenuItem
        '
        Me.ConfiguraciónToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiUS, Me.tsmiSV, Me.tsmiTC, Me.tsmiKLI})
        Me.ConfiguraciónToolStripMenuItem.Name = "ConfiguraciónToolStripMenuItem"
        Me.ConfiguraciónToolStripMenuItem.Size = New System.Drawing.Size(95, 20)
        Me.ConfiguraciónToolStripMenuItem.Text = "Configuración"
        '
        'tsmiSV
        '
        Me.tsmiSV.CheckOnClick = True
        Me.tsmiSV.Name = "tsmiSV"
        Me.tsmiSV.Size = New System.Drawing.Size(187, 22)
        Me.tsmiSV.Text = "Superficie/Volumen"
        '
        'tsmiTC
        '
        Me.tsmiTC.CheckOnClick = True
        Me.tsmiTC.Name = "tsmiTC"
        Me.tsmiTC.Size = New System.Drawing.Size(187, 22)
        Me.tsmiTC.Text = "Tiempo a Cantidad"
        '
        'tsmiKLI
        '
        Me.tsmiKLI.CheckOnClick = True
        Me.tsmiKLI.Name = "tsmiKLI"
        Me.tsmiKLI.Size = New System.Drawing.Size(187, 22)
        Me.tsmiKLI.Text = "Kilos/Litros a importe"
        '
        'tsmiUS
        '
        Me.tsmiUS.CheckOnClick = True
        Me.tsmiUS.Name = "tsmiUS"
        Me.tsmiUS.Size = New System.Drawing.Size(187, 22)
        Me.tsmiUS.Text = "Unidad/Superficie"
        '
        'frmConvertidor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(268, 188)
        Me.Controls.Add(Me.tbtSalir)
        Me.Controls.Add(Me.lblResultado)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.tcConvertidores)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConvertidor"
        Me.Text = "Convertidor"
        Me.tcConvertidores.ResumeLayout(False)
        Me.tpUS.ResumeLayout(False)
        Me.tpUS.PerformLayout()
        Me.tpSV.ResumeLayout(False)
        Me.tpSV.PerformLayout()
        Me.tpTC.ResumeLayout(False)
        Me.tpTC.PerformLayout()
        Me.tpKLI.ResumeLayout(False)
        Me.tpKLI.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbtSalir As TextBox
    Friend WithEvents lblResultado As Label
    Friend WithEvents btnAceptar As Button
    Friend WithEvents tcConvertidores As TabControl
    Friend WithEvents tpSV As TabPage
    Friend WithEvents Label11 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents tbLado3 As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents tbLado2 As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents tbLado1 As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents tpTC As TabPage
    Friend WithEvents tbSegundos As TextBox
    Friend WithEvents tbMinutos As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents tbHoras As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents tpKLI As TabPage
    Friend WithEvents tbPrecio As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents tbUnidad As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents tbPrecioXKL As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ConfiguraciónToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents tsmiSV As ToolStripMenuItem
    Friend WithEvents tsmiTC As ToolStripMenuItem
    Friend WithEvents tsmiKLI As ToolStripMenuItem
    Friend WithEvents tpUS As TabPage
    Friend WithEvents rbtnSuperficie As RadioButton
    Friend WithEvents rbtnUnidad As RadioButton
    Friend WithEvents tbSuperficieCubrir As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents tbUnidadCobertura As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents tsmiUS As ToolStripMenuItem
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucNotaDeCreditoP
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucNotaDeCreditoP))
        Me.tbImporteDeLaNota = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.tbIdNDC = New System.Windows.Forms.TextBox()
        Me.btnVerPagoDeAplicacion = New System.Windows.Forms.Button()
        Me.lblVentaAplicada = New System.Windows.Forms.Label()
        Me.dtpFecha = New System.Windows.Forms.DateTimePicker()
        Me.lblFechaNDC = New System.Windows.Forms.Label()
        Me.tbProveedorNombre = New System.Windows.Forms.TextBox()
        Me.pnlDocumento = New System.Windows.Forms.Panel()
        Me.cmbTipoDeDocumento = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pnlFactura = New System.Windows.Forms.Panel()
        Me.btnLeerXML = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tbSFactura = New System.Windows.Forms.TextBox()
        Me.tbNFactura = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pnlMoneda = New System.Windows.Forms.Panel()
        Me.chbMonedaNacional = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tbMonedaNacional = New System.Windows.Forms.TextBox()
        Me.cmbMoneda = New System.Windows.Forms.ComboBox()
        Me.btnTipoDeMoneda = New System.Windows.Forms.Button()
        Me.mtbUUID = New System.Windows.Forms.MaskedTextBox()
        Me.tbTipoCambio = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblUUID = New System.Windows.Forms.Label()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnPDFDeArchivo = New System.Windows.Forms.Button()
        Me.btnQuitarPDF = New System.Windows.Forms.Button()
        Me.ofd = New System.Windows.Forms.OpenFileDialog()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.tbDescripcionNDC = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbProveedor = New System.Windows.Forms.TextBox()
        Me.btnBuscarProveedor = New System.Windows.Forms.Button()
        Me.btnMostrarPDF = New System.Windows.Forms.Button()
        Me.pnlDocumento.SuspendLayout
        Me.pnlFactura.SuspendLayout
        Me.pnlMoneda.SuspendLayout
        Me.SuspendLayout
        '
        'tbImporteDeLaNota
        '
        Me.tbImporteDeLaNota.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.tbImporteDeLaNota.Location = New System.Drawing.Point(96, 137)
        Me.tbImporteDeLaNota.MaxLength = 50
        Me.tbImporteDeLaNota.Name = "tbImporteDeLaNota"
        Me.tbImporteDeLaNota.Size = New System.Drawing.Size(105, 20)
        Me.tbImporteDeLaNota.TabIndex = 19
        Me.tbImporteDeLaNota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = true
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(3, 141)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(87, 13)
        Me.Label22.TabIndex = 18
        Me.Label22.Text = "Valor N. de C."
        '
        'tbIdNDC
        '
        Me.tbIdNDC.BackColor = System.Drawing.Color.Yellow
        Me.tbIdNDC.Enabled = false
        Me.tbIdNDC.Location = New System.Drawing.Point(73, 80)
        Me.tbIdNDC.Name = "tbIdNDC"
        Me.tbIdNDC.Size = New System.Drawing.Size(17, 20)
        Me.tbIdNDC.TabIndex = 11
        Me.tbIdNDC.Text = "0"
        Me.tbIdNDC.Visible = false
        '
        'btnVerPagoDeAplicacion
        '
        Me.btnVerPagoDeAplicacion.BackColor = System.Drawing.Color.Orange
        Me.btnVerPagoDeAplicacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btnVerPagoDeAplicacion.Location = New System.Drawing.Point(304, 133)
        Me.btnVerPagoDeAplicacion.Name = "btnVerPagoDeAplicacion"
        Me.btnVerPagoDeAplicacion.Size = New System.Drawing.Size(80, 28)
        Me.btnVerPagoDeAplicacion.TabIndex = 21
        Me.btnVerPagoDeAplicacion.UseVisualStyleBackColor = false
        '
        'lblVentaAplicada
        '
        Me.lblVentaAplicada.AutoSize = true
        Me.lblVentaAplicada.Font = New System.Drawing.Font("Microsoft Sans Serif", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblVentaAplicada.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVentaAplicada.Location = New System.Drawing.Point(204, 139)
        Me.lblVentaAplicada.Name = "lblVentaAplicada"
        Me.lblVentaAplicada.Size = New System.Drawing.Size(98, 17)
        Me.lblVentaAplicada.TabIndex = 20
        Me.lblVentaAplicada.Text = "Aplicada en:"
        '
        'dtpFecha
        '
        Me.dtpFecha.CustomFormat = "yyyy/MM/dd"
        Me.dtpFecha.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFecha.Location = New System.Drawing.Point(157, 80)
        Me.dtpFecha.Name = "dtpFecha"
        Me.dtpFecha.Size = New System.Drawing.Size(96, 20)
        Me.dtpFecha.TabIndex = 8
        '
        'lblFechaNDC
        '
        Me.lblFechaNDC.AutoSize = true
        Me.lblFechaNDC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblFechaNDC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFechaNDC.Location = New System.Drawing.Point(173, 64)
        Me.lblFechaNDC.Name = "lblFechaNDC"
        Me.lblFechaNDC.Size = New System.Drawing.Size(42, 13)
        Me.lblFechaNDC.TabIndex = 7
        Me.lblFechaNDC.Text = "Fecha"
        '
        'tbProveedorNombre
        '
        Me.tbProveedorNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.tbProveedorNombre.Location = New System.Drawing.Point(154, 4)
        Me.tbProveedorNombre.Name = "tbProveedorNombre"
        Me.tbProveedorNombre.ReadOnly = true
        Me.tbProveedorNombre.Size = New System.Drawing.Size(585, 20)
        Me.tbProveedorNombre.TabIndex = 2
        Me.tbProveedorNombre.TabStop = false
        '
        'pnlDocumento
        '
        Me.pnlDocumento.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pnlDocumento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDocumento.Controls.Add(Me.cmbTipoDeDocumento)
        Me.pnlDocumento.Controls.Add(Me.Label4)
        Me.pnlDocumento.Location = New System.Drawing.Point(259, 51)
        Me.pnlDocumento.Name = "pnlDocumento"
        Me.pnlDocumento.Size = New System.Drawing.Size(200, 49)
        Me.pnlDocumento.TabIndex = 9
        '
        'cmbTipoDeDocumento
        '
        Me.cmbTipoDeDocumento.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbTipoDeDocumento.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbTipoDeDocumento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoDeDocumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmbTipoDeDocumento.FormattingEnabled = true
        Me.cmbTipoDeDocumento.Location = New System.Drawing.Point(4, 19)
        Me.cmbTipoDeDocumento.Name = "cmbTipoDeDocumento"
        Me.cmbTipoDeDocumento.Size = New System.Drawing.Size(192, 23)
        Me.cmbTipoDeDocumento.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Documento"
        '
        'pnlFactura
        '
        Me.pnlFactura.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pnlFactura.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFactura.Controls.Add(Me.btnLeerXML)
        Me.pnlFactura.Controls.Add(Me.Label7)
        Me.pnlFactura.Controls.Add(Me.tbSFactura)
        Me.pnlFactura.Controls.Add(Me.tbNFactura)
        Me.pnlFactura.Controls.Add(Me.Label6)
        Me.pnlFactura.Location = New System.Drawing.Point(462, 51)
        Me.pnlFactura.Name = "pnlFactura"
        Me.pnlFactura.Size = New System.Drawing.Size(277, 49)
        Me.pnlFactura.TabIndex = 10
        '
        'btnLeerXML
        '
        Me.btnLeerXML.BackColor = System.Drawing.Color.Orange
        Me.btnLeerXML.Image = CType(resources.GetObject("btnLeerXML.Image"),System.Drawing.Image)
        Me.btnLeerXML.Location = New System.Drawing.Point(2, 6)
        Me.btnLeerXML.Name = "btnLeerXML"
        Me.btnLeerXML.Size = New System.Drawing.Size(81, 38)
        Me.btnLeerXML.TabIndex = 0
        Me.btnLeerXML.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnLeerXML.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnLeerXML.UseVisualStyleBackColor = false
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label7.Location = New System.Drawing.Point(179, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Folio"
        '
        'tbSFactura
        '
        Me.tbSFactura.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbSFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.tbSFactura.Location = New System.Drawing.Point(85, 21)
        Me.tbSFactura.MaxLength = 20
        Me.tbSFactura.Name = "tbSFactura"
        Me.tbSFactura.Size = New System.Drawing.Size(91, 21)
        Me.tbSFactura.TabIndex = 2
        '
        'tbNFactura
        '
        Me.tbNFactura.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.tbNFactura.Location = New System.Drawing.Point(179, 21)
        Me.tbNFactura.MaxLength = 20
        Me.tbNFactura.Name = "tbNFactura"
        Me.tbNFactura.Size = New System.Drawing.Size(91, 21)
        Me.tbNFactura.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label6.Location = New System.Drawing.Point(85, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Serie"
        '
        'pnlMoneda
        '
        Me.pnlMoneda.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMoneda.Controls.Add(Me.chbMonedaNacional)
        Me.pnlMoneda.Controls.Add(Me.Label9)
        Me.pnlMoneda.Controls.Add(Me.tbMonedaNacional)
        Me.pnlMoneda.Controls.Add(Me.cmbMoneda)
        Me.pnlMoneda.Location = New System.Drawing.Point(96, 104)
        Me.pnlMoneda.Name = "pnlMoneda"
        Me.pnlMoneda.Size = New System.Drawing.Size(206, 28)
        Me.pnlMoneda.TabIndex = 13
        '
        'chbMonedaNacional
        '
        Me.chbMonedaNacional.AutoSize = true
        Me.chbMonedaNacional.Location = New System.Drawing.Point(103, 5)
        Me.chbMonedaNacional.Name = "chbMonedaNacional"
        Me.chbMonedaNacional.Size = New System.Drawing.Size(15, 14)
        Me.chbMonedaNacional.TabIndex = 1
        Me.chbMonedaNacional.UseVisualStyleBackColor = true
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(2, 4)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(99, 16)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Moneda Nacional"
        '
        'tbMonedaNacional
        '
        Me.tbMonedaNacional.Enabled = false
        Me.tbMonedaNacional.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.tbMonedaNacional.Location = New System.Drawing.Point(121, 2)
        Me.tbMonedaNacional.Name = "tbMonedaNacional"
        Me.tbMonedaNacional.ReadOnly = true
        Me.tbMonedaNacional.Size = New System.Drawing.Size(78, 21)
        Me.tbMonedaNacional.TabIndex = 2
        Me.tbMonedaNacional.TabStop = false
        Me.tbMonedaNacional.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmbMoneda
        '
        Me.cmbMoneda.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbMoneda.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbMoneda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMoneda.Enabled = false
        Me.cmbMoneda.FormattingEnabled = true
        Me.cmbMoneda.Location = New System.Drawing.Point(121, 2)
        Me.cmbMoneda.Name = "cmbMoneda"
        Me.cmbMoneda.Size = New System.Drawing.Size(78, 21)
        Me.cmbMoneda.TabIndex = 2
        '
        'btnTipoDeMoneda
        '
        Me.btnTipoDeMoneda.BackColor = System.Drawing.Color.Orange
        Me.btnTipoDeMoneda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btnTipoDeMoneda.Location = New System.Drawing.Point(3, 107)
        Me.btnTipoDeMoneda.Name = "btnTipoDeMoneda"
        Me.btnTipoDeMoneda.Size = New System.Drawing.Size(90, 23)
        Me.btnTipoDeMoneda.TabIndex = 12
        Me.btnTipoDeMoneda.Text = "Moneda"
        Me.btnTipoDeMoneda.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTipoDeMoneda.UseVisualStyleBackColor = false
        '
        'mtbUUID
        '
        Me.mtbUUID.Location = New System.Drawing.Point(462, 108)
        Me.mtbUUID.Name = "mtbUUID"
        Me.mtbUUID.Size = New System.Drawing.Size(277, 20)
        Me.mtbUUID.TabIndex = 17
        '
        'tbTipoCambio
        '
        Me.tbTipoCambio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.tbTipoCambio.Location = New System.Drawing.Point(351, 108)
        Me.tbTipoCambio.Name = "tbTipoCambio"
        Me.tbTipoCambio.ReadOnly = true
        Me.tbTipoCambio.Size = New System.Drawing.Size(67, 21)
        Me.tbTipoCambio.TabIndex = 15
        Me.tbTipoCambio.TabStop = false
        Me.tbTipoCambio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = true
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label10.Location = New System.Drawing.Point(304, 112)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 13)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "T.D.C."
        '
        'lblUUID
        '
        Me.lblUUID.AutoSize = true
        Me.lblUUID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblUUID.Location = New System.Drawing.Point(421, 112)
        Me.lblUUID.Name = "lblUUID"
        Me.lblUUID.Size = New System.Drawing.Size(38, 13)
        Me.lblUUID.TabIndex = 16
        Me.lblUUID.Text = "UUID"
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"),System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.Location = New System.Drawing.Point(663, 460)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(76, 73)
        Me.btnAceptar.TabIndex = 25
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = true
        '
        'btnPDFDeArchivo
        '
        Me.btnPDFDeArchivo.BackColor = System.Drawing.Color.Orange
        Me.btnPDFDeArchivo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPDFDeArchivo.Location = New System.Drawing.Point(526, 133)
        Me.btnPDFDeArchivo.Name = "btnPDFDeArchivo"
        Me.btnPDFDeArchivo.Size = New System.Drawing.Size(107, 28)
        Me.btnPDFDeArchivo.TabIndex = 22
        Me.btnPDFDeArchivo.Text = "PDF desde archivo"
        Me.btnPDFDeArchivo.UseVisualStyleBackColor = false
        '
        'btnQuitarPDF
        '
        Me.btnQuitarPDF.BackColor = System.Drawing.Color.Orange
        Me.btnQuitarPDF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnQuitarPDF.Location = New System.Drawing.Point(633, 133)
        Me.btnQuitarPDF.Name = "btnQuitarPDF"
        Me.btnQuitarPDF.Size = New System.Drawing.Size(107, 28)
        Me.btnQuitarPDF.TabIndex = 23
        Me.btnQuitarPDF.Text = "Quitar PDF"
        Me.btnQuitarPDF.UseVisualStyleBackColor = false
        '
        'ofd
        '
        Me.ofd.FileName = "OpenFileDialog1"
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(99, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Id. NDC"
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TextBox1.Location = New System.Drawing.Point(96, 80)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = true
        Me.TextBox1.Size = New System.Drawing.Size(58, 20)
        Me.TextBox1.TabIndex = 6
        Me.TextBox1.TabStop = false
        '
        'tbDescripcionNDC
        '
        Me.tbDescripcionNDC.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDescripcionNDC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.tbDescripcionNDC.Location = New System.Drawing.Point(96, 27)
        Me.tbDescripcionNDC.MaxLength = 254
        Me.tbDescripcionNDC.Name = "tbDescripcionNDC"
        Me.tbDescripcionNDC.Size = New System.Drawing.Size(643, 21)
        Me.tbDescripcionNDC.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(3, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Descripcion"
        '
        'tbProveedor
        '
        Me.tbProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.tbProveedor.Location = New System.Drawing.Point(96, 4)
        Me.tbProveedor.Name = "tbProveedor"
        Me.tbProveedor.Size = New System.Drawing.Size(52, 20)
        Me.tbProveedor.TabIndex = 1
        '
        'btnBuscarProveedor
        '
        Me.btnBuscarProveedor.BackColor = System.Drawing.Color.Orange
        Me.btnBuscarProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btnBuscarProveedor.Location = New System.Drawing.Point(3, 2)
        Me.btnBuscarProveedor.Name = "btnBuscarProveedor"
        Me.btnBuscarProveedor.Size = New System.Drawing.Size(90, 24)
        Me.btnBuscarProveedor.TabIndex = 0
        Me.btnBuscarProveedor.Text = "Proveedor"
        Me.btnBuscarProveedor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscarProveedor.UseVisualStyleBackColor = false
        '
        'btnMostrarPDF
        '
        Me.btnMostrarPDF.BackColor = System.Drawing.Color.Orange
        Me.btnMostrarPDF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnMostrarPDF.Location = New System.Drawing.Point(452, 133)
        Me.btnMostrarPDF.Name = "btnMostrarPDF"
        Me.btnMostrarPDF.Size = New System.Drawing.Size(74, 28)
        Me.btnMostrarPDF.TabIndex = 26
        Me.btnMostrarPDF.Text = "Mostrar PDF"
        Me.btnMostrarPDF.UseVisualStyleBackColor = false
        '
        'ucNotaDeCreditoP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnMostrarPDF)
        Me.Controls.Add(Me.tbProveedor)
        Me.Controls.Add(Me.btnBuscarProveedor)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tbDescripcionNDC)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnPDFDeArchivo)
        Me.Controls.Add(Me.btnQuitarPDF)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.pnlMoneda)
        Me.Controls.Add(Me.btnTipoDeMoneda)
        Me.Controls.Add(Me.mtbUUID)
        Me.Controls.Add(Me.tbTipoCambio)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblUUID)
        Me.Controls.Add(Me.pnlFactura)
        Me.Controls.Add(Me.pnlDocumento)
        Me.Controls.Add(Me.tbImporteDeLaNota)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.tbIdNDC)
        Me.Controls.Add(Me.btnVerPagoDeAplicacion)
        Me.Controls.Add(Me.lblVentaAplicada)
        Me.Controls.Add(Me.dtpFecha)
        Me.Controls.Add(Me.lblFechaNDC)
        Me.Controls.Add(Me.tbProveedorNombre)
        Me.Name = "ucNotaDeCreditoP"
        Me.Size = New System.Drawing.Size(743, 536)
        Me.pnlDocumento.ResumeLayout(false)
        Me.pnlDocumento.PerformLayout
        Me.pnlFactura.ResumeLayout(false)
        Me.pnlFactura.PerformLayout
        Me.pnlMoneda.ResumeLayout(false)
        Me.pnlMoneda.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents tbImporteDeLaNota As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents tbIdNDC As System.Windows.Forms.TextBox
    Friend WithEvents btnVerPagoDeAplicacion As System.Windows.Forms.Button
    Friend WithEvents lblVentaAplicada As System.Windows.Forms.Label
    Friend WithEvents dtpFecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblFechaNDC As System.Windows.Forms.Label
    Friend WithEvents tbProveedorNombre As System.Windows.Forms.TextBox
    Friend WithEvents pnlDocumento As System.Windows.Forms.Panel
    Friend WithEvents cmbTipoDeDocumento As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents pnlFactura As System.Windows.Forms.Panel
    Friend WithEvents btnLeerXML As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tbSFactura As System.Windows.Forms.TextBox
    Friend WithEvents tbNFactura As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents pnlMoneda As System.Windows.Forms.Panel
    Friend WithEvents chbMonedaNacional As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbMoneda As System.Windows.Forms.ComboBox
    Friend WithEvents tbMonedaNacional As System.Windows.Forms.TextBox
    Friend WithEvents btnTipoDeMoneda As System.Windows.Forms.Button
    Friend WithEvents mtbUUID As System.Windows.Forms.MaskedTextBox
    Friend WithEvents tbTipoCambio As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblUUID As System.Windows.Forms.Label
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnPDFDeArchivo As System.Windows.Forms.Button
    Friend WithEvents btnQuitarPDF As System.Windows.Forms.Button
    Friend WithEvents ofd As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents tbDescripcionNDC As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbProveedor As System.Windows.Forms.TextBox
    Friend WithEvents btnBuscarProveedor As System.Windows.Forms.Button
    Friend WithEvents btnMostrarPDF As System.Windows.Forms.Button

End Class

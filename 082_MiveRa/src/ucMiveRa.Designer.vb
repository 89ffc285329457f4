<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucMiveRa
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucMiveRa))
        Me.gbFactura = New System.Windows.Forms.GroupBox()
        Me.dtpFecha = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblFolio = New System.Windows.Forms.Label()
        Me.tbFolio = New System.Windows.Forms.TextBox()
        Me.lblSerie = New System.Windows.Forms.Label()
        Me.tbSerie = New System.Windows.Forms.TextBox()
        Me.lblTipoDeDocumento = New System.Windows.Forms.Label()
        Me.tbTipoDeDocumento = New System.Windows.Forms.TextBox()
        Me.cAddenda = New System.Windows.Forms.TabControl()
        Me.tpTipoDeMoneda = New System.Windows.Forms.TabPage()
        Me.tbTipoDeCambio = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbMoneda = New System.Windows.Forms.ComboBox()
        Me.tpProveedor = New System.Windows.Forms.TabPage()
        Me.lblAccionReferencia = New System.Windows.Forms.Label()
        Me.lblAccionOrdenDeCompra = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tbReferencia2 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tbReferencia1 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tbOrdenDeCompra = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tbCodigo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbTiposDeProveedor = New System.Windows.Forms.ComboBox()
        Me.tpPlantaDeEntrega = New System.Windows.Forms.TabPage()
        Me.tbDireccion = New System.Windows.Forms.TextBox()
        Me.tbCorreo2 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.tbEnlaceCXP2 = New System.Windows.Forms.TextBox()
        Me.tbCorreo1 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.tbEnlaceCXP1 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.tbSociedadSAP = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmbPlantas = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmbLocalidades = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmbCentrosDeDistribucion = New System.Windows.Forms.ComboBox()
        Me.tpDetalles = New System.Windows.Forms.TabPage()
        Me.dgvDetalles = New System.Windows.Forms.DataGridView()
        Me.dgvNumero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvUnidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPrecioSinIVA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvPrecioConIVA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImporteSinIVA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvImporteConIVA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gbTotales = New System.Windows.Forms.GroupBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.tbTransferencias = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.tbRetenciones = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.tbTotal = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.tbSubTotal = New System.Windows.Forms.TextBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.gbFactura.SuspendLayout()
        Me.cAddenda.SuspendLayout()
        Me.tpTipoDeMoneda.SuspendLayout()
        Me.tpProveedor.SuspendLayout()
        Me.tpPlantaDeEntrega.SuspendLayout()
        Me.tpDetalles.SuspendLayout()
        CType(Me.dgvDetalles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTotales.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbFactura
        '
        Me.gbFactura.Controls.Add(Me.dtpFecha)
        Me.gbFactura.Controls.Add(Me.Label1)
        Me.gbFactura.Controls.Add(Me.lblFolio)
        Me.gbFactura.Controls.Add(Me.tbFolio)
        Me.gbFactura.Controls.Add(Me.lblSerie)
        Me.gbFactura.Controls.Add(Me.tbSerie)
        Me.gbFactura.Controls.Add(Me.lblTipoDeDocumento)
        Me.gbFactura.Controls.Add(Me.tbTipoDeDocumento)
        Me.gbFactura.Location = New System.Drawing.Point(0, 0)
        Me.gbFactura.Name = "gbFactura"
        Me.gbFactura.Size = New System.Drawing.Size(709, 50)
        Me.gbFactura.TabIndex = 0
        Me.gbFactura.TabStop = False
        Me.gbFactura.Text = "Factura"
        '
        'dtpFecha
        '
        Me.dtpFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFecha.Location = New System.Drawing.Point(553, 18)
        Me.dtpFecha.Name = "dtpFecha"
        Me.dtpFecha.Size = New System.Drawing.Size(95, 20)
        Me.dtpFecha.TabIndex = 36
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(509, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 15)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "Fecha"
        '
        'lblFolio
        '
        Me.lblFolio.AutoSize = True
        Me.lblFolio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFolio.Location = New System.Drawing.Point(384, 20)
        Me.lblFolio.Name = "lblFolio"
        Me.lblFolio.Size = New System.Drawing.Size(34, 15)
        Me.lblFolio.TabIndex = 34
        Me.lblFolio.Text = "Folio"
        '
        'tbFolio
        '
        Me.tbFolio.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbFolio.Location = New System.Drawing.Point(421, 14)
        Me.tbFolio.Name = "tbFolio"
        Me.tbFolio.ReadOnly = True
        Me.tbFolio.Size = New System.Drawing.Size(85, 26)
        Me.tbFolio.TabIndex = 33
        Me.tbFolio.TabStop = False
        '
        'lblSerie
        '
        Me.lblSerie.AutoSize = True
        Me.lblSerie.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSerie.Location = New System.Drawing.Point(257, 20)
        Me.lblSerie.Name = "lblSerie"
        Me.lblSerie.Size = New System.Drawing.Size(36, 15)
        Me.lblSerie.TabIndex = 32
        Me.lblSerie.Text = "Serie"
        '
        'tbSerie
        '
        Me.tbSerie.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSerie.Location = New System.Drawing.Point(296, 14)
        Me.tbSerie.Name = "tbSerie"
        Me.tbSerie.ReadOnly = True
        Me.tbSerie.Size = New System.Drawing.Size(85, 26)
        Me.tbSerie.TabIndex = 31
        Me.tbSerie.TabStop = False
        '
        'lblTipoDeDocumento
        '
        Me.lblTipoDeDocumento.AutoSize = True
        Me.lblTipoDeDocumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipoDeDocumento.Location = New System.Drawing.Point(6, 20)
        Me.lblTipoDeDocumento.Name = "lblTipoDeDocumento"
        Me.lblTipoDeDocumento.Size = New System.Drawing.Size(113, 15)
        Me.lblTipoDeDocumento.TabIndex = 30
        Me.lblTipoDeDocumento.Text = "Tipo de documento"
        '
        'tbTipoDeDocumento
        '
        Me.tbTipoDeDocumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTipoDeDocumento.Location = New System.Drawing.Point(122, 14)
        Me.tbTipoDeDocumento.Name = "tbTipoDeDocumento"
        Me.tbTipoDeDocumento.ReadOnly = True
        Me.tbTipoDeDocumento.Size = New System.Drawing.Size(132, 26)
        Me.tbTipoDeDocumento.TabIndex = 29
        Me.tbTipoDeDocumento.TabStop = False
        '
        'cAddenda
        '
        Me.cAddenda.Controls.Add(Me.tpTipoDeMoneda)
        Me.cAddenda.Controls.Add(Me.tpProveedor)
        Me.cAddenda.Controls.Add(Me.tpPlantaDeEntrega)
        Me.cAddenda.Controls.Add(Me.tpDetalles)
        Me.cAddenda.Location = New System.Drawing.Point(3, 52)
        Me.cAddenda.Name = "cAddenda"
        Me.cAddenda.SelectedIndex = 0
        Me.cAddenda.Size = New System.Drawing.Size(706, 231)
        Me.cAddenda.TabIndex = 37
        '
        'tpTipoDeMoneda
        '
        Me.tpTipoDeMoneda.Controls.Add(Me.tbTipoDeCambio)
        Me.tpTipoDeMoneda.Controls.Add(Me.Label3)
        Me.tpTipoDeMoneda.Controls.Add(Me.Label2)
        Me.tpTipoDeMoneda.Controls.Add(Me.cmbMoneda)
        Me.tpTipoDeMoneda.Location = New System.Drawing.Point(4, 22)
        Me.tpTipoDeMoneda.Name = "tpTipoDeMoneda"
        Me.tpTipoDeMoneda.Padding = New System.Windows.Forms.Padding(3)
        Me.tpTipoDeMoneda.Size = New System.Drawing.Size(698, 205)
        Me.tpTipoDeMoneda.TabIndex = 0
        Me.tpTipoDeMoneda.Text = "Tipo de moneda"
        Me.tpTipoDeMoneda.UseVisualStyleBackColor = True
        '
        'tbTipoDeCambio
        '
        Me.tbTipoDeCambio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTipoDeCambio.Location = New System.Drawing.Point(428, 13)
        Me.tbTipoDeCambio.Name = "tbTipoDeCambio"
        Me.tbTipoDeCambio.Size = New System.Drawing.Size(72, 21)
        Me.tbTipoDeCambio.TabIndex = 35
        Me.tbTipoDeCambio.Text = "0.00"
        Me.tbTipoDeCambio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(332, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 15)
        Me.Label3.TabIndex = 34
        Me.Label3.Text = "Tipo de cambio"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(23, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 15)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Tipo de moneda"
        '
        'cmbMoneda
        '
        Me.cmbMoneda.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbMoneda.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbMoneda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMoneda.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMoneda.FormattingEnabled = True
        Me.cmbMoneda.Location = New System.Drawing.Point(123, 12)
        Me.cmbMoneda.Name = "cmbMoneda"
        Me.cmbMoneda.Size = New System.Drawing.Size(206, 23)
        Me.cmbMoneda.TabIndex = 3
        '
        'tpProveedor
        '
        Me.tpProveedor.Controls.Add(Me.lblAccionReferencia)
        Me.tpProveedor.Controls.Add(Me.lblAccionOrdenDeCompra)
        Me.tpProveedor.Controls.Add(Me.Label11)
        Me.tpProveedor.Controls.Add(Me.Label10)
        Me.tpProveedor.Controls.Add(Me.Label9)
        Me.tpProveedor.Controls.Add(Me.tbReferencia2)
        Me.tpProveedor.Controls.Add(Me.Label8)
        Me.tpProveedor.Controls.Add(Me.tbReferencia1)
        Me.tpProveedor.Controls.Add(Me.Label7)
        Me.tpProveedor.Controls.Add(Me.tbOrdenDeCompra)
        Me.tpProveedor.Controls.Add(Me.Label6)
        Me.tpProveedor.Controls.Add(Me.tbCodigo)
        Me.tpProveedor.Controls.Add(Me.Label5)
        Me.tpProveedor.Controls.Add(Me.Label4)
        Me.tpProveedor.Controls.Add(Me.cmbTiposDeProveedor)
        Me.tpProveedor.Location = New System.Drawing.Point(4, 22)
        Me.tpProveedor.Name = "tpProveedor"
        Me.tpProveedor.Padding = New System.Windows.Forms.Padding(3)
        Me.tpProveedor.Size = New System.Drawing.Size(698, 205)
        Me.tpProveedor.TabIndex = 1
        Me.tpProveedor.Text = "Proveedor"
        Me.tpProveedor.UseVisualStyleBackColor = True
        '
        'lblAccionReferencia
        '
        Me.lblAccionReferencia.BackColor = System.Drawing.Color.AntiqueWhite
        Me.lblAccionReferencia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAccionReferencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAccionReferencia.Location = New System.Drawing.Point(359, 106)
        Me.lblAccionReferencia.Name = "lblAccionReferencia"
        Me.lblAccionReferencia.Size = New System.Drawing.Size(333, 77)
        Me.lblAccionReferencia.TabIndex = 48
        '
        'lblAccionOrdenDeCompra
        '
        Me.lblAccionOrdenDeCompra.BackColor = System.Drawing.Color.AntiqueWhite
        Me.lblAccionOrdenDeCompra.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAccionOrdenDeCompra.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAccionOrdenDeCompra.Location = New System.Drawing.Point(6, 106)
        Me.lblAccionOrdenDeCompra.Name = "lblAccionOrdenDeCompra"
        Me.lblAccionOrdenDeCompra.Size = New System.Drawing.Size(333, 77)
        Me.lblAccionOrdenDeCompra.TabIndex = 47
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(356, 86)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(101, 15)
        Me.Label11.TabIndex = 46
        Me.Label11.Text = "Acción referencia"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(6, 86)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(140, 15)
        Me.Label10.TabIndex = 45
        Me.Label10.Text = "Acción orden de compra"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(613, 59)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 15)
        Me.Label9.TabIndex = 44
        Me.Label9.Text = "(Opcional)"
        '
        'tbReferencia2
        '
        Me.tbReferencia2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbReferencia2.Location = New System.Drawing.Point(404, 56)
        Me.tbReferencia2.Name = "tbReferencia2"
        Me.tbReferencia2.Size = New System.Drawing.Size(206, 21)
        Me.tbReferencia2.TabIndex = 43
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(324, 59)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(77, 15)
        Me.Label8.TabIndex = 42
        Me.Label8.Text = "Referencia 2"
        '
        'tbReferencia1
        '
        Me.tbReferencia1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbReferencia1.Location = New System.Drawing.Point(115, 56)
        Me.tbReferencia1.Name = "tbReferencia1"
        Me.tbReferencia1.Size = New System.Drawing.Size(206, 21)
        Me.tbReferencia1.TabIndex = 41
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(4, 59)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 15)
        Me.Label7.TabIndex = 40
        Me.Label7.Text = "Referencia 1"
        '
        'tbOrdenDeCompra
        '
        Me.tbOrdenDeCompra.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbOrdenDeCompra.Location = New System.Drawing.Point(115, 32)
        Me.tbOrdenDeCompra.Name = "tbOrdenDeCompra"
        Me.tbOrdenDeCompra.Size = New System.Drawing.Size(206, 21)
        Me.tbOrdenDeCompra.TabIndex = 39
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(4, 35)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(103, 15)
        Me.Label6.TabIndex = 38
        Me.Label6.Text = "Orden de compra"
        '
        'tbCodigo
        '
        Me.tbCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCodigo.Location = New System.Drawing.Point(373, 7)
        Me.tbCodigo.Name = "tbCodigo"
        Me.tbCodigo.Size = New System.Drawing.Size(121, 21)
        Me.tbCodigo.TabIndex = 37
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(324, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 15)
        Me.Label5.TabIndex = 36
        Me.Label5.Text = "Código"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(5, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(106, 15)
        Me.Label4.TabIndex = 35
        Me.Label4.Text = "Tipo de proveedor"
        '
        'cmbTiposDeProveedor
        '
        Me.cmbTiposDeProveedor.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbTiposDeProveedor.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbTiposDeProveedor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTiposDeProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTiposDeProveedor.FormattingEnabled = True
        Me.cmbTiposDeProveedor.Location = New System.Drawing.Point(115, 6)
        Me.cmbTiposDeProveedor.Name = "cmbTiposDeProveedor"
        Me.cmbTiposDeProveedor.Size = New System.Drawing.Size(206, 23)
        Me.cmbTiposDeProveedor.TabIndex = 34
        '
        'tpPlantaDeEntrega
        '
        Me.tpPlantaDeEntrega.Controls.Add(Me.tbDireccion)
        Me.tpPlantaDeEntrega.Controls.Add(Me.tbCorreo2)
        Me.tpPlantaDeEntrega.Controls.Add(Me.Label22)
        Me.tpPlantaDeEntrega.Controls.Add(Me.Label23)
        Me.tpPlantaDeEntrega.Controls.Add(Me.tbEnlaceCXP2)
        Me.tpPlantaDeEntrega.Controls.Add(Me.tbCorreo1)
        Me.tpPlantaDeEntrega.Controls.Add(Me.Label21)
        Me.tpPlantaDeEntrega.Controls.Add(Me.Label20)
        Me.tpPlantaDeEntrega.Controls.Add(Me.tbEnlaceCXP1)
        Me.tpPlantaDeEntrega.Controls.Add(Me.Label18)
        Me.tpPlantaDeEntrega.Controls.Add(Me.tbSociedadSAP)
        Me.tpPlantaDeEntrega.Controls.Add(Me.Label17)
        Me.tpPlantaDeEntrega.Controls.Add(Me.Label16)
        Me.tpPlantaDeEntrega.Controls.Add(Me.cmbPlantas)
        Me.tpPlantaDeEntrega.Controls.Add(Me.Label15)
        Me.tpPlantaDeEntrega.Controls.Add(Me.cmbLocalidades)
        Me.tpPlantaDeEntrega.Controls.Add(Me.Label14)
        Me.tpPlantaDeEntrega.Controls.Add(Me.cmbCentrosDeDistribucion)
        Me.tpPlantaDeEntrega.Location = New System.Drawing.Point(4, 22)
        Me.tpPlantaDeEntrega.Name = "tpPlantaDeEntrega"
        Me.tpPlantaDeEntrega.Size = New System.Drawing.Size(698, 205)
        Me.tpPlantaDeEntrega.TabIndex = 2
        Me.tpPlantaDeEntrega.Text = "Planta de entrega"
        Me.tpPlantaDeEntrega.UseVisualStyleBackColor = True
        '
        'tbDireccion
        '
        Me.tbDireccion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDireccion.Location = New System.Drawing.Point(83, 60)
        Me.tbDireccion.Multiline = True
        Me.tbDireccion.Name = "tbDireccion"
        Me.tbDireccion.ReadOnly = True
        Me.tbDireccion.Size = New System.Drawing.Size(601, 73)
        Me.tbDireccion.TabIndex = 57
        Me.tbDireccion.TabStop = False
        '
        'tbCorreo2
        '
        Me.tbCorreo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCorreo2.Location = New System.Drawing.Point(337, 168)
        Me.tbCorreo2.Name = "tbCorreo2"
        Me.tbCorreo2.ReadOnly = True
        Me.tbCorreo2.Size = New System.Drawing.Size(347, 26)
        Me.tbCorreo2.TabIndex = 56
        Me.tbCorreo2.TabStop = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(292, 174)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(44, 15)
        Me.Label22.TabIndex = 55
        Me.Label22.Text = "Correo"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(5, 174)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(72, 15)
        Me.Label23.TabIndex = 54
        Me.Label23.Text = "Enlace CXP"
        '
        'tbEnlaceCXP2
        '
        Me.tbEnlaceCXP2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbEnlaceCXP2.Location = New System.Drawing.Point(83, 168)
        Me.tbEnlaceCXP2.Name = "tbEnlaceCXP2"
        Me.tbEnlaceCXP2.ReadOnly = True
        Me.tbEnlaceCXP2.Size = New System.Drawing.Size(206, 26)
        Me.tbEnlaceCXP2.TabIndex = 53
        Me.tbEnlaceCXP2.TabStop = False
        '
        'tbCorreo1
        '
        Me.tbCorreo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCorreo1.Location = New System.Drawing.Point(337, 139)
        Me.tbCorreo1.Name = "tbCorreo1"
        Me.tbCorreo1.ReadOnly = True
        Me.tbCorreo1.Size = New System.Drawing.Size(347, 26)
        Me.tbCorreo1.TabIndex = 52
        Me.tbCorreo1.TabStop = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(292, 145)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(44, 15)
        Me.Label21.TabIndex = 51
        Me.Label21.Text = "Correo"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(5, 145)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(72, 15)
        Me.Label20.TabIndex = 50
        Me.Label20.Text = "Enlace CXP"
        '
        'tbEnlaceCXP1
        '
        Me.tbEnlaceCXP1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbEnlaceCXP1.Location = New System.Drawing.Point(83, 139)
        Me.tbEnlaceCXP1.Name = "tbEnlaceCXP1"
        Me.tbEnlaceCXP1.ReadOnly = True
        Me.tbEnlaceCXP1.Size = New System.Drawing.Size(206, 26)
        Me.tbEnlaceCXP1.TabIndex = 49
        Me.tbEnlaceCXP1.TabStop = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(5, 60)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(59, 15)
        Me.Label18.TabIndex = 44
        Me.Label18.Text = "Dirección"
        '
        'tbSociedadSAP
        '
        Me.tbSociedadSAP.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSociedadSAP.Location = New System.Drawing.Point(439, 2)
        Me.tbSociedadSAP.Name = "tbSociedadSAP"
        Me.tbSociedadSAP.Size = New System.Drawing.Size(132, 26)
        Me.tbSociedadSAP.TabIndex = 43
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(348, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(85, 15)
        Me.Label17.TabIndex = 42
        Me.Label17.Text = "Sociedad SAP"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(347, 35)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(48, 15)
        Me.Label16.TabIndex = 41
        Me.Label16.Text = "Plantas"
        '
        'cmbPlantas
        '
        Me.cmbPlantas.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbPlantas.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbPlantas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPlantas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPlantas.FormattingEnabled = True
        Me.cmbPlantas.Location = New System.Drawing.Point(439, 31)
        Me.cmbPlantas.Name = "cmbPlantas"
        Me.cmbPlantas.Size = New System.Drawing.Size(245, 23)
        Me.cmbPlantas.TabIndex = 40
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(5, 35)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(74, 15)
        Me.Label15.TabIndex = 39
        Me.Label15.Text = "Localidades"
        '
        'cmbLocalidades
        '
        Me.cmbLocalidades.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbLocalidades.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbLocalidades.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLocalidades.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLocalidades.FormattingEnabled = True
        Me.cmbLocalidades.Location = New System.Drawing.Point(136, 31)
        Me.cmbLocalidades.Name = "cmbLocalidades"
        Me.cmbLocalidades.Size = New System.Drawing.Size(206, 23)
        Me.cmbLocalidades.TabIndex = 38
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(5, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(126, 15)
        Me.Label14.TabIndex = 37
        Me.Label14.Text = "Centro de distribución"
        '
        'cmbCentrosDeDistribucion
        '
        Me.cmbCentrosDeDistribucion.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbCentrosDeDistribucion.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCentrosDeDistribucion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCentrosDeDistribucion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCentrosDeDistribucion.FormattingEnabled = True
        Me.cmbCentrosDeDistribucion.Location = New System.Drawing.Point(136, 4)
        Me.cmbCentrosDeDistribucion.Name = "cmbCentrosDeDistribucion"
        Me.cmbCentrosDeDistribucion.Size = New System.Drawing.Size(206, 23)
        Me.cmbCentrosDeDistribucion.TabIndex = 36
        '
        'tpDetalles
        '
        Me.tpDetalles.Controls.Add(Me.dgvDetalles)
        Me.tpDetalles.Location = New System.Drawing.Point(4, 22)
        Me.tpDetalles.Name = "tpDetalles"
        Me.tpDetalles.Size = New System.Drawing.Size(698, 205)
        Me.tpDetalles.TabIndex = 3
        Me.tpDetalles.Text = "Detalles"
        Me.tpDetalles.UseVisualStyleBackColor = True
        '
        'dgvDetalles
        '
        Me.dgvDetalles.AllowUserToAddRows = False
        Me.dgvDetalles.AllowUserToDeleteRows = False
        Me.dgvDetalles.AllowUserToOrderColumns = True
        Me.dgvDetalles.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvDetalles.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDetalles.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvDetalles.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvDetalles.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvNumero, Me.dgvCodigo, Me.dgvDescripcion, Me.dgvUnidad, Me.dgvCantidad, Me.dgvPrecioSinIVA, Me.dgvPrecioConIVA, Me.dgvImporteSinIVA, Me.dgvImporteConIVA})
        Me.dgvDetalles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDetalles.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvDetalles.Location = New System.Drawing.Point(0, 0)
        Me.dgvDetalles.Name = "dgvDetalles"
        Me.dgvDetalles.Size = New System.Drawing.Size(698, 205)
        Me.dgvDetalles.TabIndex = 49
        '
        'dgvNumero
        '
        Me.dgvNumero.HeaderText = "Numero"
        Me.dgvNumero.Name = "dgvNumero"
        Me.dgvNumero.ReadOnly = True
        Me.dgvNumero.Width = 69
        '
        'dgvCodigo
        '
        Me.dgvCodigo.HeaderText = "Código"
        Me.dgvCodigo.Name = "dgvCodigo"
        Me.dgvCodigo.ReadOnly = True
        Me.dgvCodigo.Width = 65
        '
        'dgvDescripcion
        '
        Me.dgvDescripcion.HeaderText = "Descripción"
        Me.dgvDescripcion.Name = "dgvDescripcion"
        Me.dgvDescripcion.ReadOnly = True
        Me.dgvDescripcion.Width = 88
        '
        'dgvUnidad
        '
        Me.dgvUnidad.HeaderText = "Unidad"
        Me.dgvUnidad.Name = "dgvUnidad"
        Me.dgvUnidad.ReadOnly = True
        Me.dgvUnidad.Width = 66
        '
        'dgvCantidad
        '
        Me.dgvCantidad.HeaderText = "Cantidad"
        Me.dgvCantidad.Name = "dgvCantidad"
        Me.dgvCantidad.ReadOnly = True
        Me.dgvCantidad.Width = 74
        '
        'dgvPrecioSinIVA
        '
        Me.dgvPrecioSinIVA.HeaderText = "Precio sin IVA"
        Me.dgvPrecioSinIVA.Name = "dgvPrecioSinIVA"
        Me.dgvPrecioSinIVA.ReadOnly = True
        Me.dgvPrecioSinIVA.Width = 98
        '
        'dgvPrecioConIVA
        '
        Me.dgvPrecioConIVA.HeaderText = "Precio con IVA"
        Me.dgvPrecioConIVA.Name = "dgvPrecioConIVA"
        Me.dgvPrecioConIVA.ReadOnly = True
        Me.dgvPrecioConIVA.Width = 103
        '
        'dgvImporteSinIVA
        '
        Me.dgvImporteSinIVA.HeaderText = "Importe sin IVA"
        Me.dgvImporteSinIVA.Name = "dgvImporteSinIVA"
        Me.dgvImporteSinIVA.ReadOnly = True
        Me.dgvImporteSinIVA.Width = 103
        '
        'dgvImporteConIVA
        '
        Me.dgvImporteConIVA.HeaderText = "Importe con IVA"
        Me.dgvImporteConIVA.Name = "dgvImporteConIVA"
        Me.dgvImporteConIVA.ReadOnly = True
        Me.dgvImporteConIVA.Width = 108
        '
        'gbTotales
        '
        Me.gbTotales.Controls.Add(Me.Label26)
        Me.gbTotales.Controls.Add(Me.tbTransferencias)
        Me.gbTotales.Controls.Add(Me.Label27)
        Me.gbTotales.Controls.Add(Me.tbRetenciones)
        Me.gbTotales.Controls.Add(Me.Label25)
        Me.gbTotales.Controls.Add(Me.tbTotal)
        Me.gbTotales.Controls.Add(Me.Label24)
        Me.gbTotales.Controls.Add(Me.tbSubTotal)
        Me.gbTotales.Location = New System.Drawing.Point(10, 285)
        Me.gbTotales.Name = "gbTotales"
        Me.gbTotales.Size = New System.Drawing.Size(452, 76)
        Me.gbTotales.TabIndex = 38
        Me.gbTotales.TabStop = False
        Me.gbTotales.Text = "Totales"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(220, 50)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(88, 15)
        Me.Label26.TabIndex = 38
        Me.Label26.Text = "Transferencias"
        '
        'tbTransferencias
        '
        Me.tbTransferencias.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTransferencias.Location = New System.Drawing.Point(311, 44)
        Me.tbTransferencias.Name = "tbTransferencias"
        Me.tbTransferencias.ReadOnly = True
        Me.tbTransferencias.Size = New System.Drawing.Size(132, 26)
        Me.tbTransferencias.TabIndex = 37
        Me.tbTransferencias.TabStop = False
        Me.tbTransferencias.Text = "0.00"
        Me.tbTransferencias.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(6, 50)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(76, 15)
        Me.Label27.TabIndex = 36
        Me.Label27.Text = "Retenciones"
        '
        'tbRetenciones
        '
        Me.tbRetenciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbRetenciones.Location = New System.Drawing.Point(85, 44)
        Me.tbRetenciones.Name = "tbRetenciones"
        Me.tbRetenciones.ReadOnly = True
        Me.tbRetenciones.Size = New System.Drawing.Size(132, 26)
        Me.tbRetenciones.TabIndex = 35
        Me.tbRetenciones.TabStop = False
        Me.tbRetenciones.Text = "0.00"
        Me.tbRetenciones.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(220, 18)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(34, 15)
        Me.Label25.TabIndex = 34
        Me.Label25.Text = "Total"
        '
        'tbTotal
        '
        Me.tbTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotal.Location = New System.Drawing.Point(311, 12)
        Me.tbTotal.Name = "tbTotal"
        Me.tbTotal.ReadOnly = True
        Me.tbTotal.Size = New System.Drawing.Size(132, 26)
        Me.tbTotal.TabIndex = 33
        Me.tbTotal.TabStop = False
        Me.tbTotal.Text = "0.00"
        Me.tbTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(6, 18)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(59, 15)
        Me.Label24.TabIndex = 32
        Me.Label24.Text = "Sub Total"
        '
        'tbSubTotal
        '
        Me.tbSubTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSubTotal.Location = New System.Drawing.Point(85, 12)
        Me.tbSubTotal.Name = "tbSubTotal"
        Me.tbSubTotal.ReadOnly = True
        Me.tbSubTotal.Size = New System.Drawing.Size(132, 26)
        Me.tbSubTotal.TabIndex = 31
        Me.tbSubTotal.TabStop = False
        Me.tbSubTotal.Text = "0.00"
        Me.tbSubTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.BackgroundImage = CType(resources.GetObject("btnAceptar.BackgroundImage"), System.Drawing.Image)
        Me.btnAceptar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAceptar.Location = New System.Drawing.Point(629, 288)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(76, 73)
        Me.btnAceptar.TabIndex = 39
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'ucMiveRa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.gbTotales)
        Me.Controls.Add(Me.cAddenda)
        Me.Controls.Add(Me.gbFactura)
        Me.Name = "ucMiveRa"
        Me.Size = New System.Drawing.Size(709, 364)
        Me.gbFactura.ResumeLayout(False)
        Me.gbFactura.PerformLayout()
        Me.cAddenda.ResumeLayout(False)
        Me.tpTipoDeMoneda.ResumeLayout(False)
        Me.tpTipoDeMoneda.PerformLayout()
        Me.tpProveedor.ResumeLayout(False)
        Me.tpProveedor.PerformLayout()
        Me.tpPlantaDeEntrega.ResumeLayout(False)
        Me.tpPlantaDeEntrega.PerformLayout()
        Me.tpDetalles.ResumeLayout(False)
        CType(Me.dgvDetalles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTotales.ResumeLayout(False)
        Me.gbTotales.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbFactura As System.Windows.Forms.GroupBox
    Friend WithEvents lblTipoDeDocumento As System.Windows.Forms.Label
    Friend WithEvents tbTipoDeDocumento As System.Windows.Forms.TextBox
    Friend WithEvents lblFolio As System.Windows.Forms.Label
    Friend WithEvents tbFolio As System.Windows.Forms.TextBox
    Friend WithEvents lblSerie As System.Windows.Forms.Label
    Friend WithEvents tbSerie As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpFecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents cAddenda As System.Windows.Forms.TabControl
    Friend WithEvents tpTipoDeMoneda As System.Windows.Forms.TabPage
    Friend WithEvents tpProveedor As System.Windows.Forms.TabPage
    Friend WithEvents tpPlantaDeEntrega As System.Windows.Forms.TabPage
    Friend WithEvents tpDetalles As System.Windows.Forms.TabPage
    Friend WithEvents tbTipoDeCambio As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbMoneda As System.Windows.Forms.ComboBox
    Friend WithEvents tbOrdenDeCompra As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tbCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbTiposDeProveedor As System.Windows.Forms.ComboBox
    Friend WithEvents lblAccionReferencia As System.Windows.Forms.Label
    Friend WithEvents lblAccionOrdenDeCompra As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tbReferencia2 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tbReferencia1 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbCentrosDeDistribucion As System.Windows.Forms.ComboBox
    Friend WithEvents tbCorreo2 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents tbEnlaceCXP2 As System.Windows.Forms.TextBox
    Friend WithEvents tbCorreo1 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents tbEnlaceCXP1 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents tbSociedadSAP As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmbPlantas As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbLocalidades As System.Windows.Forms.ComboBox
    Friend WithEvents dgvDetalles As System.Windows.Forms.DataGridView
    Friend WithEvents dgvNumero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvCodigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvUnidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvCantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPrecioSinIVA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPrecioConIVA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvImporteSinIVA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvImporteConIVA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gbTotales As System.Windows.Forms.GroupBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents tbTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents tbSubTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents tbTransferencias As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents tbRetenciones As System.Windows.Forms.TextBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents tbDireccion As System.Windows.Forms.TextBox
End Class

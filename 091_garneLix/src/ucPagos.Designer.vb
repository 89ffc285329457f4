<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPagos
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.dgvPagos = New System.Windows.Forms.DataGridView()
        Me.gAlmacen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gCaja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gOperacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gSecuencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gFechaProgramada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gTotalAPagar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gMonedaNacional = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gVales = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gMonedaExtranjera = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gTipoDeMoneda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gTipoDeCambio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gValorDeCambio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gDocumentos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gDocumentosInternos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gTotalPagado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gFacturado = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvDocumentos = New System.Windows.Forms.DataGridView()
        Me.MetodoDePago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Institucion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Documento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Valor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NumDeInst = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgvPagos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDocumentos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgvPagos)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgvDocumentos)
        Me.SplitContainer1.Size = New System.Drawing.Size(610, 306)
        Me.SplitContainer1.SplitterDistance = 151
        Me.SplitContainer1.TabIndex = 0
        '
        'dgvPagos
        '
        Me.dgvPagos.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.dgvPagos.AllowUserToAddRows = False
        Me.dgvPagos.AllowUserToDeleteRows = False
        Me.dgvPagos.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.PaleTurquoise
        Me.dgvPagos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPagos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPagos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.gAlmacen, Me.gCaja, Me.gOperacion, Me.gSecuencia, Me.gFechaProgramada, Me.gTotalAPagar, Me.gMonedaNacional, Me.gVales, Me.gMonedaExtranjera, Me.gTipoDeMoneda, Me.gTipoDeCambio, Me.gValorDeCambio, Me.gDocumentos, Me.gDocumentosInternos, Me.gTotalPagado, Me.gFacturado})
        Me.dgvPagos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPagos.Location = New System.Drawing.Point(0, 0)
        Me.dgvPagos.Margin = New System.Windows.Forms.Padding(2)
        Me.dgvPagos.MultiSelect = False
        Me.dgvPagos.Name = "dgvPagos"
        Me.dgvPagos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPagos.Size = New System.Drawing.Size(610, 151)
        Me.dgvPagos.TabIndex = 23
        '
        'gAlmacen
        '
        Me.gAlmacen.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.gAlmacen.HeaderText = "A."
        Me.gAlmacen.Name = "gAlmacen"
        Me.gAlmacen.ReadOnly = True
        Me.gAlmacen.Width = 42
        '
        'gCaja
        '
        Me.gCaja.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.gCaja.DefaultCellStyle = DataGridViewCellStyle2
        Me.gCaja.HeaderText = "C."
        Me.gCaja.Name = "gCaja"
        Me.gCaja.ReadOnly = True
        Me.gCaja.Width = 42
        '
        'gOperacion
        '
        Me.gOperacion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.gOperacion.DefaultCellStyle = DataGridViewCellStyle3
        Me.gOperacion.HeaderText = "O."
        Me.gOperacion.Name = "gOperacion"
        Me.gOperacion.ReadOnly = True
        Me.gOperacion.Width = 43
        '
        'gSecuencia
        '
        Me.gSecuencia.HeaderText = "S."
        Me.gSecuencia.Name = "gSecuencia"
        '
        'gFechaProgramada
        '
        Me.gFechaProgramada.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.gFechaProgramada.HeaderText = "Fec. Prog."
        Me.gFechaProgramada.Name = "gFechaProgramada"
        Me.gFechaProgramada.Width = 75
        '
        'gTotalAPagar
        '
        Me.gTotalAPagar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N2"
        DataGridViewCellStyle4.NullValue = "0"
        Me.gTotalAPagar.DefaultCellStyle = DataGridViewCellStyle4
        Me.gTotalAPagar.HeaderText = "Tot. a Pagar"
        Me.gTotalAPagar.Name = "gTotalAPagar"
        Me.gTotalAPagar.Width = 84
        '
        'gMonedaNacional
        '
        Me.gMonedaNacional.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = "0"
        Me.gMonedaNacional.DefaultCellStyle = DataGridViewCellStyle5
        Me.gMonedaNacional.HeaderText = "M.N."
        Me.gMonedaNacional.Name = "gMonedaNacional"
        Me.gMonedaNacional.ReadOnly = True
        Me.gMonedaNacional.Width = 55
        '
        'gVales
        '
        Me.gVales.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = "0"
        Me.gVales.DefaultCellStyle = DataGridViewCellStyle6
        Me.gVales.HeaderText = "Vales"
        Me.gVales.Name = "gVales"
        Me.gVales.Width = 58
        '
        'gMonedaExtranjera
        '
        Me.gMonedaExtranjera.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = "0"
        Me.gMonedaExtranjera.DefaultCellStyle = DataGridViewCellStyle7
        Me.gMonedaExtranjera.HeaderText = "M.E."
        Me.gMonedaExtranjera.Name = "gMonedaExtranjera"
        Me.gMonedaExtranjera.Width = 54
        '
        'gTipoDeMoneda
        '
        Me.gTipoDeMoneda.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.gTipoDeMoneda.HeaderText = "T. de M."
        Me.gTipoDeMoneda.Name = "gTipoDeMoneda"
        Me.gTipoDeMoneda.Width = 67
        '
        'gTipoDeCambio
        '
        Me.gTipoDeCambio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = "0"
        Me.gTipoDeCambio.DefaultCellStyle = DataGridViewCellStyle8
        Me.gTipoDeCambio.HeaderText = "T. de C."
        Me.gTipoDeCambio.Name = "gTipoDeCambio"
        Me.gTipoDeCambio.Width = 65
        '
        'gValorDeCambio
        '
        Me.gValorDeCambio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N2"
        DataGridViewCellStyle9.NullValue = "0"
        Me.gValorDeCambio.DefaultCellStyle = DataGridViewCellStyle9
        Me.gValorDeCambio.HeaderText = "Importe M.E."
        Me.gValorDeCambio.Name = "gValorDeCambio"
        Me.gValorDeCambio.Width = 85
        '
        'gDocumentos
        '
        Me.gDocumentos.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = "0"
        Me.gDocumentos.DefaultCellStyle = DataGridViewCellStyle10
        Me.gDocumentos.HeaderText = "Documentos"
        Me.gDocumentos.Name = "gDocumentos"
        Me.gDocumentos.Width = 92
        '
        'gDocumentosInternos
        '
        Me.gDocumentosInternos.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = "0"
        Me.gDocumentosInternos.DefaultCellStyle = DataGridViewCellStyle11
        Me.gDocumentosInternos.HeaderText = "Documentos Int."
        Me.gDocumentosInternos.Name = "gDocumentosInternos"
        Me.gDocumentosInternos.Width = 101
        '
        'gTotalPagado
        '
        Me.gTotalPagado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "N2"
        DataGridViewCellStyle12.NullValue = "0"
        Me.gTotalPagado.DefaultCellStyle = DataGridViewCellStyle12
        Me.gTotalPagado.HeaderText = "Total Pagado"
        Me.gTotalPagado.Name = "gTotalPagado"
        Me.gTotalPagado.Width = 88
        '
        'gFacturado
        '
        Me.gFacturado.HeaderText = "Facturado"
        Me.gFacturado.Name = "gFacturado"
        '
        'dgvDocumentos
        '
        Me.dgvDocumentos.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.dgvDocumentos.AllowUserToAddRows = False
        Me.dgvDocumentos.AllowUserToDeleteRows = False
        Me.dgvDocumentos.AllowUserToResizeRows = False
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.PaleTurquoise
        Me.dgvDocumentos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvDocumentos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDocumentos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.MetodoDePago, Me.Institucion, Me.Documento, Me.Valor, Me.NumDeInst})
        Me.dgvDocumentos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDocumentos.Location = New System.Drawing.Point(0, 0)
        Me.dgvDocumentos.Margin = New System.Windows.Forms.Padding(2)
        Me.dgvDocumentos.MultiSelect = False
        Me.dgvDocumentos.Name = "dgvDocumentos"
        Me.dgvDocumentos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDocumentos.Size = New System.Drawing.Size(610, 151)
        Me.dgvDocumentos.TabIndex = 17
        '
        'MetodoDePago
        '
        Me.MetodoDePago.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.MetodoDePago.HeaderText = "Metodo"
        Me.MetodoDePago.Name = "MetodoDePago"
        Me.MetodoDePago.ReadOnly = True
        Me.MetodoDePago.Width = 68
        '
        'Institucion
        '
        Me.Institucion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Institucion.DefaultCellStyle = DataGridViewCellStyle14
        Me.Institucion.HeaderText = "Institucion"
        Me.Institucion.Name = "Institucion"
        Me.Institucion.ReadOnly = True
        Me.Institucion.Width = 80
        '
        'Documento
        '
        Me.Documento.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Documento.DefaultCellStyle = DataGridViewCellStyle15
        Me.Documento.HeaderText = "Documento"
        Me.Documento.Name = "Documento"
        Me.Documento.ReadOnly = True
        Me.Documento.Width = 87
        '
        'Valor
        '
        Me.Valor.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "N2"
        DataGridViewCellStyle16.NullValue = "0"
        Me.Valor.DefaultCellStyle = DataGridViewCellStyle16
        Me.Valor.HeaderText = "Valor"
        Me.Valor.Name = "Valor"
        Me.Valor.ReadOnly = True
        Me.Valor.Width = 56
        '
        'NumDeInst
        '
        Me.NumDeInst.HeaderText = "NumeroDeInstitucion"
        Me.NumDeInst.Name = "NumDeInst"
        Me.NumDeInst.ReadOnly = True
        Me.NumDeInst.Visible = False
        '
        'ucPagos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "ucPagos"
        Me.Size = New System.Drawing.Size(610, 306)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.dgvPagos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDocumentos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvPagos As System.Windows.Forms.DataGridView
    Friend WithEvents gAlmacen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gCaja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gOperacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gSecuencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gFechaProgramada As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gTotalAPagar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gMonedaNacional As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gVales As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gMonedaExtranjera As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gTipoDeMoneda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gTipoDeCambio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gValorDeCambio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gDocumentos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gDocumentosInternos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gTotalPagado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gFacturado As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgvDocumentos As System.Windows.Forms.DataGridView
    Friend WithEvents MetodoDePago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Institucion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Documento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Valor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NumDeInst As System.Windows.Forms.DataGridViewTextBoxColumn

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRptFactura40PPD
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRptFactura40PPD))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnAbrirCarpeta = New System.Windows.Forms.Button()
        Me.tbRutaCOT = New System.Windows.Forms.TextBox()
        Me.lblRutaCOT = New System.Windows.Forms.Label()
        Me.btnWhatsApp = New System.Windows.Forms.Button()
        Me.tbCelular = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chbEnviarPDFxWA = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnProcesar = New System.Windows.Forms.Button()
        Me.tbEMail2 = New System.Windows.Forms.TextBox()
        Me.tbEMail1 = New System.Windows.Forms.TextBox()
        Me.tbRutaDeFacturasXML = New System.Windows.Forms.TextBox()
        Me.tbRutaDeFacturasPDF = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chbEnviarXML = New System.Windows.Forms.CheckBox()
        Me.chbEnviarPDF = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CrystalReportViewer1 = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.btnAbrirCarpeta)
        Me.GroupBox1.Controls.Add(Me.tbRutaCOT)
        Me.GroupBox1.Controls.Add(Me.lblRutaCOT)
        Me.GroupBox1.Controls.Add(Me.btnWhatsApp)
        Me.GroupBox1.Controls.Add(Me.tbCelular)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.chbEnviarPDFxWA)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.btnProcesar)
        Me.GroupBox1.Controls.Add(Me.tbEMail2)
        Me.GroupBox1.Controls.Add(Me.tbEMail1)
        Me.GroupBox1.Controls.Add(Me.tbRutaDeFacturasXML)
        Me.GroupBox1.Controls.Add(Me.tbRutaDeFacturasPDF)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.chbEnviarXML)
        Me.GroupBox1.Controls.Add(Me.chbEnviarPDF)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(1, 332)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(851, 156)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Seleccion de envio"
        '
        'btnAbrirCarpeta
        '
        Me.btnAbrirCarpeta.BackColor = System.Drawing.Color.Orange
        Me.btnAbrirCarpeta.BackgroundImage = CType(resources.GetObject("btnAbrirCarpeta.BackgroundImage"), System.Drawing.Image)
        Me.btnAbrirCarpeta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAbrirCarpeta.Location = New System.Drawing.Point(716, 121)
        Me.btnAbrirCarpeta.Margin = New System.Windows.Forms.Padding(2)
        Me.btnAbrirCarpeta.Name = "btnAbrirCarpeta"
        Me.btnAbrirCarpeta.Size = New System.Drawing.Size(39, 32)
        Me.btnAbrirCarpeta.TabIndex = 44
        Me.btnAbrirCarpeta.UseVisualStyleBackColor = False
        '
        'tbRutaCOT
        '
        Me.tbRutaCOT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbRutaCOT.Location = New System.Drawing.Point(259, 132)
        Me.tbRutaCOT.Name = "tbRutaCOT"
        Me.tbRutaCOT.ReadOnly = True
        Me.tbRutaCOT.Size = New System.Drawing.Size(454, 20)
        Me.tbRutaCOT.TabIndex = 43
        Me.tbRutaCOT.TabStop = False
        '
        'lblRutaCOT
        '
        Me.lblRutaCOT.AutoSize = True
        Me.lblRutaCOT.Location = New System.Drawing.Point(181, 135)
        Me.lblRutaCOT.Name = "lblRutaCOT"
        Me.lblRutaCOT.Size = New System.Drawing.Size(30, 13)
        Me.lblRutaCOT.TabIndex = 42
        Me.lblRutaCOT.Text = "Ruta"
        '
        'btnWhatsApp
        '
        Me.btnWhatsApp.BackColor = System.Drawing.Color.Orange
        Me.btnWhatsApp.BackgroundImage = CType(resources.GetObject("btnWhatsApp.BackgroundImage"), System.Drawing.Image)
        Me.btnWhatsApp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnWhatsApp.Location = New System.Drawing.Point(363, 100)
        Me.btnWhatsApp.Name = "btnWhatsApp"
        Me.btnWhatsApp.Size = New System.Drawing.Size(33, 32)
        Me.btnWhatsApp.TabIndex = 41
        Me.btnWhatsApp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnWhatsApp.UseVisualStyleBackColor = False
        '
        'tbCelular
        '
        Me.tbCelular.Location = New System.Drawing.Point(259, 106)
        Me.tbCelular.MaxLength = 10
        Me.tbCelular.Name = "tbCelular"
        Me.tbCelular.Size = New System.Drawing.Size(98, 20)
        Me.tbCelular.TabIndex = 40
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(181, 110)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 13)
        Me.Label6.TabIndex = 39
        Me.Label6.Text = "Celular:"
        '
        'chbEnviarPDFxWA
        '
        Me.chbEnviarPDFxWA.AutoSize = True
        Me.chbEnviarPDFxWA.Checked = True
        Me.chbEnviarPDFxWA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbEnviarPDFxWA.Location = New System.Drawing.Point(128, 108)
        Me.chbEnviarPDFxWA.Name = "chbEnviarPDFxWA"
        Me.chbEnviarPDFxWA.Size = New System.Drawing.Size(35, 17)
        Me.chbEnviarPDFxWA.TabIndex = 38
        Me.chbEnviarPDFxWA.Text = "Si"
        Me.chbEnviarPDFxWA.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 110)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(99, 13)
        Me.Label7.TabIndex = 37
        Me.Label7.Text = "PDF por WhatsApp"
        '
        'btnProcesar
        '
        Me.btnProcesar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnProcesar.BackColor = System.Drawing.Color.Orange
        Me.btnProcesar.BackgroundImage = CType(resources.GetObject("btnProcesar.BackgroundImage"), System.Drawing.Image)
        Me.btnProcesar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnProcesar.Location = New System.Drawing.Point(744, 30)
        Me.btnProcesar.Name = "btnProcesar"
        Me.btnProcesar.Size = New System.Drawing.Size(100, 86)
        Me.btnProcesar.TabIndex = 12
        Me.btnProcesar.Text = "&Procesar"
        Me.btnProcesar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnProcesar.UseVisualStyleBackColor = False
        '
        'tbEMail2
        '
        Me.tbEMail2.Location = New System.Drawing.Point(258, 79)
        Me.tbEMail2.Name = "tbEMail2"
        Me.tbEMail2.Size = New System.Drawing.Size(484, 20)
        Me.tbEMail2.TabIndex = 11
        '
        'tbEMail1
        '
        Me.tbEMail1.Location = New System.Drawing.Point(258, 58)
        Me.tbEMail1.Name = "tbEMail1"
        Me.tbEMail1.Size = New System.Drawing.Size(484, 20)
        Me.tbEMail1.TabIndex = 9
        '
        'tbRutaDeFacturasXML
        '
        Me.tbRutaDeFacturasXML.Enabled = False
        Me.tbRutaDeFacturasXML.Location = New System.Drawing.Point(258, 31)
        Me.tbRutaDeFacturasXML.Name = "tbRutaDeFacturasXML"
        Me.tbRutaDeFacturasXML.ReadOnly = True
        Me.tbRutaDeFacturasXML.Size = New System.Drawing.Size(484, 20)
        Me.tbRutaDeFacturasXML.TabIndex = 7
        Me.tbRutaDeFacturasXML.TabStop = False
        '
        'tbRutaDeFacturasPDF
        '
        Me.tbRutaDeFacturasPDF.Enabled = False
        Me.tbRutaDeFacturasPDF.Location = New System.Drawing.Point(258, 10)
        Me.tbRutaDeFacturasPDF.Name = "tbRutaDeFacturasPDF"
        Me.tbRutaDeFacturasPDF.ReadOnly = True
        Me.tbRutaDeFacturasPDF.Size = New System.Drawing.Size(484, 20)
        Me.tbRutaDeFacturasPDF.TabIndex = 5
        Me.tbRutaDeFacturasPDF.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(180, 83)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "e-mail 2"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(180, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "e-mail 1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(180, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Facturas XML"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(180, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Facturas PDF"
        '
        'chbEnviarXML
        '
        Me.chbEnviarXML.AutoSize = True
        Me.chbEnviarXML.Location = New System.Drawing.Point(127, 62)
        Me.chbEnviarXML.Name = "chbEnviarXML"
        Me.chbEnviarXML.Size = New System.Drawing.Size(40, 17)
        Me.chbEnviarXML.TabIndex = 3
        Me.chbEnviarXML.Text = "No"
        Me.chbEnviarXML.UseVisualStyleBackColor = True
        '
        'chbEnviarPDF
        '
        Me.chbEnviarPDF.AutoSize = True
        Me.chbEnviarPDF.Location = New System.Drawing.Point(127, 29)
        Me.chbEnviarPDF.Name = "chbEnviarPDF"
        Me.chbEnviarPDF.Size = New System.Drawing.Size(40, 17)
        Me.chbEnviarPDF.TabIndex = 1
        Me.chbEnviarPDF.Text = "No"
        Me.chbEnviarPDF.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 63)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(113, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Enviar XML por correo"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Enviar PDF por correo"
        '
        'CrystalReportViewer1
        '
        Me.CrystalReportViewer1.ActiveViewIndex = -1
        Me.CrystalReportViewer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CrystalReportViewer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CrystalReportViewer1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CrystalReportViewer1.Location = New System.Drawing.Point(0, 0)
        Me.CrystalReportViewer1.Name = "CrystalReportViewer1"
        Me.CrystalReportViewer1.ShowCloseButton = False
        Me.CrystalReportViewer1.ShowCopyButton = False
        Me.CrystalReportViewer1.ShowGroupTreeButton = False
        Me.CrystalReportViewer1.ShowLogo = False
        Me.CrystalReportViewer1.ShowParameterPanelButton = False
        Me.CrystalReportViewer1.ShowRefreshButton = False
        Me.CrystalReportViewer1.Size = New System.Drawing.Size(852, 326)
        Me.CrystalReportViewer1.TabIndex = 4
        Me.CrystalReportViewer1.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
        '
        'frmRptFactura40PPD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(852, 487)
        Me.Controls.Add(Me.CrystalReportViewer1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRptFactura40PPD"
        Me.Text = "Reporte factura 4.0 PPD"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnProcesar As System.Windows.Forms.Button
    Friend WithEvents tbEMail2 As System.Windows.Forms.TextBox
    Friend WithEvents tbEMail1 As System.Windows.Forms.TextBox
    Friend WithEvents tbRutaDeFacturasXML As System.Windows.Forms.TextBox
    Friend WithEvents tbRutaDeFacturasPDF As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chbEnviarXML As System.Windows.Forms.CheckBox
    Friend WithEvents chbEnviarPDF As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CrystalReportViewer1 As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents btnAbrirCarpeta As System.Windows.Forms.Button
    Friend WithEvents tbRutaCOT As System.Windows.Forms.TextBox
    Friend WithEvents lblRutaCOT As System.Windows.Forms.Label
    Friend WithEvents btnWhatsApp As System.Windows.Forms.Button
    Friend WithEvents tbCelular As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chbEnviarPDFxWA As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class

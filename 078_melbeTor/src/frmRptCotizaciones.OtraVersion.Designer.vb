<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRptCotizaciones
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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRptCotizaciones))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnProcesar = New System.Windows.Forms.Button()
        Me.tbEMail2 = New System.Windows.Forms.TextBox()
        Me.tbEMail1 = New System.Windows.Forms.TextBox()
        Me.tbRutaDeCotizacionesXML = New System.Windows.Forms.TextBox()
        Me.tbRutaDeCotizacionesPDF = New System.Windows.Forms.TextBox()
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
        Me.GroupBox1.Controls.Add(Me.btnProcesar)
        Me.GroupBox1.Controls.Add(Me.tbEMail2)
        Me.GroupBox1.Controls.Add(Me.tbEMail1)
        Me.GroupBox1.Controls.Add(Me.tbRutaDeCotizacionesXML)
        Me.GroupBox1.Controls.Add(Me.tbRutaDeCotizacionesPDF)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.chbEnviarXML)
        Me.GroupBox1.Controls.Add(Me.chbEnviarPDF)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(1, 329)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(851, 122)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Seleccion de envio"
        '
        'btnProcesar
        '
        Me.btnProcesar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnProcesar.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnProcesar.BackgroundImage = CType(resources.GetObject("btnProcesar.BackgroundImage"), System.Drawing.Image)
        Me.btnProcesar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnProcesar.Location = New System.Drawing.Point(744, 23)
        Me.btnProcesar.Name = "btnProcesar"
        Me.btnProcesar.Size = New System.Drawing.Size(100, 86)
        Me.btnProcesar.TabIndex = 12
        Me.btnProcesar.Text = "&Procesar"
        Me.btnProcesar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnProcesar.UseVisualStyleBackColor = False
        '
        'tbEMail2
        '
        Me.tbEMail2.Location = New System.Drawing.Point(258, 91)
        Me.tbEMail2.Name = "tbEMail2"
        Me.tbEMail2.Size = New System.Drawing.Size(484, 20)
        Me.tbEMail2.TabIndex = 11
        '
        'tbEMail1
        '
        Me.tbEMail1.Location = New System.Drawing.Point(258, 70)
        Me.tbEMail1.Name = "tbEMail1"
        Me.tbEMail1.Size = New System.Drawing.Size(484, 20)
        Me.tbEMail1.TabIndex = 9
        '
        'tbRutaDeCotizacionesXML
        '
        Me.tbRutaDeCotizacionesXML.Enabled = False
        Me.tbRutaDeCotizacionesXML.Location = New System.Drawing.Point(258, 43)
        Me.tbRutaDeCotizacionesXML.Name = "tbRutaDeCotizacionesXML"
        Me.tbRutaDeCotizacionesXML.ReadOnly = True
        Me.tbRutaDeCotizacionesXML.Size = New System.Drawing.Size(484, 20)
        Me.tbRutaDeCotizacionesXML.TabIndex = 7
        Me.tbRutaDeCotizacionesXML.TabStop = False
        '
        'tbRutaDeCotizacionesPDF
        '
        Me.tbRutaDeCotizacionesPDF.Enabled = False
        Me.tbRutaDeCotizacionesPDF.Location = New System.Drawing.Point(258, 22)
        Me.tbRutaDeCotizacionesPDF.Name = "tbRutaDeCotizacionesPDF"
        Me.tbRutaDeCotizacionesPDF.ReadOnly = True
        Me.tbRutaDeCotizacionesPDF.Size = New System.Drawing.Size(484, 20)
        Me.tbRutaDeCotizacionesPDF.TabIndex = 5
        Me.tbRutaDeCotizacionesPDF.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(180, 95)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "e-mail 2"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(180, 74)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "e-mail 1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(180, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Facturas XML"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(180, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Facturas PDF"
        '
        'chbEnviarXML
        '
        Me.chbEnviarXML.AutoSize = True
        Me.chbEnviarXML.Location = New System.Drawing.Point(127, 74)
        Me.chbEnviarXML.Name = "chbEnviarXML"
        Me.chbEnviarXML.Size = New System.Drawing.Size(40, 17)
        Me.chbEnviarXML.TabIndex = 3
        Me.chbEnviarXML.Text = "No"
        Me.chbEnviarXML.UseVisualStyleBackColor = True
        '
        'chbEnviarPDF
        '
        Me.chbEnviarPDF.AutoSize = True
        Me.chbEnviarPDF.Location = New System.Drawing.Point(127, 41)
        Me.chbEnviarPDF.Name = "chbEnviarPDF"
        Me.chbEnviarPDF.Size = New System.Drawing.Size(40, 17)
        Me.chbEnviarPDF.TabIndex = 1
        Me.chbEnviarPDF.Text = "No"
        Me.chbEnviarPDF.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 75)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(113, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Enviar XML por correo"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 41)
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
        Me.CrystalReportViewer1.ShowLogo = False
        Me.CrystalReportViewer1.ShowParameterPanelButton = False
        Me.CrystalReportViewer1.ShowRefreshButton = False
        Me.CrystalReportViewer1.Size = New System.Drawing.Size(852, 323)
        Me.CrystalReportViewer1.TabIndex = 4
        '
        'frmRptCotizaciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(852, 450)
        Me.Controls.Add(Me.CrystalReportViewer1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRptCotizaciones"
        Me.Text = "Cotizaciones de productos"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class

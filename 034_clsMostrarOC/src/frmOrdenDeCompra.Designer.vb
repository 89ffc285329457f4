<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOrdenDeCompra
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOrdenDeCompra))
        Me.CrystalReportViewer1 = New CrystalDecisions.Windows.Forms.CrystalReportViewer
        Me.gbSeleccionDeEnvio = New System.Windows.Forms.GroupBox
        Me.btnWhatsApp = New System.Windows.Forms.Button
        Me.tbCelular = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.chbEnviarPDFxWA = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnAbrirCarpeta = New System.Windows.Forms.Button
        Me.tbRutaODC = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnProcesar = New System.Windows.Forms.Button
        Me.tbEMail2 = New System.Windows.Forms.TextBox
        Me.tbEMail1 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.chbEnviarPDF = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnCambiarDomicilio = New System.Windows.Forms.Button
        Me.gbSeleccionDeEnvio.SuspendLayout()
        Me.SuspendLayout()
        '
        'CrystalReportViewer1
        '
        Me.CrystalReportViewer1.ActiveViewIndex = -1
        Me.CrystalReportViewer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CrystalReportViewer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CrystalReportViewer1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CrystalReportViewer1.Location = New System.Drawing.Point(2, 44)
        Me.CrystalReportViewer1.Name = "CrystalReportViewer1"
        Me.CrystalReportViewer1.ShowCloseButton = False
        Me.CrystalReportViewer1.ShowCopyButton = False
        Me.CrystalReportViewer1.ShowGroupTreeButton = False
        Me.CrystalReportViewer1.ShowLogo = False
        Me.CrystalReportViewer1.ShowParameterPanelButton = False
        Me.CrystalReportViewer1.ShowRefreshButton = False
        Me.CrystalReportViewer1.Size = New System.Drawing.Size(870, 354)
        Me.CrystalReportViewer1.TabIndex = 1
        Me.CrystalReportViewer1.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
        '
        'gbSeleccionDeEnvio
        '
        Me.gbSeleccionDeEnvio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbSeleccionDeEnvio.Controls.Add(Me.btnWhatsApp)
        Me.gbSeleccionDeEnvio.Controls.Add(Me.tbCelular)
        Me.gbSeleccionDeEnvio.Controls.Add(Me.Label6)
        Me.gbSeleccionDeEnvio.Controls.Add(Me.chbEnviarPDFxWA)
        Me.gbSeleccionDeEnvio.Controls.Add(Me.Label3)
        Me.gbSeleccionDeEnvio.Controls.Add(Me.btnAbrirCarpeta)
        Me.gbSeleccionDeEnvio.Controls.Add(Me.tbRutaODC)
        Me.gbSeleccionDeEnvio.Controls.Add(Me.Label2)
        Me.gbSeleccionDeEnvio.Controls.Add(Me.btnProcesar)
        Me.gbSeleccionDeEnvio.Controls.Add(Me.tbEMail2)
        Me.gbSeleccionDeEnvio.Controls.Add(Me.tbEMail1)
        Me.gbSeleccionDeEnvio.Controls.Add(Me.Label5)
        Me.gbSeleccionDeEnvio.Controls.Add(Me.Label4)
        Me.gbSeleccionDeEnvio.Controls.Add(Me.chbEnviarPDF)
        Me.gbSeleccionDeEnvio.Controls.Add(Me.Label1)
        Me.gbSeleccionDeEnvio.Location = New System.Drawing.Point(2, 414)
        Me.gbSeleccionDeEnvio.Name = "gbSeleccionDeEnvio"
        Me.gbSeleccionDeEnvio.Size = New System.Drawing.Size(870, 106)
        Me.gbSeleccionDeEnvio.TabIndex = 4
        Me.gbSeleccionDeEnvio.TabStop = False
        Me.gbSeleccionDeEnvio.Text = "Seleccion de envio"
        '
        'btnWhatsApp
        '
        Me.btnWhatsApp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnWhatsApp.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnWhatsApp.BackgroundImage = CType(resources.GetObject("btnWhatsApp.BackgroundImage"), System.Drawing.Image)
        Me.btnWhatsApp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnWhatsApp.Location = New System.Drawing.Point(328, 70)
        Me.btnWhatsApp.Name = "btnWhatsApp"
        Me.btnWhatsApp.Size = New System.Drawing.Size(29, 32)
        Me.btnWhatsApp.TabIndex = 20
        Me.btnWhatsApp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnWhatsApp.UseVisualStyleBackColor = False
        '
        'tbCelular
        '
        Me.tbCelular.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbCelular.Location = New System.Drawing.Point(226, 82)
        Me.tbCelular.MaxLength = 10
        Me.tbCelular.Name = "tbCelular"
        Me.tbCelular.Size = New System.Drawing.Size(98, 20)
        Me.tbCelular.TabIndex = 19
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(180, 84)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Celular:"
        '
        'chbEnviarPDFxWA
        '
        Me.chbEnviarPDFxWA.AutoSize = True
        Me.chbEnviarPDFxWA.Checked = True
        Me.chbEnviarPDFxWA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbEnviarPDFxWA.Location = New System.Drawing.Point(134, 84)
        Me.chbEnviarPDFxWA.Name = "chbEnviarPDFxWA"
        Me.chbEnviarPDFxWA.Size = New System.Drawing.Size(35, 17)
        Me.chbEnviarPDFxWA.TabIndex = 17
        Me.chbEnviarPDFxWA.Text = "Si"
        Me.chbEnviarPDFxWA.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 84)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(132, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Enviar PDF por WhatsApp"
        '
        'btnAbrirCarpeta
        '
        Me.btnAbrirCarpeta.BackgroundImage = CType(resources.GetObject("btnAbrirCarpeta.BackgroundImage"), System.Drawing.Image)
        Me.btnAbrirCarpeta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAbrirCarpeta.Location = New System.Drawing.Point(774, 9)
        Me.btnAbrirCarpeta.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.btnAbrirCarpeta.Name = "btnAbrirCarpeta"
        Me.btnAbrirCarpeta.Size = New System.Drawing.Size(22, 19)
        Me.btnAbrirCarpeta.TabIndex = 15
        Me.btnAbrirCarpeta.UseVisualStyleBackColor = True
        '
        'tbRutaODC
        '
        Me.tbRutaODC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbRutaODC.Location = New System.Drawing.Point(226, 9)
        Me.tbRutaODC.Name = "tbRutaODC"
        Me.tbRutaODC.ReadOnly = True
        Me.tbRutaODC.Size = New System.Drawing.Size(543, 20)
        Me.tbRutaODC.TabIndex = 14
        Me.tbRutaODC.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(180, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Ruta"
        '
        'btnProcesar
        '
        Me.btnProcesar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnProcesar.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnProcesar.BackgroundImage = CType(resources.GetObject("btnProcesar.BackgroundImage"), System.Drawing.Image)
        Me.btnProcesar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnProcesar.Location = New System.Drawing.Point(802, 15)
        Me.btnProcesar.Name = "btnProcesar"
        Me.btnProcesar.Size = New System.Drawing.Size(62, 58)
        Me.btnProcesar.TabIndex = 12
        Me.btnProcesar.Text = "&Procesar"
        Me.btnProcesar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnProcesar.UseVisualStyleBackColor = False
        '
        'tbEMail2
        '
        Me.tbEMail2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbEMail2.Location = New System.Drawing.Point(226, 50)
        Me.tbEMail2.Name = "tbEMail2"
        Me.tbEMail2.Size = New System.Drawing.Size(571, 20)
        Me.tbEMail2.TabIndex = 11
        '
        'tbEMail1
        '
        Me.tbEMail1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbEMail1.Location = New System.Drawing.Point(226, 30)
        Me.tbEMail1.Name = "tbEMail1"
        Me.tbEMail1.Size = New System.Drawing.Size(571, 20)
        Me.tbEMail1.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(180, 51)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "e-mail 2"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(180, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "e-mail 1"
        '
        'chbEnviarPDF
        '
        Me.chbEnviarPDF.AutoSize = True
        Me.chbEnviarPDF.Checked = True
        Me.chbEnviarPDF.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbEnviarPDF.Location = New System.Drawing.Point(134, 21)
        Me.chbEnviarPDF.Name = "chbEnviarPDF"
        Me.chbEnviarPDF.Size = New System.Drawing.Size(35, 17)
        Me.chbEnviarPDF.TabIndex = 1
        Me.chbEnviarPDF.Text = "Si"
        Me.chbEnviarPDF.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Enviar PDF por correo"
        '
        'btnCambiarDomicilio
        '
        Me.btnCambiarDomicilio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCambiarDomicilio.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnCambiarDomicilio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnCambiarDomicilio.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCambiarDomicilio.Location = New System.Drawing.Point(2, 2)
        Me.btnCambiarDomicilio.Name = "btnCambiarDomicilio"
        Me.btnCambiarDomicilio.Size = New System.Drawing.Size(870, 36)
        Me.btnCambiarDomicilio.TabIndex = 13
        Me.btnCambiarDomicilio.Text = "&Cambiar domicilio de entrega"
        Me.btnCambiarDomicilio.UseVisualStyleBackColor = False
        '
        'frmOrdenDeCompra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(877, 519)
        Me.Controls.Add(Me.btnCambiarDomicilio)
        Me.Controls.Add(Me.gbSeleccionDeEnvio)
        Me.Controls.Add(Me.CrystalReportViewer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Name = "frmOrdenDeCompra"
        Me.Text = "Orden de compra"
        Me.gbSeleccionDeEnvio.ResumeLayout(False)
        Me.gbSeleccionDeEnvio.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CrystalReportViewer1 As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents gbSeleccionDeEnvio As System.Windows.Forms.GroupBox
    Friend WithEvents btnProcesar As System.Windows.Forms.Button
    Friend WithEvents tbEMail2 As System.Windows.Forms.TextBox
    Friend WithEvents tbEMail1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chbEnviarPDF As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnCambiarDomicilio As System.Windows.Forms.Button
    Friend WithEvents btnAbrirCarpeta As System.Windows.Forms.Button
    Friend WithEvents tbRutaODC As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbCelular As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chbEnviarPDFxWA As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnWhatsApp As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucReporteVXCLI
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
        Me.CrystalReportViewer1 = New CrystalDecisions.Windows.Forms.CrystalReportViewer
        Me.lblInformacionNoEncontrada = New System.Windows.Forms.Label
        Me.UcFiltroVentas11 = New clsUIFiltros.ucFiltroVentas1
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
        Me.CrystalReportViewer1.Location = New System.Drawing.Point(3, 192)
        Me.CrystalReportViewer1.Name = "CrystalReportViewer1"
        Me.CrystalReportViewer1.ShowCloseButton = False
        Me.CrystalReportViewer1.ShowCopyButton = False
        Me.CrystalReportViewer1.ShowGroupTreeButton = False
        Me.CrystalReportViewer1.ShowLogo = False
        Me.CrystalReportViewer1.ShowParameterPanelButton = False
        Me.CrystalReportViewer1.ShowRefreshButton = False
        Me.CrystalReportViewer1.Size = New System.Drawing.Size(904, 448)
        Me.CrystalReportViewer1.TabIndex = 3
        '
        'lblInformacionNoEncontrada
        '
        Me.lblInformacionNoEncontrada.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInformacionNoEncontrada.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInformacionNoEncontrada.Location = New System.Drawing.Point(3, 240)
        Me.lblInformacionNoEncontrada.Name = "lblInformacionNoEncontrada"
        Me.lblInformacionNoEncontrada.Size = New System.Drawing.Size(904, 23)
        Me.lblInformacionNoEncontrada.TabIndex = 4
        Me.lblInformacionNoEncontrada.Text = "No se encontró información con las características solicitadas."
        Me.lblInformacionNoEncontrada.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'UcFiltroVentas11
        '
        Me.UcFiltroVentas11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcFiltroVentas11.Location = New System.Drawing.Point(3, 3)
        Me.UcFiltroVentas11.Name = "UcFiltroVentas11"
        Me.UcFiltroVentas11.Size = New System.Drawing.Size(904, 178)
        Me.UcFiltroVentas11.TabIndex = 5
        '
        'ucReporteVXCLI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.UcFiltroVentas11)
        Me.Controls.Add(Me.CrystalReportViewer1)
        Me.Controls.Add(Me.lblInformacionNoEncontrada)
        Me.Name = "ucReporteVXCLI"
        Me.Size = New System.Drawing.Size(910, 643)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CrystalReportViewer1 As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents lblInformacionNoEncontrada As System.Windows.Forms.Label
    Friend WithEvents UcFiltroVentas11 As clsUIFiltros.ucFiltroVentas1

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRptGeneralDeVentas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRptGeneralDeVentas))
        Me.UcGeneralDeVentas1 = New rptGeneralDeVentas.ucGeneralDeVentas()
        Me.SuspendLayout()
        '
        'UcGeneralDeVentas1
        '
        Me.UcGeneralDeVentas1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcGeneralDeVentas1.Location = New System.Drawing.Point(0, 0)
        Me.UcGeneralDeVentas1.Name = "UcGeneralDeVentas1"
        Me.UcGeneralDeVentas1.Size = New System.Drawing.Size(1265, 698)
        Me.UcGeneralDeVentas1.TabIndex = 0
        '
        'frmRptGeneralDeVentas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1265, 698)
        Me.Controls.Add(Me.UcGeneralDeVentas1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRptGeneralDeVentas"
        Me.Text = "Reporte General de Ventas"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents UcGeneralDeVentas1 As rptGeneralDeVentas.ucGeneralDeVentas
End Class

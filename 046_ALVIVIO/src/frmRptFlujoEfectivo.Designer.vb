<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRptFlujoEfectivo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRptFlujoEfectivo))
        Me.UcFlujoDeEfectivo1 = New rptFlujoEfectivo.ucFlujoDeEfectivo()
        Me.SuspendLayout()
        '
        'UcFlujoDeEfectivo1
        '
        Me.UcFlujoDeEfectivo1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcFlujoDeEfectivo1.Location = New System.Drawing.Point(0, 0)
        Me.UcFlujoDeEfectivo1.Name = "UcFlujoDeEfectivo1"
        Me.UcFlujoDeEfectivo1.Size = New System.Drawing.Size(1188, 588)
        Me.UcFlujoDeEfectivo1.TabIndex = 0
        '
        'frmRptFlujoEfectivo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1188, 588)
        Me.Controls.Add(Me.UcFlujoDeEfectivo1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRptFlujoEfectivo"
        Me.Text = "Reporte Flujo de Efectivo"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents UcFlujoDeEfectivo1 As rptFlujoEfectivo.ucFlujoDeEfectivo
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGrabaEnSP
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGrabaEnSP))
        Me.VentaSegundoPlano = New System.ComponentModel.BackgroundWorker
        Me.CotizacionSegundoPlano = New System.ComponentModel.BackgroundWorker
        Me.SuspendLayout()
        '
        'VentaSegundoPlano
        '
        '
        'CotizacionSegundoPlano
        '
        '
        'frmGrabaEnSP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(212, 11)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGrabaEnSP"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents VentaSegundoPlano As System.ComponentModel.BackgroundWorker
    Friend WithEvents CotizacionSegundoPlano As System.ComponentModel.BackgroundWorker
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSeleccionDeImpresion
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSeleccionDeImpresion))
        Me.UcSeleccionDeImpresion1 = New valvoTra.ucSeleccionDeImpresion()
        Me.SuspendLayout()
        '
        'UcSeleccionDeImpresion1
        '
        Me.UcSeleccionDeImpresion1.Location = New System.Drawing.Point(0, 0)
        Me.UcSeleccionDeImpresion1.Name = "UcSeleccionDeImpresion1"
        Me.UcSeleccionDeImpresion1.Respuesta = 0
        Me.UcSeleccionDeImpresion1.Size = New System.Drawing.Size(455, 133)
        Me.UcSeleccionDeImpresion1.TabIndex = 0
        Me.UcSeleccionDeImpresion1.UsoCFDI = ""
        '
        'frmSeleccionDeImpresion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(454, 140)
        Me.ControlBox = False
        Me.Controls.Add(Me.UcSeleccionDeImpresion1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSeleccionDeImpresion"
        Me.Text = "Selección de Impresión"
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents UcSeleccionDeImpresion1 As valvoTra.ucSeleccionDeImpresion
End Class

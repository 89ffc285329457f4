<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSeleccionDeCotizacion
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSeleccionDeCotizacion))
        Me.UcSeleccionDeCotizacion1 = New valvoTra.ucSeleccionDeCotizacion
        Me.SuspendLayout()
        '
        'UcSeleccionDeCotizacion1
        '
        Me.UcSeleccionDeCotizacion1.Location = New System.Drawing.Point(0, 0)
        Me.UcSeleccionDeCotizacion1.Name = "UcSeleccionDeCotizacion1"
        Me.UcSeleccionDeCotizacion1.Size = New System.Drawing.Size(353, 138)
        Me.UcSeleccionDeCotizacion1.TabIndex = 0
        '
        'frmSeleccionDeCotizacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(350, 134)
        Me.Controls.Add(Me.UcSeleccionDeCotizacion1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSeleccionDeCotizacion"
        Me.Text = "Selección de Cotización"
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents UcSeleccionDeCotizacion1 As valvoTra.ucSeleccionDeCotizacion

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOrdenDeCompra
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOrdenDeCompra))
        Me.UcOrdenDeCompra1 = New bellaVia.ucOrdenDeCompra()
        Me.SuspendLayout()
        '
        'UcOrdenDeCompra1
        '
        Me.UcOrdenDeCompra1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcOrdenDeCompra1.Location = New System.Drawing.Point(0, 0)
        Me.UcOrdenDeCompra1.Name = "UcOrdenDeCompra1"
        Me.UcOrdenDeCompra1.Size = New System.Drawing.Size(936, 552)
        Me.UcOrdenDeCompra1.TabIndex = 0
        '
        'frmOrdenDeCompra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(936, 552)
        Me.Controls.Add(Me.UcOrdenDeCompra1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOrdenDeCompra"
        Me.Text = "Orden de Compra"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UcOrdenDeCompra1 As bellaVia.ucOrdenDeCompra
End Class

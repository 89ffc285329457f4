<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSATTiposDeMoneda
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSATTiposDeMoneda))
        Me.UcSATTiposDeMoneda1 = New alneRa.ucSATTiposDeMoneda()
        Me.SuspendLayout()
        '
        'UcSATTiposDeMoneda1
        '
        Me.UcSATTiposDeMoneda1.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.UcSATTiposDeMoneda1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcSATTiposDeMoneda1.Location = New System.Drawing.Point(0, 0)
        Me.UcSATTiposDeMoneda1.Name = "UcSATTiposDeMoneda1"
        Me.UcSATTiposDeMoneda1.Size = New System.Drawing.Size(787, 504)
        Me.UcSATTiposDeMoneda1.TabIndex = 0
        '
        'frmSATTiposDeMoneda
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(787, 504)
        Me.Controls.Add(Me.UcSATTiposDeMoneda1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSATTiposDeMoneda"
        Me.Text = "Tipos de Moneda SAT"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents UcSATTiposDeMoneda1 As alneRa.ucSATTiposDeMoneda
End Class

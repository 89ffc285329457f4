<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRptListasDePrecios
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRptListasDePrecios))
        Me.UcRptListasDePrecios1 = New aviRptListasDePrecios.ucRptListasDePrecios()
        Me.SuspendLayout()
        '
        'UcRptListasDePrecios1
        '
        Me.UcRptListasDePrecios1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcRptListasDePrecios1.Location = New System.Drawing.Point(0, 0)
        Me.UcRptListasDePrecios1.Name = "UcRptListasDePrecios1"
        Me.UcRptListasDePrecios1.Size = New System.Drawing.Size(800, 450)
        Me.UcRptListasDePrecios1.TabIndex = 0
        '
        'frmRptListasDePrecios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.UcRptListasDePrecios1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRptListasDePrecios"
        Me.Text = "Reporte Listas de Precios"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents UcRptListasDePrecios1 As aviRptListasDePrecios.ucRptListasDePrecios
End Class

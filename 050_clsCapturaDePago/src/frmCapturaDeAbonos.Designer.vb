<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCapturaDeAbonos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCapturaDeAbonos))
        Me.UcCapturaDeAbonos1 = New clsCapturaDePago.ucCapturaDeAbonos()
        Me.SuspendLayout()
        '
        'UcCapturaDeAbonos1
        '
        Me.UcCapturaDeAbonos1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcCapturaDeAbonos1.IdAbonoE = 0
        Me.UcCapturaDeAbonos1.Location = New System.Drawing.Point(0, 0)
        Me.UcCapturaDeAbonos1.Name = "UcCapturaDeAbonos1"
        Me.UcCapturaDeAbonos1.Size = New System.Drawing.Size(808, 496)
        Me.UcCapturaDeAbonos1.TabIndex = 0
        '
        'frmCapturaDeAbonos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(808, 496)
        Me.Controls.Add(Me.UcCapturaDeAbonos1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCapturaDeAbonos"
        Me.Text = "Captura de Abonos"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents UcCapturaDeAbonos1 As clsCapturaDePago.ucCapturaDeAbonos
End Class

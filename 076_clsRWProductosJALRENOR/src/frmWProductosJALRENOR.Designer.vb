<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWProductosJALRENOR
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWProductosJALRENOR))
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.GrabarSegundoPlano = New System.ComponentModel.BackgroundWorker()
        Me.RegrabarSegundoPlano = New System.ComponentModel.BackgroundWorker()
        Me.GrabarCodigoSegundoPlano = New System.ComponentModel.BackgroundWorker()
        Me.SuspendLayout()
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(0, -1)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(213, 13)
        Me.ProgressBar1.TabIndex = 1
        '
        'GrabarSegundoPlano
        '
        '
        'RegrabarSegundoPlano
        '
        '
        'GrabarCodigoSegundoPlano
        '
        '
        'frmWProductosJALRENOR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(212, 11)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWProductosJALRENOR"
        Me.Text = "WProductosJALRENOR"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents GrabarSegundoPlano As System.ComponentModel.BackgroundWorker
    Friend WithEvents RegrabarSegundoPlano As System.ComponentModel.BackgroundWorker
    Friend WithEvents GrabarCodigoSegundoPlano As System.ComponentModel.BackgroundWorker
End Class

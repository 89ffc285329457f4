<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCajaAbonos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCajaAbonos))
        Me.UcCajaAbonos1 = New lorroTro.ucCajaAbonos()
        Me.SuspendLayout()
        '
        'UcCajaAbonos1
        '
        Me.UcCajaAbonos1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcCajaAbonos1.Location = New System.Drawing.Point(0, 0)
        Me.UcCajaAbonos1.Name = "UcCajaAbonos1"
        Me.UcCajaAbonos1.Size = New System.Drawing.Size(984, 555)
        Me.UcCajaAbonos1.TabIndex = 0
        '
        'frmCajaAbonos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 555)
        Me.Controls.Add(Me.UcCajaAbonos1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCajaAbonos"
        Me.Text = "Caja Abonos"
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents UcCajaAbonos1 As ucCajaAbonos
End Class

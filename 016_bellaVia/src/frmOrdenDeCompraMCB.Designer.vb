<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOrdenDeCompraMCB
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOrdenDeCompraMCB))
        Me.UcOrdenDeCompraMCB1 = New bellaVia.ucOrdenDeCompraMCB()
        Me.SuspendLayout()
        '
        'UcOrdenDeCompraMCB1
        '
        Me.UcOrdenDeCompraMCB1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcOrdenDeCompraMCB1.Location = New System.Drawing.Point(0, 0)
        Me.UcOrdenDeCompraMCB1.Name = "UcOrdenDeCompraMCB1"
        Me.UcOrdenDeCompraMCB1.Size = New System.Drawing.Size(936, 552)
        Me.UcOrdenDeCompraMCB1.TabIndex = 0
        '
        'frmOrdenDeCompraMCB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(936, 552)
        Me.Controls.Add(Me.UcOrdenDeCompraMCB1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOrdenDeCompraMCB"
        Me.Text = "Orden de Compra MCB"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UcOrdenDeCompraMCB1 As bellaVia.ucOrdenDeCompraMCB
End Class

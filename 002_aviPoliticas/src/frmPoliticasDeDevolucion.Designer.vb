<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPoliticasDeDevolucion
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
        Me.UcPoliticas1 = New ucPoliticas()
        Me.SuspendLayout()
        '
        'UcPoliticas1
        '
        Me.UcPoliticas1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcPoliticas1.Location = New System.Drawing.Point(0, 0)
        Me.UcPoliticas1.Name = "UcPoliticas1"
        Me.UcPoliticas1.Size = New System.Drawing.Size(804, 462)
        Me.UcPoliticas1.TabIndex = 0
        '
        'frmPoliticasDeDevolucion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(804, 462)
        Me.Controls.Add(Me.UcPoliticas1)
        Me.MaximizeBox = False
        Me.Name = "frmPoliticasDeDevolucion"
        Me.Text = "Políticas de devolución"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents UcPoliticas1 As ucPoliticas
End Class

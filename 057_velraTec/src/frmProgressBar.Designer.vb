<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProgressBar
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
        Me.pbAvance = New System.Windows.Forms.ProgressBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblProcesados = New System.Windows.Forms.Label()
        Me.lblProcesar = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'pbAvance
        '
        Me.pbAvance.Location = New System.Drawing.Point(7, 25)
        Me.pbAvance.Name = "pbAvance"
        Me.pbAvance.Size = New System.Drawing.Size(204, 17)
        Me.pbAvance.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Registros procesados"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(155, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(19, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "de"
        '
        'lblProcesados
        '
        Me.lblProcesados.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProcesados.Location = New System.Drawing.Point(116, 3)
        Me.lblProcesados.Name = "lblProcesados"
        Me.lblProcesados.Size = New System.Drawing.Size(33, 18)
        Me.lblProcesados.TabIndex = 1
        '
        'lblProcesar
        '
        Me.lblProcesar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProcesar.Location = New System.Drawing.Point(178, 3)
        Me.lblProcesar.Name = "lblProcesar"
        Me.lblProcesar.Size = New System.Drawing.Size(33, 18)
        Me.lblProcesar.TabIndex = 3
        '
        'frmProgressBar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(221, 47)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblProcesar)
        Me.Controls.Add(Me.lblProcesados)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pbAvance)
        Me.Name = "frmProgressBar"
        Me.Text = "Avance"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pbAvance As System.Windows.Forms.ProgressBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblProcesados As System.Windows.Forms.Label
    Friend WithEvents lblProcesar As System.Windows.Forms.Label
End Class

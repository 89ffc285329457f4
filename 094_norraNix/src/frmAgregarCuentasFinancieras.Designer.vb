<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAgregarCuentasFinancieras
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblBanco = New System.Windows.Forms.Label()
        Me.tbBanco = New System.Windows.Forms.TextBox()
        Me.lblRFC = New System.Windows.Forms.Label()
        Me.tbRFC = New System.Windows.Forms.TextBox()
        Me.lblCuenta = New System.Windows.Forms.Label()
        Me.tbCuenta = New System.Windows.Forms.TextBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.lblBanco.Location = New System.Drawing.Point(12, 15)
        Me.lblBanco.Size = New System.Drawing.Size(80, 13)
        Me.lblBanco.Text = "Banco"
        Me.tbBanco.Location = New System.Drawing.Point(100, 12)
        Me.tbBanco.Name = "tbBanco"
        Me.tbBanco.Size = New System.Drawing.Size(80, 20)
        Me.tbBanco.TabIndex = 0
        Me.lblRFC.Location = New System.Drawing.Point(12, 41)
        Me.lblRFC.Size = New System.Drawing.Size(80, 13)
        Me.lblRFC.Text = "RFC"
        Me.tbRFC.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbRFC.Location = New System.Drawing.Point(100, 38)
        Me.tbRFC.Name = "tbRFC"
        Me.tbRFC.Size = New System.Drawing.Size(160, 20)
        Me.tbRFC.TabIndex = 1
        Me.lblCuenta.Location = New System.Drawing.Point(12, 67)
        Me.lblCuenta.Size = New System.Drawing.Size(80, 13)
        Me.lblCuenta.Text = "Cuenta"
        Me.tbCuenta.Location = New System.Drawing.Point(100, 64)
        Me.tbCuenta.Name = "tbCuenta"
        Me.tbCuenta.Size = New System.Drawing.Size(200, 20)
        Me.tbCuenta.TabIndex = 2
        Me.btnAceptar.Location = New System.Drawing.Point(144, 98)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(75, 23)
        Me.btnAceptar.TabIndex = 3
        Me.btnAceptar.Text = "Aceptar"
        Me.btnCancelar.Location = New System.Drawing.Point(225, 98)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelar.TabIndex = 4
        Me.btnCancelar.Text = "Cancelar"
        Me.AcceptButton = Me.btnAceptar
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(316, 133)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblBanco, Me.tbBanco, Me.lblRFC, Me.tbRFC, Me.lblCuenta, Me.tbCuenta, Me.btnAceptar, Me.btnCancelar})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmAgregarCuentasFinancieras"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Cuentas financieras"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblBanco As System.Windows.Forms.Label
    Friend WithEvents tbBanco As System.Windows.Forms.TextBox
    Friend WithEvents lblRFC As System.Windows.Forms.Label
    Friend WithEvents tbRFC As System.Windows.Forms.TextBox
    Friend WithEvents lblCuenta As System.Windows.Forms.Label
    Friend WithEvents tbCuenta As System.Windows.Forms.TextBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmActualizaDesdeExcel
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmActualizaDesdeExcel))
        Me.UcActualizaDsdExcel1 = New aviActualizaDesdeExcel.ucActualizaDsdExcel()
        Me.SuspendLayout()
        '
        'UcActualizaDsdExcel1
        '
        Me.UcActualizaDsdExcel1.Almacen = 0
        Me.UcActualizaDsdExcel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcActualizaDsdExcel1.BaseDeDatos = ""
        Me.UcActualizaDsdExcel1.Location = New System.Drawing.Point(0, 0)
        Me.UcActualizaDsdExcel1.Name = "UcActualizaDsdExcel1"
        Me.UcActualizaDsdExcel1.NombreDeUsuario = ""
        Me.UcActualizaDsdExcel1.Servidor = ""
        Me.UcActualizaDsdExcel1.Size = New System.Drawing.Size(713, 554)
        Me.UcActualizaDsdExcel1.TabIndex = 0
        '
        'frmActualizaDesdeExcel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(710, 556)
        Me.Controls.Add(Me.UcActualizaDsdExcel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmActualizaDesdeExcel"
        Me.Text = "Actualiza desde Excel"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents UcActualizaDsdExcel1 As aviActualizaDesdeExcel.ucActualizaDsdExcel

End Class

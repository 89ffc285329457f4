<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmProgressBar
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProgressBar))
        Me.pbrAvance = New System.Windows.Forms.ProgressBar
        Me.lblTitulo = New System.Windows.Forms.Label
        Me.pbxAvance = New System.Windows.Forms.PictureBox
        CType(Me.pbxAvance, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pbrAvance
        '
        Me.pbrAvance.Location = New System.Drawing.Point(54, 33)
        Me.pbrAvance.Name = "pbrAvance"
        Me.pbrAvance.Size = New System.Drawing.Size(376, 13)
        Me.pbrAvance.TabIndex = 5
        '
        'lblTitulo
        '
        Me.lblTitulo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTitulo.Location = New System.Drawing.Point(54, 5)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(376, 25)
        Me.lblTitulo.TabIndex = 4
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbxAvance
        '
        Me.pbxAvance.BackgroundImage = CType(resources.GetObject("pbxAvance.BackgroundImage"), System.Drawing.Image)
        Me.pbxAvance.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbxAvance.Location = New System.Drawing.Point(2, 2)
        Me.pbxAvance.Name = "pbxAvance"
        Me.pbxAvance.Size = New System.Drawing.Size(46, 46)
        Me.pbxAvance.TabIndex = 3
        Me.pbxAvance.TabStop = False
        '
        'frmProgressBar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(432, 51)
        Me.Controls.Add(Me.pbrAvance)
        Me.Controls.Add(Me.lblTitulo)
        Me.Controls.Add(Me.pbxAvance)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProgressBar"
        Me.Text = "Avance"
        CType(Me.pbxAvance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents pbrAvance As System.Windows.Forms.ProgressBar
    Public WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents pbxAvance As System.Windows.Forms.PictureBox

End Class

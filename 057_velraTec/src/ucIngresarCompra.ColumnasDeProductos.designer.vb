Partial Class ucIngresarCompra
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents dgvCveUnidad As DataGridViewTextBoxColumn
    Friend WithEvents dgvImpuestoR As DataGridViewTextBoxColumn
    Friend WithEvents dgvImpuestoRMN As DataGridViewTextBoxColumn
End Class

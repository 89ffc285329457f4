''' <summary>
''' Hosts the detail lines of one return policy, opened from the policy catalogue.
''' </summary>
Public Class frmPoliticasD
End Class

''' <summary>
''' Product grid with no code behind it; cells change only from code.
''' </summary>
Public Class frmBXP

End Class

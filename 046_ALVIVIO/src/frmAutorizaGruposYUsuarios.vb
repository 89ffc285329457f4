''' <summary>
''' No code here; the designer part docks the group-and-user authorization control.
''' </summary>
Public Class frmAutorizaGruposYUsuarios

End Class

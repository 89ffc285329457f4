''' <summary>
''' Hosts 023's level-code list for Herramientas > Código > Captura nivel 1 to 6 (the menu sets
''' UcCapturaNiveles1 and the level in the title).
''' </summary>
Public Class frmCGCCapturaNivel
End Class

Imports aviCorteDeCaja
''' <summary>
''' Adds no logic of its own; the designer half docks ucListaDeCajas to fill the form.
''' </summary>
Public Class frmListaDeCajas

End Class

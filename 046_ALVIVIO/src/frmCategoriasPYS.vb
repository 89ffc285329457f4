''' <summary>
''' Holds 039's list of product and service categories (Almacenes > Servicios > Categorías).
''' </summary>
Public Class frmCategoriasPYS

End Class

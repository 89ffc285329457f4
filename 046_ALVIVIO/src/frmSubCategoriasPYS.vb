''' <summary>
''' Holds 039's list of subcategories (Almacenes > Servicios > SubCategorías).
''' </summary>
Public Class frmSubCategoriasPYS

End Class

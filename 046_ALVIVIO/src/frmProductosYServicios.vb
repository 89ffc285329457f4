''' <summary>
''' Holds 039's list of products and services (Almacenes > Servicios > Productos y servicios).
''' </summary>
Public Class frmProductosYServicios

End Class

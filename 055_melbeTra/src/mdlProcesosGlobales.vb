''' <summary>
''' The grid layouts the stock inquiries fill by position, written from their callers (the values
''' each Llenar* adds, in order).
''' </summary>
Module mdlProcesosGlobales

    ''' <summary>
    ''' Stock by warehouse: warehouse and its name (shown only for every warehouse), product and
    ''' description, the pieces by movement and the link to the product's distributors.
    ''' </summary>
    Sub CrearDefinicionGridAlmacenes(ByVal dgv As DataGridView, ByVal MostrarColumnas As Boolean)
        dgv.Columns.Add(New DataGridViewLinkColumn With {.Name = "dgvAlmacen", .HeaderText = "Almacen", .Visible = MostrarColumnas})
        dgv.Columns.Add("dgvAlmacenNombre", "Nombre")
        dgv.Columns("dgvAlmacenNombre").Visible = MostrarColumnas
        For Each Columna As String In {"Producto", "Descripcion", "Surtidas", "Dev. proveedor", "Traspasos recibidos", "Traspasos enviados",
                                       "Conversiones recibidas", "Conversiones enviadas", "Vendidas", "Dev. cliente", "Merma",
                                       "Inventario agregadas", "Inventario restadas", "Existencia", "Apartado"}
            dgv.Columns.Add("dgv" & Columna.Replace(" ", "").Replace(".", ""), Columna)
        Next
        dgv.Columns.Add(New DataGridViewLinkColumn With {.Name = "dgvDistribuidores", .HeaderText = "Distribuidores"})
    End Sub

End Module

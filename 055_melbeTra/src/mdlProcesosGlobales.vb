Imports System.Data.OleDb

''' <summary>
''' The grid layouts the stock inquiries fill by position and the supplier lookup they share,
''' written from their callers (the values each Llenar* adds, in order).
''' </summary>
Module mdlProcesosGlobales

    Public oProcGenerales As New clsProcGenerales.clsProcGenerales

    ''' <summary>
    ''' Closes and disposes the report a viewer shows, if any, so that a new one does not leave it
    ''' behind.
    ''' </summary>
    Sub CerrarElReporteAnterior(ByVal Visor As CrystalDecisions.Windows.Forms.CrystalReportViewer)
        Dim Anterior = TryCast(Visor.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
        If Anterior IsNot Nothing Then
            Visor.ReportSource = Nothing
            Anterior.Close()
            Anterior.Dispose()
        End If
    End Sub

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

    ''' <summary>
    ''' Stock by purchase: a purchase's header (id, warehouse, supplier, document, date, amounts,
    ''' payment) over its lines, with the pieces by movement. The warehouse columns show only for
    ''' every warehouse, the supplier's only for every supplier.
    ''' </summary>
    Sub CrearDefinicionGridCompras(ByVal dgv As DataGridView, ByVal Todos As Boolean, ByVal TSinProveedor As Boolean)
        dgv.Columns.Add(New DataGridViewLinkColumn With {.Name = "dgvIdCompraE", .HeaderText = "Compra"})
        dgv.Columns.Add("dgvAlmacen", "Almacen")
        dgv.Columns.Add("dgvAlmacenNombre", "Nombre")
        dgv.Columns.Add(New DataGridViewLinkColumn With {.Name = "dgvProveedor", .HeaderText = "Proveedor"})
        For Each Columna As String In {"Nombre proveedor", "Documento", "Fecha", "Descuento", "Costo", "Costo MN", "Moneda", "Tipo de cambio",
                                       "Metodo de pago", "Forma de pago", "Surtidas", "Dev. proveedor", "Traspasos recibidos", "Traspasos enviados",
                                       "Conversiones recibidas", "Conversiones enviadas", "Vendidas", "Dev. cliente", "Merma",
                                       "Inventario agregadas", "Inventario restadas", "Existencia", "Apartado"}
            dgv.Columns.Add("dgv" & Columna.Replace(" ", "").Replace(".", ""), Columna)
        Next
        dgv.Columns(1).Visible = Todos
        dgv.Columns(2).Visible = Todos
        dgv.Columns(4).Visible = TSinProveedor
    End Sub

    ''' <summary>
    ''' Stock by sale: a sale's header (id, warehouse, date, time, amounts, payment) over its lines
    ''' (product, description, amounts), with the product's pieces by movement. The warehouse
    ''' columns show only for every warehouse; Historico keeps the time of the sale.
    ''' </summary>
    Sub CrearDefinicionGridVentas(ByVal dgv As DataGridView, ByVal Todos As Boolean, ByVal Historico As Boolean)
        dgv.Columns.Add(New DataGridViewLinkColumn With {.Name = "dgvIdVentaE", .HeaderText = "Venta"})
        dgv.Columns.Add("dgvAlmacen", "Almacen")
        dgv.Columns.Add("dgvAlmacenNombre", "Nombre")
        dgv.Columns.Add(New DataGridViewLinkColumn With {.Name = "dgvProducto", .HeaderText = "Producto"})
        For Each Columna As String In {"Descripcion", "Fecha", "Hora", "", "Importe", "Importe MN", "Moneda", "Tipo de cambio",
                                       "Metodo de pago", "Forma de pago", "Surtidas", "Dev. proveedor", "Traspasos recibidos", "Traspasos enviados",
                                       "Conversiones recibidas", "Conversiones enviadas", "Vendidas", "Dev. cliente", "Merma",
                                       "Inventario agregadas", "Inventario restadas", "Existencia", "Apartado"}
            dgv.Columns.Add("dgv" & Columna.Replace(" ", "").Replace(".", ""), Columna)
        Next
        dgv.Columns(1).Visible = Todos
        dgv.Columns(2).Visible = Todos
        dgv.Columns(6).Visible = Historico
    End Sub

    ''' <summary>The supplier's name, with its RFC, tax regime and person type through the arguments.</summary>
    Function BuscarNombreDelProveedor(ByVal BDD As String, ByVal SRV As String, ByVal Proveedor As Integer,
                                      ByRef RFC As Object, ByRef RegFis As Object, ByRef PersonaFoM As Object) As String
        Dim Nombre As String = ""
        Dim TbProveedores As OleDbDataReader = New clsAVI7N.clsMantProveedores().ConsultaDatosProveedores(BDD, SRV, Proveedor)
        If TbProveedores.HasRows Then
            TbProveedores.Read()
            Nombre = TbProveedores.Item("Nombre").ToString.Trim
            RFC = TbProveedores.Item("RFC").ToString.Trim
            RegFis = Val(TbProveedores.Item("RegimenFiscal").ToString)
            PersonaFoM = TbProveedores.Item("PersonaFisicaOMoral").ToString.Trim
        Else
            MsgBox("No se ha encontrado el registro del proveedor especificado.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "PROVEEDOR")
        End If
        TbProveedores.Close()
        Return Nombre
    End Function

End Module

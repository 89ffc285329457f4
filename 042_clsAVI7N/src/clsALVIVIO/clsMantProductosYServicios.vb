' Wraps the catalogue's stored procedures for categories, subcategories and products or services,
' along with a point-of-sale detail update and queries on products and services that were issued
' out. Every method first copies its server and database arguments into the outside variables gSVR
' and gBDD and only then calls PrepararConexion, so those variables are overwritten on each call
' and keep the last caller's values. Most methods build the command with PrepararComandoPA, open
' it with AbrirConexion and return a live OleDbDataReader that the caller owns and must close. The
' Paginar and DS methods instead fill a DataSet through an adapter on a fresh connection that a
' Using block disposes before returning, so nothing stays open.
Imports System.Data.OleDb
Imports clsProcGenerales

Namespace clsALVIVIO
Public Class clsMantProductosYServicios

    ''' <summary>The editor modes 039's lists hand to ucSubCategoria (Consultar loads the record).</summary>
    Public Enum OpcionMenu
        Consultar = 0
        Agregar = 2
        Modificar = 3
        Borrar = 4
        Imprimir = 8
    End Enum

#Region "Categorias"

    ''' <summary>
    ''' Fetches one category by its code through sp_DatosCategoriaPYS, sending Categoria exactly as
    ''' given, without ValidaNulosCampoA. The caller must read the reader and then close it, or the
    ''' connection stays open.
    ''' </summary>
    Public Function ConsultaCategoriaPYS(ByVal BDD As String, ByVal SVR As String, ByVal Categoria As String) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oComando As New OleDbCommand
        oConexion = Nothing
        oComando = Nothing


        ' These assignments must come before PrepararConexion in every method here, and their
        ' order relative to each other does not matter.
        gBDD = BDD
        gSVR = SVR

        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oComando, "sp_DatosCategoriaPYS")

        oComando.Parameters.AddWithValue("@Categoria", Categoria)

        AbrirConexion(oConexion)

        ' CommandBehavior.CloseConnection is passed, so closing the returned reader also closes
        ' oConexion.
        Return oComando.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    Public Function RegrabarCategoriaPYS(ByVal BDD As String, ByVal SVR As String, ByVal Categoria As String, ByVal Descripcion As String, ByVal Usuario As String) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oComando As New OleDbCommand
        oConexion = Nothing
        oComando = Nothing


        gBDD = BDD
        gSVR = SVR

        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oComando, "sp_RegrabarCategoriaPYS")

        oComando.Parameters.AddWithValue("@Categoria", oProcGenerales.ValidaNulosCampoA(Categoria, False))
        oComando.Parameters.AddWithValue("@Descripcion", oProcGenerales.ValidaNulosCampoA(Descripcion, True))
        oComando.Parameters.AddWithValue("@Usuario", oProcGenerales.ValidaNulosCampoA(Usuario, True))

        ' The connection is opened only after all parameters are attached, and it stays open from
        ' here until the caller closes the returned reader.
        AbrirConexion(oConexion)

        Return oComando.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Deletes a category by code. The code is sent raw, and the returned reader must be closed by
    ''' the caller to release the connection.
    ''' </summary>
    Public Function BorrarCategoriaPYS(ByVal BDD As String, ByVal SVR As String, ByVal Categoria As String) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oComando As New OleDbCommand
        oConexion = Nothing
        oComando = Nothing


        gBDD = BDD
        gSVR = SVR

        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oComando, "sp_BorrarCategoriaPYS")

        oComando.Parameters.AddWithValue("@Categoria", Categoria)

        AbrirConexion(oConexion)

        Return oComando.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    Public Function GrabarCategoriaPYS(ByVal BDD As String, ByVal SVR As String, ByVal Categoria As String, ByVal Descripcion As String, ByVal Usuario As String) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oComando As New OleDbCommand
        oConexion = Nothing
        oComando = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oComando, "sp_GrabarCategoriaPYS")

        oComando.Parameters.AddWithValue("@Categoria", oProcGenerales.ValidaNulosCampoA(Categoria, True))
        oComando.Parameters.AddWithValue("@Descripcion", oProcGenerales.ValidaNulosCampoA(Descripcion, True))
        oComando.Parameters.AddWithValue("@Usuario", oProcGenerales.ValidaNulosCampoA(Usuario, True))

        AbrirConexion(oConexion)

        Return oComando.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Takes no filter and streams the whole result of sp_CategoriasPYSPorCodigo. The connection
    ''' stays open for as long as the caller keeps iterating the reader.
    ''' </summary>
    Public Function ConsultaCategoriasPYSPorCodigo(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oComando As New OleDbCommand
        oConexion = Nothing
        oComando = Nothing
        Dim Consulta As OleDbDataReader

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oComando, "sp_CategoriasPYSPorCodigo")

        AbrirConexion(oConexion)
        Consulta = oComando.ExecuteReader(CommandBehavior.CloseConnection)

        Return Consulta

    End Function

    ''' <summary>
    ''' Mirrors ConsultaCategoriasPYSPorCodigo, but calls sp_CategoriasPYSPorDescripcion.
    ''' </summary>
    Public Function ConsultaCategoriasPYSPorDescripcion(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oComando As New OleDbCommand
        oConexion = Nothing
        oComando = Nothing
        Dim Consulta As OleDbDataReader

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oComando, "sp_CategoriasPYSPorDescripcion")

        AbrirConexion(oConexion)
        Consulta = oComando.ExecuteReader(CommandBehavior.CloseConnection)
        Return Consulta

    End Function


    ''' <summary>
    ''' The argument order here is server then database, the reverse of the reader methods, so
    ''' callers must not swap them. PageCount is written back by reference after the query.
    ''' </summary>
    Public Function PaginarCategoriasPYS(ByVal SRV As String, ByVal BDD As String, ByVal PageNumber As Object, ByVal PageSize As Object, ByRef PageCount As Integer, ByVal Categoria As Object) As DataSet
        Dim DSFacturasPaginadas As New DataSet
        Dim CNX As New OleDbConnection
        ' These defaults of page 1 and 50 rows survive only when the matching argument fails
        ' IsNumeric, for example Nothing or "abc".
        Dim nPageNumber As Integer = 1
        Dim nPageSize As Integer = 50


        ' IsNumeric accepts values that Integer.TryParse rejects, and a failed TryParse sets its
        ' target to 0. Passing 2.5 therefore becomes the string "2.5", passes IsNumeric, fails
        ' TryParse, and leaves nPageNumber at 0 instead of 1.
        If IsNumeric(PageNumber) Then
            Integer.TryParse(PageNumber, nPageNumber)
        End If
        If IsNumeric(PageSize) Then
            Integer.TryParse(PageSize, nPageSize)
        End If
        gSVR = SRV
        gBDD = BDD
        ' CNX is never opened. It serves only to obtain the connection string for the connection
        ' created below.
        PrepararConexion(CNX)

        ' Fill opens this closed connection itself and closes it again afterwards, and the Using
        ' block disposes it even if Fill throws.
        Using NuevaConexion As New OleDbConnection(CNX.ConnectionString)
            Dim oAdapter As New OleDbDataAdapter
            Dim oComando As New OleDbCommand

            oComando.Connection = NuevaConexion
            oComando.CommandType = CommandType.StoredProcedure
            oComando.CommandText = "sp_PaginarCategoriasPYS"

            oComando.Parameters.AddWithValue("@PageSize", nPageSize)
            oComando.Parameters.AddWithValue("@PageNum", nPageNumber)
            ' Because the direction is Output, the incoming PageCount is not sent to the
            ' procedure. The parameter exists only to receive the page count.
            oComando.Parameters.AddWithValue("@PageCount", PageCount).Direction = ParameterDirection.Output
            oComando.Parameters.AddWithValue("@Categoria", Categoria)

            oAdapter.SelectCommand = oComando
            ' The rows land in a table named "CAT". Any further result sets from the procedure
            ' would be added as CAT1, CAT2 and so on.
            oAdapter.Fill(DSFacturasPaginadas, "CAT")

            ' The output value is readable only once Fill has finished with the reader. If the
            ' procedure leaves it as DBNull, converting it to Integer throws.
            PageCount = oAdapter.SelectCommand.Parameters("@PageCount").Value

        End Using

        Return DSFacturasPaginadas
    End Function

#End Region

#Region "SubCategorias"

    ''' <summary>
    ''' Looks up one subcategory by the pair of category and subcategory, both sent raw. As with
    ''' every reader method here, the caller closes the reader to free the connection.
    ''' </summary>
    Public Function ConsultaSubCategoriaPYS(ByVal BDD As String, ByVal SVR As String, ByVal Categoria As String, ByVal SubCategoria As String) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oComando As New OleDbCommand
        oConexion = Nothing
        oComando = Nothing


        gBDD = BDD
        gSVR = SVR

        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oComando, "sp_DatosSubCategoriaPYS")

        oComando.Parameters.AddWithValue("@Categoria", Categoria)
        oComando.Parameters.AddWithValue("@SubCategoria", SubCategoria)


        AbrirConexion(oConexion)

        Return oComando.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Updates a subcategory keyed by category and subcategory. Both key fields go through
    ''' ValidaNulosCampoA with False, while GrabarSubCategoriaPYS uses True for them.
    ''' </summary>
    Public Function RegrabarSubCategoriaPYS(ByVal BDD As String, ByVal SVR As String, ByVal Categoria As String, ByVal SubCategoria As String, ByVal Descripcion As String, ByVal Usuario As String) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oComando As New OleDbCommand
        oConexion = Nothing
        oComando = Nothing


        gBDD = BDD
        gSVR = SVR

        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oComando, "sp_RegrabarSubCategoriaPYS")

        oComando.Parameters.AddWithValue("@Categoria", oProcGenerales.ValidaNulosCampoA(Categoria, False))
        oComando.Parameters.AddWithValue("@SubCategoria", oProcGenerales.ValidaNulosCampoA(SubCategoria, False))
        oComando.Parameters.AddWithValue("@Descripcion", oProcGenerales.ValidaNulosCampoA(Descripcion, True))
        oComando.Parameters.AddWithValue("@Usuario", oProcGenerales.ValidaNulosCampoA(Usuario, True))

        AbrirConexion(oConexion)

        Return oComando.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Deletes a subcategory by its two-part key and returns the procedure's reader, which the
    ''' caller must close.
    ''' </summary>
    Public Function BorrarSubCategoriaPYS(ByVal BDD As String, ByVal SVR As String, ByVal Categoria As String, ByVal SubCategoria As String) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oComando As New OleDbCommand
        oConexion = Nothing
        oComando = Nothing


        gBDD = BDD
        gSVR = SVR

        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oComando, "sp_BorrarSubCategoriaPYS")

        oComando.Parameters.AddWithValue("@Categoria", Categoria)
        oComando.Parameters.AddWithValue("@SubCategoria", SubCategoria)

        AbrirConexion(oConexion)

        Return oComando.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Inserts a subcategory, passing all four values through ValidaNulosCampoA with True.
    ''' </summary>
    Public Function GrabarSubCategoriaPYS(ByVal BDD As String, ByVal SVR As String, ByVal Categoria As String, ByVal SubCategoria As String, ByVal Descripcion As String, ByVal Usuario As String) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oComando As New OleDbCommand
        oConexion = Nothing
        oComando = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oComando, "sp_GrabarSubCategoriaPYS")

        oComando.Parameters.AddWithValue("@Categoria", oProcGenerales.ValidaNulosCampoA(Categoria, True))
        oComando.Parameters.AddWithValue("@SubCategoria", oProcGenerales.ValidaNulosCampoA(SubCategoria, True))
        oComando.Parameters.AddWithValue("@Descripcion", oProcGenerales.ValidaNulosCampoA(Descripcion, True))
        oComando.Parameters.AddWithValue("@Usuario", oProcGenerales.ValidaNulosCampoA(Usuario, True))

        AbrirConexion(oConexion)

        Return oComando.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Unfiltered list streamed from sp_SubCategoriasPYSPorCodigo, which holds the connection until
    ''' the reader is closed.
    ''' </summary>
    Public Function ConsultaSubCategoriasPYSPorCodigo(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oComando As New OleDbCommand
        oConexion = Nothing
        oComando = Nothing
        Dim Consulta As OleDbDataReader

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oComando, "sp_SubCategoriasPYSPorCodigo")

        AbrirConexion(oConexion)
        Consulta = oComando.ExecuteReader(CommandBehavior.CloseConnection)

        Return Consulta

    End Function

    ''' <summary>
    ''' Same shape as ConsultaSubCategoriasPYSPorCodigo, but calls
    ''' sp_SubCategoriasPYSPorDescripcion.
    ''' </summary>
    Public Function ConsultaSubCategoriasPYSPorDescripcion(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oComando As New OleDbCommand
        oConexion = Nothing
        oComando = Nothing
        Dim Consulta As OleDbDataReader

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oComando, "sp_SubCategoriasPYSPorDescripcion")

        AbrirConexion(oConexion)
        Consulta = oComando.ExecuteReader(CommandBehavior.CloseConnection)
        Return Consulta

    End Function
    ''' <summary>
    ''' Category is typed as Object and routed through ValidaNulosCampoA with True before being
    ''' sent, unlike the raw keys in the lookups above.
    ''' </summary>
    Public Function ConsultaSubCategoriasPYSPorCategoria(ByVal BDD As String, ByVal SVR As String, _
                                                ByVal Categoria As Object) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oComando As New OleDbCommand
        oConexion = Nothing
        oComando = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oComando, "sp_SubCategoriasPYSPorCategoria")
        oComando.Parameters.AddWithValue("@Categoria", oProcGenerales.ValidaNulosCampoA(Categoria, True))


        AbrirConexion(oConexion)

        Return oComando.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Works like PaginarCategoriasPYS, including the server-then-database order, the page defaults
    ''' of 1 and 50 and the TryParse behaviour that turns a fractional page into 0. It adds a
    ''' SubCategoria filter and fills table "SCAT".
    ''' </summary>
    Public Function PaginarSubCategoriasPYS(ByVal SRV As String, ByVal BDD As String, ByVal PageNumber As Object, ByVal PageSize As Object, ByRef PageCount As Integer, ByVal Categoria As Object, ByVal SubCategoria As Object) As DataSet
        Dim DSFacturasPaginadas As New DataSet
        Dim CNX As New OleDbConnection
        Dim nPageNumber As Integer = 1
        Dim nPageSize As Integer = 50


        If IsNumeric(PageNumber) Then
            Integer.TryParse(PageNumber, nPageNumber)
        End If
        If IsNumeric(PageSize) Then
            Integer.TryParse(PageSize, nPageSize)
        End If
        gSVR = SRV
        gBDD = BDD
        PrepararConexion(CNX)

        Using NuevaConexion As New OleDbConnection(CNX.ConnectionString)
            Dim oAdapter As New OleDbDataAdapter
            Dim oComando As New OleDbCommand

            oComando.Connection = NuevaConexion
            oComando.CommandType = CommandType.StoredProcedure
            oComando.CommandText = "sp_PaginarSubCategoriasPYS"

            oComando.Parameters.AddWithValue("@PageSize", nPageSize)
            oComando.Parameters.AddWithValue("@PageNum", nPageNumber)
            ' This is output only. The value the caller passes in is overwritten once Fill
            ' completes.
            oComando.Parameters.AddWithValue("@PageCount", PageCount).Direction = ParameterDirection.Output
            oComando.Parameters.AddWithValue("@Categoria", Categoria)
            oComando.Parameters.AddWithValue("@SubCategoria", SubCategoria)

            oAdapter.SelectCommand = oComando
            oAdapter.Fill(DSFacturasPaginadas, "SCAT")

            PageCount = oAdapter.SelectCommand.Parameters("@PageCount").Value

        End Using

        Return DSFacturasPaginadas
    End Function
#End Region

#Region "Productos y Servicios"

    ''' <summary>
    ''' Fetches a single product or service by code through sp_DatosProductoOServicio as a live
    ''' reader. DSConsultaProductosYServicios calls the same procedure but returns disconnected
    ''' rows.
    ''' </summary>
    Public Function ConsultaProductosYServicios(ByVal BDD As String, ByVal SVR As String, ByVal Codigo As String) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oComando As New OleDbCommand
        oConexion = Nothing
        oComando = Nothing


        gBDD = BDD
        gSVR = SVR

        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oComando, "sp_DatosProductoOServicio")

        oComando.Parameters.AddWithValue("@Codigo", Codigo)

        AbrirConexion(oConexion)

        Return oComando.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    ''' <summary>
    ''' Runs the same procedure as ConsultaProductosYServicios, but copies the rows into table
    ''' "Producto" and closes the connection before returning. The DataSet can be kept as long as
    ''' needed without holding a connection.
    ''' </summary>
    Public Function DSConsultaProductosYServicios(ByVal BDD As String, ByVal SVR As String, ByVal Codigo As String) As DataSet
        Dim DSPYS As New DataSet
        Dim CNX As New OleDbConnection
        Dim ValorNulo As Object = System.DBNull.Value

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(CNX)

        Using NuevaConexion As New OleDbConnection(CNX.ConnectionString)
            Dim oAdapter As New OleDbDataAdapter
            Dim oComando As New OleDbCommand

            oComando.Connection = NuevaConexion
            oComando.CommandType = CommandType.StoredProcedure
            ' The 60-second timeout is set only on the DataSet methods, while the reader methods
            ' keep whatever PrepararComandoPA sets.
            oComando.CommandTimeout = 60
            oComando.CommandText = "sp_DatosProductoOServicio"

            oComando.Parameters.AddWithValue("@Codigo", Codigo)

            oAdapter.SelectCommand = oComando
            oAdapter.Fill(DSPYS, "Producto")

        End Using

        Return DSPYS
    End Function

    ''' <summary>
    ''' Updates a product or service. Codigo, Descripcion and Usuario go through ValidaNulosCampoA
    ''' with True, and Categoria and SubCategoria with False, the same flags
    ''' GrabarProductosYServicios uses.
    ''' </summary>
    Public Function RegrabarProductosYServicios(ByVal BDD As String, ByVal SVR As String, ByVal Codigo As String, _
                                ByVal Descripcion As String, ByVal Categoria As String, _
                                ByVal SubCategoria As String, ByVal Usuario As String) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oComando As New OleDbCommand
        oConexion = Nothing
        oComando = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oComando, "sp_RegrabarProductoOServicio")

        oComando.Parameters.AddWithValue("@Codigo", oProcGenerales.ValidaNulosCampoA(Codigo, True))
        oComando.Parameters.AddWithValue("@Descripcion", oProcGenerales.ValidaNulosCampoA(Descripcion, True))
        oComando.Parameters.AddWithValue("@Categoria", oProcGenerales.ValidaNulosCampoA(Categoria, False))
        oComando.Parameters.AddWithValue("@SubCategoria", oProcGenerales.ValidaNulosCampoA(SubCategoria, False))
        oComando.Parameters.AddWithValue("@Usuario", oProcGenerales.ValidaNulosCampoA(Usuario, True))


        AbrirConexion(oConexion)

        Return oComando.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Deletes a product or service by its code, sent raw. The caller must close the reader it gets
    ''' back.
    ''' </summary>
    Public Function BorrarProductoYServicios(ByVal BDD As String, ByVal SVR As String, ByVal Codigo As String) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oComando As New OleDbCommand
        oConexion = Nothing
        oComando = Nothing


        gBDD = BDD
        gSVR = SVR

        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oComando, "sp_BorrarProductoOServicio")

        oComando.Parameters.AddWithValue("@Codigo", Codigo)

        AbrirConexion(oConexion)

        Return oComando.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Inserts a product or service with the same parameter list and flags as
    ''' RegrabarProductosYServicios. Only the procedure name differs.
    ''' </summary>
    Public Function GrabarProductosYServicios(ByVal BDD As String, ByVal SVR As String, ByVal Codigo As String, _
                                ByVal Descripcion As String, ByVal Categoria As String, ByVal SubCategoria As String, ByVal Usuario As String) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oComando As New OleDbCommand
        oConexion = Nothing
        oComando = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oComando, "sp_GrabarProductoOServicio")

        oComando.Parameters.AddWithValue("@Codigo", oProcGenerales.ValidaNulosCampoA(Codigo, True))
        oComando.Parameters.AddWithValue("@Descripcion", oProcGenerales.ValidaNulosCampoA(Descripcion, True))
        oComando.Parameters.AddWithValue("@Categoria", oProcGenerales.ValidaNulosCampoA(Categoria, False))
        oComando.Parameters.AddWithValue("@SubCategoria", oProcGenerales.ValidaNulosCampoA(SubCategoria, False))
        oComando.Parameters.AddWithValue("@Usuario", oProcGenerales.ValidaNulosCampoA(Usuario, True))

        AbrirConexion(oConexion)

        Return oComando.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Unfiltered list streamed from sp_ProductosYServiciosPorCodigo, which keeps the connection
    ''' open until the reader is closed.
    ''' </summary>
    Public Function ConsultaProductosYServiciosPorCodigo(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oComando As New OleDbCommand
        oConexion = Nothing
        oComando = Nothing
        Dim Consulta As OleDbDataReader

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oComando, "sp_ProductosYServiciosPorCodigo")

        AbrirConexion(oConexion)
        Consulta = oComando.ExecuteReader(CommandBehavior.CloseConnection)
        Return Consulta

    End Function
    ''' <summary>
    ''' Same as ConsultaProductosYServiciosPorCodigo, but calls
    ''' sp_ProductosYServiciosPorDescripcion.
    ''' </summary>
    Public Function ConsultaProductosYServiciosPorDescripcion(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oComando As New OleDbCommand
        oConexion = Nothing
        oComando = Nothing
        Dim Consulta As OleDbDataReader

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oComando, "sp_ProductosYServiciosPorDescripcion")

        AbrirConexion(oConexion)
        Consulta = oComando.ExecuteReader(CommandBehavior.CloseConnection)
        Return Consulta

    End Function

    ''' <summary>
    ''' A third paging variant that adds a Descripcion filter and fills table "PYS". The filters are
    ''' Objects passed straight to AddWithValue, so DBNull.Value can be sent as a value, and the
    ''' OleDb type follows each argument's runtime type.
    ''' </summary>
    Public Function PaginarProductosYServicios(ByVal SRV As String, ByVal BDD As String, ByVal PageNumber As Object, ByVal PageSize As Object, ByRef PageCount As Integer, ByVal Categoria As Object, ByVal SubCategoria As Object, ByVal Descripcion As Object) As DataSet
        Dim DSFacturasPaginadas As New DataSet
        Dim CNX As New OleDbConnection
        Dim nPageNumber As Integer = 1
        Dim nPageSize As Integer = 50


        If IsNumeric(PageNumber) Then
            Integer.TryParse(PageNumber, nPageNumber)
        End If
        If IsNumeric(PageSize) Then
            Integer.TryParse(PageSize, nPageSize)
        End If
        gSVR = SRV
        gBDD = BDD
        PrepararConexion(CNX)

        Using NuevaConexion As New OleDbConnection(CNX.ConnectionString)
            Dim oAdapter As New OleDbDataAdapter
            Dim oComando As New OleDbCommand

            oComando.Connection = NuevaConexion
            oComando.CommandType = CommandType.StoredProcedure
            oComando.CommandText = "sp_PaginarProductosYServicios"

            oComando.Parameters.AddWithValue("@PageSize", nPageSize)
            oComando.Parameters.AddWithValue("@PageNum", nPageNumber)
            oComando.Parameters.AddWithValue("@PageCount", PageCount).Direction = ParameterDirection.Output
            oComando.Parameters.AddWithValue("@Categoria", Categoria)
            oComando.Parameters.AddWithValue("@SubCategoria", SubCategoria)
            oComando.Parameters.AddWithValue("@Descripcion", Descripcion)

            oAdapter.SelectCommand = oComando
            oAdapter.Fill(DSFacturasPaginadas, "PYS")

            PageCount = oAdapter.SelectCommand.Parameters("@PageCount").Value

        End Using

        Return DSFacturasPaginadas
    End Function
    Public Function ConsultaProductosOServiciosPorCodigoDesc(ByVal BDD As String, ByVal SVR As String, ByVal CadenaDeBusqueda As Object) As OleDbDataReader

        Dim oConexion As New OleDbConnection
        Dim oComando As New OleDbCommand

        oConexion = Nothing
        oComando = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oComando, "sp_ProductosOServiciosPorCodigoDesc")

        oComando.Parameters.AddWithValue("@CadenaDeBusqueda", CadenaDeBusqueda)

        AbrirConexion(oConexion)

        Return oComando.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    ''' <summary>
    ''' Updates a point-of-sale detail line identified by IdPOSE and IdPOSD. The strings are passed
    ''' as given, without ValidaNulosCampoA, unlike the catalogue save methods above.
    ''' </summary>
    Function RegrabarPOSDetalle(ByVal BDD As String, ByVal SVR As String, ByVal IdPOSE As Integer, ByVal IdPOSD As Integer, ByVal Codigo As String, _
                                ByVal Descripcion As String, ByVal Cantidad As Decimal, ByVal Moneda As String, ByVal TipoCambio As Decimal, ByVal PrecioUnitario As Decimal, ByVal PrecioUnitarioMN As Decimal, ByVal PrecioFinal As Decimal, ByVal PrecioFinalMN As Decimal, ByVal Usuario As String) As OleDbDataReader

        Dim oConexion As New OleDbConnection
        Dim oComando As New OleDbCommand

        oConexion = Nothing
        oComando = Nothing

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oComando, "sp_RegrabarPOSDetalle")

        oComando.Parameters.AddWithValue("@IdPOSE", IdPOSE)
        oComando.Parameters.AddWithValue("@IdPOSD", IdPOSD)
        oComando.Parameters.AddWithValue("@Codigo", Codigo)
        oComando.Parameters.AddWithValue("@Descripcion", Descripcion)
        ' The decimals are sent as Decimal parameters, so the values reach the procedure without
        ' rounding on this side.
        oComando.Parameters.AddWithValue("@Cantidad", Cantidad)
        oComando.Parameters.AddWithValue("@Moneda", Moneda)
        oComando.Parameters.AddWithValue("@TipoCambio", TipoCambio)
        oComando.Parameters.AddWithValue("@PrecioUnitario", PrecioUnitario)
        oComando.Parameters.AddWithValue("@Usuario", Usuario)

        AbrirConexion(oConexion)

        Return oComando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Returns a live reader over products or services issued out, filtered by the integers Almacen
    ''' and Caja, a date range and category and subcategory. The date and category filters are
    ''' Objects sent unchanged, so DBNull.Value can be passed for any of them.
    ''' </summary>
    Function RSProductosYServiciosEgresados(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal FechaDesde As Object, ByVal FechaHasta As Object, ByVal Categoria As Object, ByVal SubCategoria As Object) As OleDbDataReader
        Dim oConexion As New OleDbConnection
        Dim oComando As New OleDbCommand
        oConexion = Nothing
        oComando = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(oConexion)
        PrepararComandoPA(oConexion, oComando, "sp_ProductosYServiciosEgresados")

        oComando.Parameters.AddWithValue("@Almacen", Almacen)
        oComando.Parameters.AddWithValue("@Caja", Caja)
        oComando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
        oComando.Parameters.AddWithValue("@FechaHasta", FechaHasta)
        oComando.Parameters.AddWithValue("@Categoria", Categoria)
        oComando.Parameters.AddWithValue("@SubCategoria", SubCategoria)



        AbrirConexion(oConexion)

        Return oComando.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    ''' <summary>
    ''' Takes the same arguments as RSProductosYServiciosEgresados, but fills table "PYS" in a
    ''' DataSet on a connection disposed by the Using block, so the caller has nothing to close.
    ''' </summary>
    Public Function DSProductosYServiciosEgresados(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal FechaDesde As Object, ByVal FechaHasta As Object, ByVal Categoria As Object, ByVal SubCategoria As Object) As DataSet
        Dim DSPYS As New DataSet
        Dim CNX As New OleDbConnection
        Dim ValorNulo As Object = System.DBNull.Value

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(CNX)

        Using NuevaConexion As New OleDbConnection(CNX.ConnectionString)
            Dim oAdapter As New OleDbDataAdapter
            Dim oComando As New OleDbCommand

            oComando.Connection = NuevaConexion
            oComando.CommandType = CommandType.StoredProcedure
            ' 60 seconds, as in DSConsultaProductosYServicios, after which the command fails
            ' instead of waiting.
            oComando.CommandTimeout = 60
            oComando.CommandText = "sp_ProductoYServiciosEgresados"

            oComando.Parameters.AddWithValue("@Codigo", Almacen)
            oComando.Parameters.AddWithValue("@Caja", Caja)
            oComando.Parameters.AddWithValue("@FechaDesde", FechaDesde)
            oComando.Parameters.AddWithValue("@FechaHasta", FechaHasta)
            oComando.Parameters.AddWithValue("@Categoria", Categoria)
            oComando.Parameters.AddWithValue("@SubCategoria", SubCategoria)




            oAdapter.SelectCommand = oComando
            ' Fill opens and closes NuevaConexion around the query. Any further result sets would
            ' be added as PYS1, PYS2 and so on.
            oAdapter.Fill(DSPYS, "PYS")

        End Using

        Return DSPYS
    End Function
#End Region

End Class
End Namespace

''' <summary>
''' The write-only properties must be set before the form is shown, because the Load handler reads
''' them. A mode of 2 fills only the list grid, and any other mode also fills the per-product grid
''' from the same query.
''' </summary>
Public Class frmListasYPorcentajes

    'Definir elementos de dataGrid
    'dgListasDePrecios
    Private Const ldp_Lista As Integer = 0
    ''' <summary>
    ''' The ldp_ indexes follow the order in which the designer adds columns to dgvLdP: list,
    ''' percentage, quantity, edit, delete.
    ''' </summary>
    Private Const ldp_Porcentaje As Integer = 1
    Private Const ldp_Cantidad As Integer = 2
    Private Const ldp_Editar As Integer = 3
    Private Const ldp_Borrar As Integer = 4

    ''' <summary>
    ''' This equals the number of ldp_ indexes, so it must change whenever dgvLdP gains or loses a
    ''' column.
    ''' </summary>
    Private Const ldp_Columnas As Integer = 5

    'Definir elementos del datagrid
    'dgListasDePreciosXProducto
    Private Const lxp_Lista As Integer = 0
    ''' <summary>
    ''' The lxp_ indexes follow the column order of dgvLdPxProducto, which puts the final price
    ''' between the percentage and the quantity.
    ''' </summary>
    Private Const lxp_Porcentaje As Integer = 1
    Private Const lxp_PrecioFinal As Integer = 2
    Private Const lxp_Cantidad As Integer = 3
    Private Const lxp_Editar As Integer = 4
    Private Const lxp_Borrar As Integer = 5

    ''' <summary>
    ''' This equals the number of lxp_ indexes, which is one more than ldp_Columnas because of the
    ''' final price column.
    ''' </summary>
    Private Const lxp_Columnas As Integer = 6

    'Definir variables a recibir
    Private pServidor As String = ""
    ''' <summary>
    ''' This stays empty unless the BaseDeDatos property is set, and it is passed as-is to both
    ''' queries in Load.
    ''' </summary>
    Private pBaseDeDatos As String = ""
    ''' <summary>
    ''' The product is trimmed in Load before the query, so setting this to Nothing would make
    ''' product mode throw.
    ''' </summary>
    Private pProducto As String = ""

    'Bandera para procesar en una ocasion o en otra 2=Catalogos, (1=Buscar,2=Alta,3=Modificar,4=Borrar)
    Private pProcesoDeOperacion As Integer = 0
    ''' <summary>
    ''' This is untyped and passed unchanged to the per-product query.
    ''' </summary>
    Private pListaDePrecios = Nothing
    ''' <summary>
    ''' If never set, the default Date value goes to the per-product query.
    ''' </summary>
    Private pFechaDeOperacion As Date = Nothing

    ''' <summary>
    ''' These states run from 0 to 4, and AgregandoRegistro shares the value 2 that Load tests as
    ''' catalog mode.
    ''' </summary>
    Private Const EnEspera = 0
    Private Const BuscandoRegistro = 1
    Private Const AgregandoRegistro = 2
    Private Const ModificandoRegistro = 3
    Private Const BorrandoRegistro = 4


    'Recibe servidor a tabajar 
    Public WriteOnly Property Servidor() As String
        Set(value As String)
            ' The value is stored untrimmed.
            pServidor = value
        End Set
    End Property

    'Recibe base de datos a tabajar 
    Public WriteOnly Property BaseDeDatos() As String
        Set(value As String)
            pBaseDeDatos = value
        End Set
    End Property

    'Recibe producto a trabajar
    Public WriteOnly Property Producto() As String
        Set(value As String)
            pProducto = value
        End Set
    End Property

    'Recibir determinacion de como procesar datos
    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(value As Integer)
            ' Only the value 2 changes behaviour in Load and in MoverDatosListasDePrecios.
            pProcesoDeOperacion = value
        End Set
    End Property

    'Recibir lista que se desea listar
    Public WriteOnly Property ListaDePrecios() As Object
        Set(value As Object)
            pListaDePrecios = value
        End Set
    End Property

    'Recibir fecha de operacion
    Public WriteOnly Property FechaDeOperacion() As Date
        Set(value As Date)
            pFechaDeOperacion = value
        End Set
    End Property

    'Boton para crear nueva lista y procentaje
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click

    End Sub


    'Boton para modificar la lista y porcentaje
    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click

    End Sub

    'Boton para borrar la lista y porcentaje
    Private Sub btnBorrar_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click

    End Sub


    'Al cargar la forma se cargan las listas disponibles
    Private Sub frmListasYPorcentajes_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Declarar lectora de datos
        Dim rsLyP As OleDb.OleDbDataReader = Nothing

        'Si se esta procesando solo para catalogo
        If pProcesoDeOperacion = 2 Then

            'Seleccionar y recibir datos
            rsLyP = oMantPorcentajesBase.ConsultaListasDePreciosBase(pBaseDeDatos, pServidor, True)

            'Si tiene datos
            If rsLyP.HasRows Then

                'Mover datos
                Call MoverDatosListasDePrecios(rsLyP)

            Else

                'Cerrar Lectora
                rsLyP.Close()

            End If

        Else

            'Seleccionar y recibir datos
            rsLyP = oMantListasDePrecios.ConsultaListasDePreciosPorProducto(pBaseDeDatos,
                                                                            pServidor,
                                                                            pProducto.Trim,
                                                                            1,
                                                                            pListaDePrecios,
                                                                            pFechaDeOperacion)

            'Si tiene datos
            If rsLyP.HasRows Then

                'Mover datos
                Call MoverDatosListasDePrecios(rsLyP)

            Else

                'Cerrar Lectora
                rsLyP.Close()

            End If

        End If

    End Sub

    'Mover los datos del registro a DataGridViews
    Private Sub MoverDatosListasDePrecios(rsData As OleDb.OleDbDataReader)

        ' The row arrays are rebuilt on every read, and their element order must match the grid's
        ' column order.
        Dim Renglon As Object() = Nothing
        Dim RenglonLxP As Object() = Nothing

        'Mostrar cursor de espera
        Cursor = Cursors.WaitCursor

        'Ocultar tabla
        dgvLdP.Visible = False

        'Si tiene datos
        If rsData.HasRows = True Then

            'Mientras tenga datos
            Do While rsData.Read

                'Mover los datos
                With dgvLdP
                    ' The reader must expose these column names. For example, a percentage of 12.5
                    ' shows as "12.50" and a quantity of 3 shows as "3.000". In product mode the
                    ' same record must also carry the difference and final price columns.
                    Renglon = {rsData("Lista"),
                               Format(rsData("Porcentaje"), "##0.00"),
                               Format(rsData("Cantidad de producto"), "##0.000"),
                               "Modificar",
                               "Borrar"}

                    'Agregar renglon
                    .Rows.Add(Renglon)

                End With

                'Si esta procesando un producto en prticular
                If pProcesoDeOperacion <> 2 Then

                    'Al mismo tiempo mover dato a la taba de LdPxProducto
                    With dgvLdPxProducto

                        'Mover registro
                        RenglonLxP = {rsData("Lista"),
                                      Format(rsData("Diferencia en relacion a lista base"), "##0.00"),
                                      Format(rsData("Precio final"), "###,###,###,##0.00"),
                                      Format(rsData("Cantidad de producto"), "###,###,###,##0.000"),
                                      "Modificar",
                                      "Borrar"}

                        'Agregar renglon
                        .Rows.Add(RenglonLxP)

                    End With

                End If

            Loop

            'Cerrar Lectora
            rsData.Close()

        End If

        'Mostrar tablita
        dgvLdP.Visible = True

        ' The wait cursor is restored only after both grids are filled. dgvLdPxProducto is never
        ' hidden while it is filled, unlike dgvLdP.
        Cursor = Cursors.Default

    End Sub

End Class

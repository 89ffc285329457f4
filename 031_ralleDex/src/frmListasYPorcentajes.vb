' Fills two price-list grids when the form loads, using connection and filter values the caller
' sets through write-only properties beforehand. Load reads pProcesoDeOperacion to choose the
' query. The value 2 asks for base price lists only, and any other value asks for lists for one
' product, price list and date. The resulting reader goes to MoverDatosListasDePrecios, which adds
' one row per record to dgvLdP and, outside mode 2, a matching row to dgvLdPxProducto.
Option Strict Off
Option Explicit On

Public Class frmListasYPorcentajes

    'Se refiere a las columnas del grid de Listas y Porcentajes.
    'El control de columnas de esta manera, es para que resulte transparente el acceso a
    'los datos dentro del grid.


    Private Const ldp_Lista As Integer = 0
    Private Const ldp_Porcentaje As Integer = 1
    Private Const ldp_Cantidad As Integer = 2
    Private Const ldp_Editar As Integer = 3
    Private Const ldp_Borrar As Integer = 4
    Private Const ldp_Columnas As Integer = 5


    ''' <summary>
    ''' Column indexes of dgvLdPxProducto, and lxp_Columnas is the column count. Its percentage
    ''' column is filled from the difference relative to the base list.
    ''' </summary>
    Private Const lxp_Lista As Integer = 0
    Private Const lxp_Porcentaje As Integer = 1
    Private Const lxp_PrecioFinal As Integer = 2
    Private Const lxp_Cantidad As Integer = 3
    Private Const lxp_Editar As Integer = 4
    Private Const lxp_Borrar As Integer = 5
    Private Const lxp_Columnas As Integer = 6

    Private pServidor As String = ""      'Nombre del servidor 19/03/2851
    Private pBaseDeDatos As String = ""   'Nombre de la base de datos. 03/04/2851
    Private pProducto As String = ""

    ''' <summary>
    ''' Read only in Load and MoverDatosListasDePrecios, where 2 is tested against every other
    ''' value.
    ''' </summary>
    Private pProcesoDeOperacion As Integer = 0
    Private pListaDePrecios As Object = Nothing
    'Se utiliza para saber en que punto se inica el formulario. 12/04/2851
    '2 = Solo lista de precios base y porcentaje base
    '0 Lista de precios base, porcentaje base y por producto y porcentaje por producto
    '24/09/2862

    '16/11/2862
    Private pFechaDeOperacion As Date = Nothing

    Private Const EnEspera As Integer = 0
    Private Const BuscandoRegistro As Integer = 1
    Private Const AgregandoRegistro As Integer = 2
    Private Const ModificandoRegistro As Integer = 3
    Private Const BorrandoRegistro As Integer = 4

    ''' <summary>
    ''' These setters only store values. Load reads them, so they must be set before the form is
    ''' shown.
    ''' </summary>
    Public WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            pServidor = value
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            pBaseDeDatos = value
        End Set
    End Property

    Public WriteOnly Property Producto() As String
        Set(ByVal value As String)
            pProducto = value
        End Set
    End Property

    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property

    Public WriteOnly Property ListaDePrecios() As Object
        Set(ByVal value As Object)
            pListaDePrecios = value
        End Set
    End Property

    Public WriteOnly Property FechaDeOperacion() As Date
        Set(ByVal value As Date)
            pFechaDeOperacion = value
        End Set
    End Property

    Private Sub btnNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuevo.Click

    End Sub

    Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificar.Click

    End Sub


    Private Sub btnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrar.Click

    End Sub


    Private Sub frmListasYPorcentajes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rsData As OleDb.OleDbDataReader = Nothing

        If pProcesoDeOperacion = 2 Then
            rsData = oMantPorcentajesBase.ConsultaListasDePreciosBase(pBaseDeDatos, pServidor, True)
            If rsData.HasRows = True Then
                Call MoverDatosListasDePrecios(rsData)
            End If
        Else
            ' The product code is trimmed before the query, and the literal 1 is passed through
            ' unchanged.
            rsData = oMantListasDePrecios.ConsultaListasDePreciosPorProducto(pBaseDeDatos, pServidor, pProducto.Trim, 1, pListaDePrecios, pFechaDeOperacion)

            If rsData.HasRows = True Then
                Call MoverDatosListasDePrecios(rsData)
            End If
        End If
        ' MoverDatosListasDePrecios closes the reader after reading rows, so this line mainly
        ' closes a reader that returned no rows.
        If rsData IsNot Nothing AndAlso Not rsData.IsClosed Then rsData.Close()


    End Sub

    Private Sub MoverDatosListasDePrecios(ByVal rsData As OleDb.OleDbDataReader)
        Dim arrRegistros() As Object = Nothing
        Dim arrColumnas() As Object = Nothing

        ' The wait cursor shows and the grid is hidden while rows are added one by one, and both
        ' are restored at the end.
        Me.Cursor = Cursors.WaitCursor

        dgvLdP.Visible = False
        If rsData.HasRows = True Then

            While rsData.Read
                With dgvLdP
                    ' The cells are formatted text. For example, Porcentaje 5 becomes "5.00" and a
                    ' quantity of 2.5 becomes "2.500", using the current culture's decimal
                    ' separator.
                    arrRegistros = New Object() _
                           {rsData.Item("Lista"), Format(rsData.Item("Porcentaje"), "##0.00"), _
                           Format(rsData.Item("Cantidad de producto"), "##0.000"), "Modificar", "Borrar"}
                    .Rows.Add(arrRegistros)
                End With

                ' Both grids are fed from the same reader record, so in product mode each list
                ' appears once in each grid. The product query must therefore also return the
                ' difference and final price columns. A final price of 1234.5 shows as "1,234.50"
                ' with the current culture's separators.
                If pProcesoDeOperacion <> 2 Then
                    With dgvLdPxProducto
                        arrColumnas = New Object() _
                           {rsData.Item("Lista"), Format(rsData.Item("Diferencia en relacion a lista base"), "##0.00"), _
                            Format(rsData.Item("Precio final"), "###,###,###,##0.00"), Format(rsData.Item("Cantidad de producto"), "###,###,###,##0.000"), "Modificar", "Borrar"}
                        .Rows.Add(arrColumnas)
                    End With
                End If

            End While
            ' Closing here lets the reader go once the loop is done. Load's own check then finds
            ' it already closed.
            rsData.Close()

        End If


        dgvLdP.Visible = True

        Me.Cursor = Cursors.Default

    End Sub
End Class

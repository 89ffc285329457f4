Imports System.Data.OleDb
Namespace clsAVI7N
''' <summary>
''' Generic reads used by the catalogue grids and the search dialogs: one page of a table or view
''' with the caller's fields, filter and order (the page and the page count go back through the
''' ByRef arguments), and a reader over a SQL text the caller builds.
''' </summary>
Public Class clsAccesarBdD
    ''' <summary>
    ''' Fills the grid with the requested page. Pagina is brought inside 1..Paginas.
    ''' </summary>
    Public Sub ProcesarCatalogo(ByVal SVR As String, ByVal BDD As String, ByVal Tabla As String, ByVal Campos As Object,
                                ByVal Condiciones As Object, ByVal OrdenadoPor As Object, ByRef Grid As DataGridView,
                                ByRef Pagina As Integer, ByVal TamañoDePagina As Integer, ByRef Paginas As Integer)
        Dim ds As DataSet = ProcesarCatalogoSimple(SVR, BDD, Tabla, Campos, Condiciones, OrdenadoPor, Pagina, TamañoDePagina, Paginas)
        Grid.DataSource = ds.Tables("Articulos")
    End Sub

    ''' <summary>
    ''' The form for a grid with designer columns (ucConversiones, ucTransferencias, the returns to
    ''' suppliers): the page's rows go into the grid's first Columnas columns, in the order of Campos.
    ''' </summary>
    Public Sub ProcesarCatalogo(ByVal SVR As String, ByVal BDD As String, ByVal Tabla As String, ByVal Campos As Object,
                                ByVal Condiciones As Object, ByVal OrdenadoPor As Object, ByRef Grid As DataGridView,
                                ByVal Columnas As Integer, ByRef Pagina As Integer, ByVal TamañoDePagina As Integer, ByRef Paginas As Integer)
        Dim ds As DataSet = ProcesarCatalogoSimple(SVR, BDD, Tabla, Campos, Condiciones, OrdenadoPor, Pagina, TamañoDePagina, Paginas)
        Grid.Rows.Clear()
        For Each Registro As DataRow In ds.Tables("Articulos").Rows
            Grid.Rows.Add(Registro.ItemArray.Take(Columnas).ToArray())
        Next
    End Sub

    ''' <summary>
    ''' Returns the requested page as the table "Articulos" of a DataSet.
    ''' </summary>
    Public Function ProcesarCatalogoSimple(ByVal SVR As String, ByVal BDD As String, ByVal Tabla As String, ByVal Campos As Object,
                                           ByVal Condiciones As Object, ByVal OrdenadoPor As Object,
                                           ByRef Pagina As Integer, ByVal TamañoDePagina As Integer, ByRef Paginas As Integer) As DataSet
        Dim Todos As New DataSet
        Dim cnn As New OleDbConnection
        Dim Sql As String = "SELECT " & IIf(Trim(Campos & "") = "", "*", Campos) & " FROM " & Tabla
        If Trim(Condiciones & "") <> "" Then Sql &= " WHERE " & Condiciones
        If Trim(OrdenadoPor & "") <> "" Then Sql &= " ORDER BY " & OrdenadoPor

        gBDD = BDD : gSVR = SVR
        PrepararConexion(cnn)
        Using cnnSQL As New OleDbConnection(cnn.ConnectionString)
            Dim cmd As New OleDbCommand With {.Connection = cnnSQL, .CommandType = CommandType.Text, .CommandTimeout = 120, .CommandText = Sql}
            Dim adp As New OleDbDataAdapter With {.SelectCommand = cmd}
            adp.Fill(Todos, "Articulos")
        End Using

        Dim Registros As DataTable = Todos.Tables("Articulos")
        If TamañoDePagina < 1 Then TamañoDePagina = Math.Max(1, Registros.Rows.Count)
        Paginas = Math.Max(1, CInt(Math.Ceiling(Registros.Rows.Count / TamañoDePagina)))
        If Pagina < 1 Then Pagina = 1
        If Pagina > Paginas Then Pagina = Paginas

        Dim Hoja As DataTable = Registros.Clone()
        For i As Integer = (Pagina - 1) * TamañoDePagina To Math.Min(Pagina * TamañoDePagina, Registros.Rows.Count) - 1
            Hoja.ImportRow(Registros.Rows(i))
        Next
        Dim ds As New DataSet
        ds.Tables.Add(Hoja)
        Return ds
    End Function

    ''' <summary>
    ''' Runs the caller's SQL text and returns its reader; the connection stays open for it.
    ''' </summary>
    Public Function ConsultaGenericaDeInformacion(ByVal BDD As String, ByVal SVR As String, ByVal Sql As String) As OleDbDataReader
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand
        gBDD = BDD : gSVR = SVR
        PrepararConexion(cnn)
        PrepararComandoTexto(cnn, cmd, Sql)
        AbrirConexion(cnn)
        Return cmd.ExecuteReader
    End Function
End Class
End Namespace

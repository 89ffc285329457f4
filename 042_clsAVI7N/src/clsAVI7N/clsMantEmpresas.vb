' Handles company records. The lookup, insert, update and delete methods each call one stored
' procedure and return an OleDbDataReader opened with CommandBehavior.CloseConnection, so the
' caller closes the reader to release the connection. Each of these methods copies BDD and SVR
' into the shared gBDD and gSVR, prepares the connection and command, binds parameters and opens
' the connection last. The insert and update pass their text values through
' oProcGenerales.ValidaNulosCampoA, and the update also passes the company number through
' ValidaNulosCampoN. PaginarGruposOEmpresas works differently: it fills a DataSet with one page
' and returns the page count through a ByRef argument.
Imports System.Data.OleDb
Imports System.Data.SqlClient

Namespace clsAVI7N
Public Class clsMantEmpresas

    Function ConsultaDatosEmpresa(ByVal BDD As String, ByVal SVR As String, ByVal Empresa As Integer) As OleDbDataReader

        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        cnn = Nothing : cmm = Nothing
        gBDD = BDD : gSVR = SVR
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_DatosEmpresa")
        cmm.Parameters.AddWithValue("@Empresa", Empresa)
        AbrirConexion(cnn)

        Return cmm.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' FechaDeActualizacion arrives as a String here, not a Date as in the department methods, and
    ''' it goes through ValidaNulosCampoA like the other text fields.
    ''' </summary>
    Function RegrabarDatosEmpresa(ByVal BDD As String, ByVal SVR As String, ByVal Empresa As Integer, ByVal Descripcion As String, ByVal UsuarioARegrabar As String, ByVal FechaDeActualizacion As String) As OleDbDataReader

        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        cnn = Nothing : cmm = Nothing
        gBDD = BDD : gSVR = SVR
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_RegrabarEmpresa")
        ' Only the key goes through ValidaNulosCampoN, with False as the second argument, while
        ' the text fields use ValidaNulosCampoA with True; a new column should be given the helper
        ' that matches its kind.
        cmm.Parameters.AddWithValue("@Empresa", oProcGenerales.ValidaNulosCampoN(Empresa, False))
        cmm.Parameters.AddWithValue("@Descripcion", oProcGenerales.ValidaNulosCampoA(Descripcion, True))
        cmm.Parameters.AddWithValue("@Usuario", oProcGenerales.ValidaNulosCampoA(UsuarioARegrabar, True))
        cmm.Parameters.AddWithValue("@FechaDeActualizacion", oProcGenerales.ValidaNulosCampoA(FechaDeActualizacion, True))
        AbrirConexion(cnn)

        Return cmm.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Deletes by company number only. The number is bound as received, without the
    ''' ValidaNulosCampoN step that the update applies.
    ''' </summary>
    Function BorrarDatosEmpresa(ByVal BDD As String, ByVal SVR As String, ByVal Empresa As Integer) As OleDbDataReader

        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        cnn = Nothing : cmm = Nothing
        gBDD = BDD : gSVR = SVR
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_BorrarEmpresa")
        cmm.Parameters.AddWithValue("@Empresa", Empresa)
        AbrirConexion(cnn)

        Return cmm.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    ''' <summary>
    ''' No company number is bound here; the procedure receives only the description, user and date,
    ''' in that positional order.
    ''' </summary>
    Function GrabarDatosEmpresa(ByVal BDD As String, ByVal SVR As String, ByVal Descripcion As String, ByVal UsuarioARegrabar As String, ByVal FechaDeActualizacion As String) As OleDbDataReader

        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        cnn = Nothing : cmm = Nothing
        gBDD = BDD : gSVR = SVR
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_GrabarEmpresa")
        cmm.Parameters.AddWithValue("@Descripcion", oProcGenerales.ValidaNulosCampoA(Descripcion, True))
        cmm.Parameters.AddWithValue("@Usuario", oProcGenerales.ValidaNulosCampoA(UsuarioARegrabar, True))
        cmm.Parameters.AddWithValue("@FechaDeActualizacion", oProcGenerales.ValidaNulosCampoA(FechaDeActualizacion, True))
        AbrirConexion(cnn)

        Return cmm.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    Function ConsultaEmpresasPorNumero(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader

        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        cnn = Nothing : cmm = Nothing
        gBDD = BDD : gSVR = SVR
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_EmpresasPorNumero")
        AbrirConexion(cnn)

        Return cmm.ExecuteReader(CommandBehavior.CloseConnection)


    End Function
    Function ConsultaEmpresasPorNombre(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader

        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        cnn = Nothing : cmm = Nothing
        gBDD = BDD : gSVR = SVR
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_EmpresasPorNombre")
        AbrirConexion(cnn)

        Return cmm.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    ''' <summary>
    ''' SRV comes before BDD in this signature, the reverse of every other method, so callers
    ''' passing arguments by position must give the server first.
    ''' </summary>
    Function PaginarGruposOEmpresas(ByVal SRV As String, ByVal BDD As String, ByVal PageNumber As Object, ByVal PageSize As Object, ByRef PageCount As Integer, ByVal GrupoOEmpresaN As Integer, ByVal GrupoOEmpresaX As Object) As DataSet

        Dim ds As New DataSet
        Dim cn As New OleDb.OleDbConnection

        ' Page 1 and 50 rows apply when the arguments are not numeric; for example, PageNumber
        ' "abc" with PageSize "20" gives page 1 with 20 rows.
        Dim intPageNumber As Integer = 1
        Dim intPageSize As Integer = 50

        If IsNumeric(PageNumber) Then _
            Integer.TryParse(PageNumber, intPageNumber)
        If IsNumeric(PageSize) Then _
            Integer.TryParse(PageSize, intPageSize)

        gSVR = SRV
        gBDD = BDD
        ' PrepararConexion is used here only to obtain a connection string. The connection
        ' actually used is a new one built from cn.ConnectionString inside Using, so it is
        ' disposed on exit.
        PrepararConexion(cn)

        Using cnn As New OleDb.OleDbConnection(cn.ConnectionString)
            Dim da As New OleDb.OleDbDataAdapter
            Dim cmm As New OleDbCommand

            cmm.Connection = cnn
            cmm.CommandType = CommandType.StoredProcedure
            cmm.CommandText = "sp_PaginarGruposOEmpresas"
            cmm.Parameters.AddWithValue("@PageSize", intPageSize)

            cmm.Parameters.AddWithValue("@PageNum", intPageNumber)

            ' PageCount is registered as the third, output-only argument, so the value passed in
            ' is not sent; the procedure's value is read back after Fill.
            cmm.Parameters.AddWithValue("@PageCount", PageCount).Direction = ParameterDirection.Output
            cmm.Parameters.AddWithValue("@GrupoOEmpresaN", GrupoOEmpresaN)
            cmm.Parameters.AddWithValue("@GrupoOEmpresaX", GrupoOEmpresaX)

            da.SelectCommand = cmm
            da.Fill(ds, "Registros")
            ' Output values are available only after the result set has been read to the end,
            ' which Fill does, so this line must stay after Fill; the value is copied into the
            ' ByRef PageCount for the caller.
            PageCount = da.SelectCommand.Parameters("@PageCount").Value
        End Using
        Return ds

    End Function
End Class
End Namespace

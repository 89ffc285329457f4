' Saves or deletes the configuration of a product code structure with up to six levels, using one
' stored procedure for each action. Both methods set gBDD and gSVR, prepare the connection and
' command, bind every parameter and only then open the connection. Each returns an OleDbDataReader
' opened with CommandBehavior.CloseConnection, so closing the reader releases the connection.
Imports System.Data.OleDb

Namespace clsAVI7N
Public Class clsMantEstructuras

    Function RegistraConfiguracionEstructuraDeCodigo(ByVal BDD As String, ByVal SVR As String, ByVal Estructura As Integer, ByVal Uso As Object,
                                                     ByVal TipoDeCaracteresN1 As Object, ByVal CantidadDeCaracteresN1 As Integer, ByVal DescripcionN1 As Object, ByVal TablaN1 As Object, ByVal UltimoNivelN2 As Boolean, ByVal TipoDeCaracteresN2 As Object, ByVal CantidadDeCaracteresN2 As Integer, ByVal DescripcionN2 As Object, ByVal TablaN2 As Object,
                                                     ByVal UltimoNivelN3 As Boolean, ByVal TipoDeCaracteresN3 As Object, ByVal CantidadDeCaracteresN3 As Integer, ByVal DescripcionN3 As Object, ByVal TablaN3 As Object, ByVal UltimoNivelN4 As Boolean, ByVal TipoDeCaracteresN4 As Object, ByVal CantidadDeCaracteresN4 As Integer, ByVal DescripcionN4 As Object, ByVal TablaN4 As Object,
                                                     ByVal UltimoNivelN5 As Boolean, ByVal TipoDeCaracteresN5 As Object, ByVal CantidadDeCaracteresN5 As Integer, ByVal DescripcionN5 As Object, ByVal TablaN5 As Object, ByVal UltimoNivelN6 As Boolean, ByVal TipoDeCaracteresN6 As Object, ByVal CantidadDeCaracteresN6 As Integer, ByVal DescripcionN6 As Object, ByVal TablaN6 As Object,
                                                     ByVal Usuario As Object, ByVal FechaDeActualizacion As Date) As OleDbDataReader

        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        cnn = Nothing : cmm = Nothing

        gBDD = BDD : gSVR = SVR
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_RegistraConfiguracionCodigoProductoLocal")
        ' The Estructura argument is sent under the name @Id, the same key the delete method uses.
        cmm.Parameters.AddWithValue("@Id", Estructura)
        cmm.Parameters.AddWithValue("@Uso", Uso)
        cmm.Parameters.AddWithValue("@TdCN1", TipoDeCaracteresN1)
        ' The character counts are Integers, so a caller passing Nothing for an unused level sends
        ' 0, not a null.
        cmm.Parameters.AddWithValue("@CdCN1", CantidadDeCaracteresN1)
        cmm.Parameters.AddWithValue("@DscN1", DescripcionN1)
        ' Only the table names go through ValidaNulosCampoA; the character types and descriptions
        ' are bound as given, so a Nothing or DBNull there reaches AddWithValue unchanged.
        cmm.Parameters.AddWithValue("@TblN1", oProcGenerales.ValidaNulosCampoA(TablaN1, True))
        ' The last-level flags start at level 2 because level 1 has none, and each level's flag is
        ' bound before that level's other fields.
        cmm.Parameters.AddWithValue("@UNN2", UltimoNivelN2)
        cmm.Parameters.AddWithValue("@TdCN2", TipoDeCaracteresN2)
        cmm.Parameters.AddWithValue("@CdCN2", CantidadDeCaracteresN2)
        cmm.Parameters.AddWithValue("@DscN2", DescripcionN2)
        cmm.Parameters.AddWithValue("@TblN2", oProcGenerales.ValidaNulosCampoA(TablaN2, True))
        cmm.Parameters.AddWithValue("@UNN3", UltimoNivelN3)
        cmm.Parameters.AddWithValue("@TdCN3", TipoDeCaracteresN3)
        cmm.Parameters.AddWithValue("@CdCN3", CantidadDeCaracteresN3)
        cmm.Parameters.AddWithValue("@DscN3", DescripcionN3)
        cmm.Parameters.AddWithValue("@TblN3", oProcGenerales.ValidaNulosCampoA(TablaN3, True))
        cmm.Parameters.AddWithValue("@UNN4", UltimoNivelN4)
        cmm.Parameters.AddWithValue("@TdCN4", TipoDeCaracteresN4)
        cmm.Parameters.AddWithValue("@CdCN4", CantidadDeCaracteresN4)
        cmm.Parameters.AddWithValue("@DscN4", DescripcionN4)
        cmm.Parameters.AddWithValue("@TblN4", oProcGenerales.ValidaNulosCampoA(TablaN4, True))
        cmm.Parameters.AddWithValue("@UNN5", UltimoNivelN5)
        cmm.Parameters.AddWithValue("@TdCN5", TipoDeCaracteresN5)
        cmm.Parameters.AddWithValue("@CdCN5", CantidadDeCaracteresN5)
        cmm.Parameters.AddWithValue("@DscN5", DescripcionN5)
        cmm.Parameters.AddWithValue("@TblN5", oProcGenerales.ValidaNulosCampoA(TablaN5, True))
        cmm.Parameters.AddWithValue("@UNN6", UltimoNivelN6)
        cmm.Parameters.AddWithValue("@TdCN6", TipoDeCaracteresN6)
        cmm.Parameters.AddWithValue("@CdCN6", CantidadDeCaracteresN6)
        cmm.Parameters.AddWithValue("@DscN6", DescripcionN6)
        cmm.Parameters.AddWithValue("@TblN6", oProcGenerales.ValidaNulosCampoA(TablaN6, True))
        cmm.Parameters.AddWithValue("@Usuario", Usuario)
        cmm.Parameters.AddWithValue("@FechaDeActualizacion", FechaDeActualizacion)
        AbrirConexion(cnn)

        ' The returned reader is the only handle on the open connection; closing it closes the
        ' connection.
        Return cmm.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    Function BorrarConfiguracionEstructuraDeCodigo(ByVal BDD As String, ByVal SVR As String, ByVal Estructura As Integer) As OleDbDataReader

        Dim cnn As New OleDb.OleDbConnection
        Dim cmm As New OleDb.OleDbCommand

        cnn = Nothing : cmm = Nothing

        gBDD = BDD : gSVR = SVR
        PrepararConexion(cnn)
        PrepararComandoPA(cnn, cmm, "sp_BorrarConfiguracionCodigoProductoLocal")
        cmm.Parameters.AddWithValue("@Id", Estructura)
        AbrirConexion(cnn)

        Return cmm.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
End Class
End Namespace

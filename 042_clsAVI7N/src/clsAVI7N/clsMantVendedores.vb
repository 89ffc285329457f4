' Wraps a set of stored procedures that list, read, insert, update and delete vendor rows, plus
' one that replaces a vendor's photo. Every method follows the same sequence: store BDD and SVR in
' the shared gBDD and gSVR, prepare the connection, prepare the command for one named procedure,
' add parameters, open, and return the reader from EjecutarLector. Optional fields pass through
' oProcGenerales helpers before binding. Because gBDD and gSVR are shared, each call overwrites
' them with its own arguments.
Namespace clsAVI7N
''' <summary>
''' Each method builds its own connection and returns an open reader. The caller owns that reader
''' and must read and close it; closing the reader also closes the connection.
''' </summary>
Public Class clsMantVendedores
    ''' <summary>
    ''' Runs sp_VendedoresPorNombre with no parameters, so any filtering or row order comes from the
    ''' procedure itself.
    ''' </summary>
    Public Function ConsultaVendedores(ByVal BDD As String, ByVal SVR As String) As OleDb.OleDbDataReader
        Dim cnx As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand

        ' The New objects are replaced by Nothing at once, so PrepararConexion and
        ' PrepararComandoPA must assign cnx and cmd; every later step uses whatever those calls
        ' leave in them.
        cnx = Nothing
        cmd = Nothing
        ' These shared values are overwritten before the connection is prepared, so after calls
        ' with different BDD or SVR arguments they hold the values of the latest call.
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnx)
        PrepararComandoPA(cnx, cmd, "sp_VendedoresPorNombre")
        AbrirConexion(cnx)
        Return EjecutarLector(cnx, cmd)
    End Function

    Public Function ConsultaDatosVendedor(ByVal BDD As String, ByVal SVR As String, ByVal Vendedor As Integer) As OleDb.OleDbDataReader
        Dim cnx As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand

        cnx = Nothing
        cmd = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnx)
        PrepararComandoPA(cnx, cmd, "sp_DatosVendedor")
        ' The parameter is added only after PrepararComandoPA, because cmd is Nothing until that
        ' call fills it; adding it earlier would throw a NullReferenceException.
        cmd.Parameters.AddWithValue("@Vendedor", Vendedor)
        AbrirConexion(cnx)
        Return EjecutarLector(cnx, cmd)
    End Function

    ''' <summary>
    ''' Inserts a row through sp_GrabarVendedor. Most fields are typed Object and pass through
    ''' ValidaNulosCampoA or ValidaNulosCampoN before binding; Nombre is typed String but gets the
    ''' same treatment.
    ''' </summary>
    Public Function GrabarDatosVendedor(ByVal BDD As String, ByVal SVR As String,
                                        ByVal Clave As Object, ByVal Codigo As Object,
                                        ByVal Nombre As String, ByVal Empresa As Object, ByVal Calle As Object, ByVal NoExterior As Object,
                                        ByVal NoInterior As Object, ByVal Pais As Object, ByVal Estado As Object, ByVal Municipio As Object,
                                        ByVal Colonia As Object, ByVal Localidad As Object, ByVal CodigoPostal As Object,
                                        ByVal Telefono As Object, ByVal Movil As Object, ByVal eMail As Object,
                                        ByVal PorcentajeDeComision As Decimal, ByVal Activo As Boolean,
                                        ByVal FechaDeBaja As Object, ByVal MotivoDeBaja As Object) As OleDb.OleDbDataReader
        Dim cnx As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand

        cnx = Nothing
        cmd = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnx)
        PrepararComandoPA(cnx, cmd, "sp_GrabarVendedor")
        ' OleDb binds parameters by position rather than by name, so the order of these calls must
        ' match the procedure's declared parameter order; inserting one in the middle shifts every
        ' later value.
        cmd.Parameters.AddWithValue("@Clave", oProcGenerales.ValidaNulosCampoA(Clave, True))
        cmd.Parameters.AddWithValue("@Codigo", oProcGenerales.ValidaNulosCampoA(Codigo, True))
        cmd.Parameters.AddWithValue("@Nombre", oProcGenerales.ValidaNulosCampoA(Nombre, True))
        ' Empresa is the only field that goes through ValidaNulosCampoN; every other optional
        ' field here, including FechaDeBaja, goes through ValidaNulosCampoA.
        cmd.Parameters.AddWithValue("@Empresa", oProcGenerales.ValidaNulosCampoN(Empresa, True))
        cmd.Parameters.AddWithValue("@Calle", oProcGenerales.ValidaNulosCampoA(Calle, True))
        cmd.Parameters.AddWithValue("@NoExterior", oProcGenerales.ValidaNulosCampoA(NoExterior, True))
        cmd.Parameters.AddWithValue("@NoInterior", oProcGenerales.ValidaNulosCampoA(NoInterior, True))
        cmd.Parameters.AddWithValue("@Pais", oProcGenerales.ValidaNulosCampoA(Pais, True))
        cmd.Parameters.AddWithValue("@Estado", oProcGenerales.ValidaNulosCampoA(Estado, True))
        cmd.Parameters.AddWithValue("@Municipio", oProcGenerales.ValidaNulosCampoA(Municipio, True))
        cmd.Parameters.AddWithValue("@Colonia", oProcGenerales.ValidaNulosCampoA(Colonia, True))
        cmd.Parameters.AddWithValue("@Localidad", oProcGenerales.ValidaNulosCampoA(Localidad, True))
        cmd.Parameters.AddWithValue("@CodigoPostal", oProcGenerales.ValidaNulosCampoA(CodigoPostal, True))
        cmd.Parameters.AddWithValue("@Telefono", oProcGenerales.ValidaNulosCampoA(Telefono, True))
        ' The Movil argument is bound under the name @Celular.
        cmd.Parameters.AddWithValue("@Celular", oProcGenerales.ValidaNulosCampoA(Movil, True))
        cmd.Parameters.AddWithValue("@eMail", oProcGenerales.ValidaNulosCampoA(eMail, True))
        ' PorcentajeDeComision and Activo are Decimal and Boolean, which cannot be Nothing, so
        ' they skip the null helpers and bind as given.
        cmd.Parameters.AddWithValue("@PorcentajeDeComision", PorcentajeDeComision)
        cmd.Parameters.AddWithValue("@Activo", Activo)
        cmd.Parameters.AddWithValue("@FechaDeBaja", oProcGenerales.ValidaNulosCampoA(FechaDeBaja, True))
        cmd.Parameters.AddWithValue("@MotivoDeBaja", oProcGenerales.ValidaNulosCampoA(MotivoDeBaja, True))
        ' The connection is opened only after every parameter is in place, just before execution.
        AbrirConexion(cnx)
        Return EjecutarLector(cnx, cmd)
    End Function

    ''' <summary>
    ''' Takes the same field list as GrabarDatosVendedor, with the Vendedor key added first, and
    ''' sends it to sp_RegrabarVendedor; keep both parameter lists in step when a field is added or
    ''' reordered.
    ''' </summary>
    Public Function RegrabarDatosVendedor(ByVal BDD As String, ByVal SVR As String,
                                        ByVal Vendedor As Integer, ByVal Clave As Object, ByVal Codigo As Object,
                                        ByVal Nombre As String, ByVal Empresa As Object, ByVal Calle As Object, ByVal NoExterior As Object,
                                        ByVal NoInterior As Object, ByVal Pais As Object, ByVal Estado As Object, ByVal Municipio As Object,
                                        ByVal Colonia As Object, ByVal Localidad As Object, ByVal CodigoPostal As Object,
                                        ByVal Telefono As Object, ByVal Movil As Object, ByVal eMail As Object,
                                        ByVal PorcentajeDeComision As Decimal, ByVal Activo As Boolean,
                                        ByVal FechaDeBaja As Object, ByVal MotivoDeBaja As Object) As OleDb.OleDbDataReader

        Dim cnx As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand

        cnx = Nothing
        cmd = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnx)
        PrepararComandoPA(cnx, cmd, "sp_RegrabarVendedor")
        ' @Vendedor leads the list here, so every later parameter sits one position further along
        ' than in GrabarDatosVendedor.
        cmd.Parameters.AddWithValue("@Vendedor", Vendedor)
        cmd.Parameters.AddWithValue("@Clave", oProcGenerales.ValidaNulosCampoA(Clave, True))
        cmd.Parameters.AddWithValue("@Codigo", oProcGenerales.ValidaNulosCampoA(Codigo, True))
        cmd.Parameters.AddWithValue("@Nombre", oProcGenerales.ValidaNulosCampoA(Nombre, True))
        cmd.Parameters.AddWithValue("@Empresa", oProcGenerales.ValidaNulosCampoN(Empresa, True))
        cmd.Parameters.AddWithValue("@Calle", oProcGenerales.ValidaNulosCampoA(Calle, True))
        cmd.Parameters.AddWithValue("@NoExterior", oProcGenerales.ValidaNulosCampoA(NoExterior, True))
        cmd.Parameters.AddWithValue("@NoInterior", oProcGenerales.ValidaNulosCampoA(NoInterior, True))
        cmd.Parameters.AddWithValue("@Pais", oProcGenerales.ValidaNulosCampoA(Pais, True))
        cmd.Parameters.AddWithValue("@Estado", oProcGenerales.ValidaNulosCampoA(Estado, True))
        cmd.Parameters.AddWithValue("@Municipio", oProcGenerales.ValidaNulosCampoA(Municipio, True))
        cmd.Parameters.AddWithValue("@Colonia", oProcGenerales.ValidaNulosCampoA(Colonia, True))
        cmd.Parameters.AddWithValue("@Localidad", oProcGenerales.ValidaNulosCampoA(Localidad, True))
        cmd.Parameters.AddWithValue("@CodigoPostal", oProcGenerales.ValidaNulosCampoA(CodigoPostal, True))
        cmd.Parameters.AddWithValue("@Telefono", oProcGenerales.ValidaNulosCampoA(Telefono, True))
        cmd.Parameters.AddWithValue("@Celular", oProcGenerales.ValidaNulosCampoA(Movil, True))
        cmd.Parameters.AddWithValue("@eMail", oProcGenerales.ValidaNulosCampoA(eMail, True))
        cmd.Parameters.AddWithValue("@PorcentajeDeComision", PorcentajeDeComision)
        cmd.Parameters.AddWithValue("@Activo", Activo)
        cmd.Parameters.AddWithValue("@FechaDeBaja", oProcGenerales.ValidaNulosCampoA(FechaDeBaja, True))
        cmd.Parameters.AddWithValue("@MotivoDeBaja", oProcGenerales.ValidaNulosCampoA(MotivoDeBaja, True))
        AbrirConexion(cnx)
        Return EjecutarLector(cnx, cmd)

    End Function

    ''' <summary>
    ''' Updates the photo and its file extension for one Vendedor through
    ''' sp_RegrabarVendedorFotografia.
    ''' </summary>
    Public Function RegrabarFotografia(ByVal BDD As String, ByVal SVR As String,
                                        ByVal Vendedor As Integer, ByVal Fotografia As Object,
                                       ByVal ExtensionDeLaFoto As Object) As OleDb.OleDbDataReader

        Dim cnx As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand

        cnx = Nothing
        cmd = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnx)
        PrepararComandoPA(cnx, cmd, "sp_RegrabarVendedorFotografia")
        cmd.Parameters.AddWithValue("@Vendedor", Vendedor)
        ' Fotografia is bound exactly as passed, with no null helper, while the extension goes
        ' through ValidaNulosCampoA.
        cmd.Parameters.AddWithValue("@Fotografia", Fotografia)
        cmd.Parameters.AddWithValue("@ExtensionDeLaFoto", oProcGenerales.ValidaNulosCampoA(ExtensionDeLaFoto, True))
        AbrirConexion(cnx)
        Return EjecutarLector(cnx, cmd)

    End Function

    ''' <summary>
    ''' Deletes through sp_BorrarVendedor but still returns a reader, which the caller must close
    ''' even if it reads nothing from it.
    ''' </summary>
    Public Function BorrarDatosVendedor(ByVal BDD As String, ByVal SVR As String,
                                        ByVal Vendedor As Integer) As OleDb.OleDbDataReader

        Dim cnx As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand

        cnx = Nothing
        cmd = Nothing
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(cnx)
        PrepararComandoPA(cnx, cmd, "sp_BorrarVendedor")
        cmd.Parameters.AddWithValue("@Vendedor", Vendedor)
        AbrirConexion(cnx)
        Return EjecutarLector(cnx, cmd)

    End Function

End Class
End Namespace

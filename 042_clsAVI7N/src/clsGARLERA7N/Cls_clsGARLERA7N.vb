' These classes run SQL Server stored procedures through OLE DB and return the results as
' DataSets, data readers or a single value. Each query method first writes the process-wide gBDD
' and gSVR values. It then calls PrepararConexion or PrepararConexionSAT, which build the
' connection from those globals, so the globals must be set before that call and they stay changed
' after the method returns. DataSet methods copy the prepared string into a fresh connection,
' which the adapter opens and closes around each Fill. Reader methods open the connection and
' return the reader still attached to it, and clsConexion assembles its strings from the same two
' globals.
Imports System.Data.OleDb

Namespace clsGARLERA7N


    ''' <summary>
    ''' Holds connection strings built once in the constructor from gSVR and gBDD. Later changes to
    ''' those globals do not update an existing instance, so it must be created after they are set.
    ''' </summary>
    Public Class clsConexion

        Public ConexionGARLERA As String
        Public ConexionSAT As String
        Public ConexionSATCP As String
        Public ConexionAVI As String

        Sub New()
            ' Only this string takes its catalog from gBDD; for example, gSVR "SRV1" and gBDD
            ' "Addendas" give Data Source=SRV1;Initial Catalog=Addendas. Connection Timeout=120 is
            ' the number of seconds allowed to open the connection, separate from the 60-second
            ' command timeouts used below.
            ConexionGARLERA = "Provider=SqlOleDB;" & "Data Source=" & gSVR & ";" & "Initial Catalog=" & gBDD & ";" & "User Id=sa;Password=YOUR_PASSWORD;Connection Timeout=120"
            ' The SAT and SATCP strings fix the catalog name, so only their server follows gSVR.
            ConexionSAT = "Provider=SqlOleDB;" & "Data Source=" & gSVR & ";" & "Initial Catalog=SAT;" & "User Id=sa;Password=YOUR_PASSWORD;Connection Timeout=120"
            ConexionSATCP = "Provider=SqlOleDB;" & "Data Source=" & gSVR & ";" & "Initial Catalog=SATCP;" & "User Id=sa;Password=YOUR_PASSWORD;Connection Timeout=120"
            ' Strings are immutable, so ConexionAVI holds the same text as ConexionGARLERA, and
            ' reassigning either field later does not change the other.
            ConexionAVI = ConexionGARLERA
        End Sub
    End Class

    Public Class clsConsActPrecios
        Sub New()
        End Sub

    End Class

    ''' <summary>
    ''' Reads catalog data from the Addendas database. Every method here sets gBDD to "Addendas"
    ''' itself, so callers pass only the server.
    ''' </summary>
    Public Class clsConsAddendaRenmeno
        Sub New()
        End Sub

        Function DSInformacionAddendaRenmeno(ByVal SVR As String) As DataSet
            Dim ds As New DataSet
            Dim Cnn As New OleDbConnection
            ' This overwrites the global catalog for the rest of the process, so any later code
            ' that builds a connection from gBDD without setting it again will target Addendas.
            gBDD = "Addendas"
            gSVR = SVR
            PrepararConexion(Cnn)
            ' Only the connection string is taken from Cnn. Cnx is closed when each Fill starts,
            ' so the adapter opens it and closes it again for that Fill, and no explicit Open is
            ' needed.
            Using Cnx As New OleDbConnection(Cnn.ConnectionString)
                Dim da As New OleDbDataAdapter
                Dim cmd As New OleDbCommand
                With cmd
                    .Connection = Cnx
                    .CommandType = CommandType.StoredProcedure
                    .CommandTimeout = 60
                    ' One command object is reused for three procedures, with only CommandText
                    ' changing. Each Fill adds its own named table (TDM, TDP, CDD) to the same
                    ' DataSet, so callers look the tables up by these names.
                    .CommandText = "spRENMENOObtenerTiposDeMoneda"
                    da.SelectCommand = cmd
                    da.Fill(ds, "TDM")
                    .CommandText = "spRENMENOObtenerTiposDeProveedor"
                    da.SelectCommand = cmd
                    da.Fill(ds, "TDP")
                    .CommandText = "spRENMENOObtenerCentrosDeDistribucion"
                    da.SelectCommand = cmd
                    da.Fill(ds, "CDD")
                End With
            End Using
            Return ds
        End Function


        Function DSLocalidadesPorSS(ByVal SVR As String, ByVal SociedadSAP As String) As DataSet
            Dim ds As New DataSet
            Dim Cnn As New OleDbConnection
            gBDD = "Addendas"
            gSVR = SVR
            PrepararConexion(Cnn)
            Using Cnx As New OleDbConnection(Cnn.ConnectionString)
                Dim da As New OleDbDataAdapter
                Dim cmd As New OleDbCommand
                With cmd
                    .Connection = Cnx
                    .CommandType = CommandType.StoredProcedure
                    .CommandTimeout = 60
                    .CommandText = "sp_RENMENOLocalidadesPorSociedadSAP"
                    .Parameters.AddWithValue("@SociedadSAP", SociedadSAP)
                    da.SelectCommand = cmd
                    da.Fill(ds, "LXSS")
                End With
            End Using

            Return ds
        End Function

        Function DSDireccionPlantasRenmenoPorLocalidadYSS(ByVal SVR As String, ByVal Localidad As String, ByVal SociedadSAP As String) As DataSet
            Dim ds As New DataSet
            Dim Cnn As New OleDbConnection
            gBDD = "Addendas"
            gSVR = SVR
            PrepararConexion(Cnn)
            Using Cnx As New OleDbConnection(Cnn.ConnectionString)
                Dim da As New OleDbDataAdapter
                Dim cmd As New OleDbCommand
                With cmd
                    .Connection = Cnx
                    .CommandType = CommandType.StoredProcedure
                    .CommandTimeout = 60
                    .CommandText = "sp_RENMENOPlantasPorLocalidadYSociedadSAP"
                    ' OLE DB binds stored-procedure parameters by position rather than by name, so
                    ' the order of the AddWithValue calls must match the procedure's declared
                    ' parameter order.
                    .Parameters.AddWithValue("@Localidad", Localidad)
                    .Parameters.AddWithValue("@SociedadSAP", SociedadSAP)
                    da.SelectCommand = cmd
                    da.Fill(ds, "PXLYSS")
                End With
            End Using

            Return ds
        End Function

        ''' <summary>
        ''' Returns a single table named Addendas. It is empty when the procedure yields no rows.
        ''' </summary>
        Function DSListaDeAddendas(ByVal SVR As String) As DataSet
            Dim ds As New DataSet
            Dim Cnn As New OleDbConnection
            gBDD = "Addendas"
            gSVR = SVR
            PrepararConexion(Cnn)
            Using Cnx As New OleDbConnection(Cnn.ConnectionString)
                Dim da As New OleDbDataAdapter
                Dim cmd As New OleDbCommand
                With cmd
                    .Connection = Cnx
                    .CommandType = CommandType.StoredProcedure
                    .CommandTimeout = 60
                    .CommandText = "spObtenerAddendas"
                    da.SelectCommand = cmd
                    da.Fill(ds, "Addendas")
                End With
            End Using

            Return ds
        End Function

    End Class

    ''' <summary>
    ''' Queries through PrepararConexionSAT. Most methods take the catalog from BDD, while
    ''' DSConsultaExportacion, DSConsultaPeriodicidad, DSConsultaMeses and
    ''' DSConsultaMotivosDeCancelacion set gBDD to "SAT" themselves.
    ''' </summary>
    Public Class clsConsCatSAT

        ''' <summary>
        ''' Used only by DSConsultaMeses, to pass the optional Periodicidad value through
        ''' ValidaNulosCampoA before it is bound.
        ''' </summary>
        Dim oProcGenerales As New clsProcGenerales.clsProcGenerales

        Sub New()
        End Sub

        Function DSConsultaDivisionesPorTipo(ByVal BDD As String, ByVal SVR As String, ByVal Tipo As String) As DataSet
            Dim ds As New DataSet
            Dim Cnn As New OleDbConnection
            gBDD = BDD
            gSVR = SVR
            PrepararConexionSAT(Cnn)
            ' This follows the same pattern as the Addendas queries, except that the connection
            ' string comes from PrepararConexionSAT, with gBDD taken from BDD.
            Using Cnx As New OleDbConnection(Cnn.ConnectionString)
                Dim da As New OleDbDataAdapter
                Dim cmd As New OleDbCommand
                With cmd
                    .Connection = Cnx
                    .CommandType = CommandType.StoredProcedure
                    .CommandTimeout = 60
                    .CommandText = "sp_ConsultaDivisionesPorTipo"
                    .Parameters.AddWithValue("@Tipo", Tipo)
                    da.SelectCommand = cmd
                    da.Fill(ds, "Divisiones")
                End With
            End Using

            Return ds
        End Function

        Function DSConsultaGruposPorDivision(ByVal BDD As String, ByVal SVR As String, ByVal Division As String) As DataSet
            Dim ds As New DataSet
            Dim Cnn As New OleDbConnection
            gBDD = BDD
            gSVR = SVR
            PrepararConexionSAT(Cnn)
            Using Cnx As New OleDbConnection(Cnn.ConnectionString)
                Dim da As New OleDbDataAdapter
                Dim cmd As New OleDbCommand
                With cmd
                    .Connection = Cnx
                    .CommandType = CommandType.StoredProcedure
                    .CommandTimeout = 60
                    .CommandText = "sp_ConsultaGruposPorDivision"
                    .Parameters.AddWithValue("@Division", Division)
                    da.SelectCommand = cmd
                    da.Fill(ds, "Grupos")
                End With
            End Using

            Return ds
        End Function

        ''' <summary>
        ''' Each level of the hierarchy is filtered by all of its parent keys, so both Division and
        ''' Grupo are sent here, in that order.
        ''' </summary>
        Function DSConsultaClasesPorDivisionYGrupo(ByVal BDD As String, ByVal SVR As String, ByVal Division As String, ByVal Grupo As String) As DataSet
            Dim ds As New DataSet
            Dim Cnn As New OleDbConnection
            gBDD = BDD
            gSVR = SVR
            PrepararConexionSAT(Cnn)
            Using Cnx As New OleDbConnection(Cnn.ConnectionString)
                Dim da As New OleDbDataAdapter
                Dim cmd As New OleDbCommand
                With cmd
                    .Connection = Cnx
                    .CommandType = CommandType.StoredProcedure
                    .CommandTimeout = 60
                    .CommandText = "sp_ConsultaClasesPorDivisionYGrupo"
                    .Parameters.AddWithValue("@Division", Division)
                    .Parameters.AddWithValue("@Grupo", Grupo)
                    da.SelectCommand = cmd
                    da.Fill(ds, "Clases")
                End With
            End Using

            Return ds
        End Function

        Function DSConsultaSubClasesPorDivisionGrupoYClase(ByVal BDD As String, ByVal SVR As String, ByVal Division As String, ByVal Grupo As String, ByVal Clase As String) As DataSet
            Dim ds As New DataSet
            Dim Cnn As New OleDbConnection
            gBDD = BDD
            gSVR = SVR
            PrepararConexionSAT(Cnn)
            Using Cnx As New OleDbConnection(Cnn.ConnectionString)
                Dim da As New OleDbDataAdapter
                Dim cmd As New OleDbCommand
                With cmd
                    .Connection = Cnx
                    .CommandType = CommandType.StoredProcedure
                    .CommandTimeout = 60
                    .CommandText = "sp_ConsultaSubClasesPorDivisionGrupoYClase"
                    .Parameters.AddWithValue("@Division", Division)
                    .Parameters.AddWithValue("@Grupo", Grupo)
                    .Parameters.AddWithValue("@Clase", Clase)
                    da.SelectCommand = cmd
                    da.Fill(ds, "SubClases")
                End With
            End Using

            Return ds
        End Function

        ''' <summary>
        ''' Returns one page of subclasses matching Texto and reports the page total through the
        ''' ByRef PageCount. PageSize and PageNumber are sent to the procedure unchanged, and the
        ''' procedure does the paging.
        ''' </summary>
        Function DSConsultaSubClasesPorTexto(ByVal BDD As String, ByVal SVR As String, ByVal PageSize As Integer, ByVal PageNumber As Integer, ByRef PageCount As Integer, ByVal Texto As String) As DataSet
            Dim ds As New DataSet
            Dim Cnn As New OleDbConnection
            gBDD = BDD
            gSVR = SVR
            PrepararConexionSAT(Cnn)
            Using Cnx As New OleDbConnection(Cnn.ConnectionString)
                Dim da As New OleDbDataAdapter
                Dim cmd As New OleDbCommand
                With cmd
                    .Connection = Cnx
                    .CommandType = CommandType.StoredProcedure
                    .CommandTimeout = 60
                    .CommandText = "sp_ConsultaSubClasesPorTexto"
                    .Parameters.AddWithValue("@PageSize", PageSize)
                    .Parameters.AddWithValue("@PageNumber", PageNumber)
                    ' This is declared as an output parameter, and its position as the third
                    ' parameter must match the procedure's parameter list because OLE DB binds by
                    ' position.
                    .Parameters.AddWithValue("@PageCount", SqlDbType.Int).Direction = ParameterDirection.Output
                    .Parameters.AddWithValue("@Texto", Texto)
                    da.SelectCommand = cmd
                    da.Fill(ds, "SubClasesXTexto")
                    ' This is read only after Fill, because output values become available once
                    ' the result set has been fully consumed. If the procedure leaves the value
                    ' NULL, CInt raises an exception rather than returning zero.
                    PageCount = CInt(da.SelectCommand.Parameters("@PageCount").Value)
                End With
            End Using

            Return ds
        End Function

        Function DSConsultaNombreDeProducto(ByVal BDD As String, ByVal SVR As String, ByVal ClaveProd As String) As DataSet
            Dim ds As New DataSet
            Dim Cnn As New OleDbConnection
            gBDD = BDD
            gSVR = SVR
            PrepararConexionSAT(Cnn)
            Using Cnx As New OleDbConnection(Cnn.ConnectionString)
                Dim da As New OleDbDataAdapter
                Dim cmd As New OleDbCommand
                With cmd
                    .Connection = Cnx
                    .CommandType = CommandType.StoredProcedure
                    .CommandTimeout = 60
                    .CommandText = "sp_ConsultaNombreDeProducto"
                    .Parameters.AddWithValue("@ClaveProd", ClaveProd)
                    da.SelectCommand = cmd
                    da.Fill(ds, "ProductoSAT")
                End With
            End Using

            Return ds
        End Function

        ''' <summary>
        ''' Fills two separate tables in one DataSet. The relation-type query takes no parameter,
        ''' and PersonaFoM filters only the second table, UsoCFDISAT.
        ''' </summary>
        Function DSConsUsoCFDIPersFoMyTDRVisibleEnCajas(ByVal BDD As String, ByVal SVR As String, ByVal PersonaFoM As String) As DataSet
            Dim ds As New DataSet
            Dim Cnn As New OleDbConnection
            gBDD = BDD
            gSVR = SVR
            PrepararConexionSAT(Cnn)
            Using Cnx As New OleDbConnection(Cnn.ConnectionString)
                Dim da As New OleDbDataAdapter
                Dim cmd As New OleDbCommand
                With cmd
                    .Connection = Cnx
                    .CommandType = CommandType.StoredProcedure
                    .CommandTimeout = 60
                    .CommandText = "sp_ConsultaTiposDeRelacionVisibleEnCajas"
                    da.SelectCommand = cmd
                    da.Fill(ds, "TipoDeRelacionSAT")
                End With
            End Using
            ' A second connection is built from the same prepared string, because
            ' PrepararConexionSAT ran only once and Cnn still carries its connection string.
            Using Cnx As New OleDbConnection(Cnn.ConnectionString)
                Dim da As New OleDbDataAdapter
                Dim cmd As New OleDbCommand
                With cmd
                    .Connection = Cnx
                    .CommandType = CommandType.StoredProcedure
                    .CommandTimeout = 60
                    .CommandText = "sp_ConsultaUsoCFDIPersonaFoM"
                    .Parameters.AddWithValue("@PersonaFoM", PersonaFoM)
                    da.SelectCommand = cmd
                    da.Fill(ds, "UsoCFDISAT")
                End With
            End Using

            Return ds
        End Function

        ''' <summary>
        ''' The reader is returned with its connection open. CommandBehavior.CloseConnection makes
        ''' closing the reader also close the connection, so the caller must close or dispose the
        ''' reader to release it.
        ''' </summary>
        Function ObtenerPaises(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
            Dim Cnn As New OleDbConnection
            Dim Cmm As New OleDbCommand

            Cnn = Nothing
            Cmm = Nothing
            gBDD = BDD
            gSVR = SVR
            PrepararConexionSAT(Cnn)
            PrepararComandoPA(Cnn, Cmm, "spObtenerPaises")
            AbrirConexion(Cnn)
            Return Cmm.ExecuteReader(CommandBehavior.CloseConnection)
        End Function

        Function DSConsultaExportacion(ByVal BDD As String, ByVal SVR As String) As DataSet
            Dim ds As New DataSet
            Dim Cnn As New OleDbConnection
            gBDD = "SAT"
            gSVR = SVR
            PrepararConexionSAT(Cnn)
            Using Cnx As New OleDbConnection(Cnn.ConnectionString)
                Dim da As New OleDbDataAdapter
                Dim cmd As New OleDbCommand
                With cmd
                    .Connection = Cnx
                    .CommandType = CommandType.StoredProcedure
                    .CommandTimeout = 60
                    .CommandText = "sp_ConsultaDatosExportacion"
                    da.SelectCommand = cmd
                    da.Fill(ds, "Exportacion")
                End With
            End Using

            Return ds
        End Function

        Function DSConsultaPeriodicidad(ByVal BDD As String, ByVal SVR As String) As DataSet
            Dim ds As New DataSet
            Dim Cnn As New OleDbConnection
            gBDD = "SAT"
            gSVR = SVR
            PrepararConexionSAT(Cnn)
            Using Cnx As New OleDbConnection(Cnn.ConnectionString)
                Dim da As New OleDbDataAdapter
                Dim cmd As New OleDbCommand
                With cmd
                    .Connection = Cnx
                    .CommandType = CommandType.StoredProcedure
                    .CommandTimeout = 60
                    .CommandText = "sp_ConsultaDatosPeriodicidad"
                    da.SelectCommand = cmd
                    da.Fill(ds, "Periodicidad")
                End With
            End Using

            Return ds
        End Function

        ''' <summary>
        ''' Periodicidad is optional. When it is omitted, Nothing is handed to ValidaNulosCampoA
        ''' with True, and whatever that helper returns is what the procedure receives.
        ''' </summary>
        Function DSConsultaMeses(ByVal BDD As String, ByVal SVR As String, Optional ByVal Periodicidad As Object = Nothing) As DataSet
            Dim ds As New DataSet
            Dim Cnn As New OleDbConnection
            gBDD = "SAT"
            gSVR = SVR
            PrepararConexionSAT(Cnn)
            Using Cnx As New OleDbConnection(Cnn.ConnectionString)
                Dim da As New OleDbDataAdapter
                Dim cmd As New OleDbCommand
                With cmd
                    .Connection = Cnx
                    .CommandType = CommandType.StoredProcedure
                    .CommandTimeout = 60
                    .CommandText = "sp_ConsultaDatosMesesConOSinPeriodicidad"
                    .Parameters.AddWithValue("@Periodicidad", oProcGenerales.ValidaNulosCampoA(Periodicidad, True))
                    da.SelectCommand = cmd
                    da.Fill(ds, "Meses")
                End With
            End Using

            Return ds
        End Function

        Function DSConsultaMotivosDeCancelacion(ByVal BDD As String, ByVal SVR As String) As DataSet
            Dim ds As New DataSet
            Dim Cnn As New OleDbConnection
            gBDD = "SAT"
            gSVR = SVR
            PrepararConexionSAT(Cnn)
            Using Cnx As New OleDbConnection(Cnn.ConnectionString)
                Dim da As New OleDbDataAdapter
                Dim cmd As New OleDbCommand
                With cmd
                    .Connection = Cnx
                    .CommandType = CommandType.StoredProcedure
                    .CommandTimeout = 60
                    .CommandText = "sp_ConsultaMotivosDeCancelacion"
                    da.SelectCommand = cmd
                    da.Fill(ds, "MdC")
                End With
            End Using

            Return ds
        End Function

    End Class

    ''' <summary>
    ''' Reads the report header for one Almacen, either as a live reader or copied into a DataSet.
    ''' </summary>
    Public Class clsConsEncabezados

        Sub New()
        End Sub

        ''' <summary>
        ''' Nothing here closes the connection that is opened below. The caller owns the returned
        ''' reader and must close it to end the query.
        ''' </summary>
        Function RSEncabezadoDeReportes(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer) As OleDbDataReader
            Dim Cnn As New OleDbConnection
            Dim Cmm As New OleDbCommand

            Cnn = Nothing
            Cmm = Nothing
            gBDD = BDD
            gSVR = SVR
            PrepararConexion(Cnn)
            PrepararComandoPA(Cnn, Cmm, "sp_EncabezadoDeReportes")
            Cmm.Parameters.AddWithValue("@Almacen", Almacen)
            AbrirConexion(Cnn)
            Return EjecutarLector(Cnn, Cmm)
        End Function

        ''' <summary>
        ''' Like the other methods, this one assigns gBDD and gSVR from BDD and SVR before the
        ''' connection is prepared.
        ''' </summary>
        Function RSEncabezadoDeReportesDS(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer) As DataSet
            Dim ds As New DataSet
            Dim cnn As New OleDbConnection
            Dim cmm As New OleDbCommand

            ' The table is created up front so that ds.Tables("Encabezado") exists even when the
            ' procedure returns no rows. In that case the table is empty and has no columns.
            ds.Tables.Add("Encabezado")

            gBDD = BDD
            gSVR = SVR
            PrepararConexion(cnn)
            ' The connection is opened before the command is prepared, the reverse of the order in
            ' RSEncabezadoDeReportes. In both methods the connection is open by the time
            ' EjecutarLector runs.
            AbrirConexion(cnn)
            PrepararComandoPA(cnn, cmm, "sp_EncabezadoDeReportes")
            cmm.Parameters.AddWithValue("@Almacen", Almacen)
            ' Using closes the reader, and with it the connection, once Load has copied its rows.
            ' The returned DataSet does not depend on the connection.
            Using rdr As OleDbDataReader = EjecutarLector(cnn, cmm)
                ' Load is skipped when there are no rows, which keeps the empty, column-less table
                ' added above instead of loading a schema with no data.
                If rdr.HasRows Then
                    ds.Tables("Encabezado").Load(rdr)
                End If
            End Using

            Return ds
        End Function

    End Class

    ''' <summary>
    ''' Reads the date and time returned by a stored procedure.
    ''' </summary>
    Public Class clsConsFechaHora

        Sub New()
        End Sub

        ''' <summary>
        ''' Returns FechaYHora from the first row. When the procedure returns no rows it returns
        ''' DateTime.MinValue, because Nothing for a DateTime is its default value, so callers
        ''' should test for that value rather than for Nothing.
        ''' </summary>
        Function ObtenerFechaYHora(ByVal BDD As String, ByVal SVR As String) As DateTime
            Dim Cnn As New OleDbConnection
            Dim Cmm As New OleDbCommand

            ObtenerFechaYHora = Nothing
            Cnn = Nothing
            Cmm = Nothing
            gBDD = BDD
            gSVR = SVR
            PrepararConexion(Cnn)
            PrepararComandoPA(Cnn, Cmm, "sp_ObtenerFechaYHora")
            AbrirConexion(Cnn)
            ' Using closes the reader, and with it the connection, whichever way the method returns.
            Using Rst As OleDbDataReader = EjecutarLector(Cnn, Cmm)
                If Rst.HasRows Then
                    Rst.Read()
                    ' Only the first row is read, and a NULL FechaYHora makes CDate raise an
                    ' exception.
                    Return CDate(Rst.Item("FechaYHora"))
                Else
                    Return Nothing
                End If
            End Using
        End Function
    End Class

End Namespace

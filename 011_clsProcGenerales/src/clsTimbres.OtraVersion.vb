''' <summary>
''' Each method opens its own connection from CC, runs one stored procedure, and reports failures as
''' numeric or text codes instead of throwing.
''' </summary>
Public Class clsTimbres
    ''' <summary>
    ''' Every query in this class uses this connection string.
    ''' </summary>
    Private CC As String = "Provider=SqlOleDB;Data Source=db.example,35777;Initial Catalog=ControlCentral;User Id=sa;Password=<password>;Connection Timeout=120"

    ''' <summary>
    ''' Adds up the remaining stamps across all of the client's packages. The result is 0 whenever
    ''' an error code other than 0 is set, except after a partial read (see code 4).
    ''' </summary>
    Public Function TimbresDisponibles(ByRef CodigoDeError As Integer) As Integer
        Dim CodErr As Integer = 0
        Dim TDisp As Integer = 0
        Dim NSerie As String = ""
        Dim Cliente As Integer = 0
        Dim drConsulta As OleDb.OleDbDataReader = Nothing

        ' The serial comes from the VB settings store under AVI5\CNFG\NPRO. A missing entry yields
        ' "", which ends in code 1.
        NSerie = GetSetting("AVI5", "CNFG", "NPRO", "")
        TDisp = 0
        ' A string comparison, so any non-blank serial passes. A serial of only spaces is treated
        ' as undefined.
        If NSerie.Trim > "" Then
            ' Only a serial of exactly 23 characters after trimming is sent to the database.
            If Len(NSerie.Trim) = 23 Then
                '•••••••••••••••••••••••••••••••••••••••••••••••••••••••••
                ' Se buscan los datos del Cliente. 
                '•••••••••••••••••••••••••••••••••••••••••••••••••••••••••
                Try
                    Using cnConsultaInfo As New OleDb.OleDbConnection(CC)
                        Dim cmConsultaInfo As New OleDb.OleDbCommand With {
                            .Connection = cnConsultaInfo,
                            .CommandTimeout = 60,
                            .CommandType = CommandType.StoredProcedure,
                            .CommandText = "sp_ConsultaInformacion"
                        }
                        With cmConsultaInfo
                            .Parameters.AddWithValue("@Serie", NSerie)
                            cnConsultaInfo.Open()
                            drConsulta = .ExecuteReader()
                            ' Only the first row is used. A non-numeric Cliente leaves Cliente at
                            ' 0, which later gives code 3.
                            If drConsulta.HasRows Then
                                drConsulta.Read()
                                If IsNumeric(drConsulta.Item("Cliente")) Then Cliente = CInt(drConsulta.Item("Cliente"))
                            Else
                                CodErr = 7 ' No se encontraron datos en Tabla Certificación. 
                            End If
                            drConsulta.Close()
                            cnConsultaInfo.Close()
                        End With
                    End Using
                Catch ex As Exception
                    CodErr = 6 ' Error al consultar la Tabla Certificación. 
                End Try
                '•••••••••••••••••••••••••••••••••••••••••••••••••••••••••
                ' Se buscan los paquetes de Timbres asignados a un cliente. 
                '•••••••••••••••••••••••••••••••••••••••••••••••••••••••••
                If Cliente > 0 Then
                    Try
                        Using cnPaquetes As New OleDb.OleDbConnection(CC)
                            Dim cmPaquetes As New OleDb.OleDbCommand With {
                                .Connection = cnPaquetes,
                                .CommandTimeout = 60,
                                .CommandType = CommandType.StoredProcedure,
                                .CommandText = "sp_ObtenerPaquetesDeTimbresPorCliente"
                            }
                            With cmPaquetes
                                .Parameters.AddWithValue("@Cliente", Cliente)
                                cnPaquetes.Open()
                                ' Every returned package adds to the total. For example, packages
                                ' with 100 and 250 stamps give 350.
                                drConsulta = .ExecuteReader
                                If drConsulta.HasRows Then
                                    Do While drConsulta.Read
                                        TDisp += drConsulta.Item("Timbres disponibles")
                                    Loop
                                Else
                                    CodErr = 5 ' No se encontraron Paquetes asignados a un Cliente. 
                                End If
                                drConsulta.Close()
                                cnPaquetes.Close()
                            End With
                        End Using
                    Catch ex As Exception
                        ' If reading fails partway through the loop, the partial total already
                        ' added is still returned, along with this code.
                        CodErr = 4 ' Error al Consultar Paquetes de Timbres por cliente. 
                    End Try
                Else ' Cliente indefinido vía el Número de Serie. 
                    CodErr = 3
                End If
            Else ' Número de Serie con longitud diferente a 23 caracteres. 
                CodErr = 2 ' Número de Serie inválido. 
            End If
        Else ' Número de Serie indefinido. 
            CodErr = 1
        End If
        ' The error code is written only here, so the caller's variable is always overwritten,
        ' with 0 on success.
        CodigoDeError = CodErr
        Return TDisp
    End Function

    ''' <summary>
    ''' A partir de un Cliente y un Paquete de Timbres contratado, se regresan los datos necesarios
    ''' para generar facturas electrónicas. 
    ''' </summary>
    ''' <param name="cteTimbrado">No. del Cliente con Paquete de Timbres. Por referencia.</param>
    ''' <param name="pqtTimbrado">No. de Paquete del cliente asignado con timbres disponibles.</param>
    ''' <param name="usrTimbrado">Usuario "WS" para acceder a la aplicación de timbrado.</param>
    ''' <param name="pwdTimbrado">Clave de acceso que corresponde con el usuario "WS".</param>
    ''' <param name="tDisponibles">Timbres disponibles en el Paquete del Cliente asignado.</param>
    ''' <param name="tNotificar">Notificar con X timbres disponibles.</param>
    ''' <param name="fSolicitud">Fecha de la solicitud del Paquete de Timbres.</param>
    ''' <param name="fUltimaCompra">Fecha de la última compra realizada.</param>
    ''' <returns>(1) No. de Serie no Especificado. (2) No. de Serie Inválido. (3) Cliente no válido.
    ''' (4) Error al consultar el Paquete por Cliente. (5) Paquete inexistente.
    ''' (6) Error al Consultar la Información certificada. (7) No se encontraron datos del No. de Serie.</returns>
    Public Function InformacionDePaqueteClienteParaGenerarFacturas _
                    (ByRef cteTimbrado As Integer, ByRef pqtTimbrado As Integer,
                     ByRef usrTimbrado As String, ByRef pwdTimbrado As String,
                     ByRef tDisponibles As Integer, ByRef tNotificar As Integer,
                     ByRef fSolicitud As String, ByRef fUltimaCompra As String) As Integer
        ' Returns 0 on success. The ByRef outputs are written only when a package row is read;
        ' otherwise they keep the caller's values.
        Dim err As Integer = 0
        Dim RSet As OleDb.OleDbDataReader = Nothing
        Dim NoDeSerie As String = GetSetting("AVI5", "CNFG", "NPRO", "")
        Dim cte As Integer = 0

        If NoDeSerie.Trim > "" Then
            If Len(NoDeSerie.Trim) = 23 Then
                '•••••••••••••••••••••••••••••••••••••••••••••••••••••••••
                ' Se buscan los datos del Cliente. 
                '•••••••••••••••••••••••••••••••••••••••••••••••••••••••••
                Try
                    Using cnConsultaInfo As New OleDb.OleDbConnection(CC)
                        Dim cmConsultaInfo As New OleDb.OleDbCommand With {
                            .Connection = cnConsultaInfo,
                            .CommandTimeout = 60,
                            .CommandType = CommandType.StoredProcedure,
                            .CommandText = "sp_ConsultaInformacion"
                        }
                        With cmConsultaInfo
                            ' Here the serial is sent trimmed.
                            .Parameters.AddWithValue("@Serie", NoDeSerie.Trim)
                            cnConsultaInfo.Open()
                            RSet = .ExecuteReader
                            If RSet.HasRows Then
                                RSet.Read()
                                If IsNumeric(RSet.Item("Cliente")) Then cte = RSet.Item("Cliente")
                            Else
                                err = 7
                            End If
                            RSet.Close()
                            cnConsultaInfo.Close()
                        End With
                    End Using
                Catch ex As Exception
                    err = 6 ' Error al Consultar la Información certificada. 
                End Try
                '•••••••••••••••••••••••••••••••••••••••••••••••••••••••••
                ' Se buscan los datos del paquete de timbres del cliente. 
                '•••••••••••••••••••••••••••••••••••••••••••••••••••••••••
                If cte > 0 Then
                    Try
                        Using cnPqtes As New OleDb.OleDbConnection(CC)
                            Dim cmPqtes As New OleDb.OleDbCommand With {
                                .Connection = cnPqtes,
                                .CommandTimeout = 60,
                                .CommandType = CommandType.StoredProcedure,
                                .CommandText = "sp_ObtenerPaqueteClienteVigenteConMenosTimbres"
                            }
                            ' Only the first row returned by the procedure is used.
                            With cmPqtes
                                .Parameters.AddWithValue("@Cliente", cte)
                                cnPqtes.Open()
                                RSet = .ExecuteReader
                                If RSet.HasRows Then
                                    RSet.Read()
                                    ' The outputs are assigned one by one. If a later conversion
                                    ' throws, the earlier outputs already hold new values and the
                                    ' result is 4.
                                    cteTimbrado = RSet.Item("Cliente")
                                    pqtTimbrado = RSet.Item("Paquete cliente")
                                    usrTimbrado = RSet.Item("Usuario").ToString.Trim
                                    pwdTimbrado = RSet.Item("Clave de acceso").ToString.Trim
                                    tDisponibles = RSet.Item("Timbres disponibles")
                                    tNotificar = RSet.Item("Notificar cuando queden")
                                    fSolicitud = RSet.Item("Fecha de solicitud")
                                    fUltimaCompra = RSet.Item("Fecha ultima compra")
                                Else
                                    err = 5
                                End If
                            End With
                        End Using
                    Catch ex As Exception
                        err = 4 ' Error al consultar el Paquete por Cliente. 
                    End Try
                Else
                    err = 3 ' Cliente no válido. 
                End If
            Else
                err = 2 ' Número de Serie con longitud incorrecta. 
            End If
        Else
            err = 1 ' Número de Serie no definido. 
        End If
        ' A value of 0 means every output was filled from the package row.
        Return err
    End Function

    ''' <summary>
    ''' Se utiliza para actualizar y registrar que un Cliente utilizó un Timbre. 
    ''' </summary>
    ''' <param name="Cliente">No. del Cliente con Paquete de Timbres a actualizar. Por valor.</param>
    ''' <param name="Paquete">No. del Paquete a actualizar. Por valor.</param>
    ''' <param name="CodError">Respuesta del procedimiento almacenado. Por referencia.</param>
    ''' <param name="MsgError">Mensaje en caso de error. Cuando proceda, por referencia.</param>
    ''' <returns>TRUE=Timbre contabilizado O FALSE=No se pudo contabilizar el Timbre.</returns>
    Public Function ContabilizarUnTimbreUtilizado _
                    (ByVal Cliente As Integer, ByVal Paquete As Integer, ByRef CodError As String, ByRef MsgError As String) As Boolean
        ' Starts as success, so an empty result set from the procedure also counts as a stamp
        ' recorded.
        Dim Exito As Boolean = True
        Dim drResultado As OleDb.OleDbDataReader = Nothing
        CodError = "" : MsgError = ""

        ' Only Cliente is checked. Paquete is passed through whatever its value.
        If Cliente > 0 Then
            Try
                Using cnUpdPqte As New OleDb.OleDbConnection(CC)
                    Dim cmUpdPqte As New OleDb.OleDbCommand With {
                        .Connection = cnUpdPqte,
                        .CommandTimeout = 60,
                        .CommandType = CommandType.StoredProcedure,
                        .CommandText = "sp_IncrementaTimbresUtilizadosPorCliente"
                    }
                    With cmUpdPqte
                        ' OLE DB binds stored-procedure parameters by position, so @Cliente must
                        ' stay ahead of @Paquete.
                        .Parameters.AddWithValue("@Cliente", Cliente)
                        .Parameters.Add("@Paquete", Paquete)
                        cnUpdPqte.Open()
                        drResultado = .ExecuteReader
                        If drResultado.HasRows Then
                            drResultado.Read()
                            ' Only the literal "NOK" is treated as failure. Any other value counts
                            ' as success.
                            If drResultado.Item("Resultado") = "NOK" Then
                                ' 9997 means the procedure rejected the update, 9998 means there
                                ' was no client, and 9999 means an exception occurred, whose
                                ' message is passed back.
                                CodError = "9997"
                                MsgError = "Error al contabilizar un timbre utilizado"
                                Exito = False
                            End If
                        End If
                    End With
                End Using
            Catch err As Exception
                CodError = "9999"
                MsgError = err.Message
                Exito = False
            End Try
        Else
            CodError = "9998"
            MsgError = "Hubo un error al localizar al cliente. Notifique a su administrador de sistemas."
            Exito = False
        End If
        Return Exito
    End Function

End Class

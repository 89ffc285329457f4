Imports System.Data.OleDb

''' <summary>
''' Each function builds its own connection string and opens short-lived OLE DB connections, so
''' instances keep no state between calls. ContabilizarUnTimbreUtilizado takes a client and package
''' number of the same kind that InformacionDePaqueteClienteParaGenerarFacturas returns through
''' cteTimbrado and pqtTimbrado.
''' </summary>
Public Class clsTimbres


    ''' <summary>
    ''' Returns the sum of available stamps over all packages of the installation's client and sets
    ''' CodigoDeError to one of: 0 success, 1 no serial stored, 2 serial not 23 characters, 3 no
    ''' client resolved, 4 failure while reading packages, 5 client has no packages. Codes 6 and 7
    ''' are set when the client lookup throws or finds no row, but the client then stays 0, so the
    ''' check below always replaces them with 3.
    ''' </summary>
    Function TimbresDisponibles(ByRef CodigoDeError As Integer) As Integer
        'Leer el registro del cliente para determinar cuantos timbres tiene aún disponibles
        Dim TimbresDisponiblesParaConsumo As Integer
        Dim ContadorDeError_Param6 As Integer
        Dim TmpSerie_Param1 As String
        Dim ClienteTimbrado_Param2 As Integer
        Dim DR As OleDbDataReader

        ' GetSetting reads the serial from the per-user Visual Basic application settings under
        ' AVI7\CNFG, key NPRO, and returns an empty string when the key is missing.
        TmpSerie_Param1 = GetSetting("AVI7", "CNFG", "NPRO", "")
        TimbresDisponiblesParaConsumo = 0

        ' The comparison holds whenever something other than spaces remains after trimming. The
        ' length test then requires exactly 23 characters, so a value stored with surrounding
        ' spaces still passes.
        If TmpSerie_Param1.Trim > "" Then
            If Len(TmpSerie_Param1.Trim) = 23 Then

                Dim ClsLocal_7 As New clsEncDec
                Dim ClsTimbraCte As New clsSyraLor
                ' The connection string is whatever ConStr_ holds after DCMP is applied to
                ' GetCCG3S's result and DFZ is called with it and the string "G" & GetG3S & "S".
                ' Both queries below reuse that string.
                Dim Ccg_Local_7 As String = ClsTimbraCte.GetCCG3S()
                Dim Gg_Local_7 As Object = "G" & ClsTimbraCte.GetG3S() & "S"
                Dim ConStr_ As String = ""

                ConStr_ = ClsLocal_7.DCMP(Ccg_Local_7)
                ClsLocal_7.DFZ(ConStr_, Gg_Local_7)

                Try
                    Using OleDbCon1_1 As New OleDbConnection(ConStr_)
                        Dim OleDbCmd1_1 As New OleDbCommand
                        Dim SqlStmt_1 As String
                        Dim IntegerParam_1 As String
                        With OleDbCmd1_1
                            .Connection = OleDbCon1_1
                            SqlStmt_1 = "sp_ConsultaInformacionAVI7"
                            IntegerParam_1 = "@Serie"
                            .CommandTimeout = 60
                            .CommandType = CommandType.StoredProcedure
                            .CommandText = SqlStmt_1
                            ' The OLE DB provider matches stored procedure parameters by position,
                            ' so the @Serie name only labels the single argument.
                            .Parameters.AddWithValue(IntegerParam_1, TmpSerie_Param1)
                        End With
                        OleDbCon1_1.Open()
                        DR = OleDbCmd1_1.ExecuteReader
                        If DR.HasRows Then
                            DR.Read()
                            ' Only the first row is read. A missing or non-numeric Cliente leaves
                            ' the client at 0, which the check below turns into code 3.
                            If IsNumeric(DR.Item("Cliente")) Then
                                ClienteTimbrado_Param2 = DR.Item("Cliente")
                            End If
                        Else
                            ContadorDeError_Param6 = 7
                        End If
                        DR.Close()
                        OleDbCon1_1.Close()
                    End Using
                Catch er1 As Exception
                    ContadorDeError_Param6 = 6
                End Try

                If ClienteTimbrado_Param2 > 0 Then
                    'Sumamos los timbres disponibles de todos los paquetes del cliente
                    Try
                        Using OleDbCon1_2 As New OleDbConnection(ConStr_)
                            Dim OleDbCmd1_2 As New OleDbCommand
                            Dim SqlStmt_2 As String
                            Dim IntegerParam_2 As String
                            With OleDbCmd1_2
                                .Connection = OleDbCon1_2
                                SqlStmt_2 = "sp_ObtenerPaquetesDeTimbresPorClienteAVI7"
                                IntegerParam_2 = "@Cliente"
                                .CommandTimeout = 60
                                .CommandType = CommandType.StoredProcedure
                                .CommandText = SqlStmt_2
                                .Parameters.AddWithValue(IntegerParam_2, ClienteTimbrado_Param2)
                            End With
                            OleDbCon1_2.Open()
                            DR = OleDbCmd1_2.ExecuteReader
                            If DR.HasRows Then
                                While DR.Read()
                                    ' Each row's Timbres disponibles is added to the total, so
                                    ' packages with 100 and 25 give 125. If a value cannot be
                                    ' added, the exception sets code 4, but the rows summed before
                                    ' it stay in the total.
                                    TimbresDisponiblesParaConsumo += DR.Item("Timbres disponibles")
                                End While
                            Else
                                ContadorDeError_Param6 = 5
                            End If
                            DR.Close()
                            OleDbCon1_2.Close()
                        End Using
                    Catch er2 As Exception
                        ContadorDeError_Param6 = 4
                    End Try
                Else
                    ContadorDeError_Param6 = 3
                End If
            Else
                ContadorDeError_Param6 = 2
            End If
        Else
            ContadorDeError_Param6 = 1
        End If
        CodigoDeError = ContadorDeError_Param6
        ' The total is 0 for every error except 4, where it may hold a partial sum.
        Return TimbresDisponiblesParaConsumo
    End Function

    ''' <summary>
    ''' Fills the ByRef outputs from the first row that
    ''' sp_ObtenerPaqueteClienteVigenteConMenosTimbresAVI7 returns for the installation's client,
    ''' and returns True only when every step succeeds. CodErr uses the same codes as
    ''' TimbresDisponibles but is written only on failure, so after success it keeps the caller's
    ''' value. Codes 6 and 7 are again overwritten by 3, because the client stays 0.
    ''' </summary>
    Function InformacionDePaqueteClienteParaGenerarFacturas(ByRef cteTimbrado As Integer, _
                                                        ByRef pqtTimbrado As Integer, _
                                                        ByRef usrTimbrado As String, _
                                                        ByRef pwdTimbrado As String, _
                                                        ByRef tDisponibles As Integer, _
                                                        ByRef tNotificar As Integer, _
                                                        ByRef fSolicitud As String, _
                                                        ByRef fUltimaCompra As String, _
                                                        ByRef CodErr As Integer) As Boolean
        Dim CadenaImportacion_Param0 As String
        Dim ClienteTimbrado_Param2 As Integer
        Dim ResultadoDeComando_Param5 As Boolean = True
        Dim DR As OleDbDataReader

        CadenaImportacion_Param0 = GetSetting("AVI7", "CNFG", "NPRO", "")
        If CadenaImportacion_Param0.Trim > "" Then
            If Len(CadenaImportacion_Param0.Trim) = 23 Then
                Dim ClsLocal_7 As New clsEncDec
                Dim ClsTimbraCte As New clsSyraLor
                Dim Ccg_Local_7 As String = ClsTimbraCte.GetCCG3S()
                Dim Gg_Local_7 As Object = "G" & ClsTimbraCte.GetG3S() & "S"
                Dim ConStr_ As String = ""

                ConStr_ = ClsLocal_7.DCMP(Ccg_Local_7)
                ClsLocal_7.DFZ(ConStr_, Gg_Local_7)

                Try

                    Using OleDbCon1_1 As New OleDbConnection(ConStr_)
                        Dim OleDbCmd1_1 As New OleDbCommand
                        Dim SqlStmt_1 As String
                        Dim IntegerParam_1 As String

                        With OleDbCmd1_1
                            .Connection = OleDbCon1_1
                            SqlStmt_1 = "sp_ConsultaInformacionAVI7"
                            IntegerParam_1 = "@Serie"
                            .CommandTimeout = 60
                            .CommandType = CommandType.StoredProcedure
                            .CommandText = SqlStmt_1
                            .Parameters.AddWithValue(IntegerParam_1, CadenaImportacion_Param0.Trim)
                        End With
                        OleDbCon1_1.Open()
                        DR = OleDbCmd1_1.ExecuteReader
                        If DR.HasRows Then
                            DR.Read()
                            If IsNumeric(DR.Item("Cliente")) Then
                                ClienteTimbrado_Param2 = DR.Item("Cliente")
                            End If
                        Else
                            CodErr = 7
                            ResultadoDeComando_Param5 = False
                        End If
                        DR.Close()
                        OleDbCon1_1.Close()
                    End Using
                Catch er1 As Exception
                    CodErr = 6
                    ResultadoDeComando_Param5 = False
                End Try
                ' The client and package checks repeat those of TimbresDisponibles, and each
                ' failing branch also clears the Boolean result.
                If ClienteTimbrado_Param2 > 0 Then
                    Try
                        Using OleDbCon1_2 As New OleDbConnection(ConStr_)
                            Dim OleDbCmd1_2 As New OleDbCommand
                            Dim SqlStmt_2 As String
                            Dim IntegerParam_2_2 As String

                            With OleDbCmd1_2
                                .Connection = OleDbCon1_2
                                SqlStmt_2 = "sp_ObtenerPaqueteClienteVigenteConMenosTimbresAVI7"
                                IntegerParam_2_2 = "@Cliente"
                                .CommandTimeout = 60
                                .CommandType = CommandType.StoredProcedure
                                .CommandText = SqlStmt_2
                                .Parameters.AddWithValue(IntegerParam_2_2, ClienteTimbrado_Param2)
                            End With
                            OleDbCon1_2.Open()
                            DR = OleDbCmd1_2.ExecuteReader
                            If DR.HasRows Then
                                DR.Read()
                                ' Columns are read in this order and converted implicitly. If one
                                ' conversion throws part-way, the outputs assigned before it keep
                                ' their new values while the function returns False with code 4.
                                cteTimbrado = DR.Item("Cliente")
                                pqtTimbrado = DR.Item("Paquete cliente")
                                ' Usuario and Clave de acceso are trimmed, so trailing spaces in
                                ' the stored values never reach the caller.
                                usrTimbrado = DR.Item("Usuario").ToString.Trim
                                pwdTimbrado = DR.Item("Clave de acceso").ToString.Trim
                                tDisponibles = DR.Item("Timbres disponibles")
                                tNotificar = DR.Item("Notificar cuando queden")
                                fSolicitud = DR.Item("Fecha de solicitud")
                                fUltimaCompra = DR.Item("Fecha ultima compra")
                            Else
                                CodErr = 5
                                ResultadoDeComando_Param5 = False
                            End If
                        End Using
                    Catch er2 As Exception
                        CodErr = 4
                        ResultadoDeComando_Param5 = False
                    End Try

                Else
                    CodErr = 3
                    ResultadoDeComando_Param5 = False
                End If
            Else
                CodErr = 2
                ResultadoDeComando_Param5 = False
            End If
        Else
            CodErr = 1
            ResultadoDeComando_Param5 = False
        End If
        Return ResultadoDeComando_Param5
    End Function

    ''' <summary>
    ''' Records one used stamp for the given client and package through
    ''' sp_IncrementaTimbresUtilizadosPorClienteAVI7. On failure it returns False with a string code
    ''' and message: 9998 when Cliente is not positive, 9999 with the exception text when building
    ''' or running the call throws, and 9997 when the procedure answers NOK. Paquete is passed on
    ''' without any check.
    ''' </summary>
    Function ContabilizarUnTimbreUtilizado(ByVal Cliente As Integer, _
                                           ByVal Paquete As Integer, _
                                           ByRef CodError As String, _
                                           ByRef MsgError As String) As Boolean

        Dim RetVal_ As Boolean = True

        Dim DR As OleDbDataReader

        ' Both outputs are cleared first, so a successful call always leaves them empty.
        CodError = ""
        MsgError = ""

        'Validamos que el cliente exista para poder continuar
        If Cliente > 0 Then

            Try
                'Vamos a la bases para actualizar la información
                Dim ClsLocal_7 As New clsEncDec
                Dim ClsTimbraCte As New clsSyraLor
                Dim Ccg_Local_7 As String = ClsTimbraCte.GetCCG3S()
                Dim Gg_Local_7 As Object = "G" & ClsTimbraCte.GetG3S() & "S"
                Dim ConStr_ As String = ""

                ConStr_ = ClsLocal_7.DCMP(Ccg_Local_7)
                ClsLocal_7.DFZ(ConStr_, Gg_Local_7)

                Using OleDbCon1_1 As New OleDbConnection(ConStr_)
                    Dim OleDbCmd1_1 As New OleDbCommand
                    Dim SqlStmt_1 As String
                    Dim IntgParam_1 As String
                    Dim IntgParam_2 As String

                    With OleDbCmd1_1
                        .Connection = OleDbCon1_1
                        SqlStmt_1 = "sp_IncrementaTimbresUtilizadosPorClienteAVI7"
                        IntgParam_1 = "@Cliente"
                        IntgParam_2 = "@Paquete"
                        .CommandTimeout = 60
                        .CommandType = CommandType.StoredProcedure
                        .CommandText = SqlStmt_1
                        .Parameters.AddWithValue(IntgParam_1, Cliente)
                        ' Parameters bind by position, so @Cliente must stay ahead of @Paquete to
                        ' line up with the procedure's arguments.
                        .Parameters.AddWithValue(IntgParam_2, Paquete)
                    End With
                    OleDbCon1_1.Open()
                    DR = OleDbCmd1_1.ExecuteReader
                    ' Only a Resultado of NOK counts as failure. An empty result, or any other
                    ' value, leaves the result True.
                    If DR.HasRows Then
                        DR.Read()
                        If DR.Item("Resultado") = "NOK" Then
                            CodError = "9997"
                            MsgError = "Error al contabilizar un timbre utilizado"
                            RetVal_ = False
                        End If

                    End If
                End Using
            Catch ex As Exception
                CodError = "9999"
                MsgError = ex.Message
                RetVal_ = False
            End Try
        Else
            CodError = "9998"
            MsgError = "Hubo un error al localizar al cliente. Notifique a su administrador de sistemas."
            RetVal_ = False
        End If
        Return RetVal_
    End Function

End Class

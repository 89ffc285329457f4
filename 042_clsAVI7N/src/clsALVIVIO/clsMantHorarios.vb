' Calls the stored procedures for schedules, which have a header keyed by IdHorarioE and detail
' rows sent with an IdHorarioE and a Dia. The header methods list, read, insert, rename and
' delete; GrabarHorarioD and RegrabarHorarioD send one day's 36 time values. Every method sets
' gBDD and gSVR, prepares the connection and command through the shared helpers, opens the
' connection and returns ExecuteReader with CommandBehavior.CloseConnection. Since the detail
' methods need an IdHorarioE, the header id must be known before day rows are sent.
Imports System.Data.OleDb
Imports clsProcGenerales

Namespace clsALVIVIO
''' <summary>
''' Maintenance of schedule headers and their per-day detail rows. Every method returns an open
''' OleDbDataReader that the caller must close, and closing it also closes the connection opened
''' here.
''' </summary>
Public Class clsMantHorarios
    Public Function HorariosPorDescripcion(ByVal BDD As String, ByVal SVR As String) As OleDbDataReader
        ' The New instances are discarded immediately; the statements below depend on
        ' PrepararConexion and PrepararComandoPA leaving conector and comando set.
        Dim conector As New OleDbConnection, comando As New OleDbCommand
        conector = Nothing
        comando = Nothing

        'Preparar conexion
        gBDD = BDD
        ' The target server and database travel only through these shared values, so they have to
        ' be assigned before PrepararConexion.
        gSVR = SVR
        PrepararConexion(conector)

        'Preparar comando
        PrepararComandoPA(conector, comando, "sp_HorariosPorDescripcion")

        'Abrir conexion
        AbrirConexion(conector)

        ' No parameters are added, so any filtering or ordering of the list comes from
        ' sp_HorariosPorDescripcion alone.
        Return comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function DatosHorario(ByVal BDD As String, ByVal SVR As String, ByVal HorarioE As Integer) As OleDbDataReader
        Dim conector As New OleDbConnection, comando As New OleDbCommand
        conector = Nothing
        comando = Nothing

        'Preparar conexion
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(conector)

        'Preparar comando
        PrepararComandoPA(conector, comando, "sp_DatosHorario")
        ' The argument is called HorarioE but is bound as @IdHorarioE, the same header key the
        ' other methods send.
        comando.Parameters.AddWithValue("@IdHorarioE", HorarioE)

        'Abrir conexion
        AbrirConexion(conector)

        Return comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function GrabarHorarioE(ByVal BDD As String, ByVal SVR As String, ByVal Descripcion As String) As OleDbDataReader
        Dim conector As New OleDbConnection, comando As New OleDbCommand
        conector = Nothing
        comando = Nothing

        'Preparar conexion
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(conector)

        'Preparar comando
        PrepararComandoPA(conector, comando, "sp_GrabarHorarioE")
        ' Descripcion is trimmed, so "  Turno A " is sent as "Turno A"; a Nothing value throws
        ' NullReferenceException before the connection opens.
        comando.Parameters.AddWithValue("@Descripcion", Descripcion.Trim)

        'Abrir conexion
        AbrirConexion(conector)

        Return comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function RegrabarHorarioE(ByVal BDD As String, ByVal SVR As String, ByVal IdHorarioE As Integer, ByVal Descripcion As String) As OleDbDataReader
        Dim conector As New OleDbConnection, comando As New OleDbCommand
        conector = Nothing
        comando = Nothing

        'Preparar conexion
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(conector)

        'Preparar comando
        PrepararComandoPA(conector, comando, "sp_RegrabarHorarioE")
        comando.Parameters.AddWithValue("@IdHorarioE", IdHorarioE)
        ' Unlike GrabarHorarioE, the new description is bound untrimmed, so surrounding spaces are
        ' kept.
        comando.Parameters.AddWithValue("@Descripcion", Descripcion)
        'Abrir conexion
        AbrirConexion(conector)

        Return comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Sends one day row: IdHorarioE and Dia, then 36 integers in three blocks with suffixes 1, 2
    ''' and E, each giving Ingreso, Salida, AlimentosI, AlimentosF, DescansoI and DescansoF as an
    ''' hour part and a minute part. A Salida of 13:45 in block 1 is passed as HHSalida1 = 13 and
    ''' MMSalida1 = 45. No range check is made here, so an hour of 25 or a minute of 75 reaches the
    ''' procedure unchanged.
    ''' </summary>
    Public Function GrabarHorarioD(ByVal BDD As String, ByVal SVR As String, ByVal IdHorarioE As Integer, ByVal _
                                   Dia As Integer, _
                          ByVal HHIngreso1 As Integer, ByVal MMIngreso1 As Integer, ByVal HHSalida1 As Integer, _
                          ByVal MMSalida1 As Integer, ByVal HHAlimentosI1 As Integer, ByVal MMAlimentosI1 As Integer, _
                          ByVal HHAlimentosF1 As Integer, ByVal MMAlimentosF1 As Integer, ByVal HHDescansoI1 As Integer,
                          ByVal MMDescansoI1 As Integer, ByVal HHDescansoF1 As Integer, ByVal MMDescansoF1 As Integer, _
                          ByVal HHIngreso2 As Integer, ByVal MMIngreso2 As Integer, ByVal HHSalida2 As Integer, _
                          ByVal MMSalida2 As Integer, ByVal HHAlimentosI2 As Integer, ByVal MMAlimentosI2 As Integer, _
                          ByVal HHAlimentosF2 As Integer, ByVal MMAlimentosF2 As Integer, ByVal HHDescansoI2 As Integer,
                          ByVal MMDescansoI2 As Integer, ByVal HHDescansoF2 As Integer, ByVal MMDescansoF2 As Integer, _
                          ByVal HHIngresoE As Integer, ByVal MMIngresoE As Integer, ByVal HHSalidaE As Integer, _
                          ByVal MMSalidaE As Integer, ByVal HHAlimentosEI As Integer, ByVal MMAlimentosEI As Integer, _
                          ByVal HHAlimentosEF As Integer, ByVal MMAlimentosEF As Integer, ByVal HHDescansoEI As Integer,
                          ByVal MMDescansoEI As Integer, ByVal HHDescansoEF As Integer, ByVal MMDescansoEF As Integer) As OleDbDataReader
        Dim conector As New OleDbConnection, comando As New OleDbCommand
        conector = Nothing
        comando = Nothing

        'Preparar conexion
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(conector)

        'Preparar comando
        PrepararComandoPA(conector, comando, "sp_GrabarHorarioD")
        ' Thirty-eight parameters are added in signature order; OleDb binds by position, so moving
        ' one of these calls shifts every later value into a different procedure parameter.
        comando.Parameters.AddWithValue("@IdHorarioE", IdHorarioE)
        comando.Parameters.AddWithValue("@Dia", Dia)
        ' Block 1 has twelve values: for each of the six times, the HH part comes before the MM
        ' part.
        comando.Parameters.AddWithValue("@HHIngreso1", HHIngreso1)
        comando.Parameters.AddWithValue("@MMIngreso1", MMIngreso1)
        comando.Parameters.AddWithValue("@HHSalida1", HHSalida1)
        comando.Parameters.AddWithValue("@MMSalida1", MMSalida1)
        comando.Parameters.AddWithValue("@HHAlimentosI1", HHAlimentosI1)
        comando.Parameters.AddWithValue("@MMAlimentosI1", MMAlimentosI1)
        comando.Parameters.AddWithValue("@HHAlimentosF1", HHAlimentosF1)
        comando.Parameters.AddWithValue("@MMAlimentosF1", MMAlimentosF1)
        comando.Parameters.AddWithValue("@HHDescansoI1", HHDescansoI1)
        comando.Parameters.AddWithValue("@MMDescansoI1", MMDescansoI1)
        comando.Parameters.AddWithValue("@HHDescansoF1", HHDescansoF1)
        comando.Parameters.AddWithValue("@MMDescansoF1", MMDescansoF1)
        ' Block 2 repeats block 1's layout and order with suffix 2.
        comando.Parameters.AddWithValue("@HHIngreso2", HHIngreso2)
        comando.Parameters.AddWithValue("@MMIngreso2", MMIngreso2)
        comando.Parameters.AddWithValue("@HHSalida2", HHSalida2)
        comando.Parameters.AddWithValue("@MMSalida2", MMSalida2)
        comando.Parameters.AddWithValue("@HHAlimentosI2", HHAlimentosI2)
        comando.Parameters.AddWithValue("@MMAlimentosI2", MMAlimentosI2)
        comando.Parameters.AddWithValue("@HHAlimentosF2", HHAlimentosF2)
        comando.Parameters.AddWithValue("@MMAlimentosF2", MMAlimentosF2)
        comando.Parameters.AddWithValue("@HHDescansoI2", HHDescansoI2)
        comando.Parameters.AddWithValue("@MMDescansoI2", MMDescansoI2)
        comando.Parameters.AddWithValue("@HHDescansoF2", HHDescansoF2)
        comando.Parameters.AddWithValue("@MMDescansoF2", MMDescansoF2)
        comando.Parameters.AddWithValue("@HHIngresoE", HHIngresoE)
        comando.Parameters.AddWithValue("@MMIngresoE", MMIngresoE)
        comando.Parameters.AddWithValue("@HHSalidaE", HHSalidaE)
        comando.Parameters.AddWithValue("@MMSalidaE", MMSalidaE)
        comando.Parameters.AddWithValue("@HHAlimentosEI", HHAlimentosEI)
        comando.Parameters.AddWithValue("@MMAlimentosEI", MMAlimentosEI)
        comando.Parameters.AddWithValue("@HHAlimentosEF", HHAlimentosEF)
        comando.Parameters.AddWithValue("@MMAlimentosEF", MMAlimentosEF)
        comando.Parameters.AddWithValue("@HHDescansoEI", HHDescansoEI)
        comando.Parameters.AddWithValue("@MMDescansoEI", MMDescansoEI)
        comando.Parameters.AddWithValue("@HHDescansoEF", HHDescansoEF)
        comando.Parameters.AddWithValue("@MMDescansoEF", MMDescansoEF)

        'Abrir conexion
        AbrirConexion(conector)

        ' The reader holds whatever sp_GrabarHorarioD returns; closing it closes the connection
        ' opened above.
        Return comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Takes the same 38 arguments in the same order as GrabarHorarioD and differs only in the
    ''' procedure it calls, so any change to the time list has to be made in both methods.
    ''' </summary>
    Public Function RegrabarHorarioD(ByVal BDD As String, ByVal SVR As String, ByVal IdHorarioE As Integer, ByVal _
                                   Dia As Integer, _
                          ByVal HHIngreso1 As Integer, ByVal MMIngreso1 As Integer, ByVal HHSalida1 As Integer, _
                          ByVal MMSalida1 As Integer, ByVal HHAlimentosI1 As Integer, ByVal MMAlimentosI1 As Integer, _
                          ByVal HHAlimentosF1 As Integer, ByVal MMAlimentosF1 As Integer, ByVal HHDescansoI1 As Integer,
                          ByVal MMDescansoI1 As Integer, ByVal HHDescansoF1 As Integer, ByVal MMDescansoF1 As Integer, _
                          ByVal HHIngreso2 As Integer, ByVal MMIngreso2 As Integer, ByVal HHSalida2 As Integer, _
                          ByVal MMSalida2 As Integer, ByVal HHAlimentosI2 As Integer, ByVal MMAlimentosI2 As Integer, _
                          ByVal HHAlimentosF2 As Integer, ByVal MMAlimentosF2 As Integer, ByVal HHDescansoI2 As Integer,
                          ByVal MMDescansoI2 As Integer, ByVal HHDescansoF2 As Integer, ByVal MMDescansoF2 As Integer, _
                          ByVal HHIngresoE As Integer, ByVal MMIngresoE As Integer, ByVal HHSalidaE As Integer, _
                          ByVal MMSalidaE As Integer, ByVal HHAlimentosEI As Integer, ByVal MMAlimentosEI As Integer, _
                          ByVal HHAlimentosEF As Integer, ByVal MMAlimentosEF As Integer, ByVal HHDescansoEI As Integer,
                          ByVal MMDescansoEI As Integer, ByVal HHDescansoEF As Integer, ByVal MMDescansoEF As Integer) As OleDbDataReader
        Dim conector As New OleDbConnection, comando As New OleDbCommand
        conector = Nothing
        comando = Nothing

        'Preparar conexion
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(conector)

        'Preparar comando
        PrepararComandoPA(conector, comando, "sp_RegrabarHorarioD")
        ' This list must stay identical in order to GrabarHorarioD's, since each procedure
        ' receives the values by position.
        comando.Parameters.AddWithValue("@IdHorarioE", IdHorarioE)
        comando.Parameters.AddWithValue("@Dia", Dia)
        comando.Parameters.AddWithValue("@HHIngreso1", HHIngreso1)
        comando.Parameters.AddWithValue("@MMIngreso1", MMIngreso1)
        comando.Parameters.AddWithValue("@HHSalida1", HHSalida1)
        comando.Parameters.AddWithValue("@MMSalida1", MMSalida1)
        comando.Parameters.AddWithValue("@HHAlimentosI1", HHAlimentosI1)
        comando.Parameters.AddWithValue("@MMAlimentosI1", MMAlimentosI1)
        comando.Parameters.AddWithValue("@HHAlimentosF1", HHAlimentosF1)
        comando.Parameters.AddWithValue("@MMAlimentosF1", MMAlimentosF1)
        comando.Parameters.AddWithValue("@HHDescansoI1", HHDescansoI1)
        comando.Parameters.AddWithValue("@MMDescansoI1", MMDescansoI1)
        comando.Parameters.AddWithValue("@HHDescansoF1", HHDescansoF1)
        comando.Parameters.AddWithValue("@MMDescansoF1", MMDescansoF1)
        ' Second block, same HH-then-MM pattern with suffix 2.
        comando.Parameters.AddWithValue("@HHIngreso2", HHIngreso2)
        comando.Parameters.AddWithValue("@MMIngreso2", MMIngreso2)
        comando.Parameters.AddWithValue("@HHSalida2", HHSalida2)
        comando.Parameters.AddWithValue("@MMSalida2", MMSalida2)
        comando.Parameters.AddWithValue("@HHAlimentosI2", HHAlimentosI2)
        comando.Parameters.AddWithValue("@MMAlimentosI2", MMAlimentosI2)
        comando.Parameters.AddWithValue("@HHAlimentosF2", HHAlimentosF2)
        comando.Parameters.AddWithValue("@MMAlimentosF2", MMAlimentosF2)
        comando.Parameters.AddWithValue("@HHDescansoI2", HHDescansoI2)
        comando.Parameters.AddWithValue("@MMDescansoI2", MMDescansoI2)
        comando.Parameters.AddWithValue("@HHDescansoF2", HHDescansoF2)
        comando.Parameters.AddWithValue("@MMDescansoF2", MMDescansoF2)
        comando.Parameters.AddWithValue("@HHIngresoE", HHIngresoE)
        comando.Parameters.AddWithValue("@MMIngresoE", MMIngresoE)
        comando.Parameters.AddWithValue("@HHSalidaE", HHSalidaE)
        comando.Parameters.AddWithValue("@MMSalidaE", MMSalidaE)
        comando.Parameters.AddWithValue("@HHAlimentosEI", HHAlimentosEI)
        comando.Parameters.AddWithValue("@MMAlimentosEI", MMAlimentosEI)
        comando.Parameters.AddWithValue("@HHAlimentosEF", HHAlimentosEF)
        comando.Parameters.AddWithValue("@MMAlimentosEF", MMAlimentosEF)
        comando.Parameters.AddWithValue("@HHDescansoEI", HHDescansoEI)
        comando.Parameters.AddWithValue("@MMDescansoEI", MMDescansoEI)
        comando.Parameters.AddWithValue("@HHDescansoEF", HHDescansoEF)
        comando.Parameters.AddWithValue("@MMDescansoEF", MMDescansoEF)

        'Abrir conexion
        AbrirConexion(conector)

        Return comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Only the header id is sent; nothing here deletes detail rows separately, so what happens to
    ''' them is left to sp_BorrarHorarioE.
    ''' </summary>
    Public Function BorrarHorarioE(ByVal BDD As String, ByVal SVR As String, ByVal IdHorarioE As Integer) As OleDbDataReader
        Dim conector As New OleDbConnection, comando As New OleDbCommand
        conector = Nothing
        comando = Nothing

        'Preparar conexion
        gBDD = BDD
        gSVR = SVR
        PrepararConexion(conector)

        'Preparar comando
        PrepararComandoPA(conector, comando, "sp_BorrarHorarioE")
        ' A nonexistent id is not checked here; the outcome depends on the procedure.
        comando.Parameters.AddWithValue("@IdHorarioE", IdHorarioE)

        'Abrir conexion
        AbrirConexion(conector)

        ' The caller must close the reader even if it reads nothing, since that close releases the
        ' connection.
        Return comando.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

End Class
End Namespace

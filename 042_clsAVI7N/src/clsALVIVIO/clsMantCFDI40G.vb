' Each method reads or writes one slice of invoice data by running a named stored procedure and
' handing the result straight back to the caller. Every method follows the same order of steps. It
' copies its BDD and SVR arguments into the shared gBDD and gSVR values, lets PrepararConexion and
' PrepararComandoPA build the connection and command, binds its arguments, opens the connection
' with AbrirConexion and executes. Rows are keyed either by the four values Almacen, Caja,
' Operacion and Consecutivo, by Serie and Folio, or by client and payment numbers. Almost every
' method returns an open OleDbDataReader that owns its connection. The two exceptions are
' TSGrabarFactura40, which runs eight procedures in one transaction, and GrabarPDFyXML40G, which
' closes everything itself and returns a Boolean.
Option Strict Off
Option Explicit On

Imports clsALVIVIO.mdlDefinicionesGlobales

Namespace clsALVIVIO
''' <summary>
''' The class declares no fields, so nothing is carried from one call to the next inside it. The
''' only lasting effect of a call, apart from the database work, is the gBDD and gSVR values it
''' overwrites. The banner comments split the methods into lookups and writes. The writes come in
''' two families, Grabar and Regrabar, which share their shape and usually their keys.
''' </summary>
Public Class clsMantCFDI40G

    '----------------------------------------- CONSULTAS ----------------------------------------------
    Function ConsultaDatosComprobante40ACOC(ByVal BDD As String, ByVal SVR As String,
    ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long, ByVal Consecutivo As Integer) As OleDb.OleDbDataReader

        ' Looks up one voucher by the full four-part key through sp_DatosComprobante40. It is the
        ' pattern that every other single-procedure method here copies step for step.
        Dim rsConsulta As OleDb.OleDbDataReader
        Dim myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim cmdConsulta As OleDb.OleDbCommand = New OleDb.OleDbCommand()
        ' The objects created on the two lines above are thrown away here. The connection and
        ' command used from now on are whatever PrepararConexion and PrepararComandoPA leave in
        ' these variables, because both are Nothing when passed in. If either helper failed to
        ' fill its variable, the first Parameters call would raise a NullReferenceException.
        myConexion = Nothing
        cmdConsulta = Nothing

        ' gBDD and gSVR are not declared in this class, so the assignment reaches state outside
        ' it. After the call they still hold this call's database and server names for any other
        ' code that reads them.
        gBDD = BDD
        gSVR = SVR
        ' The connection is prepared before the command because PrepararComandoPA receives it as
        ' its first argument. Swapping these two calls would hand the command a Nothing
        ' connection.
        PrepararConexion(myConexion)

        ' The procedure name is matched literally on the server. A misspelling only surfaces when
        ' ExecuteReader runs, not here.
        PrepararComandoPA(myConexion, cmdConsulta, "sp_DatosComprobante40")

        ' OleDbCommand binds parameters by their position in the collection, not by name. The
        ' order of these AddWithValue calls must therefore match the order in which the procedure
        ' declares its parameters, and the "@" names act only as labels.
        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Caja", Caja)
        ' AddWithValue picks the parameter type from the .NET type of the value. Operacion is a
        ' Long and goes as BigInt, while Almacen, Caja and Consecutivo are Integer and go as
        ' Integer.
        cmdConsulta.Parameters.AddWithValue("@Operacion", Operacion)
        cmdConsulta.Parameters.AddWithValue("@Consecutivo", Consecutivo)

        ' The connection is opened only after every parameter is bound, so no open connection is
        ' held while the command is still being assembled.
        AbrirConexion(myConexion)
        ' ExecuteReader is called with CommandBehavior.CloseConnection, so closing the returned
        ' reader also closes the connection. Nothing in this method closes either the reader or
        ' the connection. The caller receives the reader still open and attached to its command.
        rsConsulta = cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection)
        ' The reader starts before the first row. The caller must call Read before touching any
        ' column, and a False from the first Read means the key matched nothing.
        Return rsConsulta


    End Function


    ''' <summary>
    ''' Looks up a voucher by Folio and Serie instead of the four-part key, through
    ''' sp_DatosComprobante40FS. Folio is a Long here, while the Grabar method below that takes the
    ''' same pair declares it as Integer.
    ''' </summary>
    Function ConsultaDatosComprobante40FS(ByVal BDD As String, ByVal SVR As String,
    ByVal Folio As Long, ByVal Serie As Object) As OleDb.OleDbDataReader

        Dim rsConsulta As OleDb.OleDbDataReader
        Dim myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim cmdConsulta As OleDb.OleDbCommand = New OleDb.OleDbCommand()
        myConexion = Nothing
        cmdConsulta = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(myConexion)

        PrepararComandoPA(myConexion, cmdConsulta, "sp_DatosComprobante40FS")

        cmdConsulta.Parameters.AddWithValue("@Folio", Folio)
        ' Serie is typed Object, so its database type is settled at run time from whatever the
        ' caller passes. A String goes as VarWChar, and a number would go as a numeric type.
        cmdConsulta.Parameters.AddWithValue("@Serie", Serie)

        AbrirConexion(myConexion)
        ' Once this line runs, the returned reader is the only handle left on the connection,
        ' because myConexion goes out of scope when the method ends.
        rsConsulta = cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection)
        Return rsConsulta


    End Function

    ''' <summary>
    ''' Binds only Almacen, Caja and Operacion, with no Consecutivo. This makes it the
    ''' operation-wide counterpart of ConsultaDatosConcepto40 below, which adds Consecutivo as a
    ''' fourth parameter.
    ''' </summary>
    Function ConsultaDatosConceptos40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long) As OleDb.OleDbDataReader

        Dim rsConsulta As OleDb.OleDbDataReader
        Dim myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim cmdConsulta As OleDb.OleDbCommand = New OleDb.OleDbCommand()
        myConexion = Nothing
        cmdConsulta = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(myConexion)

        PrepararComandoPA(myConexion, cmdConsulta, "sp_ConsultaDatosConceptos40ACO")

        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Caja", Caja)
        cmdConsulta.Parameters.AddWithValue("@Operacion", Operacion)

        AbrirConexion(myConexion)
        rsConsulta = cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection)
        Return rsConsulta


    End Function


    ''' <summary>
    ''' Same three leading keys as ConsultaDatosConceptos40 plus Consecutivo in fourth position. The
    ''' extra value must stay last so the positional binding lines up with
    ''' sp_ConsultaDatosConcepto40ACO.
    ''' </summary>
    Function ConsultaDatosConcepto40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long,
                                     ByVal Consecutivo As Integer) As OleDb.OleDbDataReader

        Dim rsConsulta As OleDb.OleDbDataReader
        Dim myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim cmdConsulta As OleDb.OleDbCommand = New OleDb.OleDbCommand()
        myConexion = Nothing
        cmdConsulta = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(myConexion)

        PrepararComandoPA(myConexion, cmdConsulta, "sp_ConsultaDatosConcepto40ACO")

        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Caja", Caja)
        cmdConsulta.Parameters.AddWithValue("@Operacion", Operacion)
        ' Consecutivo is the parameter that narrows the operation-wide query to a single concept.
        ' It is appended after the three keys shared with the plural lookup.
        cmdConsulta.Parameters.AddWithValue("@Consecutivo", Consecutivo)

        AbrirConexion(myConexion)
        rsConsulta = cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection)
        Return rsConsulta


    End Function

    ''' <summary>
    ''' First of three customs-information lookups that narrow step by step. This one takes three
    ''' keys, the next adds Consecutivo and the third adds SecuenciaIA. Each variant calls its own
    ''' procedure rather than passing optional values to one.
    ''' </summary>
    Function ConsultaDatosInformacionAduanera40XACO(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long) As OleDb.OleDbDataReader

        Dim rsConsulta As OleDb.OleDbDataReader
        Dim myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim cmdConsulta As OleDb.OleDbCommand = New OleDb.OleDbCommand()
        myConexion = Nothing
        cmdConsulta = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(myConexion)

        PrepararComandoPA(myConexion, cmdConsulta, "sp_ConsultaDatosInformacionAduanera40XACO")

        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Caja", Caja)
        cmdConsulta.Parameters.AddWithValue("@Operacion", Operacion)

        AbrirConexion(myConexion)
        rsConsulta = cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection)
        Return rsConsulta


    End Function

    ''' <summary>
    ''' Adds Consecutivo to the three operation keys, binding four parameters for
    ''' sp_ConsultaDatosInformacionAduanera40XACOS.
    ''' </summary>
    Function ConsultaDatosInformacionAduanera40XACOS(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long,
                                                     ByVal Consecutivo As Integer) As OleDb.OleDbDataReader

        Dim rsConsulta As OleDb.OleDbDataReader
        Dim myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim cmdConsulta As OleDb.OleDbCommand = New OleDb.OleDbCommand()
        myConexion = Nothing
        cmdConsulta = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(myConexion)

        PrepararComandoPA(myConexion, cmdConsulta, "sp_ConsultaDatosInformacionAduanera40XACOS")

        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Caja", Caja)
        cmdConsulta.Parameters.AddWithValue("@Operacion", Operacion)
        cmdConsulta.Parameters.AddWithValue("@Consecutivo", Consecutivo)

        AbrirConexion(myConexion)
        rsConsulta = cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection)
        Return rsConsulta


    End Function


    ''' <summary>
    ''' Narrowest customs lookup, with five keys. SecuenciaIA sits after Consecutivo, mirroring the
    ''' position it takes in RegrabarDatosInformacionAduanera40 below.
    ''' </summary>
    Function ConsultaDatosInformacionAduanera40XACOSS(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long,
                                                     ByVal Consecutivo As Integer, ByVal SecuenciaIA As Integer) As OleDb.OleDbDataReader

        Dim rsConsulta As OleDb.OleDbDataReader
        Dim myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim cmdConsulta As OleDb.OleDbCommand = New OleDb.OleDbCommand()
        myConexion = Nothing
        cmdConsulta = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(myConexion)

        PrepararComandoPA(myConexion, cmdConsulta, "sp_ConsultaDatosInformacionAduanera40XACOSS")

        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Caja", Caja)
        cmdConsulta.Parameters.AddWithValue("@Operacion", Operacion)
        cmdConsulta.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ' SecuenciaIA goes in the fifth position. A call with all five keys is meant to reach at
        ' most one customs entry of one concept.
        cmdConsulta.Parameters.AddWithValue("@SecuenciaIA", SecuenciaIA)

        AbrirConexion(myConexion)
        rsConsulta = cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection)
        Return rsConsulta


    End Function
    ''' <summary>
    ''' Reads the parts of one concept using the four-part key. ConsultaDatosConceptoParte40 below
    ''' adds SecuenciaP to reach a single part.
    ''' </summary>
    Function ConsultaDatosConceptosParte40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long,
                                        ByVal Consecutivo As Integer) As OleDb.OleDbDataReader
        Dim rsConsulta As OleDb.OleDbDataReader
        Dim myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim cmdConsulta As OleDb.OleDbCommand = New OleDb.OleDbCommand()
        myConexion = Nothing
        cmdConsulta = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(myConexion)

        PrepararComandoPA(myConexion, cmdConsulta, "sp_ConsultaDatosConceptosParte40")

        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Caja", Caja)
        cmdConsulta.Parameters.AddWithValue("@Operacion", Operacion)
        cmdConsulta.Parameters.AddWithValue("@Consecutivo", Consecutivo)

        AbrirConexion(myConexion)
        rsConsulta = cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection)
        Return rsConsulta

    End Function

    ''' <summary>
    ''' Single-part lookup with SecuenciaP as the fifth positional value after the four-part key.
    ''' </summary>
    Function ConsultaDatosConceptoParte40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long,
                                        ByVal Consecutivo As Integer, ByVal SecuenciaP As Integer) As OleDb.OleDbDataReader
        Dim rsConsulta As OleDb.OleDbDataReader
        Dim myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim cmdConsulta As OleDb.OleDbCommand = New OleDb.OleDbCommand()
        myConexion = Nothing
        cmdConsulta = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(myConexion)

        PrepararComandoPA(myConexion, cmdConsulta, "sp_ConsultaDatosConceptoParte40")

        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Caja", Caja)
        cmdConsulta.Parameters.AddWithValue("@Operacion", Operacion)
        cmdConsulta.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ' SecuenciaP is the same parameter name and position used by sp_GrabarDatosParte40 and
        ' sp_RegrabarDatosParte40. The part written by those methods can therefore be read back
        ' with identical key values.
        cmdConsulta.Parameters.AddWithValue("@SecuenciaP", SecuenciaP)

        AbrirConexion(myConexion)
        rsConsulta = cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection)
        Return rsConsulta

    End Function

    ''' <summary>
    ''' Customs entries attached to a part rather than to a concept. It takes five keys, ending with
    ''' SecuenciaP.
    ''' </summary>
    Function ConsultaDatosInformacionAduaneraP40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long,
                                        ByVal Consecutivo As Integer, ByVal SecuenciaP As Integer) As OleDb.OleDbDataReader
        Dim rsConsulta As OleDb.OleDbDataReader
        Dim myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim cmdConsulta As OleDb.OleDbCommand = New OleDb.OleDbCommand()
        myConexion = Nothing
        cmdConsulta = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(myConexion)

        PrepararComandoPA(myConexion, cmdConsulta, "sp_ConsultaDatosInformacionAduaneraP40")

        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Caja", Caja)
        cmdConsulta.Parameters.AddWithValue("@Operacion", Operacion)
        cmdConsulta.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        cmdConsulta.Parameters.AddWithValue("@SecuenciaP", SecuenciaP)

        AbrirConexion(myConexion)
        rsConsulta = cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection)
        Return rsConsulta

    End Function

    ''' <summary>
    ''' Six keys: the four-part key, then SecuenciaP, then SecuenciaIA. The part sequence comes
    ''' before the customs sequence, the same order RegrabarDatosPInformacionAduanera40 uses.
    ''' </summary>
    Function ConsultaDatoInformacionAduaneraP40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long,
                                        ByVal Consecutivo As Integer, ByVal SecuenciaP As Integer, ByVal SecuenciaIA As Integer) As OleDb.OleDbDataReader
        Dim rsConsulta As OleDb.OleDbDataReader
        Dim myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim cmdConsulta As OleDb.OleDbCommand = New OleDb.OleDbCommand()
        myConexion = Nothing
        cmdConsulta = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(myConexion)

        PrepararComandoPA(myConexion, cmdConsulta, "sp_ConsultaDatoInformacionAduaneraP40")

        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Caja", Caja)
        cmdConsulta.Parameters.AddWithValue("@Operacion", Operacion)
        cmdConsulta.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        cmdConsulta.Parameters.AddWithValue("@SecuenciaP", SecuenciaP)
        ' SecuenciaIA is bound last, so adding any further key to the procedure would have to go
        ' after it to keep existing callers aligned.
        cmdConsulta.Parameters.AddWithValue("@SecuenciaIA", SecuenciaIA)

        AbrirConexion(myConexion)
        rsConsulta = cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection)
        Return rsConsulta

    End Function


    ''' <summary>
    ''' Tax rows of one concept, keyed by the four-part key. The singular variant below adds a plain
    ''' Secuencia to pick one row.
    ''' </summary>
    Function ConsultaDatosImpuestosTR40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long,
                                        ByVal Consecutivo As Integer) As OleDb.OleDbDataReader
        Dim rsConsulta As OleDb.OleDbDataReader
        Dim myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim cmdConsulta As OleDb.OleDbCommand = New OleDb.OleDbCommand()
        myConexion = Nothing
        cmdConsulta = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(myConexion)

        PrepararComandoPA(myConexion, cmdConsulta, "sp_ConsultaDatosImpuestosTR40")

        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Caja", Caja)
        cmdConsulta.Parameters.AddWithValue("@Operacion", Operacion)
        cmdConsulta.Parameters.AddWithValue("@Consecutivo", Consecutivo)

        AbrirConexion(myConexion)
        rsConsulta = cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection)
        Return rsConsulta
    End Function

    Function ConsultaDatoImpuestosTR40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long,
                                        ByVal Consecutivo As Integer, ByVal Secuencia As Integer) As OleDb.OleDbDataReader
        Dim rsConsulta As OleDb.OleDbDataReader
        Dim myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim cmdConsulta As OleDb.OleDbCommand = New OleDb.OleDbCommand()
        myConexion = Nothing
        cmdConsulta = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(myConexion)

        PrepararComandoPA(myConexion, cmdConsulta, "sp_ConsultaDatoImpuestosTR40")

        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Caja", Caja)
        cmdConsulta.Parameters.AddWithValue("@Operacion", Operacion)
        cmdConsulta.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ' Fifth positional value of sp_ConsultaDatoImpuestosTR40. The label differs from the write
        ' side, so check the procedure's declared order before reusing a value from there.
        cmdConsulta.Parameters.AddWithValue("@Secuencia", Secuencia)

        AbrirConexion(myConexion)
        rsConsulta = cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection)
        Return rsConsulta

    End Function

    ''' <summary>
    ''' Complement rows for a whole operation, with three keys. ConsultaDatoComplemento40 adds
    ''' Consecutivo.
    ''' </summary>
    Function ConsultaDatosComplemento40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long) As OleDb.OleDbDataReader
        Dim rsConsulta As OleDb.OleDbDataReader
        Dim myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim cmdConsulta As OleDb.OleDbCommand = New OleDb.OleDbCommand()
        myConexion = Nothing
        cmdConsulta = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(myConexion)

        PrepararComandoPA(myConexion, cmdConsulta, "sp_ConsultaDatosComplemento40")

        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Caja", Caja)
        cmdConsulta.Parameters.AddWithValue("@Operacion", Operacion)

        AbrirConexion(myConexion)
        rsConsulta = cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection)
        Return rsConsulta

    End Function

    ''' <summary>
    ''' Complement lookup narrowed by Consecutivo, binding the four-part key in the usual order.
    ''' </summary>
    Function ConsultaDatoComplemento40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long,
                                        ByVal Consecutivo As Integer) As OleDb.OleDbDataReader
        Dim rsConsulta As OleDb.OleDbDataReader
        Dim myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim cmdConsulta As OleDb.OleDbCommand = New OleDb.OleDbCommand()
        myConexion = Nothing
        cmdConsulta = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(myConexion)

        PrepararComandoPA(myConexion, cmdConsulta, "sp_ConsultaDatoComplemento40")

        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Caja", Caja)
        cmdConsulta.Parameters.AddWithValue("@Operacion", Operacion)
        cmdConsulta.Parameters.AddWithValue("@Consecutivo", Consecutivo)

        AbrirConexion(myConexion)
        rsConsulta = cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection)
        Return rsConsulta

    End Function

    ''' <summary>
    ''' Addenda rows for a whole operation, with three keys. The singular variant adds Consecutivo,
    ''' matching the key that GrabarDatosAdenda40 writes with.
    ''' </summary>
    Function ConsultaDatosAdendas40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long) As OleDb.OleDbDataReader
        Dim rsConsulta As OleDb.OleDbDataReader
        Dim myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim cmdConsulta As OleDb.OleDbCommand = New OleDb.OleDbCommand()
        myConexion = Nothing
        cmdConsulta = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(myConexion)

        PrepararComandoPA(myConexion, cmdConsulta, "sp_ConsultaDatosAdendas40")

        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Caja", Caja)
        cmdConsulta.Parameters.AddWithValue("@Operacion", Operacion)

        AbrirConexion(myConexion)
        rsConsulta = cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection)
        Return rsConsulta

    End Function

    Function ConsultaDatoAdendas40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long,
                                        ByVal Consecutivo As Integer) As OleDb.OleDbDataReader
        Dim rsConsulta As OleDb.OleDbDataReader
        Dim myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim cmdConsulta As OleDb.OleDbCommand = New OleDb.OleDbCommand()
        myConexion = Nothing
        cmdConsulta = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(myConexion)

        PrepararComandoPA(myConexion, cmdConsulta, "sp_ConsultaDatoAdendas40")

        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Caja", Caja)
        cmdConsulta.Parameters.AddWithValue("@Operacion", Operacion)
        cmdConsulta.Parameters.AddWithValue("@Consecutivo", Consecutivo)

        AbrirConexion(myConexion)
        rsConsulta = cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection)
        Return rsConsulta

    End Function


    ''' <summary>
    ''' Reads the stored XML of one voucher by the four-part key. The matching writes are
    ''' GrabarDatosXML40, RegrabarDatosXML40 and the last step of TSGrabarFactura40.
    ''' </summary>
    Function ConsultaDatoXML40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long,
                                        ByVal Consecutivo As Integer) As OleDb.OleDbDataReader
        Dim rsConsulta As OleDb.OleDbDataReader
        Dim myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim cmdConsulta As OleDb.OleDbCommand = New OleDb.OleDbCommand()
        myConexion = Nothing
        cmdConsulta = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(myConexion)

        PrepararComandoPA(myConexion, cmdConsulta, "sp_ConsultaDatoXML40")

        cmdConsulta.Parameters.AddWithValue("@Almacen", Almacen)
        cmdConsulta.Parameters.AddWithValue("@Caja", Caja)
        cmdConsulta.Parameters.AddWithValue("@Operacion", Operacion)
        cmdConsulta.Parameters.AddWithValue("@Consecutivo", Consecutivo)

        AbrirConexion(myConexion)
        rsConsulta = cmdConsulta.ExecuteReader(CommandBehavior.CloseConnection)
        ' Large text columns are read through the returned reader as the caller pulls rows. This
        ' method never buffers the XML itself.
        Return rsConsulta

    End Function

    '----------------------------------------- GRABAR ----------------------------------------------
    Function GrabarDatosComprobante40G(ByVal BDD As String, ByVal SVR As String,
    ByVal Serie As String, ByVal Folio As Integer) As OleDb.OleDbDataReader
        ' Writes a voucher header keyed only by Serie and Folio. Folio is an Integer, so its range
        ' ends at 2147483647. A Long folio of 2147483648 taken from ConsultaDatosComprobante40FS
        ' would raise an OverflowException when converted for this call.
        Dim rsTrans As OleDb.OleDbDataReader

        Dim myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim cmdTrans As OleDb.OleDbCommand = New OleDb.OleDbCommand()
        myConexion = Nothing
        cmdTrans = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(myConexion)

        PrepararComandoPA(myConexion, cmdTrans, "sp_GrabarDatosComprobante40G")

        cmdTrans.Parameters.AddWithValue("@Serie", Serie)
        ' Serie and Folio are bound as given, with no null handling. Their database types come
        ' straight from String and Integer.
        cmdTrans.Parameters.AddWithValue("@Folio", Folio)

        AbrirConexion(myConexion)
        ' The write itself happens on the server inside ExecuteReader. The reader returned
        ' afterwards only exposes whatever result set the procedure selects, which may be none.
        rsTrans = cmdTrans.ExecuteReader(CommandBehavior.CloseConnection)

        ' Even for a write, the caller owns the reader and must close it to release the
        ' connection.
        Return rsTrans

    End Function
    ''' <summary>
    ''' Writes one concept line of a voucher keyed by Serie, Folio and Secuencia. It binds 18
    ''' procedure parameters, covering the product key, quantity, unit, prices, discount, property
    ''' account, tax object and four third-party fields.
    ''' </summary>
    Function GrabarDatosConcepto40G(ByVal BDD As String, ByVal SVR As String,
                                        ByVal Serie As Object, ByVal Folio As Object, ByVal Secuencia As Integer, ByVal ClaveProdServ As Object,
                                        ByVal NoIdentificacion As Object, ByVal Cantidad As Decimal, ByVal ClaveUnidad As Object, ByVal Unidad As Object,
                                        ByVal Descripcion As Object, ByVal ValorUnitario As Decimal, ByVal Importe As Decimal, ByVal Descuento As Decimal,
                                        ByVal CuentaPredial As Object, ByVal ObjetoImp As Object, ByVal RfcACuentaTerceros As Object, ByVal NombreACuentaTerceros As Object, ByVal RegimenFiscalACuentaTerceros As Object,
                                        ByVal DomicilioFiscalACuentaTerceros As Object) As OleDb.OleDbDataReader

        ' Same build order as the lookups: connection prepared, command prepared, parameters
        ' bound, then the connection is opened last.
        Dim rsTrans As OleDb.OleDbDataReader

        Dim myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim cmdTrans As OleDb.OleDbCommand = New OleDb.OleDbCommand()
        myConexion = Nothing
        cmdTrans = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(myConexion)

        PrepararComandoPA(myConexion, cmdTrans, "sp_GrabarDatosConcepto40G")

        ' Serie, Folio and Secuencia go in unchanged, while every later value passes through
        ' oProcGenerales first. A Nothing Serie or Folio therefore reaches AddWithValue as is.
        cmdTrans.Parameters.AddWithValue("@Serie", Serie)
        cmdTrans.Parameters.AddWithValue("@Folio", Folio)
        cmdTrans.Parameters.AddWithValue("@Secuencia", Secuencia)
        ' Some text fields are passed to ValidaNulosCampoA with True and some with no second
        ' argument. The difference is decided inside that routine, so a new column should copy the
        ' form its nearest neighbour uses.
        cmdTrans.Parameters.AddWithValue("@ClaveProdServ", oProcGenerales.ValidaNulosCampoA(ClaveProdServ))
        cmdTrans.Parameters.AddWithValue("@NoIdentificacion", oProcGenerales.ValidaNulosCampoA(NoIdentificacion, True))
        ' Cantidad is a Decimal and can never be Nothing. A caller passing Nothing gets 0 before
        ' ValidaNulosCampoN ever sees it.
        cmdTrans.Parameters.AddWithValue("@Cantidad", oProcGenerales.ValidaNulosCampoN(Cantidad))
        cmdTrans.Parameters.AddWithValue("@ClaveUnidad", oProcGenerales.ValidaNulosCampoA(ClaveUnidad, True))
        cmdTrans.Parameters.AddWithValue("@Unidad", oProcGenerales.ValidaNulosCampoA(Unidad, True))
        cmdTrans.Parameters.AddWithValue("@Descripcion", oProcGenerales.ValidaNulosCampoA(Descripcion, True))
        cmdTrans.Parameters.AddWithValue("@ValorUnitario", oProcGenerales.ValidaNulosCampoN(ValorUnitario))
        cmdTrans.Parameters.AddWithValue("@Importe", oProcGenerales.ValidaNulosCampoN(Importe))
        cmdTrans.Parameters.AddWithValue("@Descuento", oProcGenerales.ValidaNulosCampoN(Descuento))
        ' CuentaPredial, ObjetoImp and the four third-party fields use the one-argument form of
        ' ValidaNulosCampoA, unlike Descripcion and Unidad above.
        cmdTrans.Parameters.AddWithValue("@CuentaPredial", oProcGenerales.ValidaNulosCampoA(CuentaPredial))
        cmdTrans.Parameters.AddWithValue("@ObjetoImp", oProcGenerales.ValidaNulosCampoA(ObjetoImp))
        cmdTrans.Parameters.AddWithValue("@RfcACuentaTerceros", oProcGenerales.ValidaNulosCampoA(RfcACuentaTerceros))
        cmdTrans.Parameters.AddWithValue("@NombreACuentaTerceros", oProcGenerales.ValidaNulosCampoA(NombreACuentaTerceros))
        cmdTrans.Parameters.AddWithValue("@RegimenFiscalACuentaTerceros", oProcGenerales.ValidaNulosCampoA(RegimenFiscalACuentaTerceros))
        cmdTrans.Parameters.AddWithValue("@DomicilioFiscalACuentaTerceros", oProcGenerales.ValidaNulosCampoA(DomicilioFiscalACuentaTerceros))
        ' All 18 values are bound before AbrirConexion, keeping the method's order of steps
        ' identical to the rest of the file.
        AbrirConexion(myConexion)
        rsTrans = cmdTrans.ExecuteReader(CommandBehavior.CloseConnection)

        ' Returns the reader directly, so a caller that loops over several concept lines must
        ' close each reader before the next call to avoid holding one connection per line.
        Return rsTrans


    End Function

    ''' <summary>
    ''' Records one related UUID with its relation type, keyed by Serie, Folio and Secuencia. It is
    ''' declared As Object rather than OleDbDataReader, and the caller receives the reader through
    ''' that Object.
    ''' </summary>
    Function GrabarUUIDRelacionados40G(ByVal BDD As String, ByVal SVR As String, ByVal Serie As Object, ByVal Folio As Object, ByVal Secuencia As Integer, ByVal TipoDeRelacion As String, ByVal UUID As String) As Object

        Dim rsTrans As OleDb.OleDbDataReader

        Dim myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim cmdTrans As OleDb.OleDbCommand = New OleDb.OleDbCommand()

        ' As in every method here, the New objects are discarded and the helpers supply the
        ' connection and command.
        myConexion = Nothing
        cmdTrans = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(myConexion)

        PrepararComandoPA(myConexion, cmdTrans, "sp_GrabarUUIDRelacionados40G")
        cmdTrans.Parameters.AddWithValue("@Serie", Serie)
        cmdTrans.Parameters.AddWithValue("@Folio", Folio)
        cmdTrans.Parameters.AddWithValue("@Secuencia", Secuencia)

        ' TipoDeRelacion uses the one-argument form and UUID the flagged form, so the two may be
        ' treated differently when empty.
        cmdTrans.Parameters.AddWithValue("@TipoDeRelacion", oProcGenerales.ValidaNulosCampoA(TipoDeRelacion))
        cmdTrans.Parameters.AddWithValue("@UUID", oProcGenerales.ValidaNulosCampoA(UUID, True))

        AbrirConexion(myConexion)

        rsTrans = cmdTrans.ExecuteReader(CommandBehavior.CloseConnection)

        ' Assigning to the function name sets the return value just as Return would. The method
        ' then falls through to End Function.
        GrabarUUIDRelacionados40G = rsTrans


    End Function

    ''' <summary>
    ''' Writes the stamp data of a voucher keyed by the four-part key. CodigoQR is a single Byte, so
    ''' only values from 0 to 255 fit. Under Option Strict Off, an Integer of 256 passed here raises
    ''' an OverflowException at the call.
    ''' </summary>
    Function GrabarDatosComplementoTFD40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long,
                                        ByVal Consecutivo As Integer, ByVal Version As String, ByVal UUID As String, ByVal FechaTimbrado As String,
                                        ByVal RfcProvCertif As String, ByVal Leyenda As String, ByVal SelloCFD As Object, ByVal NoCertificadoSAT As Object, ByVal SelloSAT As Object, ByVal CodigoQR As Byte, ByVal CadenaOriginal As Object) As OleDb.OleDbDataReader
        Dim rsTrans As OleDb.OleDbDataReader
        Dim myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim cmdTrans As OleDb.OleDbCommand = New OleDb.OleDbCommand()

        myConexion = Nothing
        cmdTrans = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(myConexion)

        PrepararComandoPA(myConexion, cmdTrans, "sp_GrabarDatosComplementoTFD40")

        cmdTrans.Parameters.AddWithValue("@Almacen", Almacen)
        cmdTrans.Parameters.AddWithValue("@Caja", Caja)
        cmdTrans.Parameters.AddWithValue("@Operacion", Operacion)
        cmdTrans.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ' @version, @selloCFD, @noCertificadoSAT and @selloSAT are lower-case here but capitalised
        ' in other methods. With positional binding the case has no effect.
        cmdTrans.Parameters.AddWithValue("@version", oProcGenerales.ValidaNulosCampoA(Version))
        cmdTrans.Parameters.AddWithValue("@UUID", oProcGenerales.ValidaNulosCampoA(UUID))
        cmdTrans.Parameters.AddWithValue("@FechaTimbrado", oProcGenerales.ValidaNulosCampoA(FechaTimbrado))
        cmdTrans.Parameters.AddWithValue("@RfcProvCertif", oProcGenerales.ValidaNulosCampoA(RfcProvCertif))
        cmdTrans.Parameters.AddWithValue("@Leyenda", oProcGenerales.ValidaNulosCampoA(Leyenda))
        cmdTrans.Parameters.AddWithValue("@selloCFD", oProcGenerales.ValidaNulosCampoA(SelloCFD))
        cmdTrans.Parameters.AddWithValue("@noCertificadoSAT", oProcGenerales.ValidaNulosCampoA(NoCertificadoSAT))
        cmdTrans.Parameters.AddWithValue("@selloSAT", oProcGenerales.ValidaNulosCampoA(SelloSAT))
        ' CodigoQR is bound without ValidaNulosCampoA. AddWithValue gives a Byte the
        ' UnsignedTinyInt type, unlike RegrabarDatosComplementoTFD40G, which takes an Object.
        cmdTrans.Parameters.AddWithValue("@CodigoQR", CodigoQR)
        cmdTrans.Parameters.AddWithValue("@CadenaOriginal", oProcGenerales.ValidaNulosCampoA(CadenaOriginal))
        AbrirConexion(myConexion)
        rsTrans = cmdTrans.ExecuteReader(CommandBehavior.CloseConnection)
        ' The reader is returned with its connection still open, and as everywhere else it closes
        ' when the caller closes the reader.
        GrabarDatosComplementoTFD40 = rsTrans


    End Function

    ''' <summary>
    ''' Writes one related document of a payment, keyed by Cliente, NumeroDePago, Credito and
    ''' NumeroDeAbono. It uses neither the four-part key nor Serie and Folio.
    ''' </summary>
    Function GrabarDatosDoctoRelacionado40PPD(ByVal BDD As String, ByVal SVR As String, ByVal Cliente As Integer, ByVal NumeroDePago As Integer,
                                                ByVal Credito As Integer, ByVal NumeroDeAbono As Integer, ByVal IdDocumento As Object, ByVal Serie As Object, ByVal Folio As Object,
                                                ByVal MonedaDR As Object, ByVal TipoCambioDR As Decimal, ByVal MetodoDePagoDR As Object, ByVal ImpSaldAnt As Decimal, ByVal ImpPagado As Decimal,
                                                ByVal ImpSaldoInsoluto As Decimal) As OleDb.OleDbDataReader
        Dim rsTrans As OleDb.OleDbDataReader

        Dim myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim cmdTrans As OleDb.OleDbCommand = New OleDb.OleDbCommand()

        myConexion = Nothing
        cmdTrans = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(myConexion)

        PrepararComandoPA(myConexion, cmdTrans, "sp_GrabarDatosDoctoRelacionado40PPD")

        ' The four integer keys are bound without helpers and go as Integer.
        cmdTrans.Parameters.AddWithValue("@Cliente", Cliente)
        cmdTrans.Parameters.AddWithValue("@NumeroDePago", NumeroDePago)
        cmdTrans.Parameters.AddWithValue("@Credito", Credito)
        cmdTrans.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
        ' These calls pass 1 as the second argument where most methods pass True. Option Strict
        ' Off lets 1 convert to whatever type the helper declares for that argument.
        cmdTrans.Parameters.AddWithValue("@IdDocumento", oProcGenerales.ValidaNulosCampoA(IdDocumento, 1))
        cmdTrans.Parameters.AddWithValue("@Serie", oProcGenerales.ValidaNulosCampoA(Serie, 1))
        cmdTrans.Parameters.AddWithValue("@Folio", oProcGenerales.ValidaNulosCampoA(Folio, 1))
        cmdTrans.Parameters.AddWithValue("@MonedaDR", oProcGenerales.ValidaNulosCampoA(MonedaDR, 1))
        ' Argument and parameter names differ in this block. TipoCambioDR goes to @TipoDeCambioDR,
        ' ImpSaldAnt to @SaldoAnterior, ImpPagado to @ImporteDeAbono and ImpSaldoInsoluto to
        ' @SaldoInsoluto, and their positions carry the meaning.
        cmdTrans.Parameters.AddWithValue("@TipoDeCambioDR", oProcGenerales.ValidaNulosCampoN(TipoCambioDR, 1))
        cmdTrans.Parameters.AddWithValue("@MetodoDePagoDR", oProcGenerales.ValidaNulosCampoA(MetodoDePagoDR, 1))
        cmdTrans.Parameters.AddWithValue("@SaldoAnterior", oProcGenerales.ValidaNulosCampoN(ImpSaldAnt, 1))
        cmdTrans.Parameters.AddWithValue("@ImporteDeAbono", oProcGenerales.ValidaNulosCampoN(ImpPagado, 1))
        ' The three balance amounts are bound in the order previous balance, amount paid and
        ' remaining balance. Reordering these lines would silently swap the figures on the server.
        cmdTrans.Parameters.AddWithValue("@SaldoInsoluto", oProcGenerales.ValidaNulosCampoN(ImpSaldoInsoluto, 1))

        AbrirConexion(myConexion)
        rsTrans = cmdTrans.ExecuteReader(CommandBehavior.CloseConnection)

        GrabarDatosDoctoRelacionado40PPD = rsTrans


    End Function

    ''' <summary>
    ''' The method name speaks of customs information, but it calls sp_GrabarDatosIAXConcepto40PPD.
    ''' Search by the procedure name when tracing it.
    ''' </summary>
    Function GrabarDatosInformacionAduanera40PPD(ByVal BDD As String, ByVal SVR As String, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer, ByVal Secuencia As Integer,
                                        ByVal IANumeroDePedimento As Object) As OleDb.OleDbDataReader

        Dim rsTrans As OleDb.OleDbDataReader


        Dim myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim cmdTrans As OleDb.OleDbCommand = New OleDb.OleDbCommand()

        myConexion = Nothing
        cmdTrans = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(myConexion)

        ' Keyed by Credito, NumeroDeAbono and Secuencia, the same three keys GrabarDatosParte40PPD
        ' and GrabarDatosIAPorParte40PPD use.
        PrepararComandoPA(myConexion, cmdTrans, "sp_GrabarDatosIAXConcepto40PPD")


        cmdTrans.Parameters.AddWithValue("@Credito", Credito)
        cmdTrans.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
        cmdTrans.Parameters.AddWithValue("@Secuencia", Secuencia)
        ' The value passed as IANumeroDePedimento is bound under the label @IANumero.
        cmdTrans.Parameters.AddWithValue("@IANumero", oProcGenerales.ValidaNulosCampoA(IANumeroDePedimento, 1))

        AbrirConexion(myConexion)
        rsTrans = cmdTrans.ExecuteReader(CommandBehavior.CloseConnection)
        GrabarDatosInformacionAduanera40PPD = rsTrans

    End Function

    ''' <summary>
    ''' Writes one part line of a payment concept, keyed by Credito, NumeroDeAbono and Secuencia. It
    ''' binds six value fields after the keys.
    ''' </summary>
    Function GrabarDatosParte40PPD(ByVal BDD As String, ByVal SVR As String, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer, ByVal Secuencia As Integer, ByVal PCantidad As Decimal,
                                          ByVal PClaveProdServ As Object, ByVal PUnidad As Object, ByVal PNoIdentificacion As Object, ByVal PDescripcion As Object, ByVal PValorUnitario As Decimal, ByVal PImporte As Decimal) As OleDb.OleDbDataReader

        Dim rsTrans As OleDb.OleDbDataReader


        Dim myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim cmdTrans As OleDb.OleDbCommand = New OleDb.OleDbCommand()

        myConexion = Nothing
        cmdTrans = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(myConexion)

        ' The procedure takes no Serie or Folio, so a part is tied to its payment only through the
        ' three integer keys.
        PrepararComandoPA(myConexion, cmdTrans, "sp_GrabarDatosParte40PPD")


        cmdTrans.Parameters.AddWithValue("@Credito", Credito)
        cmdTrans.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
        cmdTrans.Parameters.AddWithValue("@Secuencia", Secuencia)
        cmdTrans.Parameters.AddWithValue("@ClaveProdServ", oProcGenerales.ValidaNulosCampoA(PClaveProdServ))
        ' NoIdentificacion, Unidad and Descripcion use the flagged form, while ClaveProdServ just
        ' above uses the one-argument form.
        cmdTrans.Parameters.AddWithValue("@NoIdentificacion", oProcGenerales.ValidaNulosCampoA(PNoIdentificacion, True))
        cmdTrans.Parameters.AddWithValue("@Cantidad", oProcGenerales.ValidaNulosCampoN(PCantidad))
        cmdTrans.Parameters.AddWithValue("@Unidad", oProcGenerales.ValidaNulosCampoA(PUnidad, True))
        cmdTrans.Parameters.AddWithValue("@Descripcion", oProcGenerales.ValidaNulosCampoA(PDescripcion, True))
        cmdTrans.Parameters.AddWithValue("@ValorUnitario", oProcGenerales.ValidaNulosCampoN(PValorUnitario))
        cmdTrans.Parameters.AddWithValue("@Importe", oProcGenerales.ValidaNulosCampoN(PImporte))

        AbrirConexion(myConexion)

        rsTrans = cmdTrans.ExecuteReader(CommandBehavior.CloseConnection)
        GrabarDatosParte40PPD = rsTrans

    End Function


    Function GrabarDatosComplementoPago40PPD(ByVal BDD As String, ByVal SVR As String, ByVal Cliente As Integer, ByVal FechaPago As Object, ByVal FormaDePagoP As Object, ByVal Moneda As Object,
                                        ByVal TipoCambioP As Decimal, ByVal Monto As Decimal, ByVal NumOperacion As Object,
                                        ByVal RfcEmisorCtaOrd As Object, ByVal Institucion As Object, ByVal CtaOrdenante As Object, ByVal RfcEmisorCtaBen As Object, ByVal CtaBeneficiario As Object,
                                        ByVal TipoCadPago As Object, ByVal CertPago As Object, ByVal CadPago As Object, ByVal SelloPago As Object) As OleDb.OleDbDataReader

        Dim rsTrans As OleDb.OleDbDataReader
        Dim myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim cmdTrans As OleDb.OleDbCommand = New OleDb.OleDbCommand()

        myConexion = Nothing
        cmdTrans = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(myConexion)

        PrepararComandoPA(myConexion, cmdTrans, "sp_GrabarDatosComplementoPago40PPD")

        ' Cliente is the only key. The procedure receives no payment number, credit or payment
        ' sequence from this method.
        cmdTrans.Parameters.AddWithValue("@Cliente", Cliente)
        ' FechaPago is split into a date part and a time part. For a 19-character value shaped
        ' yyyy-MM-ddTHH:mm:ss, Mid(...,1,10) gives yyyy-MM-dd, and the next line's Mid(...,12,8)
        ' gives HH:mm:ss, skipping the separator at position 11.
        cmdTrans.Parameters.AddWithValue("@FechaDelPago", Mid(FechaPago.trim, 1, 10))
        ' Trim is late-bound on the Object FechaPago, which Option Strict Off allows. A value of
        ' 10 characters or fewer yields an empty time, because Mid returns "" when the start
        ' position is past the end.
        cmdTrans.Parameters.AddWithValue("@HoraDelPago", Mid(FechaPago.trim, 12, 8))
        ' FormaDePagoP, TipoCambioP and Monto are bound raw, without the helpers the surrounding
        ' fields go through.
        cmdTrans.Parameters.AddWithValue("@FormaDePagop", FormaDePagoP)
        cmdTrans.Parameters.AddWithValue("@MonedaP", oProcGenerales.ValidaNulosCampoA(Moneda, True))
        cmdTrans.Parameters.AddWithValue("@TipoDeCambioP", TipoCambioP)
        cmdTrans.Parameters.AddWithValue("@Monto", Monto)
        cmdTrans.Parameters.AddWithValue("@Documento", oProcGenerales.ValidaNulosCampoA(NumOperacion, True))
        cmdTrans.Parameters.AddWithValue("@RfcEmisorCuentaOrdenante", oProcGenerales.ValidaNulosCampoA(RfcEmisorCtaOrd, True))
        cmdTrans.Parameters.AddWithValue("@Institucion", oProcGenerales.ValidaNulosCampoA(Institucion, True))
        ' No argument feeds @NomBancoOrdExt, so it is always sent as an empty string. The slot
        ' still has to stay in the list, because removing it would shift every later value one
        ' position to the left.
        cmdTrans.Parameters.AddWithValue("@NomBancoOrdExt", "")
        cmdTrans.Parameters.AddWithValue("@CtaOrdenante", oProcGenerales.ValidaNulosCampoA(CtaOrdenante, True))
        cmdTrans.Parameters.AddWithValue("@RfcEmisorCtaBen", oProcGenerales.ValidaNulosCampoA(RfcEmisorCtaBen, True))
        cmdTrans.Parameters.AddWithValue("@CtaBeneficiario", oProcGenerales.ValidaNulosCampoA(CtaBeneficiario, True))
        cmdTrans.Parameters.AddWithValue("@TipoCadenaPago", oProcGenerales.ValidaNulosCampoA(TipoCadPago, True))
        cmdTrans.Parameters.AddWithValue("@CertPago", oProcGenerales.ValidaNulosCampoA(CertPago, True))
        cmdTrans.Parameters.AddWithValue("@CadPago", oProcGenerales.ValidaNulosCampoA(CadPago, True))
        ' SelloPago is the only field in this group passed without the True flag.
        cmdTrans.Parameters.AddWithValue("@SelloPago", oProcGenerales.ValidaNulosCampoA(SelloPago))


        AbrirConexion(myConexion)
        rsTrans = cmdTrans.ExecuteReader(CommandBehavior.CloseConnection)

        ' The caller receives the reader and must close it, as with the other writes.
        GrabarDatosComplementoPago40PPD = rsTrans

    End Function


    ''' <summary>
    ''' Writes the customs number of one payment part through sp_GrabarDatosIAXParte40PPD. It takes
    ''' the same three integer keys as GrabarDatosParte40PPD.
    ''' </summary>
    Function GrabarDatosIAPorParte40PPD(ByVal BDD As String, ByVal SVR As String, ByVal Credito As Integer, ByVal NumeroDeAbono As Integer, ByVal Secuencia As Integer, PIANumeroDePedimento As Object) As OleDb.OleDbDataReader

        Dim rsTrans As OleDb.OleDbDataReader
        Dim myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim cmdTrans As OleDb.OleDbCommand = New OleDb.OleDbCommand()

        myConexion = Nothing
        cmdTrans = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(myConexion)

        ' The parameter PIANumeroDePedimento has no ByVal keyword, but in Visual Basic that is
        ' still passing by value.
        PrepararComandoPA(myConexion, cmdTrans, "sp_GrabarDatosIAXParte40PPD")
        cmdTrans.Parameters.AddWithValue("@Credito", Credito)
        cmdTrans.Parameters.AddWithValue("@NumeroDeAbono", NumeroDeAbono)
        cmdTrans.Parameters.AddWithValue("@Secuencia", Secuencia)
        ' The value is bound as @NumeroDePedimento here but as @IANumero in
        ' GrabarDatosInformacionAduanera40PPD. Each procedure decides by position.
        cmdTrans.Parameters.AddWithValue("@NumeroDePedimento", oProcGenerales.ValidaNulosCampoA(PIANumeroDePedimento, 1))

        AbrirConexion(myConexion)
        rsTrans = cmdTrans.ExecuteReader(CommandBehavior.CloseConnection)
        GrabarDatosIAPorParte40PPD = rsTrans


    End Function

    ''' <summary>
    ''' Writes one tax row of a concept keyed by Serie, Folio and Secuencia. TipoDeImpuesto selects
    ''' the kind of tax and is passed as a plain String.
    ''' </summary>
    Function GrabarDatosImpuestosRT40G(ByVal BDD As String, ByVal SVR As String, ByVal Serie As Object, ByVal Folio As Object, ByVal Secuencia As Integer, ByVal Base As Decimal,
                                        ByVal TipoDeImpuesto As String, ByVal impuesto As Object,
                                        ByVal TipoFactor As Object, ByVal tasa As Decimal, ByVal importe As Decimal, ByVal ClaveImpuesto As Object, ByVal Porcentaje As Integer) As OleDb.OleDbDataReader
        Dim rsTrans As OleDb.OleDbDataReader
        Dim myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim cmdTrans As OleDb.OleDbCommand = New OleDb.OleDbCommand()

        myConexion = Nothing
        cmdTrans = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(myConexion)

        PrepararComandoPA(myConexion, cmdTrans, "sp_GrabarDatosImpuestosRT40G")


        ' Serie, Folio and Secuencia lead the list, the same three keys GrabarDatosConcepto40G
        ' writes, so a tax row points at an existing concept line.
        cmdTrans.Parameters.AddWithValue("@Serie", Serie)
        cmdTrans.Parameters.AddWithValue("@Folio", Folio)
        cmdTrans.Parameters.AddWithValue("@Secuencia", Secuencia)

        cmdTrans.Parameters.AddWithValue("@Base", oProcGenerales.ValidaNulosCampoN(Base))
        ' TipoDeImpuesto bypasses the null helpers. A Nothing String goes into AddWithValue as is.
        cmdTrans.Parameters.AddWithValue("@TipoDeImpuesto", TipoDeImpuesto)
        cmdTrans.Parameters.AddWithValue("@impuesto", oProcGenerales.ValidaNulosCampoA(impuesto, True))
        cmdTrans.Parameters.AddWithValue("@TipoFactor", oProcGenerales.ValidaNulosCampoA(TipoFactor, True))
        cmdTrans.Parameters.AddWithValue("@tasa", oProcGenerales.ValidaNulosCampoN(tasa))
        cmdTrans.Parameters.AddWithValue("@importe", oProcGenerales.ValidaNulosCampoN(importe))
        cmdTrans.Parameters.AddWithValue("@ClaveImpuesto", oProcGenerales.ValidaNulosCampoA(ClaveImpuesto, True))
        ' Porcentaje is an Integer routed through ValidaNulosCampoN, the same helper the Decimal
        ' amounts use.
        cmdTrans.Parameters.AddWithValue("@Porcentaje", oProcGenerales.ValidaNulosCampoN(Porcentaje))


        AbrirConexion(myConexion)
        rsTrans = cmdTrans.ExecuteReader(CommandBehavior.CloseConnection)

        GrabarDatosImpuestosRT40G = rsTrans

    End Function

    ''' <summary>
    ''' Writes the addenda of a voucher keyed by the four-part key. The identical procedure call
    ''' appears as the seventh step of TSGrabarFactura40.
    ''' </summary>
    Function GrabarDatosAdenda40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long,
                                        ByVal Consecutivo As Integer, ByVal Adenda As Object) As OleDb.OleDbDataReader
        ' The three variables share one Dim statement, separated by commas. They behave exactly
        ' like the separate declarations elsewhere.
        Dim rsTrans As OleDb.OleDbDataReader,
        myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection(),
        cmdTrans As OleDb.OleDbCommand = New OleDb.OleDbCommand()

        myConexion = Nothing
        cmdTrans = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(myConexion)

        PrepararComandoPA(myConexion, cmdTrans, "sp_GrabarDatosAdenda40")

        cmdTrans.Parameters.AddWithValue("@Almacen", Almacen)
        cmdTrans.Parameters.AddWithValue("@Caja", Caja)
        cmdTrans.Parameters.AddWithValue("@Operacion", Operacion)
        cmdTrans.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ' Adenda passes through the flagged text helper, like the same field in the transactional
        ' and Regrabar variants.
        cmdTrans.Parameters.AddWithValue("@Adenda", oProcGenerales.ValidaNulosCampoA(Adenda, True))


        AbrirConexion(myConexion)
        rsTrans = cmdTrans.ExecuteReader(CommandBehavior.CloseConnection)

        GrabarDatosAdenda40 = rsTrans

    End Function


    ''' <summary>
    ''' Writes the XML of a voucher by the four-part key, with the XML value passed through
    ''' untouched.
    ''' </summary>
    Function GrabarDatosXML40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long,
                                        ByVal Consecutivo As Integer, ByVal XML As Object) As OleDb.OleDbDataReader
        Dim rsTrans As OleDb.OleDbDataReader
        Dim myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim cmdTrans As OleDb.OleDbCommand = New OleDb.OleDbCommand()

        myConexion = Nothing
        cmdTrans = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(myConexion)

        PrepararComandoPA(myConexion, cmdTrans, "sp_GrabarDatosXML40")

        cmdTrans.Parameters.AddWithValue("@Almacen", Almacen)
        cmdTrans.Parameters.AddWithValue("@Caja", Caja)
        cmdTrans.Parameters.AddWithValue("@Operacion", Operacion)
        cmdTrans.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ' XML is an Object bound without a helper, so its database type comes from whatever the
        ' caller passes. A String goes as VarWChar and a Byte() goes as VarBinary.
        cmdTrans.Parameters.AddWithValue("@XML", XML)


        AbrirConexion(myConexion)
        rsTrans = cmdTrans.ExecuteReader(CommandBehavior.CloseConnection)

        GrabarDatosXML40 = rsTrans


    End Function


    ''' <summary>
    ''' Stores the PDF, the XML and a cancellation XML of a voucher, each with its file name, keyed
    ''' by Serie and Folio. Unlike the other writes, it closes its own reader and connection and
    ''' reports completion as a Boolean.
    ''' </summary>
    Function GrabarPDFyXML40G(ByVal BDD As String, ByVal SVR As String, ByVal Serie As Object, ByVal Folio As Object, ByVal NombrePDF As String, ByVal FacturaPDF As Byte(),
                            ByVal NombreXML As String, ByVal FacturaXML As Byte(), ByVal NombreXMLC As String, ByVal XMLCancelacion As Byte()) As Boolean

        ' The line continuation joins the three declarations into one Dim statement.
        Dim rsTrans As OleDb.OleDbDataReader, myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection(), _
        cmdTrans As OleDb.OleDbCommand = New OleDb.OleDbCommand

        ' The return value starts as False. Any exception below leaves the method before the True
        ' assignment, so the caller sees the exception rather than this False.
        GrabarPDFyXML40G = False
        myConexion = Nothing
        cmdTrans = Nothing

        gBDD = BDD
        gSVR = SVR
        ' Uses the same connection helper as the other methods, so gBDD and gSVR must be set just
        ' before it, as they are above.
        PrepararConexion(myConexion)

        PrepararComandoPA(myConexion, cmdTrans, "sp_GrabarFacturaPDF_XML_XMLC_G")

        cmdTrans.Parameters.AddWithValue("@Serie", Serie)
        cmdTrans.Parameters.AddWithValue("@Folio", Folio)
        cmdTrans.Parameters.AddWithValue("@NombrePDF", oProcGenerales.ValidaNulosCampoA(NombrePDF, 1))
        ' A Nothing array is replaced with DBNull.Value so the column receives an explicit
        ' database NULL. IIf evaluates both branches, which is harmless here because neither has
        ' side effects.
        cmdTrans.Parameters.AddWithValue("@FacturaPDF", IIf(IsNothing(FacturaPDF), DBNull.Value, FacturaPDF))
        cmdTrans.Parameters.AddWithValue("@NombreXML", oProcGenerales.ValidaNulosCampoA(NombreXML, 1))
        cmdTrans.Parameters.AddWithValue("@FacturaXML", IIf(IsNothing(FacturaXML), DBNull.Value, FacturaXML))
        cmdTrans.Parameters.AddWithValue("@NombreXMLC", oProcGenerales.ValidaNulosCampoA(NombreXMLC, 1))
        cmdTrans.Parameters.AddWithValue("@XMLCancelacion", IIf(IsNothing(XMLCancelacion), DBNull.Value, XMLCancelacion))

        AbrirConexion(myConexion)
        ' ExecuteReader runs without CommandBehavior.CloseConnection, so the connection stays open
        ' until it is closed explicitly two lines below.
        rsTrans = cmdTrans.ExecuteReader()
        ' The reader is closed before the connection, because a connection with an open reader
        ' attached cannot run anything else.
        rsTrans.Close()
        myConexion.Close()
        ' Reached only after the procedure ran and both objects closed, so a normal return is
        ' always True.
        GrabarPDFyXML40G = True

    End Function


    ''' <summary>
    ''' Writes a whole voucher in one transaction by running eight procedures in fixed order:
    ''' header, concept, concept customs, part, part customs, taxes, addenda and XML. It takes one
    ''' value set for each level, so one call writes a single row per level. Either all eight take
    ''' effect or none does.
    ''' </summary>
    Function TSGrabarFactura40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long,
                                        ByVal Consecutivo As Integer, ByVal TipoDeFactura As String, ByVal cSecuencia As Integer, ByVal cCantidad As Decimal,
                                        ByVal cUnidad As Object, ByVal cNoIdentificacion As Object, ByVal cDescripcion As Object, ByVal cValorUnitario As Decimal, ByVal cImporte As Decimal,
                                        ByVal cCuentaPredial As Object, ByVal SecuenciaIA As Integer, ByVal IANumero As Object, ByVal IAFecha As Object, ByVal IAAduana As Object,
                                         ByVal IAValorUnitario As Decimal, ByVal IAImporte As Decimal, ByVal IACuentaPredial As Object, ByVal IAIR_Importe As Decimal, ByVal IAIT_Importe As Decimal,
                                         ByVal SecuenciaP As Integer, ByVal PCantidad As Decimal,
                                          ByVal PUnidad As Object, ByVal PNoIdentificacion As Object, ByVal PDescripcion As Object, ByVal PValorUnitario As Decimal, ByVal PImporte As Decimal, ByVal SecuenciaPIA As Integer, ByVal PIASecuenciaIA As Integer, ByVal PIANumero As Object, ByVal PIAFecha As Object, ByVal PIAAduana As Object,
                                         ByVal PIAValorUnitario As Decimal, ByVal PIAImporte As Decimal, ByVal PIACuentaPredial As Object, ByVal PIAIR_Importe As Decimal, ByVal PIAIT_Importe As Decimal, ByVal SecuenciaI As Integer,
                                         ByVal iSecuenciaRT As Integer, ByVal iTipoDeImpuesto As String, ByVal iImpuesto As Object, ByVal iTasa As Decimal, ByVal iImporte As Decimal,
                                            ByVal Adenda As Object, ByVal XML As Object) As DataSet

        ' myConexion here serves only as a source for its ConnectionString. The connection
        ' actually used is the new sqlConn built from that string.
        Dim rsDs As DataSet = Nothing,
        myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()

        gBDD = BDD
        gSVR = SVR
        ' PrepararConexion runs after gBDD and gSVR are set, so the connection string copied on
        ' the next line is built for this call's database and server.
        PrepararConexion(myConexion)

        ' The Using block disposes sqlConn when it ends, whether the steps commit or an exception
        ' escapes from the Catch.
        Using sqlConn As New OleDb.OleDbConnection(myConexion.ConnectionString)
            AbrirConexion(sqlConn)
            ' The transaction is started right after opening. Every later command must have its
            ' Transaction set, because OleDb refuses to run a command without a transaction on a
            ' connection that has a local transaction pending.
            Dim sqlTrans As OleDb.OleDbTransaction = sqlConn.BeginTransaction()

            ' Any failure in any of the eight steps jumps to the single Catch, so no step can
            ' commit on its own.
            Try


                Dim sqlCmd As New OleDb.OleDbCommand
                ' The header procedure runs first because the later rows share its four-part key
                ' with @TipoDeFactura.
                PrepararComandoPA(sqlConn, sqlCmd, "sp_GrabarDatosComprobante40")
                ' Skipping this assignment on any step would make that step's ExecuteNonQuery
                ' throw and roll back everything.
                sqlCmd.Transaction = sqlTrans
                sqlCmd.Parameters.AddWithValue("@Almacen", Almacen)
                sqlCmd.Parameters.AddWithValue("@Caja", Caja)
                sqlCmd.Parameters.AddWithValue("@Operacion", Operacion)
                sqlCmd.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                sqlCmd.Parameters.AddWithValue("@TipoDeFactura", TipoDeFactura)
                ' Each command is disposed right after it runs and a new one is built
                ' for the next procedure. Parameters from one step therefore never carry into the
                ' next.
                sqlCmd.ExecuteNonQuery()
                sqlCmd.Dispose()

                sqlCmd = New OleDb.OleDbCommand
                PrepararComandoPA(sqlConn, sqlCmd, "sp_GrabarDatosConceptos40")
                sqlCmd.Transaction = sqlTrans
                sqlCmd.Parameters.AddWithValue("@Almacen", Almacen)
                sqlCmd.Parameters.AddWithValue("@Caja", Caja)
                sqlCmd.Parameters.AddWithValue("@Operacion", Operacion)
                sqlCmd.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                ' The value bound under the label @TipoDeFactura here is cSecuencia. With
                ' positional binding, it fills the fifth declared parameter of
                ' sp_GrabarDatosConceptos40, whatever that parameter is named.
                sqlCmd.Parameters.AddWithValue("@TipoDeFactura", cSecuencia)
                sqlCmd.Parameters.AddWithValue("@cantidad", oProcGenerales.ValidaNulosCampoN(cCantidad))
                sqlCmd.Parameters.AddWithValue("@unidad", oProcGenerales.ValidaNulosCampoA(cUnidad, True))
                sqlCmd.Parameters.AddWithValue("@noIdentificacion", oProcGenerales.ValidaNulosCampoA(cNoIdentificacion, True))
                sqlCmd.Parameters.AddWithValue("@descripcion", oProcGenerales.ValidaNulosCampoA(cDescripcion, True))
                sqlCmd.Parameters.AddWithValue("@valorUnitario", oProcGenerales.ValidaNulosCampoN(cValorUnitario))
                sqlCmd.Parameters.AddWithValue("@importe", oProcGenerales.ValidaNulosCampoN(cImporte))
                sqlCmd.Parameters.AddWithValue("@cuentaPredial", oProcGenerales.ValidaNulosCampoA(cCuentaPredial))
                sqlCmd.ExecuteNonQuery()
                sqlCmd.Dispose()

                sqlCmd = New OleDb.OleDbCommand
                ' Concept customs entry, using SecuenciaIA after the four-part key and three
                ' flagged text fields.
                PrepararComandoPA(sqlConn, sqlCmd, "sp_GrabarDatosInformacionAduanera40")
                sqlCmd.Transaction = sqlTrans
                sqlCmd.Parameters.AddWithValue("@Almacen", Almacen)
                sqlCmd.Parameters.AddWithValue("@Caja", Caja)
                sqlCmd.Parameters.AddWithValue("@Operacion", Operacion)
                sqlCmd.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                sqlCmd.Parameters.AddWithValue("@SecuenciaIA", SecuenciaIA)
                sqlCmd.Parameters.AddWithValue("@IANumero", oProcGenerales.ValidaNulosCampoA(IANumero, True))
                sqlCmd.Parameters.AddWithValue("@IAFecha", oProcGenerales.ValidaNulosCampoA(IAFecha, True))
                sqlCmd.Parameters.AddWithValue("@IAAduana", oProcGenerales.ValidaNulosCampoA(IAAduana, True))
                sqlCmd.ExecuteNonQuery()
                sqlCmd.Dispose()

                sqlCmd = New OleDb.OleDbCommand
                ' Part row, with SecuenciaP as the fifth value and six part fields after it.
                PrepararComandoPA(sqlConn, sqlCmd, "sp_GrabarDatosParte40")
                sqlCmd.Transaction = sqlTrans
                sqlCmd.Parameters.AddWithValue("@Almacen", Almacen)
                sqlCmd.Parameters.AddWithValue("@Caja", Caja)
                sqlCmd.Parameters.AddWithValue("@Operacion", Operacion)
                sqlCmd.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                sqlCmd.Parameters.AddWithValue("@SecuenciaP", SecuenciaP)
                sqlCmd.Parameters.AddWithValue("@PCantidad", oProcGenerales.ValidaNulosCampoN(PCantidad))
                sqlCmd.Parameters.AddWithValue("@PUnidad", oProcGenerales.ValidaNulosCampoA(PUnidad, True))
                sqlCmd.Parameters.AddWithValue("@PNoIdentificacion", oProcGenerales.ValidaNulosCampoA(PNoIdentificacion, True))
                sqlCmd.Parameters.AddWithValue("@PDescripcion", oProcGenerales.ValidaNulosCampoA(PDescripcion, True))
                sqlCmd.Parameters.AddWithValue("@PValorUnitario", oProcGenerales.ValidaNulosCampoN(PValorUnitario))
                sqlCmd.Parameters.AddWithValue("@PImporte", oProcGenerales.ValidaNulosCampoN(PImporte))
                sqlCmd.ExecuteNonQuery()
                sqlCmd.Dispose()

                sqlCmd = New OleDb.OleDbCommand
                ' For the part customs entry, the keys come from SecuenciaPIA and PIASecuenciaIA
                ' rather than from SecuenciaP and SecuenciaIA. A part customs row can therefore
                ' point at a part sequence different from the one written in the previous step.
                PrepararComandoPA(sqlConn, sqlCmd, "sp_GrabarDatosPInformacionAduanera40")
                sqlCmd.Transaction = sqlTrans
                sqlCmd.Parameters.AddWithValue("@Almacen", Almacen)
                sqlCmd.Parameters.AddWithValue("@Caja", Caja)
                sqlCmd.Parameters.AddWithValue("@Operacion", Operacion)
                sqlCmd.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                sqlCmd.Parameters.AddWithValue("@SecuenciaP", SecuenciaPIA)
                ' PIASecuenciaIA fills the sixth position, the same slot SecuenciaIA takes in
                ' ConsultaDatoInformacionAduaneraP40.
                sqlCmd.Parameters.AddWithValue("@SecuenciaIA", PIASecuenciaIA)
                sqlCmd.Parameters.AddWithValue("@IANumero", oProcGenerales.ValidaNulosCampoA(PIANumero, True))
                sqlCmd.Parameters.AddWithValue("@IAFecha", oProcGenerales.ValidaNulosCampoA(PIAFecha, True))
                sqlCmd.Parameters.AddWithValue("@IAAduana", oProcGenerales.ValidaNulosCampoA(PIAAduana, True))
                sqlCmd.ExecuteNonQuery()
                sqlCmd.Dispose()

                sqlCmd = New OleDb.OleDbCommand
                ' Tax row, with SecuenciaI as @Secuencia and iSecuenciaRT as @SecuenciaRT,
                ' followed by type, tax, rate and amount.
                PrepararComandoPA(sqlConn, sqlCmd, "sp_GrabarDatosImpuestosRT40")
                sqlCmd.Transaction = sqlTrans
                sqlCmd.Parameters.AddWithValue("@Almacen", Almacen)
                sqlCmd.Parameters.AddWithValue("@Caja", Caja)
                sqlCmd.Parameters.AddWithValue("@Operacion", Operacion)
                sqlCmd.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                sqlCmd.Parameters.AddWithValue("@Secuencia", SecuenciaI)
                sqlCmd.Parameters.AddWithValue("@SecuenciaRT", iSecuenciaRT)

                sqlCmd.Parameters.AddWithValue("@TipoDeImpuesto", iTipoDeImpuesto)
                sqlCmd.Parameters.AddWithValue("@impuesto", oProcGenerales.ValidaNulosCampoA(iImpuesto, True))
                sqlCmd.Parameters.AddWithValue("@tasa", oProcGenerales.ValidaNulosCampoN(iTasa))
                ' Only the amount passes True to ValidaNulosCampoN; the rate above uses the
                ' one-argument form, matching RegrabarDatosImpuestosRT40.
                sqlCmd.Parameters.AddWithValue("@importe", oProcGenerales.ValidaNulosCampoN(iImporte, True))
                sqlCmd.ExecuteNonQuery()
                sqlCmd.Dispose()

                sqlCmd = New OleDb.OleDbCommand
                ' Addenda step, with the same procedure and the same binding as
                ' GrabarDatosAdenda40 but enlisted in the transaction.
                PrepararComandoPA(sqlConn, sqlCmd, "sp_GrabarDatosAdenda40")
                sqlCmd.Transaction = sqlTrans
                sqlCmd.Parameters.AddWithValue("@Almacen", Almacen)
                sqlCmd.Parameters.AddWithValue("@Caja", Caja)
                sqlCmd.Parameters.AddWithValue("@Operacion", Operacion)
                sqlCmd.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                sqlCmd.Parameters.AddWithValue("@Adenda", oProcGenerales.ValidaNulosCampoA(Adenda, True))
                sqlCmd.ExecuteNonQuery()
                sqlCmd.Dispose()

                sqlCmd = New OleDb.OleDbCommand
                ' XML step, last before the commit, binding the XML Object untouched as
                ' GrabarDatosXML40 does.
                PrepararComandoPA(sqlConn, sqlCmd, "sp_GrabarDatosXML40")
                sqlCmd.Transaction = sqlTrans
                sqlCmd.Parameters.AddWithValue("@Almacen", Almacen)
                sqlCmd.Parameters.AddWithValue("@Caja", Caja)
                sqlCmd.Parameters.AddWithValue("@Operacion", Operacion)
                sqlCmd.Parameters.AddWithValue("@Consecutivo", Consecutivo)
                sqlCmd.Parameters.AddWithValue("@XML", XML)
                sqlCmd.ExecuteNonQuery()
                sqlCmd.Dispose()
                ' Commit happens only after all eight procedures succeed. For example, if the
                ' taxes step throws, the header, concept, both customs entries and the part
                ' written earlier are rolled back with it.
                sqlTrans.Commit()

            Catch ex As Exception
                ' Rollback undoes every step that already ran. If Rollback itself fails, its
                ' exception replaces the original one.
                sqlTrans.Rollback()
                ' A bare Throw rethrows the caught exception with its original stack trace, so
                ' callers see where the failing step broke.
                Throw
            End Try

        End Using

        ' rsDs is never assigned after its declaration, so a successful call returns Nothing.
        ' Success is signalled only by the absence of an exception.
        Return rsDs

    End Function

    ''' <summary>
    ''' Rewrites the whole voucher header keyed by Serie and Folio. It binds 25 procedure parameters
    ''' in one fixed order, from version through the two tax totals.
    ''' </summary>
    Function RegrabarDatosComprobante40G(ByVal BDD As String, ByVal SVR As String,
    ByVal Serie As Object, ByVal Folio As Object, ByVal Version As Object, ByVal Fecha As Object, ByVal Sello As Object, ByVal FormaDePago As Object, ByVal NoCertificado As Object, ByVal Certificado As Object, ByVal CondicionesDePago As Object,
    ByVal Subtotal As Decimal, ByVal Descuento As Decimal, ByVal TipoCambio As Object,
    ByVal Moneda As Object, ByVal Total As Decimal, ByVal ImporteEnLetra As Object, ByVal TipoDeComprobante As Object, ByVal Exportacion As Object, ByVal MetodoDePago As Object,
    ByVal LugarExpedicion As Object, ByVal Confirmacion As Object, ByVal Periodicidad As Object, ByVal Meses As Object, ByVal Año As Object, ByVal TotalDeImpuestosRetenidos As Decimal, ByVal TotalDeImpuestosTrasladados As Decimal) As OleDb.OleDbDataReader

        Dim rsTrans As OleDb.OleDbDataReader
        Dim myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim cmdTrans As OleDb.OleDbCommand = New OleDb.OleDbCommand()

        myConexion = Nothing
        cmdTrans = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(myConexion)

        PrepararComandoPA(myConexion, cmdTrans, "sp_RegrabarDatosComprobante40G")

        ' Serie and Folio are bound raw, and every other field passes through a helper: text
        ' fields with True and amounts through ValidaNulosCampoN.
        cmdTrans.Parameters.AddWithValue("@Serie", Serie)
        cmdTrans.Parameters.AddWithValue("@Folio", Folio)
        cmdTrans.Parameters.AddWithValue("@version", oProcGenerales.ValidaNulosCampoA(Version, True))
        cmdTrans.Parameters.AddWithValue("@fecha", oProcGenerales.ValidaNulosCampoA(Fecha, True))
        cmdTrans.Parameters.AddWithValue("@sello", oProcGenerales.ValidaNulosCampoA(Sello, True))
        cmdTrans.Parameters.AddWithValue("@formaDePago", oProcGenerales.ValidaNulosCampoA(FormaDePago, True))
        cmdTrans.Parameters.AddWithValue("@noCertificado", oProcGenerales.ValidaNulosCampoA(NoCertificado, True))
        cmdTrans.Parameters.AddWithValue("@Certificado", oProcGenerales.ValidaNulosCampoA(Certificado, True))
        cmdTrans.Parameters.AddWithValue("@condicionesDePago", oProcGenerales.ValidaNulosCampoA(CondicionesDePago, True))
        cmdTrans.Parameters.AddWithValue("@subtotal", oProcGenerales.ValidaNulosCampoN(Subtotal))
        cmdTrans.Parameters.AddWithValue("@descuento", oProcGenerales.ValidaNulosCampoN(Descuento))
        ' TipoCambio is an Object sent through the text helper, while Subtotal, Descuento and
        ' Total go through the numeric one. Its database type therefore follows what the helper
        ' returns.
        cmdTrans.Parameters.AddWithValue("@TipoCambio", oProcGenerales.ValidaNulosCampoA(TipoCambio, True))
        cmdTrans.Parameters.AddWithValue("@Moneda", oProcGenerales.ValidaNulosCampoA(Moneda, True))
        cmdTrans.Parameters.AddWithValue("@total", oProcGenerales.ValidaNulosCampoN(Total))
        cmdTrans.Parameters.AddWithValue("@ImporteEnLetra", oProcGenerales.ValidaNulosCampoA(ImporteEnLetra, True))
        cmdTrans.Parameters.AddWithValue("@tipoDeComprobante", oProcGenerales.ValidaNulosCampoA(TipoDeComprobante, True))
        cmdTrans.Parameters.AddWithValue("@Exportacion", oProcGenerales.ValidaNulosCampoA(Exportacion, True))
        cmdTrans.Parameters.AddWithValue("@metodoDePago", oProcGenerales.ValidaNulosCampoA(MetodoDePago, True))
        cmdTrans.Parameters.AddWithValue("@lugarExpedicion", oProcGenerales.ValidaNulosCampoA(LugarExpedicion, True))
        cmdTrans.Parameters.AddWithValue("@Confirmacion", oProcGenerales.ValidaNulosCampoA(Confirmacion, True))
        cmdTrans.Parameters.AddWithValue("@Periodicidad", oProcGenerales.ValidaNulosCampoA(Periodicidad, True))
        cmdTrans.Parameters.AddWithValue("@Meses", oProcGenerales.ValidaNulosCampoA(Meses, True))
        ' @Meses and @Año sit between @Periodicidad and the two tax totals, and they must keep
        ' that order to match the procedure.
        cmdTrans.Parameters.AddWithValue("@Año", oProcGenerales.ValidaNulosCampoA(Año, True))
        cmdTrans.Parameters.AddWithValue("@TotalImpuestosRetenidos", oProcGenerales.ValidaNulosCampoN(TotalDeImpuestosRetenidos))
        cmdTrans.Parameters.AddWithValue("@TotalImpuestosTrasladados", oProcGenerales.ValidaNulosCampoN(TotalDeImpuestosTrasladados))


        AbrirConexion(myConexion)
        rsTrans = cmdTrans.ExecuteReader(CommandBehavior.CloseConnection)
        ' As with the Grabar family, the caller must close the returned reader to release the
        ' connection.
        RegrabarDatosComprobante40G = rsTrans


    End Function

    ''' <summary>
    ''' Rewrites the issuer fields of a voucher keyed by Serie and Folio. Numero, rfc, nombre and
    ''' the two regime fields go through the helpers.
    ''' </summary>
    Function RegrabarDatosEmisor40G(ByVal BDD As String, ByVal SVR As String, ByVal Serie As Object, ByVal Folio As Object, ByVal Numero As Integer, ByVal rfc As Object, ByVal nombre As Object, ByVal RegimenFiscal As Object, ByVal FacAtrAdquiriente As Object) As OleDb.OleDbDataReader

        ' The early Nothing return value is overwritten on success. An exception leaves the method
        ' before that and propagates to the caller, so the Nothing is never seen.
        RegrabarDatosEmisor40G = Nothing
        Dim rsTrans As OleDb.OleDbDataReader
        Dim myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim cmdTrans As OleDb.OleDbCommand = New OleDb.OleDbCommand()

        myConexion = Nothing
        cmdTrans = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(myConexion)

        PrepararComandoPA(myConexion, cmdTrans, "sp_RegrabarDatosEmisor40G")
        cmdTrans.Parameters.AddWithValue("@Serie", Serie)
        cmdTrans.Parameters.AddWithValue("@Folio", Folio)
        ' Numero is an Integer, so a missing value arrives as 0, not Nothing, before
        ' ValidaNulosCampoN sees it.
        cmdTrans.Parameters.AddWithValue("@Emisor_numero", oProcGenerales.ValidaNulosCampoN(Numero, True))
        cmdTrans.Parameters.AddWithValue("@Emisor_rfc", oProcGenerales.ValidaNulosCampoA(rfc, True))
        cmdTrans.Parameters.AddWithValue("@Emisor_nombre", oProcGenerales.ValidaNulosCampoA(nombre, True))
        ' CStr runs before ValidaNulosCampoA. A DBNull.Value in RegimenFiscal or FacAtrAdquiriente
        ' raises an InvalidCastException here instead of reaching the helper.
        cmdTrans.Parameters.AddWithValue("@Emisor_RegimenFiscal", oProcGenerales.ValidaNulosCampoA(CStr(RegimenFiscal), True))
        cmdTrans.Parameters.AddWithValue("@Emisor_FacAtrAdquiriente", oProcGenerales.ValidaNulosCampoA(CStr(FacAtrAdquiriente), True))


        AbrirConexion(myConexion)
        ' The reader is assigned straight to the return value, and the local rsTrans declared
        ' above is never used.
        RegrabarDatosEmisor40G = cmdTrans.ExecuteReader(CommandBehavior.CloseConnection)


    End Function

    ''' <summary>
    ''' Rewrites the receiver fields keyed by Serie and Folio: number, tax id, name, fiscal address,
    ''' regime and use.
    ''' </summary>
    Function RegrabarDatosReceptor40G(ByVal BDD As String, ByVal SVR As String, ByVal Serie As Object, ByVal Folio As Object, ByVal Numero As Integer, ByVal Rfc As Object, ByVal Nombre As Object, ByVal CodigoPostal As Object, ByVal RegimenFiscal As Object, ByVal UsoCFDI As Object) As OleDb.OleDbDataReader

        RegrabarDatosReceptor40G = Nothing
        Dim rsTrans As OleDb.OleDbDataReader,
        myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection(),
        cmdTrans As OleDb.OleDbCommand = New OleDb.OleDbCommand

        myConexion = Nothing
        cmdTrans = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(myConexion)

        PrepararComandoPA(myConexion, cmdTrans, "sp_RegrabarDatosReceptor40G")
        cmdTrans.Parameters.AddWithValue("@Serie", Serie)
        cmdTrans.Parameters.AddWithValue("@Folio", Folio)
        cmdTrans.Parameters.AddWithValue("@Receptor_numero", oProcGenerales.ValidaNulosCampoN(Numero, True))
        cmdTrans.Parameters.AddWithValue("@Receptor_rfc", oProcGenerales.ValidaNulosCampoA(Rfc, True))
        cmdTrans.Parameters.AddWithValue("@Receptor_nombre", oProcGenerales.ValidaNulosCampoA(Nombre, True))
        ' The argument named CodigoPostal is bound under the label @Receptor_DomicilioFiscal. The
        ' procedure's declared position decides which column it fills.
        cmdTrans.Parameters.AddWithValue("@Receptor_DomicilioFiscal", oProcGenerales.ValidaNulosCampoA(CodigoPostal, True))
        cmdTrans.Parameters.AddWithValue("@Receptor_RegimenFiscal", oProcGenerales.ValidaNulosCampoA(RegimenFiscal, True))
        cmdTrans.Parameters.AddWithValue("@Receptor_UsoCFDI", oProcGenerales.ValidaNulosCampoA(UsoCFDI, True))


        AbrirConexion(myConexion)
        RegrabarDatosReceptor40G = cmdTrans.ExecuteReader(CommandBehavior.CloseConnection)


    End Function

    ''' <summary>
    ''' Rewrites the two tax totals of a voucher keyed by the four-part key rather than by Serie and
    ''' Folio.
    ''' </summary>
    Function RegrabarDatosTotalImpuestos40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long,
                                        ByVal Consecutivo As Integer, ByVal totalImpuestosRetenidos As Decimal, ByVal totalImpuestosTrasladados As Decimal) As OleDb.OleDbDataReader

        Dim rsTrans As OleDb.OleDbDataReader
        Dim myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim cmdTrans As OleDb.OleDbCommand = New OleDb.OleDbCommand

        myConexion = Nothing
        cmdTrans = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(myConexion)

        PrepararComandoPA(myConexion, cmdTrans, "sp_RegrabarDatosTotalImpuestos40")

        cmdTrans.Parameters.AddWithValue("@Almacen", Almacen)
        cmdTrans.Parameters.AddWithValue("@Caja", Caja)
        cmdTrans.Parameters.AddWithValue("@Operacion", Operacion)
        cmdTrans.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ' The withheld total is bound before the transferred total, the same order
        ' RegrabarDatosComprobante40G uses for its own two totals.
        cmdTrans.Parameters.AddWithValue("@totalImpuestosRetenidos", oProcGenerales.ValidaNulosCampoN(totalImpuestosRetenidos))
        cmdTrans.Parameters.AddWithValue("@totalImpuestosTrasladados", oProcGenerales.ValidaNulosCampoN(totalImpuestosTrasladados))

        AbrirConexion(myConexion)
        RegrabarDatosTotalImpuestos40 = cmdTrans.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Rewrites the stamp data keyed by Serie and Folio, unlike GrabarDatosComplementoTFD40, which
    ''' uses the four-part key. CodigoQR is an Object here, not a Byte.
    ''' </summary>
    Function RegrabarDatosComplementoTFD40G(ByVal BDD As String, ByVal SVR As String,
                                        ByVal Serie As Object, ByVal Folio As Object, ByVal Version As String, ByVal UUID As String,
                                        ByVal FechaTimbrado As String,
                                        ByVal RfcProvCertif As String, ByVal Leyenda As String, ByVal SelloCFD As Object, ByVal NoCertificadoSAT As Object,
                                        ByVal SelloSAT As Object, ByVal CodigoQR As Object, ByVal CadenaOriginal As Object) As OleDb.OleDbDataReader
        Dim rsTrans As OleDb.OleDbDataReader
        Dim myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim cmdTrans As OleDb.OleDbCommand = New OleDb.OleDbCommand()

        myConexion = Nothing
        cmdTrans = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(myConexion)

        PrepararComandoPA(myConexion, cmdTrans, "sp_RegrabarDatosComplementoTFD40G")

        cmdTrans.Parameters.AddWithValue("@Serie", Serie)
        cmdTrans.Parameters.AddWithValue("@Folio", Folio)
        ' These calls pass 0 as the second argument, where the Grabar stamp method passes none and
        ' most others pass True.
        cmdTrans.Parameters.AddWithValue("@version", oProcGenerales.ValidaNulosCampoA(Version, 0))
        cmdTrans.Parameters.AddWithValue("@UUID", oProcGenerales.ValidaNulosCampoA(UUID, 0))
        cmdTrans.Parameters.AddWithValue("@FechaTimbrado", oProcGenerales.ValidaNulosCampoA(FechaTimbrado, 0))
        cmdTrans.Parameters.AddWithValue("@RfcProvCertif", oProcGenerales.ValidaNulosCampoA(RfcProvCertif, 0))
        cmdTrans.Parameters.AddWithValue("@Leyenda", oProcGenerales.ValidaNulosCampoA(Leyenda, 0))
        cmdTrans.Parameters.AddWithValue("@selloCFD", oProcGenerales.ValidaNulosCampoA(SelloCFD, 0))
        cmdTrans.Parameters.AddWithValue("@noCertificadoSAT", oProcGenerales.ValidaNulosCampoA(NoCertificadoSAT, 0))
        cmdTrans.Parameters.AddWithValue("@selloSAT", oProcGenerales.ValidaNulosCampoA(SelloSAT, 0))
        ' Because CodigoQR is an Object, AddWithValue types it from the runtime value. A Byte()
        ' goes as VarBinary, while a single Byte goes as UnsignedTinyInt.
        cmdTrans.Parameters.AddWithValue("@CodigoQR", CodigoQR)
        cmdTrans.Parameters.AddWithValue("@CadenaOriginal", oProcGenerales.ValidaNulosCampoA(CadenaOriginal, 0))

        AbrirConexion(myConexion)
        RegrabarDatosComplementoTFD40G = cmdTrans.ExecuteReader(CommandBehavior.CloseConnection)


    End Function

    ''' <summary>
    ''' Rewrites a concept by the four-part key, binding eleven values that end with the two amounts
    ''' IR_importe and IT_importe.
    ''' </summary>
    Function RegrabarDatosConceptos40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long,
                                        ByVal Consecutivo As Integer, ByVal cantidad As Decimal,
                                        ByVal unidad As Object, ByVal noIdentificacion As Object, ByVal descripcion As Object, ByVal valorUnitario As Decimal, ByVal Importe As Decimal,
                                        ByVal cuentaPredial As Object, ByVal IR_Importe As Decimal, ByVal IT_Importe As Decimal) As OleDb.OleDbDataReader

        Dim rsTrans As OleDb.OleDbDataReader
        Dim myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim cmdTrans As OleDb.OleDbCommand = New OleDb.OleDbCommand()

        myConexion = Nothing
        cmdTrans = Nothing

        gBDD = BDD
        gSVR = SVR

        PrepararConexion(myConexion)

        PrepararComandoPA(myConexion, cmdTrans, "sp_RegrabarDatosConceptos40")

        cmdTrans.Parameters.AddWithValue("@Almacen", Almacen)
        cmdTrans.Parameters.AddWithValue("@Caja", Caja)
        cmdTrans.Parameters.AddWithValue("@Operacion", Operacion)
        cmdTrans.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        cmdTrans.Parameters.AddWithValue("@cantidad", oProcGenerales.ValidaNulosCampoN(cantidad))
        cmdTrans.Parameters.AddWithValue("@unidad", oProcGenerales.ValidaNulosCampoA(unidad, True))
        cmdTrans.Parameters.AddWithValue("@noIdentificacion", oProcGenerales.ValidaNulosCampoA(noIdentificacion, True))
        cmdTrans.Parameters.AddWithValue("@descripcion", oProcGenerales.ValidaNulosCampoA(descripcion, True))
        cmdTrans.Parameters.AddWithValue("@valorUnitario", oProcGenerales.ValidaNulosCampoN(valorUnitario))
        cmdTrans.Parameters.AddWithValue("@importe", oProcGenerales.ValidaNulosCampoN(Importe))
        cmdTrans.Parameters.AddWithValue("@cuentaPredial", oProcGenerales.ValidaNulosCampoA(cuentaPredial, True))
        ' IR_importe and IT_importe come last, after cuentaPredial. Any new field must be added
        ' where the procedure declares it, not simply at the end.
        cmdTrans.Parameters.AddWithValue("@IR_importe", oProcGenerales.ValidaNulosCampoN(IR_Importe))
        cmdTrans.Parameters.AddWithValue("@IT_importe", oProcGenerales.ValidaNulosCampoN(IT_Importe))

        AbrirConexion(myConexion)
        RegrabarDatosConceptos40 = cmdTrans.ExecuteReader(CommandBehavior.CloseConnection)


    End Function

    ''' <summary>
    ''' Rewrites a concept's customs entry. It binds eight parameters: the four-part key,
    ''' SecuenciaIA and three flagged text fields.
    ''' </summary>
    Function RegrabarDatosInformacionAduanera40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long,
                                        ByVal Consecutivo As Integer, ByVal SecuenciaIA As Integer, ByVal IANumero As Object, ByVal IAFecha As Object, ByVal IAAduana As Object,
                                        ByVal valorUnitario As Decimal, ByVal Importe As Decimal,
                                        ByVal cuentaPredial As Object, ByVal IR_Importe As Decimal, ByVal IT_Importe As Decimal) As OleDb.OleDbDataReader
        Dim rsTrans As OleDb.OleDbDataReader
        Dim myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim cmdTrans As OleDb.OleDbCommand = New OleDb.OleDbCommand()

        myConexion = Nothing
        cmdTrans = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(myConexion)

        PrepararComandoPA(myConexion, cmdTrans, "sp_RegrabarDatosInformacionAduanera40")
        cmdTrans.Parameters.AddWithValue("@Almacen", Almacen)
        cmdTrans.Parameters.AddWithValue("@Caja", Caja)
        cmdTrans.Parameters.AddWithValue("@Operacion", Operacion)
        cmdTrans.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ' SecuenciaIA is the fifth value, the same position it holds in
        ' ConsultaDatosInformacionAduanera40XACOSS, so a row read there can be rewritten with the
        ' same keys.
        cmdTrans.Parameters.AddWithValue("@SecuenciaIA", SecuenciaIA)


        cmdTrans.Parameters.AddWithValue("@IANumero", oProcGenerales.ValidaNulosCampoA(IANumero, True))
        cmdTrans.Parameters.AddWithValue("@IAFecha", oProcGenerales.ValidaNulosCampoA(IAFecha, True))
        cmdTrans.Parameters.AddWithValue("@IAAduana", oProcGenerales.ValidaNulosCampoA(IAAduana, True))

        AbrirConexion(myConexion)
        RegrabarDatosInformacionAduanera40 = cmdTrans.ExecuteReader(CommandBehavior.CloseConnection)


    End Function

    ''' <summary>
    ''' Rewrites one part by the four-part key plus SecuenciaP, with the same six part fields in the
    ''' same order as step four of TSGrabarFactura40.
    ''' </summary>
    Function RegrabarDatosParte40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long,
                                        ByVal Consecutivo As Integer, ByVal SecuenciaP As Integer, ByVal PCantidad As Decimal,
                                          ByVal PUnidad As Object, ByVal PNoIdentificacion As Object, ByVal PDescripcion As Object, ByVal PValorUnitario As Decimal, ByVal PImporte As Decimal) As OleDb.OleDbDataReader

        Dim rsTrans As OleDb.OleDbDataReader
        Dim myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim cmdTrans As OleDb.OleDbCommand = New OleDb.OleDbCommand()

        myConexion = Nothing
        cmdTrans = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(myConexion)

        PrepararComandoPA(myConexion, cmdTrans, "sp_RegrabarDatosParte40")
        cmdTrans.Parameters.AddWithValue("@Almacen", Almacen)
        cmdTrans.Parameters.AddWithValue("@Caja", Caja)
        cmdTrans.Parameters.AddWithValue("@Operacion", Operacion)
        cmdTrans.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ' SecuenciaP is followed by quantity, unit, identifier, description, unit value and
        ' amount, and that order is fixed by position.
        cmdTrans.Parameters.AddWithValue("@SecuenciaP", SecuenciaP)
        cmdTrans.Parameters.AddWithValue("@PCantidad", oProcGenerales.ValidaNulosCampoN(PCantidad))
        cmdTrans.Parameters.AddWithValue("@PUnidad", oProcGenerales.ValidaNulosCampoA(PUnidad, True))
        cmdTrans.Parameters.AddWithValue("@PNoIdentificacion", oProcGenerales.ValidaNulosCampoA(PNoIdentificacion, True))
        cmdTrans.Parameters.AddWithValue("@PDescripcion", oProcGenerales.ValidaNulosCampoA(PDescripcion, True))
        cmdTrans.Parameters.AddWithValue("@PValorUnitario", oProcGenerales.ValidaNulosCampoN(PValorUnitario))
        cmdTrans.Parameters.AddWithValue("@PImporte", oProcGenerales.ValidaNulosCampoN(PImporte))

        AbrirConexion(myConexion)
        RegrabarDatosParte40 = cmdTrans.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Rewrites a part's customs entry with six keys, SecuenciaP before SecuenciaIA, then the three
    ''' text fields. It binds nine values in total.
    ''' </summary>
    Function RegrabarDatosPInformacionAduanera40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long,
                                        ByVal Consecutivo As Integer, ByVal SecuenciaP As Integer, ByVal SecuenciaIA As Integer,
                                        ByVal IANumero As Object, ByVal IAFecha As Object, ByVal IAAduana As Object, ByVal valorUnitario As Decimal, ByVal Importe As Decimal,
                                        ByVal cuentaPredial As Object, ByVal IR_Importe As Decimal, ByVal IT_Importe As Decimal) As OleDb.OleDbDataReader

        Dim rsTrans As OleDb.OleDbDataReader
        Dim myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim cmdTrans As OleDb.OleDbCommand = New OleDb.OleDbCommand()

        myConexion = Nothing
        cmdTrans = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(myConexion)

        PrepararComandoPA(myConexion, cmdTrans, "sp_RegrabarDatosPInformacionAduanera40")
        cmdTrans.Parameters.AddWithValue("@Almacen", Almacen)
        cmdTrans.Parameters.AddWithValue("@Caja", Caja)
        cmdTrans.Parameters.AddWithValue("@Operacion", Operacion)
        cmdTrans.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ' The part sequence is bound before the customs sequence, the same order the matching
        ' lookup and the transactional step use.
        cmdTrans.Parameters.AddWithValue("@SecuenciaP", SecuenciaP)
        cmdTrans.Parameters.AddWithValue("@SecuenciaIA", SecuenciaIA)
        cmdTrans.Parameters.AddWithValue("@IANumero", oProcGenerales.ValidaNulosCampoA(IANumero, True))
        cmdTrans.Parameters.AddWithValue("@IAFecha", oProcGenerales.ValidaNulosCampoA(IAFecha, True))
        cmdTrans.Parameters.AddWithValue("@IAAduana", oProcGenerales.ValidaNulosCampoA(IAAduana, True))

        AbrirConexion(myConexion)
        RegrabarDatosPInformacionAduanera40 = cmdTrans.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Rewrites one tax row keyed by the four-part key, Secuencia and SecuenciaRT, then type, tax,
    ''' rate and amount.
    ''' </summary>
    Function RegrabarDatosImpuestosRT40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long,
                                        ByVal Consecutivo As Integer, ByVal Secuencia As Integer, ByVal SecuenciaRT As Integer, ByVal TipoDeImpuesto As String,
                                        ByVal impuesto As Object, ByVal tasa As Decimal, ByVal importe As Decimal) As OleDb.OleDbDataReader
        Dim rsTrans As OleDb.OleDbDataReader
        Dim myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim cmdTrans As OleDb.OleDbCommand = New OleDb.OleDbCommand()

        myConexion = Nothing
        cmdTrans = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(myConexion)

        PrepararComandoPA(myConexion, cmdTrans, "sp_RegrabarDatosImpuestosRT40")
        cmdTrans.Parameters.AddWithValue("@Almacen", Almacen)
        cmdTrans.Parameters.AddWithValue("@Caja", Caja)
        cmdTrans.Parameters.AddWithValue("@Operacion", Operacion)
        cmdTrans.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ' @Secuencia picks the concept and @SecuenciaRT the tax row within it, the same pairing as
        ' step six of TSGrabarFactura40.
        cmdTrans.Parameters.AddWithValue("@Secuencia", Secuencia)
        cmdTrans.Parameters.AddWithValue("@SecuenciaRT", SecuenciaRT)
        cmdTrans.Parameters.AddWithValue("@TipoDeImpuesto", TipoDeImpuesto)
        cmdTrans.Parameters.AddWithValue("@impuesto", oProcGenerales.ValidaNulosCampoA(impuesto, True))
        cmdTrans.Parameters.AddWithValue("@tasa", oProcGenerales.ValidaNulosCampoN(tasa))
        ' The amount passes True to ValidaNulosCampoN while the rate does not, mirroring the
        ' transactional tax step.
        cmdTrans.Parameters.AddWithValue("@importe", oProcGenerales.ValidaNulosCampoN(importe, True))

        AbrirConexion(myConexion)
        RegrabarDatosImpuestosRT40 = cmdTrans.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

    ''' <summary>
    ''' Rewrites the addenda text of one voucher keyed by the four-part key.
    ''' </summary>
    Function RegrabarDatosAdenda40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long,
                                        ByVal Consecutivo As Integer, ByVal Adenda As Object) As OleDb.OleDbDataReader
        Dim rsTrans As OleDb.OleDbDataReader
        Dim myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim cmdTrans As OleDb.OleDbCommand = New OleDb.OleDbCommand()

        myConexion = Nothing
        cmdTrans = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(myConexion)

        PrepararComandoPA(myConexion, cmdTrans, "sp_RegrabarDatosAdenda40")

        cmdTrans.Parameters.AddWithValue("@Almacen", Almacen)
        cmdTrans.Parameters.AddWithValue("@Caja", Caja)
        cmdTrans.Parameters.AddWithValue("@Operacion", Operacion)
        cmdTrans.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ' Adenda passes through the flagged text helper, the same as in GrabarDatosAdenda40.
        cmdTrans.Parameters.AddWithValue("@Adenda", oProcGenerales.ValidaNulosCampoA(Adenda, True))


        AbrirConexion(myConexion)
        RegrabarDatosAdenda40 = cmdTrans.ExecuteReader(CommandBehavior.CloseConnection)

    End Function


    ''' <summary>
    ''' Rewrites the stored XML of one voucher keyed by the four-part key. It is the last method in
    ''' the class.
    ''' </summary>
    Function RegrabarDatosXML40(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Caja As Integer, ByVal Operacion As Long,
                                        ByVal Consecutivo As Integer, ByVal XML As Object) As OleDb.OleDbDataReader
        Dim rsTrans As OleDb.OleDbDataReader,
        myConexion As OleDb.OleDbConnection = New OleDb.OleDbConnection(),
        cmdTrans As OleDb.OleDbCommand = New OleDb.OleDbCommand()

        myConexion = Nothing
        cmdTrans = Nothing

        gBDD = BDD
        gSVR = SVR
        PrepararConexion(myConexion)

        PrepararComandoPA(myConexion, cmdTrans, "sp_RegrabarDatosXML40")

        cmdTrans.Parameters.AddWithValue("@Almacen", Almacen)
        cmdTrans.Parameters.AddWithValue("@Caja", Caja)
        cmdTrans.Parameters.AddWithValue("@Operacion", Operacion)
        cmdTrans.Parameters.AddWithValue("@Consecutivo", Consecutivo)
        ' XML is bound untouched as an Object, so its database type follows the caller's value,
        ' just as in GrabarDatosXML40.
        cmdTrans.Parameters.AddWithValue("@XML", XML)


        AbrirConexion(myConexion)
        ' The reader goes straight to the return value, and the caller closing it also closes the
        ' connection.
        RegrabarDatosXML40 = cmdTrans.ExecuteReader(CommandBehavior.CloseConnection)

    End Function

End Class
End Namespace

' Runs reporting stored procedures for cash flow, purchases and sales, and hands back a live
' OleDbDataReader over each result. Every method follows the same sequence: store BDD and SVR in
' the module-wide gBDD and gSVR, build a fresh connection with PrepararConexion, bind a
' stored-procedure command to it with PrepararComandoPA, add the parameters, open with
' AbrirConexion and execute through EjecutarLector. Because the reader keeps the connection alive,
' each caller owns the returned reader and must close it to release the connection.
Imports System.Data.OleDb
Namespace clsAVI7N
Public Class clsRptsVentas
    ''' <summary>
    ''' Sends twelve values to sp_ReporteFlujoDeEfectivo exactly as received; which period fields,
    ''' ranking fields or totals mode the procedure actually reads is decided inside the procedure,
    ''' not here.
    ''' </summary>
    Public Function ReporteFlujoDeEfectivo(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal TipoDeSeleccion As Integer, ByVal TipoDePeriodo As Integer, ByVal Periodo As Integer, ByVal Año As Integer, ByVal FechaInicio As Object, ByVal FechaTermino As Object, ByVal SoloLosPrimeros As Integer, ByVal Primeros As Integer, ByVal Orden As Object, ByVal Direccion As Object, ByVal Concentrado As Integer) As OleDbDataReader
        Dim Conexion As OleDbConnection = New OleDbConnection()
        Dim Comando As OleDbCommand = New OleDbCommand()
        ' gSVR and gBDD are module-level fields shared by every caller in the namespace, and each
        ' call overwrites them before the connection is built.
        gSVR = SVR
        gBDD = BDD
        ' PrepararConexion must run before PrepararComandoPA, because the command is bound to
        ' whatever object Conexion holds at the moment it is created; swapping the two calls would
        ' bind the command to the earlier connection object instead of the one that gets opened.
        Call PrepararConexion(Conexion)
        Call PrepararComandoPA(Conexion, Comando, "sp_ReporteFlujoDeEfectivo")
        ' OleDb binds stored-procedure parameters by position, not by name, so these AddWithValue
        ' calls must stay in the same order as the parameters declared by the procedure; the @
        ' names act only as labels.
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@TipoDeSeleccion", TipoDeSeleccion)
        Comando.Parameters.AddWithValue("@TipoDePeriodo", TipoDePeriodo)
        Comando.Parameters.AddWithValue("@Periodo", Periodo)
        Comando.Parameters.AddWithValue("@Año", Año)
        ' FechaInicio and FechaTermino are typed Object, so AddWithValue chooses the parameter's
        ' OleDbType from the runtime type of whatever the caller passes, such as a Date or a
        ' String.
        Comando.Parameters.AddWithValue("@FechaInicio", FechaInicio)
        Comando.Parameters.AddWithValue("@FechaTermino", FechaTermino)
        Comando.Parameters.AddWithValue("@SoloLosPrimeros", SoloLosPrimeros)
        Comando.Parameters.AddWithValue("@Primeros", Primeros)
        ' Orden and Direccion are also Object, so their OleDb type likewise follows the value the
        ' caller supplies.
        Comando.Parameters.AddWithValue("@Orden", Orden)
        Comando.Parameters.AddWithValue("@Direccion", Direccion)
        Comando.Parameters.AddWithValue("@Concentrado", Concentrado)
        ' The connection is opened only after the command is fully built; AbrirConexion closes it
        ' first if it is already open or busy.
        Call AbrirConexion(Conexion)
        Dim mDataReader As OleDbDataReader
        ' From this point the connection's lifetime belongs to the returned reader, so the method
        ' itself never closes it on success.
        mDataReader = EjecutarLector(Conexion, Comando)
        ReporteFlujoDeEfectivo = mDataReader
    End Function
    ''' <summary>
    ''' Takes the same twelve parameters in the same order and follows the same flow as
    ''' ReporteFlujoDeEfectivo; only the procedure called, sp_ReporteFlujoDeEfectivoIngresos, is
    ''' different.
    ''' </summary>
    Public Function ReporteFlujoDeEfectivoIngresos(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal TipoDeSeleccion As Integer, ByVal TipoDePeriodo As Integer, ByVal Periodo As Integer, ByVal Año As Integer, ByVal FechaInicio As Object, ByVal FechaTermino As Object, ByVal SoloLosPrimeros As Integer, ByVal Primeros As Integer, ByVal Orden As Object, ByVal Direccion As Object, ByVal Concentrado As Integer) As OleDbDataReader
        Dim Conexion As OleDbConnection = New OleDbConnection()
        Dim Comando As OleDbCommand = New OleDbCommand()
        gSVR = SVR
        gBDD = BDD
        Call PrepararConexion(Conexion)
        Call PrepararComandoPA(Conexion, Comando, "sp_ReporteFlujoDeEfectivoIngresos")
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@TipoDeSeleccion", TipoDeSeleccion)
        Comando.Parameters.AddWithValue("@TipoDePeriodo", TipoDePeriodo)
        Comando.Parameters.AddWithValue("@Periodo", Periodo)
        Comando.Parameters.AddWithValue("@Año", Año)
        Comando.Parameters.AddWithValue("@FechaInicio", FechaInicio)
        Comando.Parameters.AddWithValue("@FechaTermino", FechaTermino)
        Comando.Parameters.AddWithValue("@SoloLosPrimeros", SoloLosPrimeros)
        Comando.Parameters.AddWithValue("@Primeros", Primeros)
        Comando.Parameters.AddWithValue("@Orden", Orden)
        Comando.Parameters.AddWithValue("@Direccion", Direccion)
        Comando.Parameters.AddWithValue("@Concentrado", Concentrado)
        Call AbrirConexion(Conexion)
        Dim mDataReader As OleDbDataReader
        mDataReader = EjecutarLector(Conexion, Comando)
        ReporteFlujoDeEfectivoIngresos = mDataReader
    End Function

    ''' <summary>
    ''' Calls sp_ReporteFlujoDeEfectivoE12, whose name does not match the method name, so searching
    ''' for one will not find the other; the parameter list and order are identical to the other
    ''' cash-flow reports.
    ''' </summary>
    Public Function ReporteFlujoDeEfectivoEgresos12(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal TipoDeSeleccion As Integer, ByVal TipoDePeriodo As Integer, ByVal Periodo As Integer, ByVal Año As Integer, ByVal FechaInicio As Object, ByVal FechaTermino As Object, ByVal SoloLosPrimeros As Integer, ByVal Primeros As Integer, ByVal Orden As Object, ByVal Direccion As Object, ByVal Concentrado As Integer) As OleDbDataReader
        Dim Conexion As OleDbConnection = New OleDbConnection()
        Dim Comando As OleDbCommand = New OleDbCommand()
        gSVR = SVR
        gBDD = BDD
        Call PrepararConexion(Conexion)
        Call PrepararComandoPA(Conexion, Comando, "sp_ReporteFlujoDeEfectivoE12")
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@TipoDeSeleccion", TipoDeSeleccion)
        Comando.Parameters.AddWithValue("@TipoDePeriodo", TipoDePeriodo)
        Comando.Parameters.AddWithValue("@Periodo", Periodo)
        Comando.Parameters.AddWithValue("@Año", Año)
        Comando.Parameters.AddWithValue("@FechaInicio", FechaInicio)
        Comando.Parameters.AddWithValue("@FechaTermino", FechaTermino)
        Comando.Parameters.AddWithValue("@SoloLosPrimeros", SoloLosPrimeros)
        Comando.Parameters.AddWithValue("@Primeros", Primeros)
        Comando.Parameters.AddWithValue("@Orden", Orden)
        Comando.Parameters.AddWithValue("@Direccion", Direccion)
        Comando.Parameters.AddWithValue("@Concentrado", Concentrado)
        Call AbrirConexion(Conexion)
        Dim mDataReader As OleDbDataReader
        mDataReader = EjecutarLector(Conexion, Comando)
        ReporteFlujoDeEfectivoEgresos12 = mDataReader
    End Function

    ''' <summary>
    ''' Calls sp_ReporteFlujoDeEfectivoE14 with the same twelve positional parameters as
    ''' ReporteFlujoDeEfectivoEgresos12, so any change to one parameter list has to be mirrored in
    ''' the other methods and procedures.
    ''' </summary>
    Public Function ReporteFlujoDeEfectivoEgresos14(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal TipoDeSeleccion As Integer, ByVal TipoDePeriodo As Integer, ByVal Periodo As Integer, ByVal Año As Integer, ByVal FechaInicio As Object, ByVal FechaTermino As Object, ByVal SoloLosPrimeros As Integer, ByVal Primeros As Integer, ByVal Orden As Object, ByVal Direccion As Object, ByVal Concentrado As Integer) As OleDbDataReader
        Dim Conexion As OleDbConnection = New OleDbConnection()
        Dim Comando As OleDbCommand = New OleDbCommand()
        gSVR = SVR
        gBDD = BDD
        Call PrepararConexion(Conexion)
        Call PrepararComandoPA(Conexion, Comando, "sp_ReporteFlujoDeEfectivoE14")
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@TipoDeSeleccion", TipoDeSeleccion)
        Comando.Parameters.AddWithValue("@TipoDePeriodo", TipoDePeriodo)
        Comando.Parameters.AddWithValue("@Periodo", Periodo)
        Comando.Parameters.AddWithValue("@Año", Año)
        Comando.Parameters.AddWithValue("@FechaInicio", FechaInicio)
        Comando.Parameters.AddWithValue("@FechaTermino", FechaTermino)
        Comando.Parameters.AddWithValue("@SoloLosPrimeros", SoloLosPrimeros)
        Comando.Parameters.AddWithValue("@Primeros", Primeros)
        Comando.Parameters.AddWithValue("@Orden", Orden)
        Comando.Parameters.AddWithValue("@Direccion", Direccion)
        Comando.Parameters.AddWithValue("@Concentrado", Concentrado)
        Call AbrirConexion(Conexion)
        Dim mDataReader As OleDbDataReader
        mDataReader = EjecutarLector(Conexion, Comando)
        ReporteFlujoDeEfectivoEgresos14 = mDataReader
    End Function

    ''' <summary>
    ''' Passes only the first seven filter values used by the cash-flow reports, with no
    ''' SoloLosPrimeros, Primeros, Orden, Direccion or Concentrado, so sp_ReporteDeCompras must
    ''' declare exactly these seven parameters, in this order.
    ''' </summary>
    Public Function ReporteDeCompras(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal TipoDeSeleccion As Integer, ByVal TipoDePeriodo As Integer, ByVal Periodo As Integer, ByVal Año As Integer, ByVal FechaInicio As Object, ByVal FechaTermino As Object) As OleDbDataReader
        Dim Conexion As OleDbConnection = New OleDbConnection()
        Dim Comando As OleDbCommand = New OleDbCommand()
        gSVR = SVR
        gBDD = BDD
        Call PrepararConexion(Conexion)
        Call PrepararComandoPA(Conexion, Comando, "sp_ReporteDeCompras")
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@TipoDeSeleccion", TipoDeSeleccion)
        Comando.Parameters.AddWithValue("@TipoDePeriodo", TipoDePeriodo)
        Comando.Parameters.AddWithValue("@Periodo", Periodo)
        Comando.Parameters.AddWithValue("@Año", Año)
        Comando.Parameters.AddWithValue("@FechaInicio", FechaInicio)
        Comando.Parameters.AddWithValue("@FechaTermino", FechaTermino)
        Call AbrirConexion(Conexion)
        Dim mDataReader As OleDbDataReader
        mDataReader = EjecutarLector(Conexion, Comando)
        ReporteDeCompras = mDataReader
    End Function

    ''' <summary>
    ''' Uses the same twelve-parameter layout as the cash-flow reports, unlike ReporteDeCompras,
    ''' which stops after FechaTermino.
    ''' </summary>
    Public Function ReporteGeneralDeCompras(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal TipoDeSeleccion As Integer, ByVal TipoDePeriodo As Integer, ByVal Periodo As Integer, ByVal Año As Integer, ByVal FechaInicio As Object, ByVal FechaTermino As Object, ByVal SoloLosPrimeros As Integer, ByVal Primeros As Integer, ByVal Orden As Object, ByVal Direccion As Object, ByVal Concentrado As Integer) As OleDbDataReader
        Dim Conexion As OleDbConnection = New OleDbConnection()
        Dim Comando As OleDbCommand = New OleDbCommand()
        gSVR = SVR
        gBDD = BDD
        Call PrepararConexion(Conexion)
        Call PrepararComandoPA(Conexion, Comando, "sp_ReporteGeneralDeCompras")
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@TipoDeSeleccion", TipoDeSeleccion)
        Comando.Parameters.AddWithValue("@TipoDePeriodo", TipoDePeriodo)
        Comando.Parameters.AddWithValue("@Periodo", Periodo)
        Comando.Parameters.AddWithValue("@Año", Año)
        Comando.Parameters.AddWithValue("@FechaInicio", FechaInicio)
        Comando.Parameters.AddWithValue("@FechaTermino", FechaTermino)
        Comando.Parameters.AddWithValue("@SoloLosPrimeros", SoloLosPrimeros)
        Comando.Parameters.AddWithValue("@Primeros", Primeros)
        Comando.Parameters.AddWithValue("@Orden", Orden)
        Comando.Parameters.AddWithValue("@Direccion", Direccion)
        Comando.Parameters.AddWithValue("@Concentrado", Concentrado)
        Call AbrirConexion(Conexion)
        Dim mDataReader As OleDbDataReader
        mDataReader = EjecutarLector(Conexion, Comando)
        ReporteGeneralDeCompras = mDataReader
    End Function

    ''' <summary>
    ''' Passes twenty values in this order: the product filters first, then the period fields, then
    ''' the comparison fields, then the ranking fields. Unlike the cash-flow and general purchase
    ''' reports, it has no Concentrado.
    ''' </summary>
    Public Function ReporteGeneralDeVentas(ByVal BDD As String, ByVal SVR As String, ByVal Almacen As Integer, ByVal Departamento As Integer, ByVal Familia As Integer, ByVal Marca As Integer, ByVal Talla As Integer, ByVal Color As Integer, ByVal Modelo As Object, ByVal TipoDeSeleccion As Integer, ByVal TipoDePeriodo As Integer, ByVal Periodo As Integer, ByVal Año As Integer, ByVal FechaInicio As Object, ByVal FechaTermino As Object, ByVal CompararPeriodo As Integer, ByVal PeriodoAComparar As Object, ByVal AñoAComparar As Integer, ByVal SoloLosPrimeros As Integer, ByVal Primeros As Integer, ByVal Orden As Object, ByVal Direccion As Object) As OleDbDataReader
        Dim Conexion As OleDbConnection = New OleDbConnection()
        Dim Comando As OleDbCommand = New OleDbCommand()
        gSVR = SVR
        gBDD = BDD
        Call PrepararConexion(Conexion)
        Call PrepararComandoPA(Conexion, Comando, "sp_ReporteGeneralDeVentas")
        Comando.Parameters.AddWithValue("@Almacen", Almacen)
        Comando.Parameters.AddWithValue("@Departamento", Departamento)
        Comando.Parameters.AddWithValue("@Familia", Familia)
        Comando.Parameters.AddWithValue("@Marca", Marca)
        Comando.Parameters.AddWithValue("@Talla", Talla)
        Comando.Parameters.AddWithValue("@Color", Color)
        ' Modelo is an Object while the other product filters are Integer, so its OleDb type
        ' depends on the runtime value the caller supplies.
        Comando.Parameters.AddWithValue("@Modelo", Modelo)
        Comando.Parameters.AddWithValue("@TipoDeSeleccion", TipoDeSeleccion)
        Comando.Parameters.AddWithValue("@TipoDePeriodo", TipoDePeriodo)
        Comando.Parameters.AddWithValue("@Periodo", Periodo)
        Comando.Parameters.AddWithValue("@Año", Año)
        Comando.Parameters.AddWithValue("@FechaInicio", FechaInicio)
        Comando.Parameters.AddWithValue("@FechaTermino", FechaTermino)
        ' Because binding is positional, a parameter inserted or removed here shifts every later
        ' value into the wrong slot; for example, dropping @Modelo would send TipoDeSeleccion into
        ' the procedure's seventh parameter and leave the last one without a value.
        Comando.Parameters.AddWithValue("@CompararPeriodo", CompararPeriodo)
        ' PeriodoAComparar is Object while AñoAComparar is Integer, so only the period's type
        ' varies with the caller's input.
        Comando.Parameters.AddWithValue("@PeriodoAComparar", PeriodoAComparar)
        Comando.Parameters.AddWithValue("@AñoAComparar", AñoAComparar)
        Comando.Parameters.AddWithValue("@SoloLosPrimeros", SoloLosPrimeros)
        Comando.Parameters.AddWithValue("@Primeros", Primeros)
        Comando.Parameters.AddWithValue("@Orden", Orden)
        Comando.Parameters.AddWithValue("@Direccion", Direccion)
        Call AbrirConexion(Conexion)
        Dim mDataReader As OleDbDataReader
        ' The caller receives an open reader over sp_ReporteGeneralDeVentas and must close it,
        ' which also closes this connection.
        mDataReader = EjecutarLector(Conexion, Comando)
        ReporteGeneralDeVentas = mDataReader
    End Function
End Class
End Namespace

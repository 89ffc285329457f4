Imports System.Data.OleDb
'REPORTE DE FLUJO DE EFECTIVO 2013
Namespace clsAVI7N
''' <summary>
''' Runs the cash-flow and sales report stored procedures and returns each one's OleDbDataReader
''' unread. The four cash-flow methods share one signature of twelve procedure parameters and differ
''' only in the procedure they name. The two sales methods add item, client and product filters, and
''' the general sales one also adds a second period to compare against. Each method stores SVR and
''' BDD in the shared gSVR and gBDD, gets its connection and stored-procedure command from
''' PrepararConexion and PrepararComandoPA, adds its parameters in positional order, opens through
''' AbrirConexion and executes, leaving the reader for the caller to close.
''' </summary>
Public Class clsRptsVentas
    ''' <summary>
    ''' Its parameter list matches ReporteGeneralDeCompras in clsRptsCompras name for name and in
    ''' order, so a form can pass the same period, ranking and Concentrado values to either.
    ''' </summary>
    Public Function ReporteFlujoDeEfectivo(ByVal BDD As String, _
                                            ByVal SVR As String, _
                                            ByVal Almacen As Integer, _
                                            ByVal TipoDeSeleccion As Integer, _
                                            ByVal TipoDePeriodo As Integer, _
                                            ByVal Periodo As Integer, _
                                            ByVal Año As Integer, _
                                            ByVal FechaInicio As Object, _
                                            ByVal FechaTermino As Object, _
                                            ByVal SoloLosPrimeros As Integer, _
                                            ByVal Primeros As Integer, _
                                            ByVal Orden As Object, _
                                            ByVal Direccion As Object, _
                                            ByVal Concentrado As Integer) As OleDbDataReader

        Dim cn As New OleDbConnection

        Dim cmd As New OleDbCommand

        ' These are set before PrepararConexion runs. Because the fields are shared, a second
        ' report call overwrites the server and database the first one wrote.
        gSVR = SVR
        gBDD = BDD

        PrepararConexion(cn)
        PrepararComandoPA(cn, cmd, "sp_ReporteFlujoDeEfectivo")
        ' OLE DB ignores these names when binding and goes by position, so the twelve AddWithValue
        ' calls, Almacen first and Concentrado last, must follow the procedure's declared order.
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        cmd.Parameters.AddWithValue("@TipoDeSeleccion", TipoDeSeleccion)
        cmd.Parameters.AddWithValue("@TipoDePeriodo", TipoDePeriodo)
        cmd.Parameters.AddWithValue("@Periodo", Periodo)
        cmd.Parameters.AddWithValue("@Año", Año)
        cmd.Parameters.AddWithValue("@FechaInicio", FechaInicio)
        cmd.Parameters.AddWithValue("@FechaTermino", FechaTermino)
        cmd.Parameters.AddWithValue("@SoloLosPrimeros", SoloLosPrimeros)
        cmd.Parameters.AddWithValue("@Primeros", Primeros)
        ' Orden and Direccion are Object, so AddWithValue picks their OLE DB type on each call: a
        ' String value becomes a character parameter, and DBNull.Value is sent as NULL.
        cmd.Parameters.AddWithValue("@Orden", Orden)
        cmd.Parameters.AddWithValue("@Direccion", Direccion)
        cmd.Parameters.AddWithValue("@Concentrado", Concentrado)

        AbrirConexion(cn)

        ' The reader is returned before any row is read, and this method keeps no reference to it
        ' or to cmd, so closing it falls to the caller.
        Return EjecutarLector(cn, cmd)
    End Function
    'ReporteFlujoDeEfectivo

    Public Function ReporteFlujoDeEfectivoIngresos(ByVal BDD As String, _
                                               ByVal SVR As String, _
                                               ByVal Almacen As Integer, _
                                               ByVal TipoDeSeleccion As Integer, _
                                               ByVal TipoDePeriodo As Integer, _
                                               ByVal Periodo As Integer, _
                                               ByVal Año As Integer, _
                                               ByVal FechaInicio As Object, _
                                               ByVal FechaTermino As Object, _
                                               ByVal SoloLosPrimeros As Integer, _
                                               ByVal Primeros As Integer, _
                                               ByVal Orden As Object, _
                                               ByVal Direccion As Object, _
                                               ByVal Concentrado As Integer) As OleDbDataReader

        Dim cn As New OleDbConnection

        Dim cmd As New OleDbCommand

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(cn)
        ' This method is the same as ReporteFlujoDeEfectivo except for the procedure name, so the
        ' caller chooses which cash-flow result set it gets only by which method it calls.
        PrepararComandoPA(cn, cmd, "sp_ReporteFlujoDeEfectivoIngresos")
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        cmd.Parameters.AddWithValue("@TipoDeSeleccion", TipoDeSeleccion)
        cmd.Parameters.AddWithValue("@TipoDePeriodo", TipoDePeriodo)
        cmd.Parameters.AddWithValue("@Periodo", Periodo)
        cmd.Parameters.AddWithValue("@Año", Año)
        cmd.Parameters.AddWithValue("@FechaInicio", FechaInicio)
        cmd.Parameters.AddWithValue("@FechaTermino", FechaTermino)
        cmd.Parameters.AddWithValue("@SoloLosPrimeros", SoloLosPrimeros)
        cmd.Parameters.AddWithValue("@Primeros", Primeros)
        cmd.Parameters.AddWithValue("@Orden", Orden)
        cmd.Parameters.AddWithValue("@Direccion", Direccion)
        ' Concentrado is the twelfth value sent. If any earlier AddWithValue line were removed, it
        ' would bind to the eleventh slot, where the procedure expects Direccion, because names
        ' play no part in OLE DB binding.
        cmd.Parameters.AddWithValue("@Concentrado", Concentrado)

        AbrirConexion(cn)

        Return EjecutarLector(cn, cmd)
    End Function
    'ReporteFlujoDeEfectivoIngresos
    Public Function ReporteFlujoDeEfectivoEgresos12(ByVal BDD As String, _
                                               ByVal SVR As String, _
                                               ByVal Almacen As Integer, _
                                               ByVal TipoDeSeleccion As Integer, _
                                               ByVal TipoDePeriodo As Integer, _
                                               ByVal Periodo As Integer, _
                                               ByVal Año As Integer, _
                                               ByVal FechaInicio As Object, _
                                               ByVal FechaTermino As Object, _
                                               ByVal SoloLosPrimeros As Integer, _
                                               ByVal Primeros As Integer, _
                                               ByVal Orden As Object, _
                                               ByVal Direccion As Object, _
                                               ByVal Concentrado As Integer) As OleDbDataReader

        Dim cn As New OleDbConnection

        Dim cmd As New OleDbCommand

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(cn)
        ' The method name says Egresos12 but the procedure called is sp_ReporteFlujoDeEfectivoE12,
        ' so a search for the method name will not find the procedure.
        PrepararComandoPA(cn, cmd, "sp_ReporteFlujoDeEfectivoE12")
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        cmd.Parameters.AddWithValue("@TipoDeSeleccion", TipoDeSeleccion)
        cmd.Parameters.AddWithValue("@TipoDePeriodo", TipoDePeriodo)
        cmd.Parameters.AddWithValue("@Periodo", Periodo)
        cmd.Parameters.AddWithValue("@Año", Año)
        cmd.Parameters.AddWithValue("@FechaInicio", FechaInicio)
        cmd.Parameters.AddWithValue("@FechaTermino", FechaTermino)
        cmd.Parameters.AddWithValue("@SoloLosPrimeros", SoloLosPrimeros)
        cmd.Parameters.AddWithValue("@Primeros", Primeros)
        cmd.Parameters.AddWithValue("@Orden", Orden)
        cmd.Parameters.AddWithValue("@Direccion", Direccion)
        cmd.Parameters.AddWithValue("@Concentrado", Concentrado)

        AbrirConexion(cn)

        Return EjecutarLector(cn, cmd)
    End Function
    'ReporteFlujoDeEfectivoEgresos12
    Public Function ReporteFlujoDeEfectivoEgresos14(ByVal BDD As String, _
                                               ByVal SVR As String, _
                                               ByVal Almacen As Integer, _
                                               ByVal TipoDeSeleccion As Integer, _
                                               ByVal TipoDePeriodo As Integer, _
                                               ByVal Periodo As Integer, _
                                               ByVal Año As Integer, _
                                               ByVal FechaInicio As Object, _
                                               ByVal FechaTermino As Object, _
                                               ByVal SoloLosPrimeros As Integer, _
                                               ByVal Primeros As Integer, _
                                               ByVal Orden As Object, _
                                               ByVal Direccion As Object, _
                                               ByVal Concentrado As Integer) As OleDbDataReader

        Dim cn As New OleDbConnection

        Dim cmd As New OleDbCommand

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(cn)
        ' This method calls sp_ReporteFlujoDeEfectivoE14 and is otherwise the same as Egresos12,
        ' line for line. A parameter added to the cash-flow procedures must be added in all four
        ' methods at the same position.
        PrepararComandoPA(cn, cmd, "sp_ReporteFlujoDeEfectivoE14")
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        cmd.Parameters.AddWithValue("@TipoDeSeleccion", TipoDeSeleccion)
        cmd.Parameters.AddWithValue("@TipoDePeriodo", TipoDePeriodo)
        cmd.Parameters.AddWithValue("@Periodo", Periodo)
        cmd.Parameters.AddWithValue("@Año", Año)
        cmd.Parameters.AddWithValue("@FechaInicio", FechaInicio)
        cmd.Parameters.AddWithValue("@FechaTermino", FechaTermino)
        cmd.Parameters.AddWithValue("@SoloLosPrimeros", SoloLosPrimeros)
        cmd.Parameters.AddWithValue("@Primeros", Primeros)
        cmd.Parameters.AddWithValue("@Orden", Orden)
        cmd.Parameters.AddWithValue("@Direccion", Direccion)
        cmd.Parameters.AddWithValue("@Concentrado", Concentrado)

        AbrirConexion(cn)

        Return EjecutarLector(cn, cmd)
    End Function
    'ReporteFlujoDeEfectivoEgresos14

    'REPORTE DE FLUJO DE EFECTIVO 2013

    Public Function ReporteGeneralDeVentas(ByVal BDD As String, _
                                           ByVal SVR As String, _
                                           ByVal Almacen As Integer, _
                                           ByVal Departamento As Integer, _
                                           ByVal Familia As Integer, _
                                           ByVal Marca As Integer, _
                                           ByVal Talla As Integer, _
                                           ByVal Color As Integer, _
                                           ByVal Modelo As Object, _
                                           ByVal TipoDeSeleccion As Integer, _
                                           ByVal TipoDePeriodo As Integer, _
                                           ByVal Periodo As Integer, _
                                           ByVal Año As Integer, _
                                           ByVal FechaInicio As Object, _
                                           ByVal FechaTermino As Object, _
                                           ByVal CompararPeriodo As Integer, _
                                           ByVal PeriodoAComparar As Object, _
                                           ByVal AñoAComparar As Integer, _
                                           ByVal SoloLosPrimeros As Integer, _
                                           ByVal Primeros As Integer, _
                                           ByVal Orden As Object, _
                                           ByVal Direccion As Object) As OleDbDataReader

        Dim cn As New OleDbConnection

        Dim cmd As New OleDbCommand

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(cn)
        ' Twenty parameters go to sp_ReporteGeneralDeVentas: Almacen, the filters Departamento to
        ' Modelo, the six period values, the three comparison values, then SoloLosPrimeros,
        ' Primeros, Orden and Direccion. Unlike the cash-flow methods, this one sends no
        ' Concentrado.
        PrepararComandoPA(cn, cmd, "sp_ReporteGeneralDeVentas")
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        cmd.Parameters.AddWithValue("@Departamento", Departamento)
        cmd.Parameters.AddWithValue("@Familia", Familia)
        cmd.Parameters.AddWithValue("@Marca", Marca)
        cmd.Parameters.AddWithValue("@Talla", Talla)
        cmd.Parameters.AddWithValue("@Color", Color)
        ' Modelo is the only Object among these filters, so it may carry text or DBNull.Value,
        ' while Departamento, Familia, Marca, Talla and Color always go as Integers.
        cmd.Parameters.AddWithValue("@Modelo", Modelo)
        cmd.Parameters.AddWithValue("@TipoDeSeleccion", TipoDeSeleccion)
        cmd.Parameters.AddWithValue("@TipoDePeriodo", TipoDePeriodo)
        cmd.Parameters.AddWithValue("@Periodo", Periodo)
        cmd.Parameters.AddWithValue("@Año", Año)
        cmd.Parameters.AddWithValue("@FechaInicio", FechaInicio)
        cmd.Parameters.AddWithValue("@FechaTermino", FechaTermino)
        ' The comparison block mixes types: CompararPeriodo and AñoAComparar are Integers but
        ' PeriodoAComparar is Object, unlike the main Periodo. Its OLE DB type therefore follows
        ' whatever the caller passes, and a String period would reach the procedure as a character
        ' value.
        cmd.Parameters.AddWithValue("@CompararPeriodo", CompararPeriodo)
        cmd.Parameters.AddWithValue("@PeriodoAComparar", PeriodoAComparar)
        cmd.Parameters.AddWithValue("@AñoAComparar", AñoAComparar)
        cmd.Parameters.AddWithValue("@SoloLosPrimeros", SoloLosPrimeros)
        cmd.Parameters.AddWithValue("@Primeros", Primeros)
        ' Orden and Direccion take positions nineteen and twenty. With positional binding,
        ' inserting a new parameter anywhere above them shifts both.
        cmd.Parameters.AddWithValue("@Orden", Orden)
        cmd.Parameters.AddWithValue("@Direccion", Direccion)

        AbrirConexion(cn)

        Return EjecutarLector(cn, cmd)
    End Function
    'ReporteGeneralDeVentas

    Public Function ReporteDeVentasPorCliente(ByVal BDD As String, _
                                              ByVal SVR As String, _
                                              ByVal Almacen As Integer, _
                                              ByVal Cliente As Integer, _
                                              ByVal MetodoDePago As Object, _
                                              ByVal FormaDePago As Object, _
                                              ByVal Producto As Object, _
                                              ByVal ProductoDescripcion As Object, _
                                              ByVal TipoDeSeleccion As Integer, _
                                              ByVal TipoDePeriodo As Integer, _
                                              ByVal Periodo As Integer, _
                                              ByVal Año As Integer, _
                                              ByVal FechaInicio As Object, _
                                              ByVal FechaTermino As Object) As OleDbDataReader

        Dim cn As New OleDbConnection

        Dim cmd As New OleDbCommand

        gSVR = SVR
        gBDD = BDD

        PrepararConexion(cn)
        ' This method follows ReporteDeComprasPorProveedor, with Cliente in place of Proveedor and
        ' no TipoDeDocumento. Twelve values are sent: Almacen, Cliente, four Object filters, then
        ' the six period values.
        PrepararComandoPA(cn, cmd, "sp_ReporteDeVentasPorCliente")
        cmd.Parameters.AddWithValue("@Almacen", Almacen)
        cmd.Parameters.AddWithValue("@Cliente", Cliente)
        ' MetodoDePago, FormaDePago, Producto and ProductoDescripcion are Object, so each can be
        ' DBNull.Value or a typed value, and AddWithValue infers its OLE DB type on each call.
        cmd.Parameters.AddWithValue("@MetodoDePago", MetodoDePago)
        cmd.Parameters.AddWithValue("@FormaDePago", FormaDePago)
        cmd.Parameters.AddWithValue("@Producto", Producto)
        cmd.Parameters.AddWithValue("@ProductoDescripcion", ProductoDescripcion)
        cmd.Parameters.AddWithValue("@TipoDeSeleccion", TipoDeSeleccion)
        cmd.Parameters.AddWithValue("@TipoDePeriodo", TipoDePeriodo)
        cmd.Parameters.AddWithValue("@Periodo", Periodo)
        cmd.Parameters.AddWithValue("@Año", Año)
        ' FechaInicio and FechaTermino are the last two values. Being Object, they can carry a
        ' DateTime or DBNull.Value.
        cmd.Parameters.AddWithValue("@FechaInicio", FechaInicio)
        cmd.Parameters.AddWithValue("@FechaTermino", FechaTermino)

        AbrirConexion(cn)

        ' The reader comes back unread, so the rows and columns the caller sees are decided by
        ' sp_ReporteDeVentasPorCliente.
        Return EjecutarLector(cn, cmd)
    End Function
    'ReporteDeVentasPorCliente
End Class
End Namespace

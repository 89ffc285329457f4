Imports System.IO
Imports clsCapturaDePagoE = clsCapturaDePago.clsCapturaDePagos

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ucCaja
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if disposing the component container
        ' throws, so the control's window handle and its child controls are still released.
        Try
            ' When disposing is False (the finalizer path), managed objects must not be touched,
            ' so the container is skipped. The components field is Nothing when no component has
            ' been given a container.
            If disposing AndAlso components IsNot Nothing Then
                ' Only objects registered in this container are disposed here. The StreamWriter
                ' and StreamReader fields declared below are not components, so this method never
                ' closes them.
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The three on-screen keyboard controls are declared WithEvents like the built-in controls, so
    ''' their events can be handled here through Handles clauses.
    ''' </summary>
    Friend WithEvents UcTecladoNumerico1 As weldaDex.ucTecladoNumerico
    Friend WithEvents UcTecladoAlfanumerico1 As weldaDex.ucTecladoAlfanumerico
    Friend WithEvents UcTeclaEnter1 As weldaDex.ucTeclaEnter

    ''' <summary>
    ''' RaiseEvent on these two events does nothing when no handler is attached, so raising them
    ''' needs no Nothing check.
    ''' </summary>
    Public Event tbTotalChange As tbTotalChangeEventHandler
    Public Event TamañoMediano As TamañoMedianoEventHandler

    'Propiedades

    'PARA LEER EL XML DE PREFACTURA
    Private objStreamWriter As StreamWriter
    ''' <summary>
    ''' The StreamWriter and StreamReader keep their file open until they are closed or disposed.
    ''' The Dispose override above does not do this, so code that opens them must close them itself.
    ''' </summary>
    Private objStreamReader As StreamReader
    Private dsSAT As DataSet


    'Variables para factura

    Private ArrGridCaja(,) As Object

    'Variables para PUTDATOS

    'TIMBREO

    'Variable para identificar el Ws que se está usando.

    'Para el modo de trabajo


    'Para las validaciones de los precios

    Private ArrPrecios(,) As Object

    'Para los impuestos retenidos y los trasladados
    Private ArrImpRet(,) As String
    ''' <summary>
    ''' Unlike ArrPrecios and ArrSubPro, both tax arrays are typed String, so any numeric value
    ''' stored in them is kept as text and must be converted before arithmetic.
    ''' </summary>
    Private ArrImpTra(,) As String

    'Para los subproductos.
    Private ArrSubPro(,) As Object

    ''' <summary>
    ''' One-dimensional Integer array, Nothing until allocated.
    ''' </summary>
    Private ArrSubCliente() As Integer

    'Datos del cliente

    'Permiso para quitar el % de descuento

    'Para determinar cuál fue el último producto procesado.

    'Seleección del combobox de los precios

    'Mandar a imprimir Tickets

    'Imprimir nota para la matriz


    'Variable para validar el RFC exista para cualquier interfaz de TimbreO

    'Variables unicidad de ventanas            
    Private uv_MDPrecios As Boolean
    Private uv_MCProducto As Boolean
    Private uv_IPSugerido As Boolean

    'Variables para cargar el capturaro de pagos.
    Private oCapturarPago As clsCapturaDePagoE

    ''' <summary>
    ''' This stays Nothing until an instance is created, so calling its members before that throws
    ''' NullReferenceException.
    ''' </summary>
    Private oAddendaRenmeno As MiveRa.clsAddendaRenmeno

    'Cargas iniciales.
    Private pFechaDeOperacion As Date
    Private pAlmacenNombre As String

    Private pVersionFactura As String
    Private pImpresoraT1 As String
    Private pImpresoraT2 As String
    Private pImpresoraD As String

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ucConfiguracion
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents dgvNivel5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvNivel6 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Cells of a DataGridViewButtonColumn have no Click event of their own; a press on them is
    ''' reported through the grid's CellContentClick and CellClick events, with the row and column
    ''' indexes in the event arguments.
    ''' </summary>
    Friend WithEvents dgvReutilizar As System.Windows.Forms.DataGridViewButtonColumn

#Region "Objetos"

#Region "Eventos"

    ''' <summary>
    ''' The event uses a delegate type declared outside this class, so every handler must match that
    ''' delegate's signature, and it reaches handlers only when this class executes RaiseEvent for
    ''' it.
    ''' </summary>
    Public Event CerrarElControl As CerrarElControlEventHandler
    ''' <summary>
    ''' Like CerrarElControl, subscribers are called synchronously on the thread that raises the
    ''' event, in the order they were attached.
    ''' </summary>
    Public Event EstructuraSeleccionada As EstructuraSeleccionadaEventHandler

#End Region

#Region "Propiedades"

    ''' <summary>
    ''' Until assigned, these String backing fields hold Nothing, not an empty string.
    ''' </summary>
    Private pServidor As String
    Private pBaseDeDatos As String
    Private pNombreDeUsuario As String
    ''' <summary>
    ''' As an Integer field, pNEstructura starts at 0.
    ''' </summary>
    Private pNEstructura As Integer

#End Region

#End Region

#Region "Variables"

    ''' <summary>
    ''' A Boolean field starts as False, so Cargando is False until some code sets it.
    ''' </summary>
    Private Cargando As Boolean

#End Region

#Region "Constantes"

#Region "Tabs"

    ''' <summary>
    ''' These constants are zero-based tab positions, so each must match the order in which the
    ''' pages are added to tcConfiguracion; inserting or moving a page shifts every later index.
    ''' </summary>
    Const tp_Introduccion As Integer = 0
    Const tp_Nivel1 As Integer = 1
    Const tp_Nivel2 As Integer = 2
    Const tp_Nivel3 As Integer = 3
    Const tp_Nivel4 As Integer = 4
    Const tp_Nivel5 As Integer = 5
    Const tp_Nivel6 As Integer = 6
    ''' <summary>
    ''' The summary is the last named position, at 7, right after the six level pages at 1 to 6.
    ''' </summary>
    Const tp_Resumen As Integer = 7

#End Region

#Region "Historial"

    ''' <summary>
    ''' These constants name positions in a history row: the id at 0, the six levels at 1 to 6 and
    ''' the reuse entry at 7.
    ''' </summary>
    Const rh_Id As Integer = 0
    Const rh_Nivel1 As Integer = 1
    Const rh_Nivel2 As Integer = 2
    Const rh_Nivel3 As Integer = 3
    Const rh_Nivel4 As Integer = 4
    Const rh_Nivel5 As Integer = 5
    Const rh_Nivel6 As Integer = 6
    ''' <summary>
    ''' Reuse sits at 7, right after the last level position.
    ''' </summary>
    Const rh_Reutilizar As Integer = 7
    ''' <summary>
    ''' rh_Columnas is a count, not a position: positions 0 through 7 make eight.
    ''' </summary>
    Const rh_Columnas As Integer = 8

#End Region

#End Region

#Region "Objetos"

    ''' <summary>
    ''' oMantProductos is declared without New, so it stays Nothing until some code assigns it, and
    ''' calling a member on it before then throws a NullReferenceException.
    ''' </summary>
    Private oProcGenerales As New clsProcGenerales.clsProcGenerales
    Private oMantProductos As clsAVI7N.clsMantProductos
    ''' <summary>
    ''' oMantHCGDC, oMantEstructuras and oMantProductos come from the clsAVI7N namespace, while
    ''' oProcGenerales comes from clsProcGenerales.
    ''' </summary>
    Private oMantHCGDC As New clsAVI7N.clsMantConfGDC
    Private oMantEstructuras As New clsAVI7N.clsMantEstructuras

#End Region

End Class

Imports clases.clsAVI7N
Imports clases.clsArchivosXML
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports velraTec.clsProcGenerales

Partial Public Class ucCompraIndividual
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' InitializeComponent builds the designer-defined controls, so it must run before any of them
    ''' are used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if releasing the components throws.
        Try
            ' Disposing is True only on an explicit Dispose call, so the component container is
            ' released only on that path.
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private ClickCheckBoxGrid As Boolean = False
    Private scSplitterDistance As Integer = 0

    Private pServidor As String = ""
    Private pBaseDeDatos As String = ""
    Private pAlmacenCompra As Integer = 0
    Private pProcesoDeOperacion As Integer = 0
    Private pIdCompraE As Integer = 0
    Private pProveedor As Integer = 0
    Private pNombreProveedor As String = ""
    Private pNombreDeUsuario As String = ""
    Private dsPEDIDO As New DataSet
    Private dsProductos As New DataSet
    Private CargandoGrid As Boolean = False
    Private TotalDeProductos As Integer = 0
    Private ProcesarImpuestos As Boolean = True
    Private dsImp As New DataSet
    Private RegimenFiscal As Integer = 0
    Private PersonaFoM As String = ""
    ''' <summary>
    ''' Paging starts on page 1 with a count of 0.
    ''' </summary>
    Private PageNumber As Integer = 1
    Private PageCount As Integer = 0
    Private ViaXML As Boolean = False
    ''' <summary>
    ''' Defaults to 1, so an amount of 250 times this rate stays 250 until another rate is chosen.
    ''' </summary>
    Private pTdCSel As Decimal = 1
    Private Calculando As Integer = 0
    Private gColumna As Integer = 0
    Private gRenglon As Integer = 0
    ''' <summary>
    ''' Starts True, unlike the other state flags, which start False.
    ''' </summary>
    Private Cargando As Boolean = True
End Class

' Builds the control from its designer, releases designer-held components on disposal, and
' declares the private fields that share state across the other parts of the partial class.
Imports System.Xml.XPath
Imports VB = Microsoft.VisualBasic
Imports clases = clsAVI7N
Partial Public Class ucCompra
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' Components are released only on explicit disposal, not when Dispose is reached with
            ' disposing False.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms

    Dim ClickCheckBoxGrid As Boolean = False
    ''' <summary>
    ''' Fields start empty or zero, except that pTdCSel starts at 1 and ProcesarImpuestos and
    ''' Cargando start True.
    ''' </summary>
    Dim pServidor As String = ""
    Dim pBaseDeDatos As String = ""
    Dim pAlmacenCompra As Integer = 0
    Dim pProcesoDeOperacion As Integer = 0
    Dim pIdCompraE As Integer = 0
    Dim pProveedor As Integer = 0
    Dim pNombreProveedor As String = ""
    Dim pNombreDeUsuario As String = ""
    Dim CargandoGrid As Boolean = False
    Dim ProcesarImpuestos As Boolean = True
    Dim dsImp As New DataSet
    Dim RegimenFiscal As Integer = 0
    Dim PersonaFoM As String = ""
    Dim ViaXML As Boolean = False
    Dim pMonSel As Object = Nothing
    Dim pTdCSel As Decimal = 1
    Dim Calculando As Integer = 0
    Dim gColumna As Integer = 0, gRenglon As Integer = 0
    Dim Cargando As Boolean = True
End Class

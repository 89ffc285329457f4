Partial Public Class ucIngresarCompra
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base class disposal runs even if disposing the designer
        ' components throws.
        Try
            ' Components are released only on an explicit Dispose call, and only if the designer
            ' created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms

    Dim ClickCheckBoxGrid As Boolean = False
    Dim CargandoInformacion As Boolean = False

    Dim pServidor As String = ""
    Dim pBaseDeDatos As String = ""
    Dim pAlmacenCompra As Integer = 0
    Dim pProcesoDeOperacion As Integer = 0
    Dim pIdCompraE As Integer = 0
    Dim pProveedor As Integer = 0
    Dim pNombreProveedor As String = ""
    Dim pNombreDeUsuario As String = ""

    Dim CargandoGrid As Boolean = False
    Dim TotalDeProductos As Integer = 0
    Dim ProcesarImpuestos As Boolean = True
    Dim dsImp As New DataSet
    Dim dsProductos As New DataSet
    Dim RegimenFiscal As Integer = 0
    Dim PersonaFoM As String = ""

    ''' <summary>
    ''' PageNumber starts at 1 while PageCount starts at 0, so the two disagree until a count is
    ''' set.
    ''' </summary>
    Dim PageNumber As Integer = 1
    Dim PageCount As Integer = 0
    Dim ViaXML As Boolean = False

    Dim Calculando As Integer = 0
    Dim gColumna As Integer = 0
    Dim gRenglon As Integer = 0
    ''' <summary>
    ''' This starts True, unlike the other loading flags, which start False.
    ''' </summary>
    Dim Cargando As Boolean = True

    Public Sub New()
        InitializeComponent()
    End Sub

End Class

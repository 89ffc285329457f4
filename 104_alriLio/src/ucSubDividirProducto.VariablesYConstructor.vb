' Holds the per-instance settings and flags of a Windows Forms user control, builds its designer
' controls in the constructor and releases its component container when disposed.
Partial Public Class ucSubDividirProducto
    Inherits System.Windows.Forms.UserControl

    'Requerido por el Diseñador de Windows Forms

    Private ClickCheckBoxGrid As Boolean = False
    Private pServidor As String = ""
    Private pBaseDeDatos As String = ""
    Private pMN As String = ""
    Private pMNN As String = ""
    Private pALMCompra As Integer = 0
    Private pPRV As Integer = 0
    ''' <summary>
    ''' Declared without an As clause, so this field and pMonedaNacional are typed Object, and this
    ''' one starts holding the string "S".
    ''' </summary>
    Private pTDD = "S"
    Private pCantidad As Decimal = 0
    Private pCostoMN As Decimal = 0
    Private pProcesoDeOperacion As Integer = 0
    Private pIdCompraE As Integer = 0
    Private pIdCompraD As Integer = 0
    Private pNombreDeUsuario As String = ""
    Private CargandoGrid As Boolean = False
    Private ProcesarImpuestos As Boolean = True
    Private dsImp As DataSet = New DataSet
    Private RegimenFiscal As Integer = 0
    Private PersonaFoM As String = ""
    Private pMonedaNacional = ""
    Private pTdCSel As Decimal = 1
    Private Calculando As Integer = 0
    Private gColumna As Integer = 0
    Private gRenglon As Integer = 0
    Private Cargando As Boolean = True

    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only on explicit disposal, not when disposing is
            ' False during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so base UserControl disposal still runs if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

Partial Public Class ucProducto
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer

    Private ImagenCargada As Boolean = False
    ''' <summary>
    ''' Cargando starts True, as do the four Privez flags below; every other Boolean field here
    ''' starts False.
    ''' </summary>
    Private Cargando As Boolean = True
    Private CargandoGrid As Boolean = False
    Private Privez As Boolean = True
    Private PrivezPS1 As Boolean = True
    Private PrivezPS2 As Boolean = True
    Private PrivezPS3 As Boolean = True
    Private pDatosModificados As Boolean = False
    Private pCerrarPorEscape As Boolean = False
    Private pCalcCMN As Boolean = False
    Private pCalcCTMN As Boolean = False
    Private pCalcC As Boolean = False
    Private pCalcCT As Boolean = False
    Private UsarProducto As Boolean = False
    Private UsarIdCompraE As Integer = 0
    Private UsarIdCompraD As Integer = 0
    ''' <summary>
    ''' Productos is an AutoCompleteStringCollection and JALRENOR a DataSet, both created empty with the
    ''' control, so neither is Nothing before first use.
    ''' </summary>
    Private Productos As New AutoCompleteStringCollection
    Private JALRENOR As New DataSet
    ''' <summary>
    ''' The eleven clsAVI7N helper objects are created by field initializers, which run when the
    ''' control is constructed, before the body of New calls InitializeComponent.
    ''' </summary>
    Private oConsPresentacion As New clsAVI7N.clsMantPresentacion
    Private oConsUdM As New clsAVI7N.clsMantUniDeMedida
    Private oConsMarca As New clsAVI7N.clsMantMarcas
    Private oConsDepto As New clsAVI7N.clsMantDepartamentos
    Private oConsFamilia As New clsAVI7N.clsMantFamilias
    Private oConsColor As New clsAVI7N.clsMantColores
    Private oConsTalla As New clsALVIVIO.clsMantTallas
    Private oConsTdM As New clsAVI7N.clsMantTpoDeMoneda
    Private oConsCatSAT As New clsGARLERA7N.clsConsCatSAT
    Private oConsImagenes As New clsAVI7N.clsMantProductos
    Private oConsAnaqueles As New clsAVI7N.clsMantAnaqueles

    ''' <summary>
    ''' pTipoCambio is the only numeric field given a starting value other than the default, 1.00
    ''' instead of 0.
    ''' </summary>
    Private pTipoCambio As Decimal = 1.00

    ''' <summary>
    ''' InitializeComponent creates the child controls, so any code added to New that touches them
    ''' must come after this call.
    ''' </summary>
    Public Sub New()
        'This call is required by the designer.
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base class disposes even when disposing the container
        ' throws, and components is checked first because it may still be Nothing.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class

Partial Public Class ucCapturarEstructura
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer

    ''' <summary>
    ''' Seven separate DataSets are created empty along with each control instance, so none of them
    ''' is ever Nothing.
    ''' </summary>
    Dim dsTablas As New DataSet 'Almacena las tablas de la base de datos
    Dim dsTablasN1 As New DataSet 'Almacena las tablas de la base de datos
    Dim dsTablasN2 As New DataSet 'Almacena las tablas de la base de datos
    Dim dsTablasN3 As New DataSet 'Almacena las tablas de la base de datos
    Dim dsTablasN4 As New DataSet 'Almacena las tablas de la base de datos
    Dim dsTablasN5 As New DataSet 'Almacena las tablas de la base de datos
    Dim dsTablasN6 As New DataSet 'Almacena las tablas de la base de datos

    Dim pServidor As String = ""            'Servidor de BD
    Dim pBaseDeDatos As String = ""         'Base de Datos
    Dim pRegistro As Integer = 0            'Id interno del tmDCeldas que se desea Cargar
    Dim pUsuario As String = ""             'Usuario conectado
    Dim pNEstructura As Integer = 0         'Numero de la Estrutura de la Base que se recibe
    Dim pProcesoDeOperacion As Integer = 0  'Tipo de operacion (0=No Aplica, 1=Carga Directa, 2= Carga con Validacion [requerido por cascada 1=ProductoCarga/2=ProductoVinculo, 3=ConceptoCarga/4=ConceptoVinculo])

    ''' <summary>
    ''' Starts as True, so the control counts as loading from the moment it is constructed.
    ''' </summary>
    Dim Cargando As Boolean = True          'Indica que esta en pleno proceso de Carga de datos

    'Clases para Manejar la Información de AVI
    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales
    ''' <summary>
    ''' Each control builds its own helper instances during field initialization.
    ''' </summary>
    Dim oMantEstructuras As New clsAVI7N.clsMantEstructuras
    Dim oMantHCGDC As New clsAVI7N.clsMantConfGDC

    ''' <summary>
    ''' In VB, field initializers run before the constructor body, so every field already exists
    ''' when InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' AndAlso skips the Dispose call when components is Nothing. It also skips it on the
            ' finalizer path, where disposing is False.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Being in Finally, the base Dispose still runs even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

' Declares a designer-generated part of a user control that holds state for editing a client:
' connection settings, the current client and user, mode flags, and column-index constants for two
' grids. Dispose releases the designer's component container before disposing the base control.
' The constructor only calls InitializeComponent.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucCliente
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base control is disposed even if disposing the components
        ' throws.
        Try
            ' Components are released only on explicit disposal (disposing True), not during
            ' finalization, and are skipped when no container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These columns match by name the product-grid indices gp_CodigoAlterno through gp_Borrar (1
    ''' to 5).
    ''' </summary>
    Friend WithEvents dgvClaveAlterna As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvLista As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPrecio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvBorrarProducto As System.Windows.Forms.DataGridViewButtonColumn

    Public Event CerrarElControl As CerrarElControlEventHandler

    Dim PAModificados As Boolean = False
    Dim Cargando As Boolean = True
    Dim FacturaModoPrueba As Boolean = False
    Dim BorraListaAsignada As Boolean = False

    Dim pServidor As String = ""
    Dim pBaseDeDatos As String = ""
    Dim pDGyCP As DataSet = Nothing
    Dim pAlmacen As Int32 = 0
    Dim pProcesoDeOperacion As Int32 = 0
    Dim pCliente As Int32 = 0
    Dim pNombreCliente As String = Nothing
    Dim pNombreDeUsuario As String = ""
    Dim RutaArchivoUtilerias As String = Nothing
    Dim PersonaFisicaOMoral As String = ""

    Dim RFCAnterior As String = ""

    ''' <summary>
    ''' Mode values 0 to 4 are distinct, so a single integer can hold the current operation;
    ''' EnEspera (0) is the idle value.
    ''' </summary>
    Const EnEspera As Integer = 0
    Const BuscandoRegistro As Integer = 1
    Const AgregandoRegistro As Integer = 2
    Const ModificandoRegistro As Integer = 3
    Const BorrandoRegistro As Integer = 4

    ''' <summary>
    ''' Codes 1 to 6 are distinct and none is 0, so 0 cannot be mistaken for any of them.
    ''' </summary>
    Const e_Formato As Integer = 1
    Const e_MismoSeparador As Integer = 2
    Const e_PrimerSeparador As Integer = 3
    Const e_SegundoSeparador As Integer = 4
    Const e_ClienteRegistrado As Integer = 5
    Const e_RegistroOk As Integer = 6

    '-----
    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales

    Dim oMantEmpresas As New clsAVI7N.clsMantEmpresas

    Dim oMantClientes As New clsAVI7N.clsMantClientes
    Dim oMantListasDePrecios As New clsAVI7N.clsMantListasDePrecios
    Dim oConsAddendas As New clsGARLERA7N.clsConsAddendaRenmeno
    Dim oMantAddendas As New clsAVI7N.clsMantAddendas

    ''' <summary>
    ''' Grid column positions run 0 to 5, and gc_Columnas (6) is the column count, equal to
    ''' gc_Borrar + 1.
    ''' </summary>
    Const gc_Registro As Integer = 0
    Const gc_Banco As Integer = 1
    Const gc_NombreBanco As Integer = 2
    Const gc_RFC As Integer = 3
    Const gc_Cuenta As Integer = 4
    Const gc_Borrar As Integer = 5
    Const gc_Columnas As Integer = 6
    '----------------------------------------
    Const gp_Producto As Integer = 0
    Const gp_CodigoAlterno As Integer = 1
    Const gp_Descripcion As Integer = 2
    Const gp_Lista As Integer = 3
    Const gp_Precio As Integer = 4
    Const gp_Borrar As Integer = 5
    Const gp_Columnas As Integer = 6
    '----------------------------------------

    Public Sub New()
        InitializeComponent()
    End Sub

End Class

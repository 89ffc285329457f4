Partial Public Class ucConvertirProducto
    Inherits System.Windows.Forms.UserControl

    'Requerido por el Diseñador de Windows Forms

    ''' <summary>
    ''' Holds the control's working state in fields (loading flags, connection and warehouse
    ''' identifiers, document type, user, tax data, counters) and helper objects created when the
    ''' control is constructed; the constructor only builds the designer layout, and Dispose
    ''' releases designer components.
    ''' </summary>
    Dim pCargando As Boolean = True
    Dim pCargandoGrid As Boolean = False
    Dim pAlmacen As Integer = 0
    Dim pRegistro As Integer = 0
    Dim pProcesoDeOperacion As Integer = 0
    Dim pTipoDeDocumento As String = "C"

    Dim RegimenFiscal As Integer = 0

    Dim pRCompras As Integer = 0
    Dim pCCompras As Integer = 0
    Dim pRProducto As Integer = 0
    Dim pCProducto As Integer = 0
    Dim pRPRecibido As Integer = 0
    Dim pCPRecibido As Integer = 0

    ''' <summary>
    ''' These helper objects are created by field initializers, which run before the constructor
    ''' body calls InitializeComponent.
    ''' </summary>
    Dim oMantCompras As New clsALVIVIO.clsMantCompras
    Dim oMantMermas As New clsAVI7N.clsMantMermas
    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales

    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal, not finalization, and only when
            ' the container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so base disposal runs even if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

Partial Public Class ucCXPagar
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer

    ''' <summary>
    ''' One DataSet is created with the control and held for its whole lifetime.
    ''' </summary>
    Private pDGyCP As New DataSet

    Private pPersonaFoM As String = ""

    ''' <summary>
    ''' Paging begins on page 1 with 50 rows per page.
    ''' </summary>
    Private lPagina As Integer = 1
    Private lTamañoDePagina As Integer = 50

    ''' <summary>
    ''' Unlike CargandoInformacion, which starts False, this flag starts True.
    ''' </summary>
    Private pCargando As Boolean = True

    Private pMON As String = ""
    Private pDES As String = ""

    ''' <summary>
    ''' These services are built by field initializers, which run before the constructor body calls
    ''' InitializeComponent.
    ''' </summary>
    Private oMantProveedores As New clsAVI7N.clsMantProveedores
    Private oMantCXP As New clsALVIVIO.clsMantCXP
    Private oProcGenerales As New clsProcGenerales.clsProcGenerales
    Private oAccBDD As New clsAVI7N.clsAccesarBdD
    Private oCapturarPago As New clsCapturaDePago.clsCapturaDePagos
    Private oCapturarAbono As New clsCapturaDePago.clsCapturaDeAbonos

    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

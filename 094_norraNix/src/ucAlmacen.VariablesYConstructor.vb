' Declares the private state of the ucAlmacen user control, shared by all its partial files, along
' with its constructor and Dispose override; every field is created once per control instance.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.IO

Partial Public Class ucAlmacen
    Inherits System.Windows.Forms.UserControl

    'Requerido por el Diseñador de Windows Forms

    Dim pDGyCP As New DataSet
    Dim pRegistro As Integer = 0
    Dim pProcesoDeOperacion As Integer = 0
    ''' <summary>
    ''' These helper objects are built as field initializers, so each exists before
    ''' InitializeComponent runs in New.
    ''' </summary>
    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales
    Dim oMantGenerales As New clsALVIVIO.clsMantGenerales
    Dim oMantAlmacenes As New clsAVI7N.clsMantAlmacenes
    Dim oMantTiposMov As New clsALVIVIO.clsMantTiposDeMovimiento
    Dim oMantTDM As New clsAVI7N.clsMantTpoDeMoneda
    Dim oMantIMP As New clsAVI7N.clsMantImpuestos
    Dim oMantConceptos As New clsAVI7N.clsMantConcDeMovto
    Dim oMantTipoDocumento As New clsALVIVIO.clsMantTpoDeDocto
    Dim oMantListasDePrecios As New clsAVI7N.clsMantListasDePrecios
    Dim oMantClientes As New clsAVI7N.clsMantClientes
    Dim dsTDM As New DataSet
    Dim dsIMP As New DataSet
    Dim dsLDP As New DataSet
#Region "VARIABLES PARA LEER CSD="

#End Region
    Dim RutaDeLaFoto As String = ""
    Dim NombreDeLaFoto As String = ""
    Dim ExtensionDeLaFoto As String = ""
    Dim PersonaFisicaOMoral As String = ""
    ''' <summary>
    ''' Starts as True for every new instance.
    ''' </summary>
    Dim Cargando As Boolean = True
    Dim CodigoDeAutorizacionG3S As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components container
        ' throws.
        Try
            ' The components container is released only on an explicit Dispose call, and only when
            ' it exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class

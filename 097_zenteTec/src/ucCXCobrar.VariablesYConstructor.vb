' Declares the control's shared state (loading flag, paging position and size, currency values),
' its constructor, and a disposal routine that frees designer components before the base control.
Imports System.Data.SqlClient
Imports clsProcGenerales.clsProcCliente

Partial Public Class ucCXCobrar
    Inherits System.Windows.Forms.UserControl

#Region "Variables Globales"
    Dim pVersionDeDemostracion As Boolean = True

    Private ClicEnAceptar As Boolean = False
    Private pCargando As Boolean = True

    'Paginación
    Private lPagina As Integer = 1
    ''' <summary>
    ''' Paging begins at page 1 with 50 rows per page.
    ''' </summary>
    Private lTamañoDePagina As Integer = 50

    ''Moneda
    Private pMON As String = ""
    Private pDES As String = ""
#End Region


#Region "Componentes"

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures the base Dispose still runs if disposing the components
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
#End Region

End Class

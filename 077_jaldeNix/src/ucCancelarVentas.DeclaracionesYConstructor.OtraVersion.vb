' Holds the shared state of a user control: a DataSet, the current page number, the page size, and
' fixed column counts for sales, articles and payments. The constructor runs InitializeComponent.
' Dispose releases the designer's component container only when disposal is explicit, then always
' defers to the base class.
Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucCancelarVentas
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures MyBase.Dispose runs even if releasing the components throws.
        Try
            ' When disposing is False (finalizer path), the managed components are left alone. A
            ' Nothing container is skipped as well.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms

#Region " Declaraciones Publicas "

    Private dsCajas As New DataSet


#End Region

#Region " Declaraciones Privadas "

    'Declaraciones para el control de Paginas
    Private lPagina As Integer = 1
    ''' <summary>
    ''' Paging starts on page 1 with 50 rows per page.
    ''' </summary>
    Private lTamañoDePagina As Integer = 50


#End Region

#Region " Declaracion de constantes para 'Ventas' "
    Private Const gv_Columnas As Integer = 24

#End Region

#Region " Declaracion de constantes para 'Articulos' "
    Private Const ga_Columnas As Integer = 15

#End Region

#Region " Declaracion de constantes para 'Pagos' "
    Private Const gp_Columnas As Integer = 12
#End Region

#Region "Declaraciones de objetos de Clases"
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

End Class

' Holds the control's state fields (a dataset, Boolean flags, two grid coordinates, a currency
' code with its rate, and cost values), builds the designer components in the constructor, and
' releases them in Dispose.
Partial Public Class ucArmaKits
    Inherits System.Windows.Forms.UserControl

    'Requerido por el Diseñador de Windows Forms

    Dim dsProducto As New DataSet()

    Dim PriVez As Boolean = True
    Dim PriVezPK As Boolean = True
    Dim PriVezPS1 As Boolean = True
    Dim PriVezPS2 As Boolean = True
    Dim PriVezPS3 As Boolean = True

    Dim ImagenCargada As Boolean = False
    Dim Cargando As Boolean = True

    Dim pDatosModificados As Boolean = False
    Dim pCerrarPorEscape As Boolean = False

    Dim pColumna As Integer = 0
    Dim pRenglon As Integer = 0

    ''' <summary>
    ''' The code starts as "MXN", paired with a pTdCSel of 1.
    ''' </summary>
    Dim pMonSel As String = "MXN"
    Dim pTdCSel As Decimal = 1

    Dim pTipoCambio As Decimal = 0

    Dim pCostoPorUnidad As Decimal = 0
    Dim pCantidadPorConversion As Decimal = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if components.Dispose throws.
        Try
            ' Components are released only on an explicit dispose, never from the finalizer path,
            ' and only when the container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

''' <summary>
''' Writes a kit's sub-products (clsRegistrarSubProductoSP hands it the grid): each column of ArrSP
''' holds the kit's purchase header and line ids (0, 1), the product (2) and its quantity (4), and is
''' registered through 042's clsMantKits.RegistraSubProductoKit.
''' </summary>
Public Class frmGrabaSubProductoEnSP
    Inherits Form

    Private pBaseDeDatos As String = Nothing
    Private pServidor As String = Nothing
    Private pArrSP(,) As Object = Nothing

    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            pBaseDeDatos = value
        End Set
    End Property
    Public WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            pServidor = value
        End Set
    End Property
    Public WriteOnly Property ArrSP() As Object
        Set(ByVal value As Object)
            pArrSP = value
        End Set
    End Property

    Public Sub RegrabarProcesoRegistro()
        Dim oMantKits As New clsALVIVIO.clsMantKits
        For i As Integer = 0 To pArrSP.GetUpperBound(1)
            If pArrSP(2, i) IsNot Nothing AndAlso pArrSP(2, i).ToString.Trim > "" Then
                oMantKits.RegistraSubProductoKit(pBaseDeDatos, pServidor, pArrSP(0, i), pArrSP(1, i), pArrSP(2, i), pArrSP(4, i)).Close()
            End If
        Next
    End Sub
End Class

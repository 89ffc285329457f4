''' <summary>
''' Stores a database name, a server and a two-dimensional array. Setting RegrabarRegistro to True
''' copies these into this object's own frmGrabaSubProductoEnSP and runs that form's
''' RegrabarProcesoRegistro. The other three properties must be set first, because the work starts
''' inside that setter.
''' </summary>
Public Class clsRegistrarSubProductoSP
    Dim frmGSPESP As New frmGrabaSubProductoEnSP
    Private _BaseDeDatos As String = Nothing
    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal Value As String)
            _BaseDeDatos = Value
        End Set
    End Property
    Private _Servidor As String = Nothing
    Public WriteOnly Property Servidor() As String
        Set(ByVal Value As String)
            _Servidor = Value
        End Set
    End Property
    ''' <summary>
    ''' The Object assigned must be a two-dimensional array, or the assignment throws
    ''' InvalidCastException.
    ''' </summary>
    Private _ArrSP(,) As Object = Nothing
    Public WriteOnly Property ArrSP() As Object
        Set(ByVal Value As Object)
            _ArrSP = Value
        End Set
    End Property
    Private _RegrabarRegistro As Boolean = False
    Public WriteOnly Property RegrabarRegistro() As Boolean
        Set(ByVal Value As Boolean)
            _RegrabarRegistro = Value
            If _RegrabarRegistro Then
                RegrabarProcesoRegistro()
            End If
        End Set
    End Property
    Private Sub RegrabarProcesoRegistro()
        With frmGSPESP
            .BaseDeDatos = _BaseDeDatos
            .Servidor = _Servidor
            .ArrSP = _ArrSP
            .RegrabarProcesoRegistro()
        End With
    End Sub
End Class

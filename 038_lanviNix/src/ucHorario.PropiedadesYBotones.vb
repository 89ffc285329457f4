Partial Public Class ucHorario
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The property is write-only, so the host cannot read the value back. Only code inside this
    ''' class can use pServidor.
    ''' </summary>
    Public WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            pServidor = value
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            pBaseDeDatos = value
        End Set
    End Property

    Public WriteOnly Property Usuario() As String
        Set(ByVal value As String)
            pUsuario = value
        End Set
    End Property

    ''' <summary>
    ''' Registro has no validation, so any Integer, including 0 or a negative number, is stored as
    ''' given.
    ''' </summary>
    Public WriteOnly Property Registro() As Integer
        Set(ByVal value As Integer)
            pRegistro = value
        End Set
    End Property

    ''' <summary>
    ''' The value is kept exactly as assigned. Any meaning it has depends on the code in this class
    ''' that reads pProcesoDeOperacion.
    ''' </summary>
    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property

    ''' <summary>
    ''' The handler ignores sender and e and calls btnAceptarClick with no arguments. That work
    ''' therefore does not depend on how the click was raised.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        btnAceptarClick()
    End Sub

    ''' <summary>
    ''' This handler has the same shape as the one for btnAceptar: it forwards to btnGuardarClick
    ''' without passing the event data.
    ''' </summary>
    Private Sub btnGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        btnGuardarClick()
    End Sub

End Class

''' <summary>
''' Binds the inherited compDB to the shared connection string in aviGlobal.strConexion.
''' </summary>
Public Class InventarioDB
    Inherits velraTec.compDB

    Public Sub New()
        MyBase.New(aviGlobal.strConexion)
    End Sub

End Class

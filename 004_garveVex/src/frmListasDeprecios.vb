Public Class frmListasDePrecios
    ''' <summary>
    ''' Operation state, starting at EnEspera and set by callers through ProcesoDeOperacion; only
    ''' AgregandoRegistro (2) and ModificandoRegistro (3) change how closing behaves.
    ''' </summary>
    Private pProcesoDeOperacion As Integer = EnEspera
    Private Const EnEspera As Integer = 0
    Private Const BuscandoRegistro As Integer = 1
    Private Const AgregandoRegistro As Integer = 2
    Private Const ModificandoRegistro As Integer = 3
    Private Const BorrandoRegistro As Integer = 4
    Private pProducto As String = Nothing
    Private pDatosModificados As Boolean = False

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' Hide is used rather than Close, so the form instance and the prices entered in the
        ' control stay available afterwards, and the Closing warning is not raised.
        UcCapturarPrecios1.GrabarDatos = True
        Me.Hide()
    End Sub

    Private Sub frmListasDePrecios_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' This only warns: e.Cancel is never set, so the close always goes ahead. For example,
        ' state 3 with modified data shows the message, while state 1 closes silently.
        If (pProcesoDeOperacion = ModificandoRegistro) Or (pProcesoDeOperacion = AgregandoRegistro) Then
            If UcCapturarPrecios1.DatosModificados Then
                MsgBox("Se perderán las modificaciones realizadas.", MsgBoxStyle.Exclamation, "MODIFICANDO REGISTRO")
            End If
        End If
    End Sub

    Private Sub frmListasDePrecios_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property

    Public WriteOnly Property Producto() As String
        Set(ByVal value As String)
            pProducto = value
        End Set
    End Property

    ''' <summary>
    ''' Holds the value last copied from the control when it raised InformacionModificada; it stays
    ''' False if that event never fires.
    ''' </summary>
    Public ReadOnly Property DatosModificados() As Boolean
        Get
            Return pDatosModificados
        End Get
    End Property

    Private Sub UcCapturarPrecios1_InformacionModificada() Handles UcCapturarPrecios1.InformacionModificada
        pDatosModificados = UcCapturarPrecios1.DatosModificados
    End Sub
End Class

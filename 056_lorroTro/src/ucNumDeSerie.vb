''' <summary>
''' Lists the serial numbers of a product still in stock (clsMantNumDeSerie.
''' ObtenerNumerosDeSeriePorProductoActivos) and hands back the one chosen in Serie (written from
''' ucCaja's call through frmNumDeSerie). Enter or a double click chooses, Esc leaves it empty.
''' </summary>
Public Class ucNumDeSerie
    Inherits UserControl

    Public Event SeleccionTerminada()

    Public Property Servidor As String
    Public Property BaseDeDatos As String
    Public Property Producto As String
    Public Property NombreDeUsuario As String
    Public Property Serie As String = ""

    Private WithEvents lbSeries As New ListBox With {.Dock = DockStyle.Fill}

    Public Sub New()
        Controls.Add(lbSeries)
    End Sub

    Public Sub InicializarControl()
        Dim oMantNumDeSerie As New clsAVI7N.clsMantNumDeSerie
        Serie = ""
        lbSeries.Items.Clear()
        Using dr As OleDb.OleDbDataReader = oMantNumDeSerie.ObtenerNumerosDeSeriePorProductoActivos(BaseDeDatos, Servidor, Producto)
            While dr.Read()
                lbSeries.Items.Add(CStr(dr.Item("Serie")))
            End While
        End Using
    End Sub

    Private Sub lbSeries_KeyDown(sender As Object, e As KeyEventArgs) Handles lbSeries.KeyDown
        If e.KeyCode = Keys.Enter Then
            Elegir()
        ElseIf e.KeyCode = Keys.Escape Then
            Serie = ""
            RaiseEvent SeleccionTerminada()
        End If
    End Sub

    Private Sub lbSeries_DoubleClick(sender As Object, e As EventArgs) Handles lbSeries.DoubleClick
        Elegir()
    End Sub

    Private Sub Elegir()
        If lbSeries.SelectedItem IsNot Nothing Then Serie = CStr(lbSeries.SelectedItem)
        RaiseEvent SeleccionTerminada()
    End Sub
End Class

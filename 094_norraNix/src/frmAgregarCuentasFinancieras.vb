' Collects a bank name, an optional RFC and an account number, and saves them for the warehouse
' set through Almacen by calling clsMantAlmacenes.GrabarCuentaFinanciera. The caller sets
' Servidor, BaseDeDatos and Almacen before showing the form. The form closes after a save that
' returns no row or a Resultado of OK. Any other Resultado keeps it open.
Imports System.Data.OleDb

''' <summary>
''' Adds a bank account for deposits (bank, RFC of the bank, account) to the warehouse in Almacen,
''' through clsMantAlmacenes.GrabarCuentaFinanciera; ucAlmacen reloads its accounts grid after it.
''' </summary>
Public Class frmAgregarCuentasFinancieras

    Dim pServidor As String = ""
    Dim pBaseDeDatos As String = ""
    Dim pDGyCP As DataSet = Nothing
    Dim pAlmacen As Integer = 0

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

    Public WriteOnly Property DGyCP() As DataSet
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property

    Public WriteOnly Property Almacen() As Integer
        Set(ByVal value As Integer)
            pAlmacen = value
        End Set
    End Property

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAceptar.Click
        ' Bank and account are required after trimming. The RFC may stay blank.
        If tbBanco.Text.Trim.Length = 0 OrElse tbCuenta.Text.Trim.Length = 0 Then
            MsgBox("Capture el banco y la cuenta", MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, "CUENTAS FINANCIERAS")
            Exit Sub
        End If
        ' A blank RFC is sent as Nothing instead of an empty string.
        Dim rs As OleDbDataReader = New clsAVI7N.clsMantAlmacenes().GrabarCuentaFinanciera(pBaseDeDatos, pServidor, pAlmacen, tbBanco.Text.Trim, IIf(tbRFC.Text.Trim.Length > 0, tbRFC.Text.Trim, Nothing), tbCuenta.Text.Trim)
        If rs.HasRows Then
            rs.Read()
            ' Any Resultado other than OK keeps the form open for another attempt. A reader with
            ' no rows counts as success.
            If rs("Resultado") <> "OK" Then
                MsgBox("Ocurrio un error al grabar la cuenta", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "CUENTAS FINANCIERAS")
                rs.Close()
                Exit Sub
            End If
        End If
        ' The reader is closed on both the error path and the success path before the form closes.
        rs.Close()
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelar.Click
        ' Closes without saving, so the caller reloads an unchanged list.
        Me.Close()
    End Sub
End Class

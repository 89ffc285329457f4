''' <summary>
''' Opens the sale viewer (frmConsultaVenta) on one sale, as 065's credit notes call it: the sale's
''' header and lines (042 clsMantOpCaja.DatosVenta and DatosVentaDetalle) go to the form as tables
''' VE and VD, IdVentaD marks the line to show, and the national currency is the default one of the
''' general data set (TdeMSAT).
''' </summary>
Public Class clsConsultaVenta
    Public Sub ConsultaVenta(ByVal SVR As String, ByVal BDD As String, ByVal Almacen As Integer, ByVal DGyCP As DataSet, ByVal IdVentaE As Integer,
                             ByVal Usuario As String, ByVal IdVentaD As Integer)
        Dim oMantOpCaja As New clsALVIVIO.clsMantOpCaja
        Dim DS As New DataSet
        Using dr As OleDb.OleDbDataReader = oMantOpCaja.DatosVenta(BDD, SVR, IdVentaE)
            DS.Tables.Add("VE").Load(dr)
        End Using
        Using dr As OleDb.OleDbDataReader = oMantOpCaja.DatosVentaDetalle(BDD, SVR, IdVentaE)
            DS.Tables.Add("VD").Load(dr)
        End Using
        If DS.Tables("VE").Rows.Count = 0 Then
            MsgBox("No se encontró la venta [" & IdVentaE & "].", MsgBoxStyle.Exclamation, "VENTA NO ENCONTRADA")
            Exit Sub
        End If

        Dim MonedaNacional As String = ""
        If DGyCP IsNot Nothing AndAlso DGyCP.Tables.Contains("TdeMSAT") Then
            Dim Predeterminada As DataRow() = DGyCP.Tables("TdeMSAT").Select("Predeterminado=1")
            If Predeterminada.Length > 0 Then MonedaNacional = Predeterminada(0)("Moneda").ToString.Trim
        End If

        Using Frm As New frmConsultaVenta
            Frm.SVR = SVR
            Frm.BDD = BDD
            Frm.DGyCP = If(DGyCP, New DataSet)
            Frm.DS = DS
            Frm.Almacen = Almacen
            Frm.Usuario = Usuario
            Frm.IdVentaE = IdVentaE
            Frm.MonedaNacional = MonedaNacional
            Frm.InicializarFormulario(IdVentaD)
            Frm.StartPosition = FormStartPosition.CenterScreen
            Frm.ShowDialog()
        End Using
    End Sub
End Class

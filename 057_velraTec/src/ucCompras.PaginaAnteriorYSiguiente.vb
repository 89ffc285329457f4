Option Explicit On
Option Strict On

Imports System.Data.SqlClient
Imports clases_AVI7N

Partial Public Class ucCompras
    Inherits System.Windows.Forms.UserControl

    'Esta es el tamaño de pagina

    ''' <summary>
    ''' Moves back one page. It reads the page shown, decrements it, rebuilds the filter values from
    ''' the controls and queries that page, and the results reach the screen through
    ''' MoverInformacionAPantalla.
    ''' </summary>
    Private Sub AccionFlechaIzquierda()
        Me.Cursor = Cursors.WaitCursor
        ' DoEvents lets the wait cursor paint before the query blocks the UI thread.
        Application.DoEvents()

        Dim iPaginaActual As Integer = 0, iPaginas As Integer = 0
        Dim lCompras As DataSet = New DataSet
        ' Text that IsNumeric accepts but Integer.TryParse rejects, such as "2.5", leaves the page
        ' at 0.
        If IsNumeric(tbPagina.Text) Then Integer.TryParse(tbPagina.Text, iPaginaActual)
        iPaginaActual -= 1
        ' The clamp keeps the page at 1 or more: page 3 becomes 2, page 1 stays 1 and is queried
        ' again, and blank text gives 0 - 1 = -1, which becomes 1.
        If iPaginaActual < 1 Then iPaginaActual = 1

        Dim lNumero_proveedor As Integer = 0
        Dim lTipo_de_documento As String = "", lEstado_de_Pago As String = "", lEstado_de_recepcion_o_de_factura As String = ""

        Dim lFiltrarPorFecha As Boolean = False
        Dim lFechaDesde As Object = Nothing, lFechaHasta As Object = Nothing
        Dim lFechaCaptura As Boolean = False, lFechaSurtido As Boolean = False

        If IsNumeric(Me.tbProveedor.Text) Then lNumero_proveedor = CInt(Me.tbProveedor.Text)
        ' The document type comes from SelectedValue, while the two status lists below are matched
        ' on their visible caption text.
        If Me.cmbTipoDeDocumento.SelectedIndex >= 0 Then lTipo_de_documento = CStr(Me.cmbTipoDeDocumento.SelectedValue)

        If Me.cmbPagos.SelectedIndex >= 0 Then
            Select Case Me.cmbPagos.Text
                Case "Todos" : lEstado_de_Pago = ""
                Case "No pagados" : lEstado_de_Pago = "SP"
                Case "Pago parcial" : lEstado_de_Pago = "PP"
                Case "Pagados" : lEstado_de_Pago = "PC"
            End Select
        End If
        If Me.cmbEstadoRoF.SelectedIndex >= 0 Then
            Select Case Me.cmbEstadoRoF.Text
                Case "Todos" : lEstado_de_recepcion_o_de_factura = ""
                Case "Ingresado a existencia" : lEstado_de_recepcion_o_de_factura = "I"
                Case "Por ingresar" : lEstado_de_recepcion_o_de_factura = "C"
            End Select
        End If

        ' Both radio states are passed as read, so PaginarCompras receives separate capture and
        ' delivery flags. When the box is clear, the dates are sent as DBNull.Value, the form a
        ' database parameter takes for a missing value.
        If Me.chbPorFecha.Checked Then
            lFiltrarPorFecha = True
            lFechaDesde = CObj(Me.dtpFechaDesde.Value)
            lFechaHasta = CObj(Me.dtpFechaHasta.Value)
            lFechaCaptura = Me.rbtnFechaCaptura.Checked
            lFechaSurtido = Me.rbtnFechaSurtido.Checked
        Else
            lFiltrarPorFecha = False
            lFechaDesde = DBNull.Value
            lFechaHasta = DBNull.Value
            lFechaCaptura = False
            lFechaSurtido = False
        End If

        lCompras = oMantCompras.PaginarCompras(pServidor, pBaseDeDatos, Me.pAlmacen, lNumero_proveedor,
                                                lTipo_de_documento, lEstado_de_Pago, lEstado_de_recepcion_o_de_factura,
                                                lFiltrarPorFecha, lFechaDesde, lFechaHasta, lFechaCaptura, lFechaSurtido,
                                                iPaginaActual, Me.lTamañoDePagina, iPaginas)
        ' The grid is refreshed only when a "Compras" table with rows comes back. Otherwise the
        ' previous records stay on screen while the page boxes below are still updated.
        If lCompras.Tables.Contains("Compras") AndAlso lCompras.Tables("Compras").Rows.Count > 0 Then
            MoverInformacionAPantalla(lCompras)
        End If
        Me.tbPagina.Text = CStr(iPaginaActual)
        ' The count shown is whatever iPaginas holds after the call, and AccionFlechaDerecha reads
        ' it back as its upper bound.
        Me.tbPaginas.Text = CStr(iPaginas)

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Follows the same steps as AccionFlechaIzquierda except for the bound: the next page is
    ''' clamped to the count in tbPaginas. On page 2 of 5 it moves to 3, and on page 5 of 5 it stays
    ''' at 5.
    ''' </summary>
    Private Sub AccionFlechaDerecha()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim iPaginaActual As Integer = 0, iPaginas As Integer = 0
        Dim lCompras As DataSet = New DataSet
        If IsNumeric(tbPagina.Text) Then Integer.TryParse(tbPagina.Text, iPaginaActual)
        iPaginaActual += 1
        If IsNumeric(tbPaginas.Text) Then Integer.TryParse(tbPaginas.Text, iPaginas)
        ' If tbPaginas is blank or not a whole number, iPaginas stays 0 and the requested page
        ' falls back to 1.
        If iPaginaActual > iPaginas Then iPaginaActual = iPaginas
        If iPaginaActual < 1 Then iPaginaActual = 1

        Dim lNumero_proveedor As Integer = 0
        Dim lTipo_de_documento As String = "", lEstado_de_Pago As String = "", lEstado_de_recepcion_o_de_factura As String = ""

        Dim lFiltrarPorFecha As Boolean = False
        Dim lFechaDesde As Object = Nothing, lFechaHasta As Object = Nothing
        Dim lFechaCaptura As Boolean = False, lFechaSurtido As Boolean = False

        If IsNumeric(Me.tbProveedor.Text) Then lNumero_proveedor = CInt(Me.tbProveedor.Text)
        If Me.cmbTipoDeDocumento.SelectedIndex >= 0 Then lTipo_de_documento = CStr(Me.cmbTipoDeDocumento.SelectedValue)

        If Me.cmbPagos.SelectedIndex >= 0 Then
            Select Case Me.cmbPagos.Text
                Case "Todos" : lEstado_de_Pago = ""
                Case "No pagados" : lEstado_de_Pago = "SP"
                Case "Pago parcial" : lEstado_de_Pago = "PP"
                Case "Pagados" : lEstado_de_Pago = "PC"
            End Select
        End If
        If Me.cmbEstadoRoF.SelectedIndex >= 0 Then
            Select Case Me.cmbEstadoRoF.Text
                Case "Todos" : lEstado_de_recepcion_o_de_factura = ""
                Case "Ingresado a existencia" : lEstado_de_recepcion_o_de_factura = "I"
                Case "Por ingresar" : lEstado_de_recepcion_o_de_factura = "C"
            End Select
        End If

        If Me.chbPorFecha.Checked Then
            lFiltrarPorFecha = True
            lFechaDesde = CObj(Me.dtpFechaDesde.Value)
            lFechaHasta = CObj(Me.dtpFechaHasta.Value)
            lFechaCaptura = Me.rbtnFechaCaptura.Checked
            lFechaSurtido = Me.rbtnFechaSurtido.Checked
        Else
            lFiltrarPorFecha = False
            lFechaDesde = DBNull.Value
            lFechaHasta = DBNull.Value
            lFechaCaptura = False
            lFechaSurtido = False
        End If

        lCompras = oMantCompras.PaginarCompras(pServidor, pBaseDeDatos, Me.pAlmacen, lNumero_proveedor,
                                                lTipo_de_documento, lEstado_de_Pago, lEstado_de_recepcion_o_de_factura,
                                                lFiltrarPorFecha, lFechaDesde, lFechaHasta, lFechaCaptura, lFechaSurtido,
                                                iPaginaActual, Me.lTamañoDePagina, iPaginas)
        If lCompras.Tables.Contains("Compras") AndAlso lCompras.Tables("Compras").Rows.Count > 0 Then
            MoverInformacionAPantalla(lCompras)
        End If
        ' Both boxes are rewritten even when no rows came back, so the next arrow press starts
        ' from these values.
        Me.tbPagina.Text = CStr(iPaginaActual)
        Me.tbPaginas.Text = CStr(iPaginas)

        Me.Cursor = Cursors.Default
        ' Restores the cursor and lets the change paint before control returns.
        Application.DoEvents()
    End Sub
    Private Sub AccionTeclaIntro(ByVal Esconder As Boolean)
    End Sub
End Class

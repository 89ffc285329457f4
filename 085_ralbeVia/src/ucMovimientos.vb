''' <summary>
''' Lists one warehouse's inventory movements from the view vw_AVI016INVM in a paged grid, and lets
''' the user delete a movement or open the purchase it came from. The host fills the write-only
''' properties (server, database, dataset, warehouse, name, user) and then calls InicializarControl,
''' which only sets the date range and name; the grid first loads when a search or paging button is
''' pressed. Every load goes through ArmaCamposParaConsulta to build fields, filter and order, then
''' oAccBDD.ProcesarCatalogo, then AplicaFormatoACamposNumericos. The current page and page count
''' live only in tbPagina and tbPaginas, which each paging routine reads before the query and
''' rewrites after it.
''' </summary>
Public Class ucMovimientos

#Region " Declaraciones "

    Private pCargando As Boolean = True

    Private pSRV As String = Nothing ' El servidor
    Private pBDD As String = Nothing ' El Base de datos de Datos Generales
    ''' <summary>
    ''' Not read by the control itself; it is handed unchanged to ConsultarCompraOriginal together
    ''' with the server, database, warehouse and user.
    ''' </summary>
    Private pDGyCP As DataSet = Nothing ' El DG y CP RDS del almacen
    ''' <summary>
    ''' Every query is filtered by this value ("Almacen = n"), so with the default 0 only rows whose
    ''' Almacen is 0 can appear.
    ''' </summary>
    Private pAlmacen As Integer = 0 ' El almacen que se va a manejar
    Private pAlmacenNombre As String = Nothing ' El nombre del almacen

    Private pUsuario As String = Nothing ' El usuario que abrio la ventana

    ''' <summary>
    ''' Row and column last entered in the grid, updated by dgvMovimientos_RowEnter.
    ''' </summary>
    Private pRenglon As Integer = Nothing
    Private pColumna As Integer = Nothing

    Private lPagina As Integer = 1
    ''' <summary>
    ''' Rows per page, passed to ProcesarCatalogo by every paging routine.
    ''' </summary>
    Private lTamañoDePagina As Integer = 50

    ''' <summary>
    ''' Grid column positions: 22 data columns and then the delete column, with dgv_Columnas giving
    ''' the total of 23, the same count passed to ProcesarCatalogo.
    ''' </summary>
    Private Const dgv_IdInventarioE As Integer = 0
    Private Const dgv_IdInventarioD As Integer = 1
    Private Const dgv_IdCompraE As Integer = 2
    Private Const dgv_IdCompraD As Integer = 3
    Private Const dgv_Producto As Integer = 4
    Private Const dgv_Descripcion As Integer = 5
    Private Const dgv_ExistenciaSistema As Integer = 6
    Private Const dgv_ExistenciaCaptura As Integer = 7
    Private Const dgv_ExistenciaVerificacion As Integer = 8
    Private Const dgv_Fecha As Integer = 9
    Private Const dgv_CantAgregada As Integer = 10
    Private Const dgv_MotivoAgregar As Integer = 11
    Private Const dgv_CantRestada As Integer = 12
    Private Const dgv_MotivoRestar As Integer = 13
    Private Const dgv_PrecioCompra As Integer = 14
    Private Const dgv_TotalCompra As Integer = 15
    Private Const dgv_PrecioVenta As Integer = 16
    Private Const dgv_TotalVenta As Integer = 17
    Private Const dgv_Almacen As Integer = 18
    Private Const dgv_Nave As Integer = 19
    Private Const dgv_Zona As Integer = 20
    Private Const dgv_Anaquel As Integer = 21
    Private Const dgv_Eliminar As Integer = 22
    Private Const dgv_Columnas As Integer = 23
#End Region

    Public Event CerrarElControl()
    ''' <summary>
    ''' The setters only store their values; nothing here validates them, so they must all be
    ''' assigned before any query or delete runs.
    ''' </summary>
    Public WriteOnly Property Servidor() As String
        Set(ByVal Value As String)
            pSRV = Value
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal Value As String)
            pBDD = Value
        End Set
    End Property

    Public WriteOnly Property DGyCP() As DataSet
        Set(ByVal Value As DataSet)
            pDGyCP = Value
        End Set
    End Property

    Public WriteOnly Property Almacen() As Integer
        Set(ByVal Value As Integer)
            pAlmacen = Value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before InicializarControl, which calls Trim on this value.
    ''' </summary>
    Public WriteOnly Property AlmacenNombre() As String
        Set(ByVal Value As String)
            pAlmacenNombre = Value
        End Set
    End Property

    Public WriteOnly Property Usuario() As String
        Set(ByVal Value As String)
            pUsuario = Value
        End Set
    End Property

    ''' <summary>
    ''' Header clicks arrive with RowIndex -1 and are ignored; only clicks on the delete column or
    ''' the purchase-id column do anything.
    ''' </summary>
    Private Sub dgvMovimientos_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMovimientos.CellClick
        If e.RowIndex >= 0 Then 'Has hecho clic en un renglon
            If dgvMovimientos.Columns(e.ColumnIndex).Name = "dgvEliminar" Then 'hicieron click en eliminar el resgistro
                Dim lIdInventarioE As Integer = 0
                Dim lIdInventarioD As Integer = 0
                If IsNumeric(dgvMovimientos.Item(0, e.RowIndex).Value) Then 'Verificar que si haya id de Articulo
                    lIdInventarioE = CInt(dgvMovimientos.Item(0, e.RowIndex).Value)
                End If
                If IsNumeric(dgvMovimientos.Item(1, e.RowIndex).Value) Then 'Verificar que si haya numero de subrenglon
                    lIdInventarioD = CInt(dgvMovimientos.Item(1, e.RowIndex).Value)
                End If
                ' Both ids must be positive; a row with an empty or non-numeric id cell is skipped
                ' without any message.
                If lIdInventarioE > 0 And lIdInventarioD > 0 Then
                    ' DefaultButton2 makes No the default, so pressing Enter does not delete; for
                    ' ids 12 and 3 the prompt reads "Id[12],[3]".
                    If MsgBox("El registro de movimiento de inventario con Id[" & lIdInventarioE.ToString & "],[" & lIdInventarioD.ToString & "] será borrado de la base de datos. Desea continuar?", MsgBoxStyle.YesNo + vbQuestion + MsgBoxStyle.DefaultButton2, "ELIMINAR MOVIMIENTO") = MsgBoxResult.Yes Then
                        If BorrarMovimientoDeInventario(lIdInventarioE, lIdInventarioD) Then
                            ' The row is removed only from the grid, keeping the current page
                            ' without a new query; tbPaginas is not recalculated.
                            dgvMovimientos.Rows.RemoveAt(e.RowIndex)  'elimina una fila
                        End If
                    End If
                End If
            ElseIf dgvMovimientos.Columns(e.ColumnIndex).Name = "dgvIdCompraE" Then 'hicieron click en consultar la compra
                Dim lIdCompraE As Integer = 0
                ' Column 2 holds the purchase header id; an empty cell leaves 0 and nothing is
                ' opened.
                If IsNumeric(dgvMovimientos.Item(2, e.RowIndex).Value) Then 'Verificar que si haya id de la compra
                    lIdCompraE = CInt(dgvMovimientos.Item(2, e.RowIndex).Value)
                End If
                If lIdCompraE > 0 Then
                    ConsultarCompraOriginal(pBDD, pSRV, pAlmacen, pAlmacenNombre, pDGyCP, lIdCompraE, pUsuario)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cleans the inventory list, writes it back so the user sees what is searched, and always
    ''' reloads from page 1.
    ''' </summary>
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        '*******************************************************************************************
        '*******************************************************************************************
        '*******************************************************************************************
        '   INICIO BLOQUE 
        '   Dar formato a los numeros qeu se capturaron en inventario para evitar 
        '   busquedas incorrectas por espacios en blanco, puntos y comas
        '*******************************************************************************************
        '*******************************************************************************************
        '*******************************************************************************************
        If tbInventarios.Text.Trim.Length > 0 Then
            Dim lInventarios As String = ""
            For n As Integer = 1 To tbInventarios.Text.Trim.Length
                ' And binds tighter than Or, so a character is kept when it is a digit or a comma;
                ' dots and spaces are dropped, so " 1, 20.3" becomes "1,203".
                If Mid(tbInventarios.Text.Trim, n, 1) >= "0" And Mid(tbInventarios.Text.Trim, n, 1) <= "9" Or Mid(tbInventarios.Text.Trim, n, 1) = "," Then
                    lInventarios = lInventarios & Mid(tbInventarios.Text.Trim, n, 1)
                End If
            Next
            Dim li As String() = lInventarios.Trim.Split(",")
            tbInventarios.Text = lInventarios.Trim
        End If
        '*******************************************************************************************
        '*******************************************************************************************
        '*******************************************************************************************
        '   FIN BLOQUE 
        '   Dar formato a los numeros qeu se capturaron en inventario para evitar 
        '   busquedas incorrectas por espacios en blanco, puntos y comas
        '*******************************************************************************************
        '*******************************************************************************************
        '*******************************************************************************************

        AccionTeclaInicio()
    End Sub

    ''' <summary>
    ''' sender is Object, so BackColor and SelectAll are late-bound; the Try discards the error if a
    ''' control lacks either member.
    ''' </summary>
    Private Sub CamposNumericos_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPagina.GotFocus, tbInventarios.GotFocus
        Try
            sender.BackColor = System.Drawing.Color.Yellow
            sender.SelectAll()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tbInventarios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbInventarios.KeyPress
        Dim KeyAscii As Short = CShort(Asc(UCase(e.KeyChar)))
        ' The key is upper-cased first and suppressed whenever SoloNumerosYComa returns a code
        ' different from the one pressed.
        If KeyAscii <> oProcGenerales.SoloNumerosYComa(KeyAscii, True) Then e.Handled = True
    End Sub

    Private Sub CamposNumericos_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPagina.LostFocus, tbInventarios.LostFocus
        Try
            sender.BackColor = SystemColors.Window
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only records the position; nothing else in the control reacts to row changes.
    ''' </summary>
    Private Sub dgvMovimientos_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMovimientos.RowEnter
        pRenglon = e.RowIndex
        pColumna = e.ColumnIndex
    End Sub

#Region " Acciones de los botones "
#Region "Botones superiores"
    ''' <summary>
    ''' Same routine the search button uses: reload from page 1 with the current filters.
    ''' </summary>
    Private Sub btnInicio_Click(sender As Object, e As EventArgs) Handles btnInicio.Click
        AccionTeclaInicio()
    End Sub

    Private Sub btnAtras_Click(sender As Object, e As EventArgs) Handles btnAtras.Click
        AccionFlechaIzquierda()
    End Sub

    Private Sub btnAdelante_Click(sender As Object, e As EventArgs) Handles btnAdelante.Click
        AccionFlechaDerecha()
    End Sub

    Private Sub btnFinal_Click(sender As Object, e As EventArgs) Handles btnFinal.Click
        AccionTeclaFin()
    End Sub
#End Region

    ''' <summary>
    ''' Loads the page typed in tbPagina; a non-numeric entry leaves lPagina at 0 when it is passed
    ''' on.
    ''' </summary>
    Private Sub AccionPaginaEspecifica()
        Me.Cursor = Cursors.WaitCursor
        ' DoEvents lets the wait cursor paint before the blocking database call.
        Application.DoEvents()
        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0

        Dim lCampos As Object = Nothing
        Dim lCondiciones As Object = Nothing
        Dim lOrdenadosPor As Object = Nothing

        If IsNumeric(tbPagina.Text) Then
            lPagina = tbPagina.Text.Trim
        End If

        Me.ArmaCamposParaConsulta(lCampos, lCondiciones, lOrdenadosPor)

        ' lPagina and lPaginas are written back to the text boxes afterwards, so whatever values
        ' this call leaves in them become the new paging state.
        oAccBDD.ProcesarCatalogo(pSRV, pBDD, "vw_AVI016INVM", lCampos, lCondiciones, lOrdenadosPor, dgvMovimientos, 23, lPagina, lTamañoDePagina, lPaginas)
        ' Runs after each fill because it addresses columns 6 to 17 by index, so those columns
        ' must exist.
        AplicaFormatoACamposNumericos()
        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Always requests page 1; the page count comes back from ProcesarCatalogo.
    ''' </summary>
    Private Sub AccionTeclaInicio()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim lPagina As Integer = 1
        Dim lPaginas As Integer = 0

        Dim lCampos As Object = Nothing
        Dim lCondiciones As Object = Nothing
        Dim lOrdenadosPor As Object = Nothing

        Me.ArmaCamposParaConsulta(lCampos, lCondiciones, lOrdenadosPor)

        oAccBDD.ProcesarCatalogo(pSRV, pBDD, "vw_AVI016INVM", lCampos, lCondiciones, lOrdenadosPor, dgvMovimientos, 23, lPagina, lTamañoDePagina, lPaginas)
        AplicaFormatoACamposNumericos()
        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Jumps to the page number held in tbPaginas; with tbPaginas "7" it requests page 7, and with
    ''' an empty or non-numeric count lPagina stays 0.
    ''' </summary>
    Private Sub AccionTeclaFin()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0

        Dim lCampos As Object = Nothing
        Dim lCondiciones As Object = Nothing
        Dim lOrdenadosPor As Object = Nothing
        If IsNumeric(tbPaginas.Text) Then
            Integer.TryParse(tbPaginas.Text, lPagina)
        End If

        If IsNumeric(tbPaginas.Text) AndAlso lPagina > tbPaginas.Text.Trim Then lPagina = tbPaginas.Text.Trim

        Me.ArmaCamposParaConsulta(lCampos, lCondiciones, lOrdenadosPor)

        oAccBDD.ProcesarCatalogo(pSRV, pBDD, "vw_AVI016INVM", lCampos, lCondiciones, lOrdenadosPor, dgvMovimientos, 23, lPagina, lTamañoDePagina, lPaginas)
        AplicaFormatoACamposNumericos()
        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Steps one page back from tbPagina; on page 1 the result 0 is clamped back to 1, so the first
    ''' page is simply reloaded.
    ''' </summary>
    Private Sub AccionFlechaIzquierda()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0

        Dim lCampos As Object = Nothing
        Dim lCondiciones As Object = Nothing
        Dim lOrdenadosPor As Object = Nothing
        If IsNumeric(tbPagina.Text) Then
            Integer.TryParse(tbPagina.Text, lPagina)
        End If

        lPagina -= 1
        If lPagina < 1 Then lPagina = 1

        Me.ArmaCamposParaConsulta(lCampos, lCondiciones, lOrdenadosPor)

        oAccBDD.ProcesarCatalogo(pSRV, pBDD, "vw_AVI016INVM", lCampos, lCondiciones, lOrdenadosPor, dgvMovimientos, 23, lPagina, lTamañoDePagina, lPaginas)
        AplicaFormatoACamposNumericos()
        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Steps one page forward but never past the count in tbPaginas: on page 7 of 7 the request 8
    ''' is clamped to 7.
    ''' </summary>
    Private Sub AccionFlechaDerecha()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim lPagina As Integer = 0
        Dim lPaginas As Integer = 0

        Dim lCampos As Object = Nothing
        Dim lCondiciones As Object = Nothing
        Dim lOrdenadosPor As Object = Nothing
        If IsNumeric(tbPagina.Text) Then
            Integer.TryParse(tbPagina.Text, lPagina)
        End If

        lPagina += 1
        ' If tbPaginas is empty, lPaginas stays 0 and the requested page is clamped to 0.
        If IsNumeric(tbPaginas.Text) Then
            Integer.TryParse(tbPaginas.Text, lPaginas)
        End If
        If lPagina > lPaginas Then lPagina = lPaginas

        Me.ArmaCamposParaConsulta(lCampos, lCondiciones, lOrdenadosPor)

        oAccBDD.ProcesarCatalogo(pSRV, pBDD, "vw_AVI016INVM", lCampos, lCondiciones, lOrdenadosPor, dgvMovimientos, 23, lPagina, lTamañoDePagina, lPaginas)
        AplicaFormatoACamposNumericos()
        tbPagina.Text = lPagina
        tbPaginas.Text = lPaginas
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    Private Sub AccionTeclaIntro(ByVal Esconder As Boolean)

    End Sub
#End Region

    ''' <summary>
    ''' Right-aligns the numeric columns; quantities (6, 7, 8, 10, 12) get three decimals and prices
    ''' and totals (14 to 17) get two, so 1234.5 shows as 1,234.500 or 1,234.50 with the current
    ''' culture's separators.
    ''' </summary>
    Private Sub AplicaFormatoACamposNumericos()
        dgvMovimientos.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvMovimientos.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvMovimientos.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvMovimientos.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvMovimientos.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvMovimientos.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvMovimientos.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvMovimientos.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvMovimientos.Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        dgvMovimientos.Columns(6).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvMovimientos.Columns(7).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvMovimientos.Columns(8).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvMovimientos.Columns(10).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvMovimientos.Columns(12).DefaultCellStyle.Format = "###,###,###,##0.000"
        dgvMovimientos.Columns(14).DefaultCellStyle.Format = "###,###,###,##0.00"
        dgvMovimientos.Columns(15).DefaultCellStyle.Format = "###,###,###,##0.00"
        dgvMovimientos.Columns(16).DefaultCellStyle.Format = "###,###,###,##0.00"
        dgvMovimientos.Columns(17).DefaultCellStyle.Format = "###,###,###,##0.00"
    End Sub

    ''' <summary>
    ''' Fills the three ByRef outputs used by every paging routine; the callers pass Object
    ''' variables, so the strings are copied back into them on return.
    ''' </summary>
    Private Sub ArmaCamposParaConsulta(ByRef Campos As String, ByRef Condiciones As String, ByRef OrdenadoPor As String)
        Dim lFechaDesde As DateTime = Nothing
        Dim lFechaHasta As DateTime = Nothing

        ' The field order lines up with the indexes the rest of the control reads, such as 0 and 1
        ' for the movement ids, 2 for the purchase id and 6 to 17 for the formatted numbers.
        Campos = "[IdInventarioE],[IdInventarioD],[IdCompraE],[IdCompraD]," &
                 "[Producto],[Descripcion],[ExistenciaSistema],[ExistenciaCaptura]," &
                 "[ExistenciaVerificacion],[Fecha],[CantidadAgregada],[MotivoDeAgregar]," &
                 "[CantidadRestada],[MotivoDeRestar],[PrecioCompra],[TotalCompra],[TotalVenta],[PrecioVenta],[Almacen]," &
                 "[Nave],[Zona],[Anaquel]"

        ' When the box is unchecked both dates keep their default value, and that default is what
        ' later skips the date filter.
        If chbUsarFechas.Checked Then
            lFechaDesde = dtpFechaDesde.Value
            lFechaHasta = dtpFechaHasta.Value
        End If

        ' Solo se admiten digitos y comas en la lista de inventarios
        Dim lInventarios As String = ""
        ' Filtering again here means paging also uses a clean list even if the text was edited
        ' without pressing Buscar.
        For Each lCaracter As Char In tbInventarios.Text.Trim
            If (lCaracter >= "0"c And lCaracter <= "9"c) Or lCaracter = ","c Then
                lInventarios &= lCaracter
            End If
        Next
        ' Drops empty items so stray commas such as ",,1,,20," become "1,20" and the IN list never
        ' has an empty element.
        lInventarios = String.Join(",", lInventarios.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries))

        ' With warehouse 3 and list "1,20" and no dates the filter becomes "Almacen = 3 And
        ' IdInventarioE in (1,20)".
        Condiciones = "Almacen = " & pAlmacen
        If lInventarios.Length > 0 Then
            Condiciones += " And "
            Condiciones += " IdInventarioE in (" & lInventarios & ")"
        End If
        If lFechaDesde <> Nothing Then
            Condiciones += " And "
            ' Both bounds are sent as yyyy-MM-dd text in single quotes, and both are inclusive.
            Condiciones += "Fecha >= '" + Format(lFechaDesde, "yyyy-MM-dd") + "' and " + "Fecha <= '" + Format(lFechaHasta, "yyyy-MM-dd") + "'"
        End If

        ' Newest movements appear first.
        OrdenadoPor = "[Fecha] desc"
    End Sub

    ''' <summary>
    ''' Returns True unless the first result row reports Resultado "NOK"; an empty result also
    ''' counts as success, and the reader is closed afterwards.
    ''' </summary>
    Private Function BorrarMovimientoDeInventario(ByVal IdInventarioE As Integer, ByVal IdInventarioD As Integer) As Boolean
        Dim oReturn As Boolean = True
        Dim oDRResultado As OleDb.OleDbDataReader = Nothing

        oDRResultado = oMantInventarios.BorrarMovimientoInventario(pBDD, pSRV, IdInventarioE, IdInventarioD)
        If oDRResultado.HasRows Then
            oDRResultado.Read()
            ' The item is compared to the string late-bound; any value other than "NOK" is taken
            ' as success.
            If oDRResultado.Item("Resultado") = "NOK" Then
                MsgBox("Ocurrio un error al borrar el movimiento de inventario. Notifique a su Administrador de sistemas.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR AL BORRAR MOVIMIENTO")
                oReturn = False
            End If

        End If
        oDRResultado.Close()

        Return oReturn
    End Function

    ''' <summary>
    ''' Sets the range from January 1 of the current year to now and shows the warehouse name; it
    ''' does not load the grid.
    ''' </summary>
    Public Sub InicializarControl()
        Dim lFecha As DateTime = Now
        Dim lFechaTXT As String = ""

        ' The year plus "/01/01" is parsed by CDate into the first day of the current year.
        lFechaTXT = Year(lFecha).ToString.Trim & "/01/01"
        dtpFechaDesde.Value = CDate(lFechaTXT)
        dtpFechaHasta.Value = Now
        tbAlmacenNombre.Text = pAlmacenNombre.Trim

    End Sub


    ''' <summary>
    ''' Shows the user how to enter the inventory list, as digits separated by commas.
    ''' </summary>
    Private Sub pbMsgInventarios_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbMsgInventarios.Click
        MsgBox("Inventarios:" & vbCrLf & vbCrLf &
               "Especifique los números de inventario a listar separados por comas." & vbCrLf &
               "Ejemplo: 1,20,3,450", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "INVENTARIOS")
    End Sub

End Class

Public Class frmUUIDEmisorCliente
    ''' <summary>
    ''' Data access object; LlenarGrid asks it for one page of invoices ("V") or payments ("A") at a
    ''' time.
    ''' </summary>
    Private oFacturacion As New clsAVI7N.clsFacturacion

    '--- Columnas del grid de salida
    Private Const dgv_IdFacturaE As Integer = 0
    ''' <summary>
    ''' Positions that LlenarGrid writes and AgregaUUIDAlArray reads by index, not by column name;
    ''' index 5 holds the UUID, which is the key for finding a selection in the working arrays.
    ''' </summary>
    Private Const dgv_IdAbonoE As Integer = 1
    Private Const dgv_FechaYHora As Integer = 2
    Private Const dgv_Serie As Integer = 3
    Private Const dgv_Folio As Integer = 4
    Private Const dgv_UUID As Integer = 5
    Private Const dgv_Importe As Integer = 6
    Private Const dgv_Columnas As Integer = 7

    ''' <summary>
    ''' Rows requested per page from the data calls in LlenarGrid.
    ''' </summary>
    Private PageSize As Integer = 20
    ''' <summary>
    ''' Row of the last grid click, passed to the add and remove helpers.
    ''' </summary>
    Dim cNumeroDeRegistro As Integer = 0

    ''' <summary>
    ''' Parallel working arrays, where one index holds the invoice ID, payment ID and UUID of the
    ''' same selected row. With nothing selected they hold a single slot of 0, 0 and "", set on
    ''' load.
    ''' </summary>
    Dim wArrIFE() As Integer = Nothing, wArrIAE() As Integer = Nothing, wArrUUID() As String = Nothing

    '--- Variables propiedades
    Private pBaseDeDatos As String = ""
    Private pServidor As String = ""
    Private pCliente As Integer = 0
    ''' <summary>
    ''' "V" loads invoices and "A" loads payments; EliminaUUIDDelArray also acts only for these two
    ''' values.
    ''' </summary>
    Private pVentaOAbono As String = ""
    ''' <summary>
    ''' Output copies, filled only by Aceptar; until then they stay Nothing.
    ''' </summary>
    Private pArrIFE() As Integer = Nothing, pArrIAE() As Integer = Nothing, pArrUUID() As String = Nothing

    ''' <summary>
    ''' Propiedad de entrada: Base de datos
    ''' </summary>
    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            ' The Load handler reads all four inputs to query page 1, so the caller must set them
            ' before showing the form.
            pBaseDeDatos = value
        End Set
    End Property

    ''' <summary>
    ''' Propiedad de entrada: Servidor
    ''' </summary>
    Public WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            pServidor = value
        End Set
    End Property

    ''' <summary>
    ''' Propiedad de entrada: IdSocio
    ''' </summary>
    Public WriteOnly Property Cliente() As Integer
        Set(ByVal value As Integer)
            pCliente = value
        End Set
    End Property

    ''' <summary>
    ''' Propiedad de entrada: Venta o Abono
    ''' </summary>
    Public WriteOnly Property VentaOAbono() As String
        Set(ByVal value As String)
            pVentaOAbono = value
        End Set
    End Property

    ''' <summary>
    ''' Propiedad de salida: ArregloIdFacturaE 
    ''' </summary>
    Public ReadOnly Property ArrIFE() As Object
        Get
            ' Nothing unless Aceptar was clicked; otherwise an Integer array whose indexes match
            ' ArrIAE and ArrUUID.
            Return pArrIFE
        End Get
    End Property

    ''' <summary>
    ''' Propiedad de salida: ArregloIdAbonoE 
    ''' </summary>
    Public ReadOnly Property ArrIAE() As Object
        Get
            Return pArrIAE
        End Get
    End Property

    ''' <summary>
    ''' Propiedad de salida: ArregloUUID
    ''' </summary>
    Public ReadOnly Property ArrUUID() As Object
        Get
            Return pArrUUID
        End Get
    End Property

    ''' <summary>
    ''' Ir a la página inicial
    ''' </summary>
    Private Sub btnInicio_Click(sender As Object, e As EventArgs) Handles btnInicio.Click
        Dim wPagina As Integer = 1

        tbPagina.Text = CStr(wPagina)
        LlenarGrid(wPagina)
    End Sub

    ''' <summary>
    ''' Ir a la página atras
    ''' </summary>
    Private Sub btnAtras_Click(sender As Object, e As EventArgs) Handles btnAtras.Click
        Dim wPagina As Integer = 0

        ' Page text that is not numeric counts as 0, and the clamp below turns that into page 1.
        ' IsNumeric also accepts decimals and CInt rounds them, so "2.5" becomes 2.
        If IsNumeric(tbPagina.Text) = True Then
            wPagina = CInt(tbPagina.Text)
        End If

        wPagina = wPagina - 1
        ' Keeps the page at least 1: from page 1, 1 - 1 = 0 becomes 1 and page 1 reloads.
        If wPagina < 1 Then
            wPagina = 1
        End If

        tbPagina.Text = CStr(wPagina)
        LlenarGrid(wPagina)
    End Sub

    ''' <summary>
    ''' Ir a la página adelante
    ''' </summary>
    Private Sub btnAdelante_Click(sender As Object, e As EventArgs) Handles btnAdelante.Click
        Dim wPagina As Integer = 0, wPaginas As Integer = 0

        If IsNumeric(tbPagina.Text) = True Then
            wPagina = CInt(tbPagina.Text)
        End If

        If IsNumeric(tbPaginas.Text) = True Then
            wPaginas = CInt(tbPaginas.Text)
        End If

        wPagina = wPagina + 1
        ' Caps at the total page count, so on page 4 of 4 the next page 5 becomes 4. If tbPaginas
        ' was never filled because no page has returned rows, the cap is 0 and page 0 is
        ' requested.
        If wPagina > wPaginas Then
            wPagina = wPaginas
        End If

        LlenarGrid(wPagina)

        tbPagina.Text = CStr(wPagina)
    End Sub

    ''' <summary>
    ''' Ir a la página final
    ''' </summary>
    Private Sub btnFinal_Click(sender As Object, e As EventArgs) Handles btnFinal.Click
        Dim wPagina As Integer = 0

        ' Without a numeric total the target page stays 0.
        If IsNumeric(tbPaginas.Text) = True Then
            wPagina = CInt(tbPaginas.Text)
        End If

        tbPagina.Text = CStr(wPagina)

        LlenarGrid(wPagina)
    End Sub

    ''' <summary>
    ''' Aceptar
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        '--- Copio a propiedades de salida los arreglos de aceptados
        tbSalir.Text = "A"

        ' Publishes the working selection to the output properties. tbSalir changes from the "S"
        ' set on load to "A" only in this handler, so its text shows whether the window was left
        ' through Aceptar.
        pArrIFE = wArrIFE
        pArrIAE = wArrIAE
        pArrUUID = wArrUUID

        ' The form is hidden, not closed, so the outputs stay readable from this instance; the
        ' dialog result ends ShowDialog (under Mono, Hide alone leaves the caller's window disabled).
        DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Clic en una celda del grid de uuids
    ''' </summary>
    Private Sub dgvUUIDRelacionados_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvUUIDRelacionados.CellClick
        ' Clicks on headers give index -1 and are ignored.
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            cNumeroDeRegistro = e.RowIndex

            ' Only the IdVenta column toggles a row. It is matched by name, so it still works
            ' after the user drags columns into a new order.
            If dgvUUIDRelacionados.Columns(e.ColumnIndex).Name = "dgvIdVenta" Then
                ' Green marks a selected row; any other color, including the default or the red of
                ' a deselected row, means not selected. LlenarGrid clears the rows and their
                ' colors, so a selected row shows uncolored when its page is loaded again.
                ' Clicking it then calls AgregaUUIDAlArray, which finds the UUID and overwrites
                ' its slot instead of adding a duplicate.
                If dgvUUIDRelacionados.Rows(cNumeroDeRegistro).DefaultCellStyle.BackColor = Color.Green Then
                    dgvUUIDRelacionados.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Red
                    dgvUUIDRelacionados.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Yellow

                    EliminaUUIDDelArray(cNumeroDeRegistro)
                Else
                    dgvUUIDRelacionados.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Green
                    dgvUUIDRelacionados.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Yellow

                    AgregaUUIDAlArray(cNumeroDeRegistro)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Inicio de la forma de Uuids donde se agrupará por emisor (Cliente)
    ''' </summary>
    Private Sub frmUUIDPorEmisor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Starts with the single empty slot that AgregaUUIDAlArray treats as "nothing selected".
        ReDim wArrIFE(0)
        ReDim wArrIAE(0)
        ReDim wArrUUID(0)

        wArrIFE(0) = 0
        wArrIAE(0) = 0
        wArrUUID(0) = ""

        tbSalir.Text = "S"

        tbPagina.Text = CStr(1)
        LlenarGrid(1)

        ' Aceptar is explicitly shown and enabled once the first page has rows.
        If dgvUUIDRelacionados.Rows.Count > 0 Then
            btnAceptar.Visible = True
            btnAceptar.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Agrega un UUID al arreglo
    ''' </summary>
    ''' <param name="NumeroDeRegistro">Renglón del grid</param>
    Private Sub AgregaUUIDAlArray(ByVal NumeroDeRegistro As Integer)
        Dim wPtero As Integer = 0

        ' Looks up the row's UUID; a hit means it is already selected, and its slot is rewritten
        ' in place.
        wPtero = Array.IndexOf(wArrUUID, dgvUUIDRelacionados(5, NumeroDeRegistro).Value)
        If wPtero < 0 Then
            ' A one-slot array is either the empty starting slot or a single selection. With ""
            ' the slot is reused, otherwise the arrays grow by one. Example: {""} plus A gives
            ' {A}; {A} plus B gives {A, B}.
            If UBound(wArrUUID) = 0 Then
                If wArrUUID(0) > "" Then
                    ReDim Preserve wArrIFE(UBound(wArrIFE) + 1)
                    ReDim Preserve wArrIAE(UBound(wArrIAE) + 1)
                    ReDim Preserve wArrUUID(UBound(wArrUUID) + 1)
                Else
                    ' ReDim without Preserve clears slot 0 for reuse.
                    ReDim wArrIFE(0)
                    ReDim wArrIAE(0)
                    ReDim wArrUUID(0)
                End If
            Else
                ReDim Preserve wArrIFE(UBound(wArrIFE) + 1)
                ReDim Preserve wArrIAE(UBound(wArrIAE) + 1)
                ReDim Preserve wArrUUID(UBound(wArrUUID) + 1)
            End If

            ' New entries always go at the end.
            wPtero = UBound(wArrUUID)
        End If

        '--- Se agrega el UUID al arreglo
        wArrIFE(wPtero) = CInt(dgvUUIDRelacionados(0, NumeroDeRegistro).Value)
        wArrIAE(wPtero) = CInt(dgvUUIDRelacionados(1, NumeroDeRegistro).Value)
        wArrUUID(wPtero) = CStr(dgvUUIDRelacionados(5, NumeroDeRegistro).Value)
    End Sub

    ''' <summary>
    ''' Elimina un UUID del arreglo
    ''' </summary>
    ''' <param name="NumeroDeRegistro">Renglón del grid</param>
    Private Sub EliminaUUIDDelArray(ByVal NumeroDeRegistro As Integer)
        Dim wPtero As Integer = 0, wCont2 As Integer = 0
        Dim wArrIFE2() As Integer = Nothing, wArrIAE2() As Integer = Nothing, wArrUUID2() As String = Nothing

        ReDim wArrIFE2(0)
        ReDim wArrIAE2(0)
        ReDim wArrUUID2(0)

        wArrIFE2(0) = 0
        wArrIAE2(0) = 0
        wArrUUID2(0) = ""

        ' Index of the row's UUID in the working arrays.
        wPtero = Array.IndexOf(wArrUUID, dgvUUIDRelacionados(5, NumeroDeRegistro).Value)

        ' Both branches copy every entry except the matched one into fresh arrays, keeping order.
        ' Example: {A, B, C} minus B gives {A, C}; {A} minus A leaves the initial single empty
        ' slot, the same "nothing selected" state that Load sets.
        If pVentaOAbono = "V" Then
            If wPtero >= 0 Then
                '--- Elimino del arreglo principal
                For wCont As Integer = 0 To UBound(wArrUUID)
                    If wCont <> wPtero Then
                        '--- Agrego las subscripciones
                        ReDim Preserve wArrIFE2(wCont2)
                        ReDim Preserve wArrIAE2(wCont2)
                        ReDim Preserve wArrUUID2(wCont2)

                        wArrIFE2(wCont2) = wArrIFE(wCont)
                        wArrIAE2(wCont2) = wArrIAE(wCont)
                        wArrUUID2(wCont2) = wArrUUID(wCont)

                        wCont2 += 1
                    End If
                Next
            End If
        ElseIf pVentaOAbono = "A" Then
            If wPtero >= 0 Then
                '--- Elimino del arreglo principal
                For wCont As Integer = 0 To UBound(wArrUUID)
                    If wCont <> wPtero Then
                        '--- Agrego las subscripciones
                        ReDim Preserve wArrIFE2(wCont2)
                        ReDim Preserve wArrIAE2(wCont2)
                        ReDim Preserve wArrUUID2(wCont2)

                        wArrIFE2(wCont2) = wArrIFE(wCont)
                        wArrIAE2(wCont2) = wArrIAE(wCont)
                        wArrUUID2(wCont2) = wArrUUID(wCont)

                        wCont2 += 1
                    End If
                Next
            End If
        End If

        ReDim wArrIFE(0)
        ReDim wArrIAE(0)
        ReDim wArrUUID(0)

        ' The working arrays now point at the rebuilt copies.
        wArrIFE = wArrIFE2
        wArrIAE = wArrIAE2
        wArrUUID = wArrUUID2
    End Sub

    ''' <summary>
    ''' Llena el grid según página
    ''' </summary>
    ''' <param name="PageNumber">Número de página</param>
    Private Sub LlenarGrid(ByVal PageNumber As Integer)
        Dim wDs As DataSet = Nothing
        Dim wPaginas As Integer = 0

        ' Every page load starts from an empty grid, which also drops the row colors.
        dgvUUIDRelacionados.Rows.Clear()

        If pVentaOAbono = "V" Then
            wDs = oFacturacion.DSFacturasEmitidasPorReceptorV(pBaseDeDatos, pServidor, PageSize, PageNumber, wPaginas, pCliente)
        ElseIf pVentaOAbono = "A" Then
            wDs = oFacturacion.DSFacturasEmitidasPorReceptorC(pBaseDeDatos, pServidor, PageSize, PageNumber, wPaginas, pCliente)
        End If

        ' Expects a table named "UUIDs" with IdFacturaE, IdAbonoE, Fecha, Serie, Folio,
        ' Complemento_UUID and Total columns.
        If wDs.Tables("UUIDs").Rows.Count > 0 Then
            For wCont As Integer = 0 To wDs.Tables("UUIDs").Rows.Count - 1
                dgvUUIDRelacionados.Rows.Add()
                ' Rows.Count - 1 is the row just added, because the grid allows no user-added rows
                ' and so has no placeholder row at the end.
                dgvUUIDRelacionados(dgv_IdFacturaE, dgvUUIDRelacionados.Rows.Count - 1).Value = wDs.Tables("UUIDs").Rows(wCont).Item("IdFacturaE")
                dgvUUIDRelacionados(dgv_IdAbonoE, dgvUUIDRelacionados.Rows.Count - 1).Value = wDs.Tables("UUIDs").Rows(wCont).Item("IdAbonoE")
                ' Every "T" in the text of Fecha becomes a space, so a date and time joined by T
                ' shows as two separate parts.
                dgvUUIDRelacionados(dgv_FechaYHora, dgvUUIDRelacionados.Rows.Count - 1).Value = Replace(CStr(wDs.Tables("UUIDs").Rows(wCont).Item("Fecha")), "T", " ")
                dgvUUIDRelacionados(dgv_Serie, dgvUUIDRelacionados.Rows.Count - 1).Value = wDs.Tables("UUIDs").Rows(wCont).Item("Serie").ToString.Trim
                dgvUUIDRelacionados(dgv_Folio, dgvUUIDRelacionados.Rows.Count - 1).Value = wDs.Tables("UUIDs").Rows(wCont).Item("Folio")
                dgvUUIDRelacionados(dgv_UUID, dgvUUIDRelacionados.Rows.Count - 1).Value = wDs.Tables("UUIDs").Rows(wCont).Item("Complemento_UUID").ToString.Trim

                ' Uses thousands separators and two decimals in the current culture; under en-US,
                ' 1234.5 shows as 1,234.50 and 0 as 0.00.
                dgvUUIDRelacionados(dgv_Importe, dgvUUIDRelacionados.Rows.Count - 1).Value = Format(wDs.Tables("UUIDs").Rows(wCont).Item("Total"), "###,###,###,##0.00")
            Next

            ' Updated only when the page has rows, so an empty page leaves the previous total
            ' shown.
            tbPaginas.Text = CStr(wPaginas)
        End If

        dgvUUIDRelacionados.Visible = True
        dgvUUIDRelacionados.Enabled = True

        ' Widens the columns to fit the new page's contents.
        dgvUUIDRelacionados.AutoResizeColumns()
    End Sub
End Class

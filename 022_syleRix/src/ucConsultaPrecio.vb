''' <summary>
''' Looks up a typed or scanned code and shows the product's description, first price and the full
''' price-list table. The host must set the four write-only properties and call InicializarControl
''' before use. Key handling in tbCodigo drives everything: Enter runs ClickEnBotonAceptar, Escape
''' raises SalirDelControl, and other keys pass through a character filter. When HabilitarTimer is
''' set, a successful lookup starts Timer1, whose ticks fill pbAvance and finally call
''' LimpiarCampos, which calls InicializarControl again. The timer setting also decides whether the
''' price-list tab is shown, in both the lookup and the reset.
''' </summary>
Public Class ucConsultaPrecio

    ''' <summary>
    ''' Values are only stored here; they are read on each lookup, so setting them takes effect on
    ''' the next Enter.
    ''' </summary>
    Public WriteOnly Property Servidor() As String
        Set(ByVal Value As String)
            pServidor = Value
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal Value As String)
            pBaseDeDatos = Value
        End Set
    End Property
    Public WriteOnly Property Almacen() As Integer
        Set(ByVal Value As Integer)
            pAlmacen = Value
        End Set
    End Property
    Public WriteOnly Property HabilitarTimer() As Boolean
        Set(ByVal Value As Boolean)
            pHabilitarTimer = Value
        End Set
    End Property

    Private Sub tbCodigo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCodigo.GotFocus
        Try
            tbCodigo.BackColor = Color.Yellow
            tbCodigo.SelectAll()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tbCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbCodigo.KeyPress
        Dim valor As Short
        ' Upper-casing first means a lowercase letter is judged by its uppercase code.
        valor = Asc(UCase(e.KeyChar))

        If valor = 27 Then
            RaiseEvent SalirDelControl()
        ElseIf valor = 13 Then
            ' Enter on an empty or blank-only box does nothing.
            If Len(tbCodigo.Text.Trim) > 0 Then
                ClickEnBotonAceptar()
            End If
        Else
            ' A key is kept only when the filter returns the same code it was given; any other
            ' result cancels the keystroke.
            If valor = oProcGenerales.SoloLetrasYNumeros(valor, False, True, True, False) Then

            Else    'Si es diferente a un valor valido entonces anulo la entrada.
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub tbCodigo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCodigo.LostFocus
        Try
            tbCodigo.BackColor = System.Drawing.SystemColors.Control
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Counts ticks since the countdown began; it is set back to zero when a countdown starts and in InicializarControl.
    ''' </summary>
    Private tContadorDeSegundos As Integer

    Public Event SalirDelControl()

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        tContadorDeSegundos += 1
        ' pbAvance runs 0 to 10, so ticks 1 to 10 are shown directly; on tick 11 the count would
        ' exceed Maximum, so the bar is pinned full and the screen is cleared.
        If tContadorDeSegundos > 10 Then
            pbAvance.Value = pbAvance.Maximum
            Timer1.Enabled = False
            LimpiarCampos()
        Else
            pbAvance.Value = tContadorDeSegundos
        End If
        Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub ClickEnBotonAceptar()
        Dim HuboError As Integer = 0
        Dim dsProductos As New DataSet
        Dim CantInv As Integer = 0
        Dim tAlmacen As Integer = 0
        Me.Cursor = Cursors.WaitCursor
        If Len(tbCodigo.Text.Trim) > 0 Then
            ' CantInv, tAlmacen and HuboError are passed in, but their values are not read
            ' afterwards.
            dsProductos = BuscarElProductoEspecificado(pBaseDeDatos, pServidor, tbCodigo.Text, CantInv, tAlmacen, pAlmacen, HuboError, Now)
            If dsProductos.Tables("Producto").Rows.Count > 0 Then
                MoverDatosDelProductoAlFormulario(dsProductos)
                MoverListasDePrecios(dsProductos)
                If pHabilitarTimer Then
                    ' Setting Parent to Nothing takes the tab page out of the tab control;
                    ' assigning tcConsultaPrecio puts it back.
                    tpListasDePrecios.Parent = Nothing
                    tContadorDeSegundos = 0
                    pbAvance.Value = 0
                    Timer1.Enabled = True
                Else
                    tpListasDePrecios.Parent = tcConsultaPrecio
                End If
            Else
                MsgBox("El producto no se tiene registrado", MsgBoxStyle.Exclamation, "PRODUCTO NO REGISTRADO")
                tbCodigo.Focus()
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Public Sub InicializarControl()
        Me.Cursor = Cursors.WaitCursor
        Timer1.Enabled = False
        pbAvance.Value = 0
        tContadorDeSegundos = 0
        ' Repeats the tab choice made after a lookup, so the tabs match the timer setting even
        ' before any search.
        If pHabilitarTimer Then
            tpListasDePrecios.Parent = Nothing
        Else
            tpListasDePrecios.Parent = tcConsultaPrecio
        End If
        tbCodigo.Focus()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub LimpiarCampos()
        ' The code box is emptied, but the grid keeps its last data source until the next lookup.
        tbCodigo.Text = Nothing
        tbDescripcion.Text = Nothing
        tbPrecio.Text = Nothing
        Call InicializarControl()
    End Sub
    Private Sub MoverDatosDelProductoAlFormulario(ByVal dsProductos As DataSet)
        Dim dRow As DataRow
        Me.Cursor = Cursors.WaitCursor
        If dsProductos.Tables.Contains("Producto") Then
            If dsProductos.Tables("Producto").Rows.Count > 0 Then
                dRow = dsProductos.Tables("Producto").Rows(0)
                tbDescripcion.Text = dRow("Descripcion").ToString.Trim
            End If
        End If
        If dsProductos.Tables.Contains("LDP") Then
            If dsProductos.Tables("LDP").Rows.Count > 0 Then
                dRow = dsProductos.Tables("LDP").Rows(0)
                ' Only the first LDP row fills the price box; for example, 1234.5 shows as
                ' "$1,234.50" and 0.5 as "$0.50".
                tbPrecio.Text = Format(dRow("Precio de venta"), "$###,###,###,##0.00")
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub MoverListasDePrecios(ByVal dsProductos As DataSet)
        Me.Cursor = Cursors.WaitCursor
        ' Unbinding first means a product with no LDP rows leaves the grid empty instead of
        ' showing the previous product's prices.
        dgvPrecios.DataSource = Nothing
        If dsProductos.Tables.Contains("LDP") Then
            If dsProductos.Tables("LDP").Rows.Count > 0 Then
                dgvPrecios.DataSource = dsProductos.Tables("LDP")
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub
End Class

Imports clsALVIVIO.clsMantHistoricoMonedas

Public Class ucHistorialTDC
    Private pServidor As String = Nothing
    Private pBaseDeDatos As String = Nothing

    Private pDGyCP As DataSet = Nothing

    Public WriteOnly Property Servidor As String
        Set(ByVal Value As String)
            pServidor = Value
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos As String
        Set(ByVal Value As String)
            pBaseDeDatos = Value
        End Set
    End Property
    Public Property DGyCP As DataSet
        Get
            Return pDGyCP
        End Get
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property

    'para paginar
    Private lPagina As Integer = 1
    Private lTamañoDePagina As Integer = 50
    'para paginar
    Dim oMantHTM As New clsALVIVIO.clsMantHistoricoMonedas

    ''' <summary>
    ''' A search always restarts at page 1 with whatever currency and date are selected at the
    ''' moment of the click.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As System.Object, e As System.EventArgs) Handles btnBuscar.Click
        BuscarInformacion()
    End Sub
    Private Sub BuscarInformacion()
        ' Page 1 is written first because AccionTeclaInicio requests page 1 and then overwrites
        ' this text with the page it actually shows, or 0 when nothing came back.
        tbPagina.Text = "1"

        Me.Cursor = Cursors.WaitCursor
        ' DoEvents lets the wait cursor paint before the blocking query runs; every navigation
        ' method below brackets its query the same way.
        Application.DoEvents()

        AccionTeclaInicio()

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Rows are appended, never replaced, so callers must empty the grid first. Each value is
    ''' written by column index into the row just added (Rows.Count - 1), and column 9 always gets
    ''' the button text "Borrar".
    ''' </summary>
    Private Sub LlenarGridHTDC(ByVal DS As DataSet)
        Dim Fila(10) As String
        For Each dr As DataRow In DS.Tables("HTDC").Rows
            With dgvHistorial
                .Rows.Add(Fila)
                .Item(0, dgvHistorial.Rows.Count - 1).Value = dr("Moneda")
                .Item(1, dgvHistorial.Rows.Count - 1).Value = dr("Fecha")
                .Item(2, dgvHistorial.Rows.Count - 1).Value = Format(CDate(dr("Hora")), "HH:mm:ss")
                .Item(3, dgvHistorial.Rows.Count - 1).Value = Format(dr("ValorDeCompra"), "###,###,###,##0.00##")
                .Item(4, dgvHistorial.Rows.Count - 1).Value = Format(dr("ValorDeVenta"), "###,###,###,##0.00##")
                .Item(5, dgvHistorial.Rows.Count - 1).Value = Format(dr("ValorPromedio"), "###,###,###,##0.00##")
                .Item(6, dgvHistorial.Rows.Count - 1).Value = dr("UsarVC")
                .Item(7, dgvHistorial.Rows.Count - 1).Value = dr("UsarVV")
                .Item(8, dgvHistorial.Rows.Count - 1).Value = dr("UsarVP")
                .Item(9, dgvHistorial.Rows.Count - 1).Value = "Borrar"
            End With
        Next
        dgvHistorial.Refresh()

        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The callers pass Object variables to these ByRef Integer and Object parameters, so VB copies
    ''' MON in and out through an Integer: with no currency selected (SelectedIndex -1), MON comes
    ''' back as 0, not Nothing. FEC is always reordered to day/month/year, whatever the picker
    ''' shows.
    ''' </summary>
    Private Sub ObtenerParametros(ByRef MON As Integer, ByRef FEC As Object)
        If cmbMonedaD.SelectedIndex >= 0 Then MON = cmbMonedaD.SelectedValue
        FEC = Format(dtpFecha.Value, "dd/MM/yyyy")
    End Sub
    ''' <summary>
    ''' Requests the page typed in tbPagina; text that isn't numeric leaves Pag at 0, and the number
    ''' isn't checked against tbPaginas before the request.
    ''' </summary>
    Private Sub AccionPaginaEspecifica()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim Ds As New DataSet
        Dim Pag As Integer = 0
        Dim TPC As Integer = 0
        Dim MON As Object = Nothing
        Dim FEC As Object = Nothing

        ' Text such as 2.5 passes IsNumeric and is rounded by the implicit conversion; MaxLength 7
        ' on tbPagina keeps whole numbers within Integer range.
        If IsNumeric(tbPagina.Text) Then Pag = tbPagina.Text.Trim()

        ' A bound grid's rows can't be cleared directly, so DataSource is set to Nothing before
        ' Rows.Clear.
        dgvHistorial.DataSource = Nothing
        dgvHistorial.Rows.Clear()
        ObtenerParametros(MON, FEC)

        dgvHistorial.DataSource = Nothing
        dgvHistorial.Rows.Clear()
        Ds = oMantHTM.PaginarTiposDeCambioPorMonedaYFecha(pBaseDeDatos, pServidor, Pag, lTamañoDePagina, TPC, MON, FEC)

        ' A result with no HTDC table leaves Pag as requested, while an empty table sets it to 0,
        ' so the pager reads "0 de N".
        If Ds.Tables.Contains("HTDC") Then
            If Ds.Tables("HTDC").Rows.Count > 0 Then
                LlenarGridHTDC(Ds)
                dgvHistorial.AutoResizeColumns()
            Else
                Pag = 0
            End If
        End If
        ' The page box always ends up with the page that was requested, or 0 when the HTDC table
        ' came back empty; tbPaginas gets whatever TPC holds after the paging call.
        tbPagina.Text = Pag
        tbPaginas.Text = TPC

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Always requests page 1, regardless of what tbPagina holds.
    ''' </summary>
    Private Sub AccionTeclaInicio()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim Ds As New DataSet
        Dim Pag As Integer = 1
        Dim TPC As Integer = 0
        Dim MON As Object = Nothing
        Dim FEC As Object = Nothing

        dgvHistorial.DataSource = Nothing
        dgvHistorial.Rows.Clear()
        ObtenerParametros(MON, FEC)

        dgvHistorial.DataSource = Nothing
        dgvHistorial.Rows.Clear()
        Ds = oMantHTM.PaginarTiposDeCambioPorMonedaYFecha(pBaseDeDatos, pServidor, Pag, lTamañoDePagina, TPC, MON, FEC)

        If Ds.Tables.Contains("HTDC") Then
            If Ds.Tables("HTDC").Rows.Count > 0 Then
                LlenarGridHTDC(Ds)
                dgvHistorial.AutoResizeColumns()
            Else
                Pag = 0
            End If
        End If
        tbPagina.Text = Pag
        tbPaginas.Text = TPC

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Requests the page count that an earlier search left in tbPaginas.
    ''' </summary>
    Private Sub AccionTeclaFin()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim Ds As New DataSet
        Dim Pag As Integer = 0
        Dim TPC As Integer = 0
        Dim MON As Object = Nothing
        Dim FEC As Object = Nothing

        If IsNumeric(tbPaginas.Text) Then Integer.TryParse(tbPaginas.Text, Pag)

        If IsNumeric(tbPaginas.Text) AndAlso Pag > Integer.Parse(tbPaginas.Text.Trim) Then Pag = Integer.Parse(tbPaginas.Text.Trim)

        dgvHistorial.DataSource = Nothing
        dgvHistorial.Rows.Clear()
        ObtenerParametros(MON, FEC)

        dgvHistorial.DataSource = Nothing
        dgvHistorial.Rows.Clear()
        Ds = oMantHTM.PaginarTiposDeCambioPorMonedaYFecha(pBaseDeDatos, pServidor, Pag, lTamañoDePagina, TPC, MON, FEC)

        If Ds.Tables.Contains("HTDC") Then
            If Ds.Tables("HTDC").Rows.Count > 0 Then
                LlenarGridHTDC(Ds)
                dgvHistorial.AutoResizeColumns()
            Else
                Pag = 0
            End If
        End If
        tbPagina.Text = Pag
        tbPaginas.Text = TPC

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Steps back one page and clamps at 1, so page 1, page 0 or an unreadable box all request page
    ''' 1; for example, page 3 requests page 2.
    ''' </summary>
    Private Sub AccionFlechaIzquierda()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim Ds As New DataSet
        Dim Pag As Integer = 0
        Dim TPC As Integer = 0
        Dim MON As Object = Nothing
        Dim FEC As Object = Nothing

        If IsNumeric(tbPagina.Text) Then Integer.TryParse(tbPagina.Text, Pag)

        Pag = Pag - 1
        If Pag < 1 Then Pag = 1
        dgvHistorial.DataSource = Nothing
        dgvHistorial.Rows.Clear()
        ObtenerParametros(MON, FEC)

        dgvHistorial.DataSource = Nothing
        dgvHistorial.Rows.Clear()
        Ds = oMantHTM.PaginarTiposDeCambioPorMonedaYFecha(pBaseDeDatos, pServidor, Pag, lTamañoDePagina, TPC, MON, FEC)

        If Ds.Tables.Contains("HTDC") Then
            If Ds.Tables("HTDC").Rows.Count > 0 Then
                LlenarGridHTDC(Ds)
                dgvHistorial.AutoResizeColumns()
            Else
                Pag = 0
            End If
        End If
        tbPagina.Text = Pag
        tbPaginas.Text = TPC
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Steps forward and clamps to the page count read from tbPaginas; for example, page 4 of 4
    ''' becomes 5 and is clamped back to 4. With no count yet (TPC 0), Pag becomes 0. The TPC read
    ''' here is also the value sent into the paging call.
    ''' </summary>
    Private Sub AccionFlechaDerecha()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim Ds As New DataSet
        Dim Pag As Integer = 0
        Dim TPC As Integer = 0
        Dim MON As Object = Nothing
        Dim FEC As Object = Nothing

        If IsNumeric(tbPagina.Text) Then Integer.TryParse(tbPagina.Text, Pag)

        Pag = Pag + 1
        If IsNumeric(tbPaginas.Text) Then Integer.TryParse(tbPaginas.Text, TPC)

        If Pag > TPC Then Pag = TPC
        dgvHistorial.DataSource = Nothing
        dgvHistorial.Rows.Clear()
        ObtenerParametros(MON, FEC)

        dgvHistorial.DataSource = Nothing
        dgvHistorial.Rows.Clear()
        Ds = oMantHTM.PaginarTiposDeCambioPorMonedaYFecha(pBaseDeDatos, pServidor, Pag, lTamañoDePagina, TPC, MON, FEC)

        If Ds.Tables.Contains("HTDC") Then
            If Ds.Tables("HTDC").Rows.Count > 0 Then
                LlenarGridHTDC(Ds)
                dgvHistorial.AutoResizeColumns()
            Else
                Pag = 0
            End If
        End If
        tbPagina.Text = Pag
        tbPaginas.Text = TPC
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    Private Sub AccionTeclaIntro(ByVal Esconder As Boolean)
    End Sub
End Class

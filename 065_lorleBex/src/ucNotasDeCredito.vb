Imports clsAVI7N

''' <summary>
''' Lists credit notes in a grid that is filled one page at a time from oMantNDCC.PaginarNDCCliente.
''' The last filter choices are kept in the Visual Basic program settings under application "AVI7",
''' section "NDC". Creating, viewing, deleting and cancelling are handed to separate forms, which
''' receive the values set through the write-only properties below, so the host must set those
''' before the user searches or opens a note.
''' </summary>
Public Class ucNotasDeCredito
    ''' <summary>
    ''' pBDD and pSRV go unchanged to the search form, the note forms and every paging call; they
    ''' stay empty until the host assigns BDD and SRV.
    ''' </summary>
    Private pBDD As String = ""
    WriteOnly Property SRV() As String
        Set(ByVal Value As String)
            pSRV = Value
        End Set
    End Property
    WriteOnly Property BDD() As String
        Set(ByVal Value As String)
            pBDD = Value
        End Set
    End Property
    Private pSRV As String = ""
    WriteOnly Property DGyCP() As DataSet
        Set(ByVal Value As DataSet)
            pDGyCP = Value
        End Set
    End Property
    ''' <summary>
    ''' Starts as an empty DataSet; assigning DGyCP replaces the reference. It is forwarded to the
    ''' note form when creating or consulting.
    ''' </summary>
    Private pDGyCP As New DataSet
    WriteOnly Property Almacen() As Integer
        Set(ByVal value As Integer)
            pAlmacen = value
        End Set
    End Property
    WriteOnly Property MostrarBotones As String
        Set(value As String)
            pMostrarBotones = value
            ' Each of the first four characters goes through Visual Basic's string-to-Boolean
            ' conversion, so "1101" turns on new, modify and print and turns off delete. The value
            ' needs at least four characters, because Mid past the end returns an empty string,
            ' which that conversion rejects. A blank or all-space value sets all four flags to
            ' False.
            If pMostrarBotones.ToString.Trim.Length > 0 Then
                pBotonNuevo = Mid(pMostrarBotones, 1, 1)
                pBotonModifica = Mid(pMostrarBotones, 2, 1)
                pBotonBorra = Mid(pMostrarBotones, 3, 1)
                pBotonImprimir = Mid(pMostrarBotones, 4, 1)
            Else
                pBotonNuevo = False
                pBotonModifica = False
                pBotonBorra = False
                pBotonImprimir = False
            End If
        End Set
    End Property
    Private pMostrarBotones As String = ""
    Private pAlmacen As Integer = 0
    WriteOnly Property NombreDeUsuario As String
        Set(value As String)
            pUsuario = value
        End Set
    End Property
    Private pUsuario As String = ""
    WriteOnly Property IdNDC As Integer
        Set(value As Integer)
            pIdNDC = value
        End Set
    End Property
    Private pIdNDC As Integer = 0
    WriteOnly Property VersionFactura As String
        Set(value As String)
            pVersionFactura = value
        End Set
    End Property
    ''' <summary>
    ''' Forwarded only to the note form opened by Nuevo.
    ''' </summary>
    Private pVersionFactura As String = ""
    WriteOnly Property MonedaNacional As String
        Set(value As String)
            pMonedaNacional = value
        End Set
    End Property
    ''' <summary>
    ''' Forwarded only to the note form opened for consultation.
    ''' </summary>
    Private pMonedaNacional As String = ""
    Private Const EnEspera = 0
    Private Const BuscandoRegistro = 1
    Private Const AgregandoRegistro = 2
    Private Const ModificandoRegistro = 3
    Private Const BorrandoRegistro = 4
    Private pBotonNuevo As Boolean = False
    Private pBotonModifica As Boolean = False
    Private pBotonBorra As Boolean = False
    Private pBotonImprimir As Boolean = False

    ''' <summary>
    ''' These filter fields mirror the settings store: btnBuscarClick fills and saves them, and Load
    ''' reads them back. FecDsd and FecHst are untyped because they hold either the saved text or a
    ''' date string.
    ''' </summary>
    Private UsarFechas As Boolean = False
    Private MotivoDeNDC As String = ""
    Private TipoDeNDC As String = ""
    Private FecDsd = Nothing
    Private FecHst = Nothing

    ''' <summary>
    ''' gRenglon is the grid row that every row action (consult, delete, cancel, open sale) reads.
    ''' RowEnter and CellDoubleClick keep it current.
    ''' </summary>
    Private gColumna As Integer = 0
    Private gRenglon As Integer = 0

    Dim lPagina As Integer = 1 'Pagina inicial del grid
    ''' <summary>
    ''' Number of rows requested per page in every paging call.
    ''' </summary>
    Dim lTamañoDePagina As Integer = 50 'Este tamaño debiera ir a parámatros

    'Clase para acceder a BDD
    Private oProcGenerales As New clsProcGenerales.clsProcGenerales
    Private oAccBDD As New clsAccesarBdD

    'Indices de Columnas 
    Private Const dgv_IdNDCE = 0                'IdNotaDeCredito
    ''' <summary>
    ''' These indexes, starting with dgv_IdNDCE at 0, must follow the order of the columns in the
    ''' designer's AddRange call. If a column is moved there without renumbering them,
    ''' LlenarGridNotasDeCredito writes values under the wrong headers and the row actions read the
    ''' wrong cells.
    ''' </summary>
    Private Const dgv_NDC = 1                   'NotaDeCredito
    Private Const dgv_Descripcion = 2           'Descripcion
    Private Const dgv_Fecha = 3                 'Fecha de NDC
    Private Const dgv_Hora = 4                  'Hora de NDC
    Private Const dgv_Cliente = 5               'Cliente
    Private Const dgv_ClienteNombre = 6         'Cliente Nombre
    Private Const dgv_NotaAplicada = 7          'Nota Aplicada
    Private Const dgv_IdVentaAplicada = 8       'IdVentaAplicada
    Private Const dgv_Moneda = 9                'Moneda
    Private Const dgv_TipoCambio = 10           'TipoCambio
    Private Const dgv_ImporteDevolucion = 11    'ImportDeDevolucionEnIdVenta
    Private Const dgv_ImporteDevolucionMN = 12  'ImportDeDevolucionEnMonedaNacional
    Private Const dgv_NotaCancelada = 13        'Nota Cancelada
    Private Const dgv_FechaCancelacion = 14     'FechaDeCancelacion
    Private Const dgv_HoraCancelacion = 15      'HoraDeCancelacion
    Private Const dgv_MotivoCancelacion = 16    'MotivoDeCancelacion
    Private Const dgv_Usuario = 17              'Usuario que Genera la NDC
    ''' <summary>
    ''' Used as the upper bound of the blank row array in LlenarGridNotasDeCredito.
    ''' </summary>
    Private Const dgv_Columnas = 18

    ''' <summary>
    ''' The search methods read chbUsarFechas.Checked directly, so the picker values are ignored
    ''' while it is unchecked. The caption switches between "Si" and "No" to show the state.
    ''' </summary>
    Private Sub chbUsarFechas_CheckedChanged(sender As Object, e As EventArgs) Handles chbUsarFechas.CheckedChanged
        dtpFechaDesde.Enabled = chbUsarFechas.Checked
        dtpFechaHasta.Enabled = chbUsarFechas.Checked
        If chbUsarFechas.Checked = True Then
            chbUsarFechas.Text = "Si"
        Else
            chbUsarFechas.Text = "No"
        End If
    End Sub

    Private Sub dgvNotasDeCredito_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvNotasDeCredito.CellClick

        ' Only the two button columns react; clicks in other cells just move the selection. The
        ' row comes from gRenglon, which RowEnter has already set for the clicked row.
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            If dgvNotasDeCredito.Columns(e.ColumnIndex).Name = "dgvIdNDCE" Then
                btnConsultarClick()
            ElseIf dgvNotasDeCredito.Columns(e.ColumnIndex).Name = "dgvIdVentaE" Then
                Dim lIdVenta As Integer = 0
                ' The grid stays disabled while the sale is open and is re-enabled once
                ' ConsultarVenta returns.
                dgvNotasDeCredito.Enabled = False
                ' IdVentaAplicada is stored as trimmed text, so a note with no sale has an empty
                ' cell. That cell fails IsNumeric, lIdVenta stays 0, and no sale is opened.
                If IsNumeric(dgvNotasDeCredito.Item(dgv_IdVentaAplicada, gRenglon).Value) = True Then
                    lIdVenta = dgvNotasDeCredito(dgv_IdVentaAplicada, gRenglon).Value
                End If
                If lIdVenta > 0 Then
                    ConsultarVenta(pSRV, pBDD, pAlmacen, lIdVenta, pDGyCP, pUsuario)
                End If
                dgvNotasDeCredito.Enabled = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' A double-click in any column consults the note on that row. The row index is stored first
    ''' because btnConsultarClick reads gRenglon.
    ''' </summary>
    Private Sub dgvNotasDeCredito_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvNotasDeCredito.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        gRenglon = e.RowIndex
        gColumna = e.ColumnIndex
        btnConsultarClick()
    End Sub

    ''' <summary>
    ''' Opens the generic search dialog on AVI023CLI, keyed by Cliente with Nombre as the
    ''' description. Only a numeric record above 0 fills the two customer boxes, so closing without
    ''' a choice leaves them unchanged, and any exception while reading the result clears both.
    ''' </summary>
    Private Sub btnBuscarCliente_Click(sender As Object, e As EventArgs) Handles btnBuscarCliente.Click
        Dim oFrm As New frmBuscar
        With oFrm

            .UcBuscar1.Servidor = pSRV
            .UcBuscar1.BaseDeDatos = pBDD

            .UcBuscar1.TablaOVista = "AVI023CLI"
            .UcBuscar1.CampoLlave = "Cliente"
            .UcBuscar1.CampoDescripcion = "Nombre"
            .UcBuscar1.CampoFotografia = "Fotografia"

            ' A form that is already visible cannot be shown as a modal dialog, so visibility is
            ' switched off before ShowDialog.
            .Visible = False
            .ShowDialog(Me)

            Try
                If IsNumeric(.UcBuscar1.Registro) = True Then
                    If .UcBuscar1.Registro > 0 Then
                        tbCliente.Text = .UcBuscar1.Registro
                        tbClienteNombre.Text = .UcBuscar1.Descripcion
                    End If
                End If
            Catch ex As Exception
                tbCliente.Text = ""
                tbClienteNombre.Text = ""
            End Try
        End With
        oFrm.Dispose()
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        btnBuscarClick()
    End Sub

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

    ''' <summary>
    ''' Opens the note form in operation 2, the same value as AgregandoRegistro, with IdNDC 0 and
    ''' the customer taken from the filter boxes. InicializarControl is called only after every
    ''' property has been assigned.
    ''' </summary>
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        Dim oFrm As New frmNotaDeCredito
        With oFrm
            .UcNotaDeCredito1.Servidor = pSRV
            .UcNotaDeCredito1.BaseDeDatos = pBDD
            .UcNotaDeCredito1.DGyCP = pDGyCP
            .UcNotaDeCredito1.Almacen = pAlmacen
            .UcNotaDeCredito1.NombreDeUsuario = pUsuario
            .UcNotaDeCredito1.IdNDC = 0
            .UcNotaDeCredito1.ProcesoDeOperacion = 2
            .UcNotaDeCredito1.Cliente = tbCliente.Text
            .UcNotaDeCredito1.ClienteNombre = tbClienteNombre.Text.Trim
            .UcNotaDeCredito1.VersionFactura = pVersionFactura
            .UcNotaDeCredito1.InicializarControl()
            .WindowState = FormWindowState.Normal

            .ShowDialog()
        End With
        oFrm.Dispose()
        ' After the modal form closes, the list is searched again from page 1, so a newly created
        ' note appears. This also re-saves the current filters.
        btnBuscarClick()

    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        btnCancelarClick()
    End Sub

    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        btnConsultarClick()
    End Sub

#Region "BotonBorra"

    ''' <summary>
    ''' With an empty grid nothing happens. Notes whose NotaAplicada text is "T" or "P" are refused.
    ''' Otherwise the note form opens in operation 4, the value of BorrandoRegistro, using the row's
    ''' own id and customer rather than the filter boxes.
    ''' </summary>
    Private Sub btnBorrar_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click
        Dim lIdNDC As Integer = 0
        ' This local TipoDeNDC hides the field of the same name, so the saved list filter is not
        ' touched here.
        Dim TipoDeNDC As String = Nothing
        Dim lCliente As Integer = 0
        Dim sClienteNombre = Nothing
        If dgvNotasDeCredito.Rows.Count > 0 Then

            lIdNDC = dgvNotasDeCredito(dgv_IdNDCE, gRenglon).Value
            TipoDeNDC = dgvNotasDeCredito(dgv_NotaAplicada, gRenglon).Value
            lCliente = dgvNotasDeCredito(dgv_Cliente, gRenglon).Value
            sClienteNombre = dgvNotasDeCredito(dgv_ClienteNombre, gRenglon).Value

            If TipoDeNDC = "T" Or TipoDeNDC = "P" Then
                MsgBox("No se permite borrar una Nota de Credito ya aplicada. Se permite la consulta.", vbOKOnly + vbExclamation, "BORRAR NO PERMITIDO")
                Exit Sub
            End If

            'aquí lanzar el forms para borrar la NDC
            Dim oFrm As New frmNotaDeCredito
            With oFrm
                .UcNotaDeCredito1.Servidor = pSRV
                .UcNotaDeCredito1.BaseDeDatos = pBDD
                .UcNotaDeCredito1.Almacen = pAlmacen
                .UcNotaDeCredito1.NombreDeUsuario = pUsuario
                .UcNotaDeCredito1.IdNDC = lIdNDC
                .UcNotaDeCredito1.ProcesoDeOperacion = 4
                .UcNotaDeCredito1.Cliente = lCliente
                .UcNotaDeCredito1.ClienteNombre = sClienteNombre
                .UcNotaDeCredito1.InicializarControl()
                .WindowState = FormWindowState.Normal
                ' Show is modeless, so the handler returns at once and the grid is not reloaded
                ' here.
                .Show()
            End With

        End If

    End Sub

#End Region

    Private Sub btnImprimir_Click(sender As Object, e As EventArgs) Handles btnImprimir.Click
        Dim Idnotadecredito As Integer = 0
        If dgvNotasDeCredito.Rows.Count > 0 Then
            Idnotadecredito = dgvNotasDeCredito(dgv_IdNDCE, gRenglon).Value
        End If
    End Sub

    ''' <summary>
    ''' Shared focus handler for the filter controls. Because sender is late-bound, the code tries
    ''' to give each control a yellow background and select its text. Controls without SelectAll,
    ''' such as the checkbox and the date pickers, throw on that late-bound call; each step has its
    ''' own Try so one failure does not skip the other.
    ''' </summary>
    Private Sub CamposAlfanumericos_GotFocus(sender As Object, e As EventArgs) Handles tbCliente.GotFocus, tbDescripcion.GotFocus, tbPagina.GotFocus, dtpFechaDesde.GotFocus, dtpFechaHasta.GotFocus, tbClienteNombre.GotFocus, chbUsarFechas.GotFocus
        Try
            sender.backcolor = Color.Yellow
        Catch ex As Exception

        End Try
        Try
            sender.selectall
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tbCliente_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbCliente.KeyPress

        ' Enter arrives as character 13.
        Dim KeyAscii As Short = CShort(Asc(UCase(e.KeyChar)))

        Dim lCliente As Integer = 0

        ' lCliente is parsed from the text before the pressed key is added. On Enter, that text is
        ' the whole number typed.
        If IsNumeric(tbCliente.Text) = True Then
            lCliente = tbCliente.Text
        End If

        If KeyAscii = 13 Then 'Le dió al Enter
            If lCliente > 0 Then
                Me.Cursor = Cursors.WaitCursor
                BuscarInformacionDelCliente(pSRV, pBDD, lCliente, tbClienteNombre.Text)
                Me.Cursor = Cursors.Default
            End If
        Else
            ' Any key other than Enter goes through SoloNumeros, and the key is discarded when it
            ' comes back as 0.
            KeyAscii = CShort(oProcGenerales.SoloNumeros(KeyAscii, False))
            If KeyAscii = 0 Then e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Restores the filters saved by btnBuscarClick. UsarFechas was saved as "True" or "False" text
    ''' and is read back with CBool; when nothing is saved yet, the default "0" gives False.
    ''' </summary>
    Private Sub ucNotasDeCredito_Load(sender As Object, e As EventArgs) Handles Me.Load
        UsarFechas = CBool(GetSetting("AVI7", "NDC", "UFEC", "0"))
        TipoDeNDC = GetSetting("AVI7", "NDC", "TDN", "T") 'Nota de Crédito Pedido Todas
        MotivoDeNDC = GetSetting("AVI7", "NDC", "MDN", "D")
        ' When dates were off at the last search, an empty string was saved. IsDate then fails
        ' below and the picker falls back to Now.
        FecDsd = GetSetting("AVI7", "NDC", "FD", Now()) 'FechaDesde Igual a Ahora
        FecHst = GetSetting("AVI7", "NDC", "FH", Now()) 'FechaHasta Igual a Ahora

        chbUsarFechas.Checked = UsarFechas

        If IsDate(FecDsd) Then
            dtpFechaDesde.Value = FecDsd
        Else
            dtpFechaDesde.Value = Now()
        End If

        If IsDate(FecHst) Then
            dtpFechaHasta.Value = FecHst
        Else
            dtpFechaHasta.Value = Now()
        End If
        dtpFechaDesde.Enabled = UsarFechas
        dtpFechaHasta.Enabled = UsarFechas

        'Se muestra el motivo por default de la NOTA DE CREDITO
        Select Case MotivoDeNDC
            ' The saved reason letter chooses the radio button; anything other than "D" or "S"
            ' falls back to Devolución.
            Case "D"
                rbtnDevolucion.Checked = True
            Case "S"
                rbtnSobrante.Checked = True
            Case Else
                rbtnDevolucion.Checked = True
        End Select

        'Se muestra el tipo de NCC por default
        Select Case TipoDeNDC
            ' The saved type letter chooses the radio button; anything other than "T", "V" or "A"
            ' falls back to Todas.
            Case "T"
                rbtnTodas.Checked = True
            Case "V"
                rbtnVigentes.Checked = True
            Case "A"
                rbtnAplicadas.Checked = True
            Case Else
                rbtnTodas.Checked = True
        End Select

        tbCliente.Select()
        tbCliente.Focus()
    End Sub

    ''' <summary>
    ''' Removes the yellow highlight set on focus. Failures from the late-bound call are ignored, as
    ''' on GotFocus.
    ''' </summary>
    Private Sub CamposAlfanumericos_LostFocus(sender As Object, e As EventArgs) Handles tbCliente.LostFocus, tbDescripcion.LostFocus, tbPagina.LostFocus, dtpFechaDesde.LostFocus, dtpFechaHasta.LostFocus, tbClienteNombre.LostFocus, chbUsarFechas.LostFocus
        Try
            sender.backcolor = System.Drawing.SystemColors.Window
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Runs for mouse and keyboard moves alike, so gRenglon follows the current row whichever way
    ''' it was reached.
    ''' </summary>
    Private Sub dgvNotasDeCredito_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvNotasDeCredito.RowEnter
        gRenglon = e.RowIndex
        gColumna = e.ColumnIndex
    End Sub

    Private Sub tbCliente_TextChanged(sender As Object, e As EventArgs) Handles tbCliente.TextChanged
        ' Clearing the number also clears the name, so Validating looks the customer up again when
        ' a new number is entered.
        If tbCliente.Text.Trim.Length = 0 Then tbClienteNombre.Text = ""
    End Sub

    ''' <summary>
    ''' Looks up the name only when the box holds a positive number and the name box is empty. A
    ''' name already filled by the search dialog or by Enter is kept.
    ''' </summary>
    Private Sub tbCliente_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbCliente.Validating

        If IsNumeric(tbCliente.Text) = True Then
            Dim lCliente As Integer = 0
            If IsNumeric(tbCliente.Text) = True Then
                lCliente = tbCliente.Text
            End If
            If tbClienteNombre.Text.Trim.Length = 0 Then
                If lCliente > 0 Then
                    Me.Cursor = Cursors.WaitCursor
                    BuscarInformacionDelCliente(pSRV, pBDD, lCliente, tbClienteNombre.Text)
                    Me.Cursor = Cursors.Default
                End If
            End If
        End If
    End Sub

#Region "Funciones"

    ''' <summary>
    ''' Copies the radio buttons and the date checkbox into the filter fields, saves them, then
    ''' reloads page 1. Dates are saved as yyyy-MM-dd text, which IsDate accepts on the next load.
    ''' With dates off they are saved empty.
    ''' </summary>
    Private Sub btnBuscarClick()

        UsarFechas = chbUsarFechas.Checked
        If rbtnDevolucion.Checked = True Then
            MotivoDeNDC = "D"
        ElseIf rbtnSobrante.Checked = True Then
            MotivoDeNDC = "S"
        End If

        If rbtnTodas.Checked = True Then
            TipoDeNDC = "T"
        ElseIf rbtnVigentes.Checked = True Then
            TipoDeNDC = "V"
        ElseIf rbtnAplicadas.Checked = True Then
            TipoDeNDC = "A"
        End If

        If UsarFechas = True Then
            FecDsd = Format(dtpFechaDesde.Value, "yyyy-MM-dd")
            FecHst = Format(dtpFechaHasta.Value, "yyyy-MM-dd")
        Else
            FecDsd = ""
            FecHst = ""
        End If

        SaveSetting("AVI7", "NDC", "UFEC", UsarFechas)
        SaveSetting("AVI7", "NDC", "MDN", MotivoDeNDC)
        SaveSetting("AVI7", "NDC", "TDN", TipoDeNDC)
        SaveSetting("AVI7", "NDC", "FD", FecDsd)
        SaveSetting("AVI7", "NDC", "FH", FecHst)

        ' AccionTeclaInicio always requests page 1 and then rewrites the page box from the result.
        tbPagina.Text = "1"
        AccionTeclaInicio()


    End Sub
    ''' <summary>
    ''' With an empty grid nothing happens. A row whose NotaCancelada cell converts to True is
    ''' refused. Otherwise the cancellation form opens modally in operation 9 for that row's id; the
    ''' grid is not reloaded when it closes.
    ''' </summary>
    Private Sub btnCancelarClick()

        Dim lIdNDC As Integer = 0
        If dgvNotasDeCredito.Rows.Count > 0 Then

            lIdNDC = dgvNotasDeCredito(dgv_IdNDCE, gRenglon).Value

            If CBool(dgvNotasDeCredito(dgv_NotaCancelada, gRenglon).Value) Then
                MsgBox("Nota de crédito cancelada. No se permite cancelar.", vbOKOnly + vbInformation, "NOTA DE CREDITO YA CANCELADA")
                Exit Sub
            End If

            Dim oFrm As New frmCancelarNDC
            With oFrm
                .UcCancelarNDC1.SRV = pSRV
                .UcCancelarNDC1.BDD = pBDD
                .UcCancelarNDC1.Almacen = pAlmacen
                .UcCancelarNDC1.IdNDC = lIdNDC
                .UcCancelarNDC1.ProcesoDeOperacion = 9
                .UcCancelarNDC1.Usuario = pUsuario
                .UcCancelarNDC1.InicializarControl()
                .WindowState = FormWindowState.Normal
                .StartPosition = FormStartPosition.CenterScreen
                .ShowDialog()
            End With
            oFrm.Dispose()

        End If

    End Sub
    ''' <summary>
    ''' Reached from the Consulta button, from a click in the IdNDCE column and from a double-click.
    ''' It opens the note form in operation 5 for the selected row's id and passes the customer from
    ''' the filter boxes along with pMonedaNacional.
    ''' </summary>
    Private Sub btnConsultarClick()

        Dim lIdNDC As Integer = 0
        If dgvNotasDeCredito.Rows.Count > 0 Then

            lIdNDC = dgvNotasDeCredito(dgv_IdNDCE, gRenglon).Value

            Dim oFrm As New frmNotaDeCredito
            With oFrm
                .UcNotaDeCredito1.Servidor = pSRV
                .UcNotaDeCredito1.BaseDeDatos = pBDD
                .UcNotaDeCredito1.DGyCP = pDGyCP
                .UcNotaDeCredito1.Almacen = pAlmacen
                .UcNotaDeCredito1.NombreDeUsuario = pUsuario
                .UcNotaDeCredito1.IdNDC = lIdNDC
                .UcNotaDeCredito1.ProcesoDeOperacion = 5
                .UcNotaDeCredito1.Cliente = tbCliente.Text
                .UcNotaDeCredito1.ClienteNombre = tbClienteNombre.Text.Trim
                .UcNotaDeCredito1.MonedaNacional = pMonedaNacional
                .UcNotaDeCredito1.InicializarControl()
                .WindowState = FormWindowState.Normal
                .StartPosition = FormStartPosition.CenterScreen
                .ShowDialog()
            End With
            oFrm.Dispose()

        End If

    End Sub
    ''' <summary>
    ''' Runs after each fill. Hides column 1 (dgv_NDC), sets display formats and right alignment on
    ''' the exchange-rate and amount columns, then sizes the columns to their content.
    ''' </summary>
    Private Sub FormatearColumnas()
        dgvNotasDeCredito.Columns(1).Visible = False

        dgvNotasDeCredito.Columns(4).DefaultCellStyle.Format = "HH:mm:ss"
        dgvNotasDeCredito.Columns(dgv_TipoCambio).DefaultCellStyle.Format = "###,###,###,##0.00####"
        dgvNotasDeCredito.Columns(dgv_ImporteDevolucion).DefaultCellStyle.Format = "###,###,###,##0.00"
        dgvNotasDeCredito.Columns(dgv_ImporteDevolucionMN).DefaultCellStyle.Format = "###,###,###,##0.00"

        dgvNotasDeCredito.Columns(dgv_TipoCambio).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvNotasDeCredito.Columns(dgv_ImporteDevolucion).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvNotasDeCredito.Columns(dgv_ImporteDevolucionMN).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvNotasDeCredito.AutoResizeColumns()
    End Sub

    ''' <summary>
    ''' Appends one grid row for each row of table "NDC". A blank row is added first, and then each
    ''' cell of that last row, index Rows.Count - 1, is set through its column constant. Numbers are
    ''' turned into text here: a TipoCambio of 17.5 becomes "17.50", and an ImporteDevolucion of
    ''' 1234.567 becomes "1,234.567".
    ''' </summary>
    Private Sub LlenarGridNotasDeCredito(DS As DataSet)

        Dim Fila(dgv_Columnas) As String
        With dgvNotasDeCredito
            For Each ROW As DataRow In DS.Tables("NDC").Rows
                .Rows.Add(Fila)
                .Item(dgv_IdNDCE, .Rows.Count - 1).Value = ROW.Item("IdNDCE")
                .Item(dgv_NDC, .Rows.Count - 1).Value = ROW.Item("NotaDeCredito")
                .Item(dgv_Descripcion, .Rows.Count - 1).Value = ROW.Item("Descripcion").ToString.Trim
                .Item(dgv_Fecha, .Rows.Count - 1).Value = ROW.Item("FechaNDC")
                ' HoraNDC goes through CDate, so a null or non-date value in that column throws
                ' here and stops the fill.
                .Item(dgv_Hora, .Rows.Count - 1).Value = Format(CDate(ROW.Item("HoraNDC")), "HH:mm:ss")
                .Item(dgv_Cliente, .Rows.Count - 1).Value = ROW.Item("Cliente")
                .Item(dgv_ClienteNombre, .Rows.Count - 1).Value = ROW.Item("Nombre").ToString.Trim
                .Item(dgv_NotaAplicada, .Rows.Count - 1).Value = ROW.Item("NotaAplicada").ToString.Trim
                .Item(dgv_IdVentaAplicada, .Rows.Count - 1).Value = ROW.Item("IdVentaAplicada").ToString.Trim
                .Item(dgv_Moneda, .Rows.Count - 1).Value = ROW.Item("Moneda")
                .Item(dgv_TipoCambio, .Rows.Count - 1).Value = Format(ROW.Item("TipoCambio"), "###,###,###,##0.00####")
                .Item(dgv_ImporteDevolucion, .Rows.Count - 1).Value = Format(ROW.Item("ImporteDevolucion"), "###,###,###,##0.00##")
                .Item(dgv_ImporteDevolucionMN, .Rows.Count - 1).Value = Format(ROW.Item("ImporteDevolucionMN"), "###,###,###,##0.00##")
                ' NotaCancelada is stored as returned; btnCancelarClick later converts it with
                ' CBool.
                .Item(dgv_NotaCancelada, .Rows.Count - 1).Value = ROW.Item("NotaCancelada")
                .Item(dgv_FechaCancelacion, .Rows.Count - 1).Value = ROW.Item("FechaCancelacion")
                .Item(dgv_HoraCancelacion, .Rows.Count - 1).Value = ROW.Item("HoraCancelacion")
                .Item(dgv_MotivoCancelacion, .Rows.Count - 1).Value = ROW.Item("MotivoCancelacion")
                .Item(dgv_Usuario, .Rows.Count - 1).Value = ROW.Item("Usuario").ToString.Trim
            Next
        End With

        FormatearColumnas()

    End Sub

    ''' <summary>
    ''' Reloads whichever page number tbPagina holds. The filters are read straight from the
    ''' controls, not from the saved fields, so unsaved changes to the filters also apply.
    ''' </summary>
    Private Sub AccionPaginaEspecifica()

        Me.Cursor = Cursors.WaitCursor
        ' DoEvents lets the wait cursor paint before the blocking data call.
        Application.DoEvents()

        Dim dsInfo As New DataSet
        Dim lPagina As Integer = 0
        Dim lUltimaPagina As Integer = 0
        Dim lCliente As Integer = 0

        Dim oDescripcion As Object = Nothing
        Dim oFechaDesde As Object = Nothing
        Dim oFechaHasta As Object = Nothing
        Dim oMotivoDeNDC As Object = Nothing
        Dim oTipoDeNDC As Object = Nothing

        ' Rows.Clear is not allowed while the grid is data-bound, so the binding is dropped first.
        dgvNotasDeCredito.DataSource = Nothing
        dgvNotasDeCredito.Rows.Clear()

        ' A non-numeric page box leaves lPagina at 0, and that value is what gets requested.
        If IsNumeric(tbPagina.Text) = True Then lPagina = tbPagina.Text.Trim

        If IsNumeric(tbCliente.Text) = True Then lCliente = (tbCliente.Text)
        If tbDescripcion.Text.Trim.Length > 0 Then oDescripcion = tbDescripcion.Text.Trim

        If chbUsarFechas.Checked = True Then
            oFechaDesde = dtpFechaDesde.Value
            oFechaHasta = dtpFechaHasta.Value
        End If

        If rbtnDevolucion.Checked = True Then
            oMotivoDeNDC = "D"
        ElseIf rbtnSobrante.Checked = True Then
            oMotivoDeNDC = "S"
        End If

        If rbtnTodas.Checked = True Then
            oTipoDeNDC = "T"
        ElseIf rbtnAplicadas.Checked Then
            oTipoDeNDC = "A"
        ElseIf rbtnVigentes.Checked Then
            oTipoDeNDC = "V"
        End If

        ' Receives the page number, the page size and the filters. Whatever lUltimaPagina holds
        ' afterwards is shown as the page count.
        dsInfo = oMantNDCC.PaginarNDCCliente(pBDD, pSRV, lPagina, lTamañoDePagina, lUltimaPagina,
                                              lCliente, oDescripcion, oFechaDesde, oFechaHasta, oMotivoDeNDC, oTipoDeNDC)

        If dsInfo.Tables.Contains("NDC") = True Then
            If dsInfo.Tables("NDC").Rows.Count > 0 Then
                LlenarGridNotasDeCredito(dsInfo)
                dgvNotasDeCredito.AutoResizeColumns()
            Else
                ' A page with no rows is reported as page 0. If the result has no "NDC" table, the
                ' requested number is shown instead.
                lPagina = 0
            End If
        End If

        tbPagina.Text = lPagina
        tbPaginas.Text = lUltimaPagina
        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub
    ''' <summary>
    ''' First page: requests page 1 whatever tbPagina holds; otherwise it follows the same steps as
    ''' the other paging methods.
    ''' </summary>
    Private Sub AccionTeclaInicio()

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim dsDatos As New DataSet
        Dim lPagina As Integer = 1
        Dim lUltimaPagina As Integer = 0
        Dim lCliente As Integer = 0

        ' Here oDescripcion starts as an empty string, whereas the other paging methods start it
        ' as Nothing when the box is blank.
        Dim oDescripcion As Object = ""
        Dim oFechaDesde As Object = Nothing
        Dim oFechaHasta As Object = Nothing
        Dim oMotivoDeNDC As Object = Nothing
        Dim oTipoDeNDC As Object = Nothing

        dgvNotasDeCredito.DataSource = Nothing
        dgvNotasDeCredito.Rows.Clear()

        If IsNumeric(tbCliente.Text) = True Then lCliente = tbCliente.Text
        If tbDescripcion.Text.Trim.Length > 0 Then oDescripcion = tbDescripcion.Text.Trim

        If chbUsarFechas.Checked = True Then
            oFechaDesde = dtpFechaDesde.Value
            oFechaHasta = dtpFechaHasta.Value
        End If

        If rbtnDevolucion.Checked = True Then
            oMotivoDeNDC = "D"
        ElseIf rbtnSobrante.Checked = True Then
            oMotivoDeNDC = "S"
        End If

        If rbtnTodas.Checked = True Then
            oTipoDeNDC = "T"
        ElseIf rbtnAplicadas.Checked Then
            oTipoDeNDC = "A"
        ElseIf rbtnVigentes.Checked Then
            oTipoDeNDC = "V"
        End If

        dsDatos = oMantNDCC.PaginarNDCCliente(pBDD, pSRV, lPagina, lTamañoDePagina, lUltimaPagina,
                                              lCliente, oDescripcion, oFechaDesde, oFechaHasta, oMotivoDeNDC, oTipoDeNDC)

        If dsDatos.Tables.Contains("NDC") = True Then
            If dsDatos.Tables("NDC").Rows.Count > 0 Then
                LlenarGridNotasDeCredito(dsDatos)
                dgvNotasDeCredito.AutoResizeColumns()
            Else
                lPagina = 0
            End If
        End If

        tbPagina.Text = lPagina
        tbPaginas.Text = lUltimaPagina
        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Last page: requests the page number shown in tbPaginas by the previous search, so "7"
    ''' requests page 7. The CInt comparison needs tbPaginas to hold a number, as it does once any
    ''' search has run.
    ''' </summary>
    Private Sub AccionTeclaFin()

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim dsDatos As New DataSet
        Dim lPagina As Integer = 0
        Dim lUltimaPagina As Integer = 0
        Dim lCliente As Integer = 0

        Dim oDescripcion As Object = Nothing
        Dim oFechaDesde As Object = Nothing
        Dim oFechaHasta As Object = Nothing
        Dim oMotivoDeNDC As Object = Nothing
        Dim oTipoDeNDC As Object = Nothing

        dgvNotasDeCredito.DataSource = Nothing
        dgvNotasDeCredito.Rows.Clear()

        If IsNumeric(tbPaginas.Text) = True Then
            Integer.TryParse(tbPaginas.Text, lPagina)
        End If

        If lPagina > CInt(tbPaginas.Text.Trim) Then
            lPagina = CInt(tbPaginas.Text.Trim)
        End If

        If IsNumeric(tbCliente.Text) = True Then lCliente = tbCliente.Text
        If tbDescripcion.Text.Trim.Length > 0 Then oDescripcion = tbDescripcion.Text.Trim

        If chbUsarFechas.Checked = True Then
            oFechaDesde = dtpFechaDesde.Value
            oFechaHasta = dtpFechaHasta.Value
        End If

        If rbtnDevolucion.Checked = True Then
            oMotivoDeNDC = "D"
        ElseIf rbtnSobrante.Checked = True Then
            oMotivoDeNDC = "S"
        End If

        If rbtnTodas.Checked = True Then
            oTipoDeNDC = "T"
        ElseIf rbtnAplicadas.Checked Then
            oTipoDeNDC = "A"
        ElseIf rbtnVigentes.Checked Then
            oTipoDeNDC = "V"
        End If

        dsDatos = oMantNDCC.PaginarNDCCliente(pBDD, pSRV, lPagina, lTamañoDePagina, lUltimaPagina,
                                              lCliente, oDescripcion, oFechaDesde, oFechaHasta, oMotivoDeNDC, oTipoDeNDC)

        If dsDatos.Tables.Contains("NDC") = True Then
            If dsDatos.Tables("NDC").Rows.Count > 0 Then
                LlenarGridNotasDeCredito(dsDatos)
                dgvNotasDeCredito.AutoResizeColumns()
            Else
                lPagina = 0
            End If
        End If

        tbPagina.Text = lPagina
        tbPaginas.Text = lUltimaPagina
        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Previous page: tbPagina minus one, with a minimum of 1. "3" requests 2, "1" requests 1
    ''' again, and a non-numeric box gives -1, which also becomes 1.
    ''' </summary>
    Private Sub AccionFlechaIzquierda()

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim dsDatos As New DataSet
        Dim lPagina As Integer = 0
        Dim lUltimaPagina As Integer = 0
        Dim lCliente As Integer = 0

        Dim oDescripcion As Object = Nothing
        Dim oFechaDesde As Object = Nothing
        Dim oFechaHasta As Object = Nothing
        Dim oMotivoDeNDC As Object = Nothing
        Dim oTipoDeNDC As Object = Nothing

        dgvNotasDeCredito.DataSource = Nothing
        dgvNotasDeCredito.Rows.Clear()

        If IsNumeric(tbPagina.Text) = True Then
            Integer.TryParse(tbPagina.Text, lPagina)
        End If
        ' lPagina is 0 when the page box held no number, so it drops to -1 here before the lower
        ' limit below applies.
        lPagina -= 1
        If lPagina < 1 Then lPagina = 1

        If IsNumeric(tbCliente.Text) = True Then lCliente = tbCliente.Text
        If tbDescripcion.Text.Trim.Length > 0 Then oDescripcion = tbDescripcion.Text.Trim

        If chbUsarFechas.Checked = True Then
            oFechaDesde = dtpFechaDesde.Value
            oFechaHasta = dtpFechaHasta.Value
        End If

        If rbtnDevolucion.Checked = True Then
            oMotivoDeNDC = "D"
        ElseIf rbtnSobrante.Checked = True Then
            oMotivoDeNDC = "S"
        End If

        If rbtnTodas.Checked = True Then
            oTipoDeNDC = "T"
        ElseIf rbtnAplicadas.Checked Then
            oTipoDeNDC = "A"
        ElseIf rbtnVigentes.Checked Then
            oTipoDeNDC = "V"
        End If

        dsDatos = oMantNDCC.PaginarNDCCliente(pBDD, pSRV, lPagina, lTamañoDePagina, lUltimaPagina,
                                              lCliente, oDescripcion, oFechaDesde, oFechaHasta, oMotivoDeNDC, oTipoDeNDC)

        If dsDatos.Tables.Contains("NDC") = True Then
            If dsDatos.Tables("NDC").Rows.Count > 0 Then
                LlenarGridNotasDeCredito(dsDatos)
                dgvNotasDeCredito.AutoResizeColumns()
            Else
                lPagina = 0
            End If
        End If

        tbPagina.Text = lPagina
        tbPaginas.Text = lUltimaPagina
        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Next page: tbPagina plus one, limited to the count in tbPaginas. With "4 de 5" it requests
    ''' 5, and with "5 de 5" it requests 5 again.
    ''' </summary>
    Private Sub AccionFlechaDerecha()

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim dsDatos As New DataSet
        Dim lPagina As Integer = 0
        Dim lUltimaPagina As Integer = 0
        Dim lCliente As Integer = 0

        Dim oDescripcion As Object = Nothing
        Dim oFechaDesde As Object = Nothing
        Dim oFechaHasta As Object = Nothing
        Dim oMotivoDeNDC As Object = Nothing
        Dim oTipoDeNDC As Object = Nothing

        dgvNotasDeCredito.DataSource = Nothing
        dgvNotasDeCredito.Rows.Clear()

        If IsNumeric(tbPagina.Text) = True Then
            Integer.TryParse(tbPagina.Text, lPagina)
        End If
        lPagina += 1
        If IsNumeric(tbPaginas.Text) = True Then
            Integer.TryParse(tbPaginas.Text, lUltimaPagina)
        End If

        ' If tbPaginas is not numeric the limit stays 0, so page 0 is requested.
        If lPagina > lUltimaPagina Then lPagina = lUltimaPagina

        If IsNumeric(tbCliente.Text) = True Then lCliente = tbCliente.Text
        If tbDescripcion.Text.Trim.Length > 0 Then oDescripcion = tbDescripcion.Text.Trim

        If chbUsarFechas.Checked = True Then
            oFechaDesde = dtpFechaDesde.Value
            oFechaHasta = dtpFechaHasta.Value
        End If

        If rbtnDevolucion.Checked = True Then
            oMotivoDeNDC = "D"
        ElseIf rbtnSobrante.Checked = True Then
            oMotivoDeNDC = "S"
        End If

        If rbtnTodas.Checked = True Then
            oTipoDeNDC = "T"
        ElseIf rbtnAplicadas.Checked Then
            oTipoDeNDC = "A"
        ElseIf rbtnVigentes.Checked Then
            oTipoDeNDC = "V"
        End If

        dsDatos = oMantNDCC.PaginarNDCCliente(pBDD, pSRV, lPagina, lTamañoDePagina, lUltimaPagina,
                                              lCliente, oDescripcion, oFechaDesde, oFechaHasta, oMotivoDeNDC, oTipoDeNDC)

        If dsDatos.Tables.Contains("NDC") = True Then
            If dsDatos.Tables("NDC").Rows.Count > 0 Then
                LlenarGridNotasDeCredito(dsDatos)
                dgvNotasDeCredito.AutoResizeColumns()
            Else
                lPagina = 0
            End If
        End If

        ' The boxes are rewritten from the result, so the next arrow press starts from the page
        ' actually returned.
        tbPagina.Text = lPagina
        tbPaginas.Text = lUltimaPagina
        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub
    Private Sub AccionTeclaIntro(Esconder As Boolean)

    End Sub

#End Region

End Class

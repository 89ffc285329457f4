Imports System.ComponentModel

''' <summary>
''' Lists supplier credit notes in a grid that is filled one page at a time from
''' oMantNDCP.PaginarNDCProveedor, and opens frmNotaDeCreditoP to create, view, modify or delete a
''' note. The host sets the connection, warehouse, user and button properties before the panel is
''' used, because those values are handed to every form opened from here. The filter choices are
''' kept in the user settings, so the panel reopens with the last search.
''' </summary>
Public Class ucNDCProveedor
    ' Variables que recibimos a traves de propiedades.
    Dim pAlmacen As Integer = 0
    Dim pAlmacenNombre As String = ""
    Dim pMonedaNacional As String = ""
    Dim pMostrarBotones As String = ""
    Dim pUsuario As String = ""
    Dim pIdNDC As Integer = 0
    ''' <summary>
    ''' These three are passed with the supplier number to BuscarNombreDelProveedor whenever the
    ''' supplier name is looked up; nothing else in this class reads them.
    ''' </summary>
    Dim RFC As String = Nothing : Dim RegimenFiscal As Integer = Nothing : Dim PersonaFoM As String = Nothing

    ''' <summary>
    ''' The ProcesoDeOperacion literals used when opening frmNotaDeCreditoP match these values: 2
    ''' for a new note, 3 to modify and 4 to delete. The value 5, used for viewing, has no constant
    ''' here.
    ''' </summary>
    Const EnEspera As Integer = 0, BuscandoRegistro As Integer = 1, AgregandoRegistro As Integer = 2, ModificandoRegistro As Integer = 3
    Const BorrandoRegistro As Integer = 4
    Dim pBotonNuevo As Boolean = False
    Dim pBotonModifica As Boolean = False
    Dim pBotonBorra As Boolean = False
    Dim pBotonImprimir As Boolean = False

    ''' <summary>
    ''' UsarFechas, TipoDeNDC, FecDsd and FecHst mirror the filter controls and are written to and
    ''' read from the user settings under "AVI7"/"NDCP".
    ''' </summary>
    Dim UsarFechas As Boolean = False
    Dim TipoDeNDC As String = ""
    ''' <summary>
    ''' Declared without a type, so they are Object and hold different things at different times: a
    ''' string read from settings at load, a formatted date string after a search, or an empty
    ''' string when no date range is used.
    ''' </summary>
    Dim FecDsd = Nothing, FecHst = Nothing

    ''' <summary>
    ''' gRenglon is the row that Borrar, Consulta and Modifica act on; CellEnter, RowEnter and
    ''' CellDoubleClick keep it current.
    ''' </summary>
    Dim gColumna As Integer = 0, gRenglon As Integer = 0 'Para controlar en que celda nos encontramos.
    Dim lPagina As Integer = 1
    ''' <summary>
    ''' Rows requested per page from PaginarNDCProveedor.
    ''' </summary>
    Dim lTamañoDePagina As Integer = 50
    '-Constantes para utilizar en el grid.
    Const dgv_Proveedor As Integer = 0
    Const dgv_Nombre As Integer = 1
    Const dgv_IdNDCE As Integer = 2
    Const dgv_Descripcion As Integer = 3
    Const dgv_Fecha As Integer = 4
    Const dgv_TipoDeDocumento As Integer = 5
    Const dgv_SFactura As Integer = 6
    Const dgv_NFactura As Integer = 7
    Const dgv_Moneda As Integer = 8
    Const dgv_TipoCambio As Integer = 9
    Const dgv_Valor As Integer = 10
    Const dgv_IdCompraE As Integer = 11
    Const dgv_PDFCargado As Integer = 12
    Const dgv_NombrePDF As Integer = 13
    Const dgv_Usuario As Integer = 14
    Const dgv_FechaActualizacion As Integer = 15
    ''' <summary>
    ''' The indexes follow the order of the designer's Columns.AddRange, so reordering the columns
    ''' there without changing these values puts data under the wrong headers. dgv_Columnas is the
    ''' column count, 16.
    ''' </summary>
    Const dgv_Columnas As Integer = 16

#Region "Propiedades"
    Public WriteOnly Property SRV As String
        Set(value As String)
            ' Kept in a shared variable declared outside this class and handed to every opened
            ' form as Servidor and to the supplier lookups.
            gSRV = value
        End Set
    End Property
    Public WriteOnly Property BDD As String
        Set(value As String)
            ' Handed to opened forms as BaseDeDatos and used by the supplier lookup and paging
            ' calls.
            gBDD = value
        End Set
    End Property
    Public WriteOnly Property DGyCP As DataSet
        Set(value As DataSet)
            ' Passed unchanged as DGyCP to every frmNotaDeCreditoP opened from this panel.
            pDGyCP = value
        End Set
    End Property

    Public WriteOnly Property Almacen As Integer
        Set(value As Integer)
            pAlmacen = value
        End Set
    End Property
    Public WriteOnly Property AlmacenNombre As String
        Set(value As String)
            pAlmacenNombre = value
        End Set
    End Property
    Public WriteOnly Property MonedaNacional As String
        Set(value As String)
            pMonedaNacional = value
        End Set
    End Property
    Public WriteOnly Property MostrarBotones As String
        Set(value As String)
            pMostrarBotones = value
            ' The first four characters turn Nuevo, Modifica, Borra and Imprimir on or off, in
            ' that order, so "1101" enables all but Borra. A blank value turns all four off.
            If pMostrarBotones.ToString.Trim.Length > 0 Then
                ' Each character goes through the implicit String-to-Boolean conversion, which
                ' accepts "0" or "1". A position past the end of a shorter string yields an empty
                ' string, which does not convert.
                pBotonNuevo = Mid(pMostrarBotones, 1, 1)
                pBotonModifica = Mid(pMostrarBotones, 2, 1)
                pBotonBorra = Mid(pMostrarBotones, 3, 1)
                pBotonImprimir = Mid(pMostrarBotones, 4, 1)
            Else
                pBotonNuevo = False : pBotonModifica = False : pBotonBorra = False : pBotonImprimir = False
            End If
        End Set
    End Property
    Public WriteOnly Property Usuario As String
        Set(value As String)
            pUsuario = value
        End Set
    End Property
    Public WriteOnly Property IdNDC As Integer
        Set(value As Integer)
            pIdNDC = value
        End Set
    End Property
#End Region

    Private Sub chbUsarFechas_CheckedChanged(sender As Object, e As EventArgs) Handles chbUsarFechas.CheckedChanged
        ' The date pickers can be edited only while the range filter is on, and the checkbox text
        ' shows Si or No to match its state.
        dtpFechaDesde.Enabled = chbUsarFechas.Checked
        dtpFechaHasta.Enabled = chbUsarFechas.Checked
        If chbUsarFechas.Checked Then
            chbUsarFechas.Text = "Si"
        Else
            chbUsarFechas.Text = "No"
        End If
    End Sub

    Private Sub dgvNotasDeCredito_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvNotasDeCredito.CellClick
        If dgvNotasDeCredito.Rows.Count > 0 Then
            ' A click on the row header gives column index -1, which cannot be looked up in
            ' Columns.
            If e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then Exit Sub
            ' Clicking the IdCompraE button of an applied note opens it read-only through
            ' btnConsultarClick. That method reads the row from gRenglon, which CellEnter has set
            ' for the clicked cell.
            If dgvNotasDeCredito.Columns(e.ColumnIndex).Name = "dgvIdCompraE" Then
                If IsNumeric(dgvNotasDeCredito(dgv_IdCompraE, e.RowIndex).Value) Then
                    btnConsultarClick()
                End If
            ElseIf dgvNotasDeCredito.Columns(e.ColumnIndex).Name = "dgvPDFCargado" Then
                ' Only cells that LlenarGridNotasDeCredito filled with "Ver", because PDFCargado
                ' was true, react; blank button cells do nothing.
                If dgvNotasDeCredito(dgv_PDFCargado, e.RowIndex).Value = "Ver" Then
                    If IsNumeric(dgvNotasDeCredito(0, e.RowIndex).Value) Then
                        Dim IdProveedor = CInt(dgvNotasDeCredito(0, e.RowIndex).Value)
                    End If
                    If IsNumeric(dgvNotasDeCredito(2, e.RowIndex).Value) Then
                        Dim IdNDC = CInt(dgvNotasDeCredito(2, e.RowIndex).Value)
                    End If
                    ' Opens frmNotaDeCredito modelessly. Show returns at once, and clearing the
                    ' local variable does not close the form.
                    Dim FrmNDCP As New aviNDCProveedor.frmNotaDeCredito
                    FrmNDCP.Show()
                    FrmNDCP = Nothing
                End If
            End If
        End If
    End Sub

    Private Sub dgvNotasDeCredito_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvNotasDeCredito.CellDoubleClick
        ' A double-click records the cell and opens the note read-only, like the Consulta button.
        If e.RowIndex < 0 Then Exit Sub
        gRenglon = e.RowIndex
        gColumna = e.ColumnIndex
        btnConsultarClick()
    End Sub

    Private Sub dgvNotasDeCredito_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvNotasDeCredito.CellEnter
        gColumna = e.ColumnIndex : gRenglon = e.RowIndex
    End Sub

    Private Sub btnBuscarProveedor_Click(sender As Object, e As EventArgs) Handles btnBuscarProveedor.Click
        ' Opens the generic search form modally over table "AVI023CLI", keyed by "Cliente" with
        ' "Nombre" as the description, and copies back the chosen key and name.
        Dim BuscarClientes As New clsBuscar.frmBuscar
        With BuscarClientes
            .UcBuscar1.Servidor = gSRV
            .UcBuscar1.BaseDeDatos = gBDD
            .UcBuscar1.TablaOVista = "AVI023CLI"
            .UcBuscar1.CampoLlave = "Cliente"
            .UcBuscar1.CampoDescripcion = "Nombre"
            .UcBuscar1.CampoFotografia = "Fotografia"
            .Visible = False
            .ShowDialog(Me)
            Try 'Toma los datos. 
                ' Only a numeric key above zero replaces the fields, so cancelling leaves them as
                ' they were. Any exception while reading the result clears both fields.
                If IsNumeric(.UcBuscar1.Registro) Then
                    If .UcBuscar1.Registro > 0 Then
                        tbProveedor.Text = .UcBuscar1.Registro
                        tbProveedorNombre.Text = .UcBuscar1.Descripcion
                    End If
                End If
            Catch ex As Exception
                tbProveedor.Text = ""
                tbProveedorNombre.Text = ""
            End Try
        End With
        ' Disposed explicitly, because a form shown with ShowDialog is not disposed when it
        ' closes.
        BuscarClientes.Dispose()
    End Sub
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        btnBuscarClick()
    End Sub

    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        btnModificarClick()
    End Sub

    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        Dim frmNDCP As New aviNDCProveedor.frmNotaDeCreditoP
        With frmNDCP
            With .UcNotaDeCreditoP1
                ' IdNDC 0 with ProcesoDeOperacion 2 opens an empty note for creation, prefilled
                ' with whatever supplier is in the filter fields.
                .Servidor = gSRV : .BaseDeDatos = gBDD : .DGyCP = pDGyCP : .Almacen = pAlmacen : .Usuario = pUsuario : .IdNDC = 0 : .ProcesoDeOperacion = 2
                .Proveedor = tbProveedor.Text : .ProveedorNombre = tbProveedorNombre.Text.Trim
                .InicializarControl()
            End With
            .WindowState = Windows.Forms.FormWindowState.Normal
            .ShowDialog()
        End With
        frmNDCP.Dispose()
        ' ShowDialog blocks, so this search runs only after the editor closes. It reloads from
        ' page 1 to show the change.
        btnBuscarClick() 'Para que muestre el ultimo movimiento que se hizo.
    End Sub

    Private Sub btnbtnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        btnConsultarClick()
    End Sub

    Private Sub btnBorrar_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click
        Dim Proveedor As Integer = 0 : Dim Nombre = Nothing : Dim IdNDCE As Integer = 0 : Dim IdCompraE As Integer = 0
        If dgvNotasDeCredito.Rows.Count > 0 Then
            ' Each id is read only when the cell is numeric, so a blank cell leaves 0.
            If IsNumeric(dgvNotasDeCredito(0, gRenglon).Value) Then
                Proveedor = dgvNotasDeCredito(0, gRenglon).Value
            End If
            Nombre = dgvNotasDeCredito(1, gRenglon).Value
            If IsNumeric(dgvNotasDeCredito(2, gRenglon).Value) Then
                IdNDCE = dgvNotasDeCredito(2, gRenglon).Value
            End If
            If IsNumeric(dgvNotasDeCredito(dgv_IdCompraE, gRenglon).Value) Then
                IdCompraE = dgvNotasDeCredito(dgv_IdCompraE, gRenglon).Value
            End If

            ' A note with a purchase id in IdCompraE has been applied and cannot be deleted. An
            ' open note has that cell empty, which reads as 0.
            If IdCompraE > 0 Then
                MsgBox("No se permite borrar una Nota de Credito ya aplicada.", vbExclamation, "BORRAR NO PERMITIDO")
                Exit Sub
            End If
            Dim FecNDCP As New aviNDCProveedor.frmNotaDeCreditoP
            With FecNDCP
                With .UcNotaDeCreditoP1
                    ' ProcesoDeOperacion 4 opens the selected note in delete mode.
                    .Servidor = gSRV : .BaseDeDatos = gBDD : .DGyCP = pDGyCP : .Almacen = pAlmacen : .Usuario = pUsuario : .IdNDC = IdNDCE : .ProcesoDeOperacion = 4
                    .Proveedor = Proveedor : .ProveedorNombre = Nombre : .InicializarControl()
                End With
                .WindowState = Windows.Forms.FormWindowState.Normal
                ' The form opens modally, so the reload below runs after the editor closes.
                .ShowDialog()
            End With
            FecNDCP.Dispose()
            btnBuscarClick() 'Para que muestre el ultimo movimiento que se hizo.
        End If
    End Sub

    Private Sub CamposAlfanumericos_GotFocus(sender As Object, e As EventArgs) Handles tbDescripcion.GotFocus, tbProveedor.GotFocus, tbProveedorNombre.GotFocus, dtpFechaDesde.GotFocus,
                chbUsarFechas.GotFocus, dtpFechaHasta.GotFocus, tbPagina.GotFocus
        ' The calls on sender are late-bound. A control without SelectAll, such as the checkbox or
        ' the date pickers, raises an error at run time, and the empty Catch ignores it. Each step
        ' sits in its own Try so the color still changes when SelectAll fails.
        Try
            sender.backcolor = Color.Yellow
        Catch ex As Exception
        End Try
        Try
            sender.selectall()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub tbProveedor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbProveedor.KeyPress
        ' The key is upper-cased and taken as its character code so it can be compared with
        ' Keys.Enter, code 13.
        Dim keyAscii As Short = CShort(Asc(UCase(e.KeyChar)))
        ' Enter looks up the supplier name at once when the text is a number above zero; zero or
        ' non-numeric text leaves the name as it is.
        If keyAscii = Windows.Forms.Keys.Enter Then 'SI SE OPRIMIO ENTER QUE IR A BUSCAR UN CLIENTES
            Dim IdCliente As Integer = 0
            If IsNumeric(tbProveedor.Text) Then
                IdCliente = tbProveedor.Text
            End If
            If IdCliente > 0 Then
                tbProveedorNombre.Text = BuscarNombreDelProveedor(gBDD, gSRV, IdCliente, RFC, RegimenFiscal, PersonaFoM)
            End If
        Else
            ' Other keys go through SoloNumeros. A returned 0 marks the key as handled, so it
            ' never reaches the box.
            keyAscii = oProcGenerales.SoloNumeros(keyAscii, True)
            If keyAscii = 0 Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub ucNotasDeCredito_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Restores the last search, with these defaults when nothing is saved: dates off, type "T"
        ' and the current time for both dates.
        UsarFechas = CBool(GetSetting("AVI7", "NDCP", "UFEC", "0"))
        TipoDeNDC = GetSetting("AVI7", "NDCP", "TDN", "T")
        FecDsd = GetSetting("AVI7", "NDCP", "FD", Now)
        FecHst = GetSetting("AVI7", "NDCP", "FH", Now)
        'Colocando los valores iniciales en la pantalla.
        chbUsarFechas.Checked = UsarFechas
        ' An empty saved value, left by a search made with dates off, fails IsDate, so the picker
        ' falls back to the current time.
        If IsDate(FecDsd) Then
            dtpFechaDesde.Value = FecDsd
        Else
            dtpFechaDesde.Value = Now
        End If
        If IsDate(FecHst) Then
            dtpFechaHasta.Value = FecHst
        Else
            dtpFechaHasta.Value = Now
        End If
        dtpFechaDesde.Enabled = UsarFechas
        dtpFechaHasta.Enabled = UsarFechas
        ' An unknown saved code falls back to Todas, the same as "T".
        Select Case TipoDeNDC
            Case "T"
                rbtnTodas.Checked = True
            Case "V"
                rbtnVigentes.Checked = True
            Case "A"
                rbtnAplicadas.Checked = True
            Case Else
                rbtnTodas.Checked = True
        End Select
        ' Select and Focus put the cursor in the supplier number, so typing starts there.
        tbProveedor.Select() : tbProveedor.Focus() 'Colocar el foco en el campo de proveedor.
    End Sub

    Private Sub CamposAlfanumericos_LostFocus(sender As Object, e As EventArgs) Handles tbDescripcion.LostFocus, tbProveedor.LostFocus, tbProveedorNombre.LostFocus, dtpFechaDesde.LostFocus,
                chbUsarFechas.LostFocus, dtpFechaHasta.LostFocus, tbPagina.LostFocus
        Try
            ' Undoes the GotFocus highlight; the Try covers late-bound failures, as in that
            ' handler.
            sender.backcolor = SystemColors.Control
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvNotasDeCredito_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvNotasDeCredito.RowEnter
        gRenglon = e.RowIndex
    End Sub

    Private Sub tbProveedor_Validating(sender As Object, e As CancelEventArgs) Handles tbProveedor.Validating
        ' Non-numeric text clears the name. Numeric text fills the name only while the name box is
        ' empty, so a name already shown is kept; pressing Enter in KeyPress is the path that
        ' reloads it.
        If IsNumeric(tbProveedor.Text) Then
            Dim IdCliente As Integer = 0
            If IsNumeric(tbProveedor.Text) Then
                IdCliente = tbProveedor.Text
            End If
            If tbProveedorNombre.Text.Trim.Length = 0 Then
                If IdCliente > 0 Then
                    tbProveedorNombre.Text = BuscarNombreDelProveedor(gBDD, gSRV, IdCliente, RFC, RegimenFiscal, PersonaFoM)
                Else
                    tbProveedorNombre.Text = ""
                End If
            End If
        Else
            tbProveedorNombre.Text = ""
        End If
    End Sub

    Private Sub tbProveedor_TextChanged(sender As Object, e As EventArgs) Handles tbProveedor.TextChanged
        ' Clearing the number also clears the name, which lets Validating look the name up again
        ' later.
        If tbProveedor.Text.Trim.Length = 0 Then
            tbProveedorNombre.Text = ""
        End If
    End Sub

#Region "Procedimientos para controlar el grid"
    ''' <summary>
    ''' Builds the field list, the WHERE text and the ORDER BY text for a direct query and returns
    ''' them through the ByRef parameters.
    ''' </summary>
    Private Sub ArmaCamposParaConsulta(ByRef Campos As String, ByRef Condiciones As String, ByRef OrdenadoPor As String)
        Campos = "[Proveedor],[IdNDCE],[Descripcion],[Fecha],[TipoDeDocumento],[SFactura],[NFactura],[Moneda],[TipoCambio],[UUID],[Valor],[IdCompraE],[Usuario],[FechaDeActualizacion]"
        ' Starts with a condition that is always present, so each filter can be appended with And.
        Condiciones = "IdNDCE > 0 "
        If IsNumeric(tbProveedor.Text.Trim) Then
            ' For example, supplier 15 gives "IdNDCE > 0  And Proveedor = 15".
            Condiciones = Condiciones + " And Proveedor = " & tbProveedor.Text.Trim
        End If
        If tbProveedorNombre.Text.Trim.Length > 0 Then
            ' Single quotes are doubled so that a name containing an apostrophe does not end the
            ' LIKE literal early.
            Condiciones = Condiciones + "And Nombre like '%" + tbProveedorNombre.Text.Trim.Replace("'", "''") + "%'"
        End If
        If tbDescripcion.Text.Trim.Length > 0 Then
            Condiciones = Condiciones + "And Descripcion like '%" + tbDescripcion.Text.Trim.Replace("'", "''") + "%'"
        End If
        UsarFechas = chbUsarFechas.Checked
        If rbtnTodas.Checked Then
        ElseIf rbtnVigentes.Checked Then
            ' Vigentes are the notes with no IdCompraE; Aplicadas are the notes that have one.
            Condiciones = Condiciones + "And (IdCompraE is null) "
        ElseIf rbtnAplicadas.Checked Then
            Condiciones = Condiciones + "And not (IdCompraE is null) "
        End If
        If UsarFechas Then
            ' Dates here are written as dd-MM-yyyy, unlike the yyyy-MM-dd that btnBuscarClick
            ' writes to the settings.
            FecDsd = Format(dtpFechaDesde.Value, "dd-MM-yyyy")
            FecHst = Format(dtpFechaHasta.Value, "dd-MM-yyyy")
            Condiciones = Condiciones & " And Fecha >= '" & FecDsd & "' and Fecha <= '" & FecHst & "'"
        End If
        ' Newest notes first.
        OrdenadoPor = "[Fecha] desc"
    End Sub

    Private Sub btnBuscarClick()
        ' Copies the filter controls into the fields and saves them before loading, so the next
        ' Load restores this search.
        UsarFechas = chbUsarFechas.Checked
        If rbtnTodas.Checked Then
            TipoDeNDC = "T"
        ElseIf rbtnVigentes.Checked Then
            TipoDeNDC = "V"
        ElseIf rbtnAplicadas.Checked Then
            TipoDeNDC = "A"
        End If
        If UsarFechas Then
            ' This yyyy-MM-dd text is what Load later reads back and checks with IsDate.
            FecDsd = Format(dtpFechaDesde.Value, "yyyy-MM-dd")
            FecHst = Format(dtpFechaHasta.Value, "yyyy-MM-dd")
        Else
            FecDsd = "" : FecHst = ""
        End If
        ' UsarFechas is saved in its string form, which CBool in Load turns back into a Boolean.
        SaveSetting("AVI7", "NDCP", "UFEC", UsarFechas)
        SaveSetting("AVI7", "NDCP", "TDN", TipoDeNDC)
        SaveSetting("AVI7", "NDCP", "FD", FecDsd)
        SaveSetting("AVI7", "NDCP", "FH", FecHst)
        ' A new search always starts at page 1.
        tbPagina.Text = "1"
        AccionTeclaInicio()
    End Sub

    Private Sub btnConsultarClick()
        Dim Proveedor As Integer = 0 : Dim Nombre = Nothing : Dim IdNDCE As Integer = 0
        If dgvNotasDeCredito.Rows.Count > 0 Then
            ' The cell values are assigned straight to Integer, so the supplier and IdNDCE cells
            ' of the current row must hold numbers.
            Proveedor = dgvNotasDeCredito(0, gRenglon).Value
            Nombre = dgvNotasDeCredito(1, gRenglon).Value
            IdNDCE = dgvNotasDeCredito(2, gRenglon).Value
            Dim FrmNDCP As New aviNDCProveedor.frmNotaDeCreditoP
            With FrmNDCP
                With .UcNotaDeCreditoP1
                    ' ProcesoDeOperacion 5 opens the note for viewing. MonedaNacional is passed
                    ' here and when modifying, but not when creating or deleting.
                    .Servidor = gSRV : .BaseDeDatos = gBDD : .DGyCP = pDGyCP : .Almacen = pAlmacen : .MonedaNacional = pMonedaNacional : .Usuario = pUsuario : .IdNDC = IdNDCE : .ProcesoDeOperacion = 5
                    .Proveedor = Proveedor : .ProveedorNombre = Nombre : .InicializarControl()
                End With
                .WindowState = Windows.Forms.FormWindowState.Normal : .ShowDialog()
            End With
            FrmNDCP.Dispose()
        End If
    End Sub

    Private Sub btnModificarClick()
        Dim Proveedor As Integer = 0 : Dim Nombre = Nothing : Dim IdNDCE As Integer = 0
        If dgvNotasDeCredito.Rows.Count > 0 Then
            Proveedor = dgvNotasDeCredito(0, gRenglon).Value
            Nombre = dgvNotasDeCredito(1, gRenglon).Value
            IdNDCE = dgvNotasDeCredito(2, gRenglon).Value
            Dim FrmNDCP As New aviNDCProveedor.frmNotaDeCreditoP
            With FrmNDCP
                With .UcNotaDeCreditoP1
                    ' Same as viewing but with ProcesoDeOperacion 3 (modify). The grid is not
                    ' reloaded after the form closes.
                    .Servidor = gSRV : .BaseDeDatos = gBDD : .DGyCP = pDGyCP : .Almacen = pAlmacen : .MonedaNacional = pMonedaNacional : .Usuario = pUsuario : .IdNDC = IdNDCE : .ProcesoDeOperacion = 3
                    .Proveedor = Proveedor : .ProveedorNombre = Nombre : .InicializarControl()
                End With
                .WindowState = Windows.Forms.FormWindowState.Normal : .ShowDialog()
            End With
            FrmNDCP.Dispose()
        End If
    End Sub

#End Region

#Region "Procedimientos para el depósito."
    ''' <summary>
    ''' Loads the page typed in tbPagina with the current filters and does no range check on it; a
    ''' non-numeric entry requests page 0.
    ''' </summary>
    Private Sub AccionPaginaEspecifica()
        ' DoEvents lets the wait cursor appear before the blocking data call.
        Me.Cursor = Cursors.WaitCursor : Application.DoEvents()
        Dim resp = New DataSet
        Dim Pagina As Integer = 0, FueronTodosLosRegistros As Integer = 0
        Dim Proveedor As Integer = 0, Nombre = Nothing : Dim Descripcion = Nothing
        Dim Desde = Nothing, Hasta = Nothing
        Dim TipoDeNDC = Nothing
        ' LlenarGridNotasDeCredito adds rows one by one, so any binding and the old rows are
        ' removed first.
        dgvNotasDeCredito.DataSource = Nothing : dgvNotasDeCredito.Rows.Clear()

        If IsNumeric(tbPagina.Text) Then
            Pagina = tbPagina.Text.Trim
        End If
        If IsNumeric(tbProveedor.Text) Then
            Proveedor = tbProveedor.Text
        End If
        If tbDescripcion.Text.Trim.Length > 0 Then
            Descripcion = tbDescripcion.Text.Trim
        End If
        If chbUsarFechas.Checked Then
            Desde = dtpFechaDesde.Value : Hasta = dtpFechaHasta.Value
        End If
        If rbtnTodas.Checked Then
            TipoDeNDC = "T"
        ElseIf rbtnAplicadas.Checked Then
            TipoDeNDC = "A"
        ElseIf rbtnVigentes.Checked Then
            TipoDeNDC = "V"
        End If
        ' Filters that are off go as their initial values: Proveedor 0, and Nothing for
        ' Descripcion, and for Desde and Hasta while the checkbox is clear.
        resp = oMantNDCP.PaginarNDCProveedor(gBDD, gSRV, Pagina, lTamañoDePagina, FueronTodosLosRegistros, Proveedor, Descripcion, Desde, Hasta, TipoDeNDC)
        ' With an empty "NDC" table the page box shows 0. If no "NDC" table comes back at all, the
        ' grid stays empty and the page number is kept.
        If resp.Tables.Contains("NDC") Then
            If resp.Tables("NDC").Rows.Count > 0 Then
                LlenarGridNotasDeCredito(resp)
                dgvNotasDeCredito.AutoResizeColumns()
            Else
                Pagina = 0
            End If
        End If
        ' tbPaginas receives whatever FueronTodosLosRegistros holds after the call. It is shown
        ' after "de", and AccionTeclaFin and AccionFlechaDerecha read it back as the last page.
        tbPagina.Text = Pagina : tbPaginas.Text = FueronTodosLosRegistros
        Me.Cursor = Cursors.Default : Application.DoEvents()
    End Sub

    Private Sub AccionTeclaInicio()
        Me.Cursor = Cursors.WaitCursor : Application.DoEvents()
        Dim resp = New DataSet
        ' Always requests page 1; this is the loader that btnBuscarClick uses.
        Dim Pagina As Integer = 1, FueronTodosLosRegistros As Integer = 0
        Dim Proveedor As Integer = 0, Nombre = Nothing : Dim Descripcion = Nothing
        Dim Desde = Nothing, Hasta = Nothing
        Dim TipoDeNDC = Nothing
        dgvNotasDeCredito.DataSource = Nothing : dgvNotasDeCredito.Rows.Clear()
        If IsNumeric(tbProveedor.Text) Then
            Proveedor = tbProveedor.Text
        End If
        If tbDescripcion.Text.Trim.Length > 0 Then
            Descripcion = tbDescripcion.Text.Trim
        End If
        If chbUsarFechas.Checked Then
            Desde = dtpFechaDesde.Value : Hasta = dtpFechaHasta.Value
        End If
        If rbtnTodas.Checked Then
            TipoDeNDC = "T"
        ElseIf rbtnAplicadas.Checked Then
            TipoDeNDC = "A"
        ElseIf rbtnVigentes.Checked Then
            TipoDeNDC = "V"
        End If
        resp = oMantNDCP.PaginarNDCProveedor(gBDD, gSRV, Pagina, lTamañoDePagina, FueronTodosLosRegistros, Proveedor, Descripcion, Desde, Hasta, TipoDeNDC)
        If resp.Tables.Contains("NDC") Then
            If resp.Tables("NDC").Rows.Count > 0 Then
                LlenarGridNotasDeCredito(resp)
                dgvNotasDeCredito.AutoResizeColumns()
            Else
                Pagina = 0
            End If
        End If
        tbPagina.Text = Pagina : tbPaginas.Text = FueronTodosLosRegistros
        Me.Cursor = Cursors.Default : Application.DoEvents()
    End Sub

    Private Sub AccionTeclaFin()
        Me.Cursor = Cursors.WaitCursor : Application.DoEvents()
        Dim resp = New DataSet 'Definimos que un DataSet
        Dim Pagina As Integer = 0, FueronTodosLosRegistros As Integer = 0
        Dim Proveedor As Integer = 0, Nombre = Nothing : Dim Descripcion = Nothing
        Dim Desde = Nothing, Hasta = Nothing
        Dim TipoDeNDC = Nothing
        dgvNotasDeCredito.DataSource = Nothing : dgvNotasDeCredito.Rows.Clear()
        ' Requests the page number shown in tbPaginas, the last page from the previous load.
        If IsNumeric(tbPaginas.Text) Then
            Int32.TryParse(tbPaginas.Text, Pagina)
        End If
        If IsNumeric(tbPaginas.Text) AndAlso Pagina > Integer.Parse(tbPaginas.Text.Trim) Then
            Pagina = Integer.Parse(tbPaginas.Text.Trim)
        End If

        If IsNumeric(tbProveedor.Text) Then
            Proveedor = tbProveedor.Text
        End If
        If tbDescripcion.Text.Trim.Length > 0 Then
            Descripcion = tbDescripcion.Text.Trim
        End If
        If chbUsarFechas.Checked Then
            Desde = dtpFechaDesde.Value : Hasta = dtpFechaHasta.Value
        End If
        If rbtnTodas.Checked Then
            TipoDeNDC = "T"
        ElseIf rbtnAplicadas.Checked Then
            TipoDeNDC = "A"
        ElseIf rbtnVigentes.Checked Then
            TipoDeNDC = "V"
        End If
        resp = oMantNDCP.PaginarNDCProveedor(gBDD, gSRV, Pagina, lTamañoDePagina, FueronTodosLosRegistros, Proveedor, Descripcion, Desde, Hasta, TipoDeNDC)
        If resp.Tables.Contains("NDC") Then
            If resp.Tables("NDC").Rows.Count > 0 Then
                LlenarGridNotasDeCredito(resp)
                dgvNotasDeCredito.AutoResizeColumns()
            Else
                Pagina = 0
            End If
        End If
        tbPagina.Text = Pagina : tbPaginas.Text = FueronTodosLosRegistros
        Me.Cursor = Cursors.Default : Application.DoEvents()
    End Sub

    Private Sub AccionFlechaIzquierda()
        Me.Cursor = Cursors.WaitCursor : Application.DoEvents()
        Dim resp = New DataSet 'Definimos que un DataSet
        Dim Pagina As Integer = 0, FueronTodosLosRegistros As Integer = 0
        Dim Proveedor As Integer = 0, Nombre = Nothing : Dim Descripcion = Nothing
        Dim Desde = Nothing, Hasta = Nothing
        Dim TipoDeNDC = Nothing
        dgvNotasDeCredito.DataSource = Nothing : dgvNotasDeCredito.Rows.Clear()

        If IsNumeric(tbPagina.Text) Then
            Int32.TryParse(tbPagina.Text, Pagina)
        End If
        ' Moves to the previous page, never below 1: page 3 gives 2, page 1 stays 1, and a blank
        ' page box (0) also gives 1.
        Pagina = Pagina - 1 : If Pagina < 1 Then Pagina = 1

        If IsNumeric(tbProveedor.Text) Then
            Proveedor = tbProveedor.Text
        End If
        If tbDescripcion.Text.Trim.Length > 0 Then
            Descripcion = tbDescripcion.Text.Trim
        End If
        If chbUsarFechas.Checked Then
            Desde = dtpFechaDesde.Value : Hasta = dtpFechaHasta.Value
        End If
        If rbtnTodas.Checked Then
            TipoDeNDC = "T"
        ElseIf rbtnAplicadas.Checked Then
            TipoDeNDC = "A"
        ElseIf rbtnVigentes.Checked Then
            TipoDeNDC = "V"
        End If
        resp = oMantNDCP.PaginarNDCProveedor(gBDD, gSRV, Pagina, lTamañoDePagina, FueronTodosLosRegistros, Proveedor, Descripcion, Desde, Hasta, TipoDeNDC)
        If resp.Tables.Contains("NDC") Then
            If resp.Tables("NDC").Rows.Count > 0 Then
                LlenarGridNotasDeCredito(resp)
                dgvNotasDeCredito.AutoResizeColumns()
            Else
                Pagina = 0
            End If
        End If
        tbPagina.Text = Pagina : tbPaginas.Text = FueronTodosLosRegistros
        Me.Cursor = Cursors.Default : Application.DoEvents()
    End Sub

    Private Sub AccionFlechaDerecha()
        Me.Cursor = Cursors.WaitCursor : Application.DoEvents()
        Dim resp = New DataSet 'Definimos que un DataSet
        Dim Pagina As Integer = 0, FueronTodosLosRegistros As Integer = 0
        Dim Proveedor As Integer = 0, Nombre = Nothing : Dim Descripcion = Nothing
        Dim Desde = Nothing, Hasta = Nothing
        Dim TipoDeNDC = Nothing
        dgvNotasDeCredito.DataSource = Nothing : dgvNotasDeCredito.Rows.Clear()

        If IsNumeric(tbPagina.Text) Then
            Int32.TryParse(tbPagina.Text, Pagina)
        End If
        ' Moves to the next page, capped at the count in tbPaginas: page 4 of 6 gives 5, and page
        ' 6 of 6 stays 6.
        Pagina = Pagina + 1
        If IsNumeric(tbPaginas.Text) Then
            ' Unlike the other loaders, FueronTodosLosRegistros starts from the shown page count
            ' rather than 0 when it is passed to PaginarNDCProveedor.
            Int32.TryParse(tbPaginas.Text, FueronTodosLosRegistros)
            If Pagina > FueronTodosLosRegistros Then Pagina = CInt(FueronTodosLosRegistros)
        End If

        If IsNumeric(tbProveedor.Text) Then
            Proveedor = tbProveedor.Text
        End If
        If tbDescripcion.Text.Trim.Length > 0 Then
            Descripcion = tbDescripcion.Text.Trim
        End If
        If chbUsarFechas.Checked Then
            Desde = dtpFechaDesde.Value : Hasta = dtpFechaHasta.Value
        End If
        If rbtnTodas.Checked Then
            TipoDeNDC = "T"
        ElseIf rbtnAplicadas.Checked Then
            TipoDeNDC = "A"
        ElseIf rbtnVigentes.Checked Then
            TipoDeNDC = "V"
        End If
        resp = oMantNDCP.PaginarNDCProveedor(gBDD, gSRV, Pagina, lTamañoDePagina, FueronTodosLosRegistros, Proveedor, Descripcion, Desde, Hasta, TipoDeNDC)
        If resp.Tables.Contains("NDC") Then
            If resp.Tables("NDC").Rows.Count > 0 Then
                LlenarGridNotasDeCredito(resp)
                dgvNotasDeCredito.AutoResizeColumns()
            Else
                Pagina = 0
            End If
        End If
        tbPagina.Text = Pagina : tbPaginas.Text = FueronTodosLosRegistros
        Me.Cursor = Cursors.Default : Application.DoEvents()
    End Sub

    Private Sub AccionTeclaIntro(ByVal Esconder As Boolean)
    End Sub

    Private Sub LlenarGridNotasDeCredito(ByVal DS As DataSet)
        ' In VB the array bound is the upper index, so ncRow has indexes 0 to dgv_Columnas. It
        ' serves only as a blank template for each new row.
        Dim ncRow(dgv_Columnas) As String
        For Each Renglon As DataRow In DS.Tables("NDC").Rows
            With Me.dgvNotasDeCredito
                ' Each record adds a row and then fills the last row by column constant, so the
                ' grid keeps the order in which the DataSet returns the records.
                .Rows.Add(ncRow)
                .Item(dgv_Proveedor, .Rows.Count - 1).Value = Renglon("Proveedor")
                .Item(dgv_Nombre, .Rows.Count - 1).Value = Renglon("Nombre").ToString.Trim
                .Item(dgv_IdNDCE, .Rows.Count - 1).Value = Renglon("IdNDCE")
                .Item(dgv_Descripcion, .Rows.Count - 1).Value = Renglon("Descripcion").ToString.Trim
                .Item(dgv_Fecha, .Rows.Count - 1).Value = Renglon("Fecha")
                .Item(dgv_TipoDeDocumento, .Rows.Count - 1).Value = Renglon("TipoDeDocumento").ToString.Trim
                .Item(dgv_SFactura, .Rows.Count - 1).Value = Renglon("SFactura").ToString.Trim
                .Item(dgv_NFactura, .Rows.Count - 1).Value = Renglon("NFactura").ToString.Trim
                .Item(dgv_Moneda, .Rows.Count - 1).Value = Renglon("Moneda")
                ' Shows at least two and up to six decimals with group separators from the current
                ' culture; for example, 17.5 shows as 17.50 and 17.123456 shows in full.
                .Item(dgv_TipoCambio, .Rows.Count - 1).Value = Format(Renglon("TipoCambio"), "###,###,###,##0.00####")
                ' Keeps two to four decimals; for example, 1234.5 shows as 1,234.50 where the
                ' culture groups with commas.
                .Item(dgv_Valor, .Rows.Count - 1).Value = Format(Renglon("Valor"), "###,###,###,##0.00##")
                ' The raw value, which may be DBNull for open notes. Borrar and CellClick test it
                ' with IsNumeric before using it.
                .Item(dgv_IdCompraE, .Rows.Count - 1).Value = Renglon("IdCompraE")
                ' "Ver" turns on the PDF action in CellClick; a false flag leaves the button blank
                ' and inert.
                .Item(dgv_PDFCargado, .Rows.Count - 1).Value = IIf(Renglon("PDFCargado"), "Ver", "")
                .Item(dgv_NombrePDF, .Rows.Count - 1).Value = Renglon("NombrePDF").ToString.Trim
                .Item(dgv_Usuario, .Rows.Count - 1).Value = Renglon("Usuario").ToString.Trim
                .Item(dgv_FechaActualizacion, .Rows.Count - 1).Value = Renglon("FechaActualizacion")
            End With
        Next
    End Sub
#End Region
   
End Class

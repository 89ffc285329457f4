Imports System.ComponentModel
Imports clsAVI7N.clsConstantesSAT
''' <summary>
''' Fills one grid of catalog codes in either of two ways: by choosing a type, division, group and
''' class in the cascading combos, or by a paged text search. It tracks the row the user is on and
''' raises SeleccionTerminada when an eligible row is accepted. Every catalog query passes
''' pBaseDeDatos and pServidor, so the host must set BaseDeDatos and Servidor before the user
''' touches the combos or the search box.
''' </summary>
Public Class ucBuscarCodProdSAT
#Region "EVENTOS CONTEMPLADOS"
    ''' <summary>
    ''' Raised only from ClicEnBotonAceptar. The args carry SeleccionRealizada and a message; the
    ''' chosen code itself is read through NumeroDeRegistro.
    ''' </summary>
    Event SeleccionTerminada(ByVal Sender As Object, ByVal e As clsSeleccionTerminadaEventArgs)
#End Region
#Region "VARIABLES"
    ''' <summary>
    ''' Columna is updated by CellEnter. Renglon is updated by RowEnter and is the row
    ''' ClicEnBotonAceptar reads the code from.
    ''' </summary>
    Private Columna As Integer = 0
    Private Renglon As Integer = 0
    Private pServidor As String
    Private pBaseDeDatos As String
    Private pNombreDeUsuario As String
    ''' <summary>
    ''' Set on every RowEnter and again on accept. It is blanked on Leave or Disposed unless
    ''' ClicEnAceptar is True.
    ''' </summary>
    Private pRegistro As String
    Private pTexto As String
    ''' <summary>
    ''' Mirrors tbSalir through tbSalir_TextChanged: "S" after InicializarControl and "A" after an
    ''' accepted selection.
    ''' </summary>
    Private pSalir As String
    ''' <summary>
    ''' These are indexed by the SelectedIndex of the matching combo to get the key for the next
    ''' level's query, so each must line up item for item with its combo's list. Each is filled from
    ''' the rows its combo is bound to before the binding, which selects the first item and so runs
    ''' the combo's handler at once. The type level has no array: its key is its text's first letter.
    ''' </summary>
    Private ArrTipo As String() = Nothing
    Private ArrDivision As Object() = Nothing
    Private ArrGrupo As Object() = Nothing
    Private ArrClase As Object() = Nothing
    ''' <summary>
    ''' Drill-down keys, emptied both by a new text search and by InicializarControl.
    ''' </summary>
    Private cTipo As String = ""
    Private cDivision As String = ""
    Private cGrupo As String = ""
    Private cClase As String = ""
    Private cSubClase As String = ""
    Private oProcGenerales As New clsProcGenerales.clsProcGenerales()
    Private oConsGenerica As New clsAVI7N.clsAccesarBdD()
    ''' <summary>
    ''' Returns the DataSets for each catalog level and for the text search; the table names read
    ''' below ("Divisiones", "SubClasesXTexto", and so on) must match what it produces.
    ''' </summary>
    Private oConsCatSAT As New clsGARLERA7N.clsConsCatSAT()
    ''' <summary>
    ''' Column positions in the order DefinirGridSeriesRegistradas adds them. RowEnter reads cells
    ''' only when the grid has exactly dgv_Columnas columns.
    ''' </summary>
    Const dgv_Clave As Integer = 0
    Const dgv_Div As Integer = 1
    Const dgv_Gpo As Integer = 2
    Const dgv_Cla As Integer = 3
    Const dgv_SbC As Integer = 4
    Const dgv_Descripcion As Integer = 5
    Const dgv_Columnas As Integer = 6
    ''' <summary>
    ''' Rows per page requested from the text search.
    ''' </summary>
    Private PageSize As Integer = 20
    ''' <summary>
    ''' Set only by an accepted selection and reset on Load. Leave checks it before discarding
    ''' pRegistro.
    ''' </summary>
    Private ClicEnAceptar As Boolean = False
    ''' <summary>
    ''' Starts True, so accepting before any row has been entered shows the warning. RowEnter
    ''' recomputes it from the Cla cell.
    ''' </summary>
    Private NoElegible As Boolean = True
#End Region
#Region "PROPIEDADES"
    Public WriteOnly Property Servidor() As String
        Set(value As String)
            pServidor = value
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos() As String
        Set(value As String)
            pBaseDeDatos = value
        End Set
    End Property
    Public WriteOnly Property NombreDeUsuario() As String
        Set(value As String)
            pNombreDeUsuario = value
        End Set
    End Property
    ''' <summary>
    ''' Code of the accepted or current row; empty after Leave without an accept.
    ''' </summary>
    Public ReadOnly Property NumeroDeRegistro() As String
        Get
            Return pRegistro
        End Get
    End Property
    Public ReadOnly Property TextoDeRegistro() As String
        Get
            Return pTexto
        End Get
    End Property
    Public ReadOnly Property OpcionDeSalida() As String
        Get
            Return pSalir
        End Get
    End Property
#End Region
#Region "BOTONES"
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        ClicEnBotonAceptar()
    End Sub
    ''' <summary>
    ''' Starts a fresh search: the lower combos and drill-down keys are cleared, and page 1 is
    ''' requested. The pager is shown only if tbPaginas then holds a positive number. For example, a
    ''' reported total of 3 shows the pager at "1 de 3".
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        LimpiarCombos()

        cTipo = ""
        cDivision = ""
        cGrupo = ""
        cClase = ""
        cSubClase = ""
        NoElegible = True

        Dim PageNumber As Integer = 1
        BuscarPorTexto(PageNumber)
        If IsNumeric(tbPaginas.Text) Then
            If CDbl(tbPaginas.Text) > 0 Then
                tbPagina.Text = PageNumber
                HabilitarBotonesDeNavegacion(True)
            Else
                HabilitarBotonesDeNavegacion(False)
            End If
        Else
            HabilitarBotonesDeNavegacion(False)
        End If
    End Sub
    Private Sub btnInicio_Click(sender As Object, e As EventArgs) Handles btnInicio.Click
        Dim PageNumber As Integer = 1
        tbPagina.Text = PageNumber
        BuscarPorTexto(PageNumber)
    End Sub
    ''' <summary>
    ''' Steps back one page and clamps at 1. From page 1 it asks for 0, which becomes 1; non-numeric
    ''' page text counts as 0 and also ends on 1.
    ''' </summary>
    Private Sub btnAtras_Click(sender As Object, e As EventArgs) Handles btnAtras.Click
        Dim PageNumber As Integer = 0
        If IsNumeric(tbPagina.Text) Then
            PageNumber = CInt(tbPagina.Text)
        End If
        PageNumber = PageNumber - 1
        If PageNumber < 1 Then
            PageNumber = 1
        End If

        tbPagina.Text = PageNumber
        BuscarPorTexto(PageNumber)
    End Sub
    ''' <summary>
    ''' Steps forward and clamps at the total. On page 3 of 3 it computes 4, reloads page 3 and
    ''' leaves the box at 3. Non-numeric text counts as 0 on either side.
    ''' </summary>
    Private Sub btnAdelante_Click(sender As Object, e As EventArgs) Handles btnAdelante.Click
        Dim PageNumber As Integer = 0
        Dim PageEnd As Integer = 0

        If IsNumeric(tbPagina.Text) Then
            PageNumber = CInt(tbPagina.Text)
        End If
        If IsNumeric(tbPaginas.Text) Then
            PageEnd = CInt(tbPaginas.Text)
        End If
        PageNumber = PageNumber + 1
        If PageNumber > PageEnd Then
            PageNumber = PageEnd
        End If

        BuscarPorTexto(PageNumber)
        tbPagina.Text = PageNumber
    End Sub
    ''' <summary>
    ''' Jumps to the page count in tbPaginas; non-numeric text gives page 0.
    ''' </summary>
    Private Sub btnFinal_Click(sender As Object, e As EventArgs) Handles btnFinal.Click
        Dim PageEnd As Integer = 0
        If IsNumeric(tbPaginas.Text) Then
            PageEnd = CInt(tbPaginas.Text)
        End If

        tbPagina.Text = PageEnd
        BuscarPorTexto(PageEnd)
    End Sub
#End Region
#Region "DATAGRID"
    ''' <summary>
    ''' A double-click follows the same eligibility check as the Aceptar button.
    ''' </summary>
    Private Sub dgvProductos_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductos.CellDoubleClick
        ClicEnBotonAceptar()
    End Sub
#End Region
#Region "TEXTOS"
    ''' <summary>
    ''' Blanking the search text hides the pager. The combo handlers rely on this when they clear
    ''' tbCadena.
    ''' </summary>
    Private Sub tbCadena_TextChanged(sender As Object, e As EventArgs) Handles tbCadena.TextChanged
        If Len(tbCadena.Text.Trim) = 0 Then
            HabilitarBotonesDeNavegacion(False)
        End If
    End Sub
#End Region
#Region "CONTROL"
    ''' <summary>
    ''' Routes through Leave so a disposed panel also drops pRegistro unless a selection was
    ''' accepted.
    ''' </summary>
    Private Sub ucBuscarCodProdSAT_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ucBuscarCodProdSAT_Leave(sender, e)
    End Sub
    Private Sub ucBuscarCodProdSAT_Leave(sender As Object, e As EventArgs) Handles Me.Leave
        If Not ClicEnAceptar Then
            pRegistro = ""
        End If
    End Sub
    ''' <summary>
    ''' Public reset for reusing the panel. Writing "S" to tbSalir updates pSalir, the pager is
    ''' hidden and the type combo is deselected and focused.
    ''' </summary>
    Public Sub InicializarControl()
        tbSalir.Text = "S"
        ClicEnAceptar = False
        cTipo = ""
        cDivision = ""
        cGrupo = ""
        cClase = ""
        cSubClase = ""
        HabilitarBotonesDeNavegacion(False)
        cbTipos.SelectedIndex = -1
        cbTipos.Focus()
    End Sub
    ''' <summary>
    ''' Empties the grid and the hidden code box each time the panel loads.
    ''' </summary>
    Private Sub ucBuscarCodProdSat_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ClicEnAceptar = False
        dgvProductos.Rows.Clear()
        tbRegistro.Text = ""
        cbTipos.Focus()
    End Sub
#End Region
#Region "COMBOS"
    ''' <summary>
    ''' Clearing tbCadena first separates this drill-down from any earlier text search. Divisions
    ''' are filled only when the query returns rows.
    ''' </summary>
    Private Sub cbTipos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbTipos.SelectedIndexChanged
        tbCadena.Text = ""
        If cbTipos.SelectedIndex >= 0 Then
            ' The first character of the type combo's text is the type key.
            Dim ds As DataSet = oConsCatSAT.DSConsultaDivisionesPorTipo(pBaseDeDatos, pServidor, Mid(cbTipos.Text.Trim(), 1, 1))
            If ds.Tables("Divisiones").Rows.Count > 0 Then
                'llenar combobox de la div
                ArrDivision = ds.Tables("Divisiones").Rows.Cast(Of DataRow).Select(Function(dr) dr.Item("Div")).ToArray()
                oProcGenerales.LlenarComboDS(cbDivisiones, ds.Tables("Divisiones"), "Descripcion", "Div")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Asks for the groups of the division picked, keyed through ArrDivision.
    ''' </summary>
    Private Sub cbDivisiones_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbDivisiones.SelectedIndexChanged
        tbCadena.Text = ""
        If cbDivisiones.SelectedIndex >= 0 Then
            Dim ds As DataSet = oConsCatSAT.DSConsultaGruposPorDivision(pBaseDeDatos, pServidor, ArrDivision(cbDivisiones.SelectedIndex))
            ' The table's presence is checked before reading its rows.
            If ds.Tables.Contains("Grupos") Then
                If ds.Tables("Grupos").Rows.Count > 0 Then
                    'llenar combobox de los grupos
                    ArrGrupo = ds.Tables("Grupos").Rows.Cast(Of DataRow).Select(Function(dr) dr.Item("Gpo")).ToArray()
                    oProcGenerales.LlenarComboDS(cbGrupos, ds.Tables("Grupos"), "Descripcion", "Gpo")
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Classes need both the division key and the group key, so both combos must still hold a
    ''' selection.
    ''' </summary>
    Private Sub cbGrupos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbGrupos.SelectedIndexChanged
        tbCadena.Text = ""
        If cbGrupos.SelectedIndex >= 0 Then
            Dim ds As DataSet = oConsCatSAT.DSConsultaClasesPorDivisionYGrupo(pBaseDeDatos, pServidor, ArrDivision(cbDivisiones.SelectedIndex), ArrGrupo(cbGrupos.SelectedIndex))
            If ds.Tables.Contains("Clases") Then
                If ds.Tables("Clases").Rows.Count > 0 Then
                    'llenar combobox de las clases
                    ArrClase = ds.Tables("Clases").Rows.Cast(Of DataRow).Select(Function(dr) dr.Item("Cla")).ToArray()
                    oProcGenerales.LlenarComboDS(cbClases, ds.Tables("Clases"), "Descripcion", "Cla")
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' The last level: the subclass rows of the chosen class replace the grid contents.
    ''' </summary>
    Private Sub cbClases_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbClases.SelectedIndexChanged
        Dim ds As DataSet
        Dim NumReg As Integer = 0
        Dim RegInc As Integer = 0
        Dim ArrRenglon As String() = Nothing
        tbCadena.Text = ""
        If cbClases.SelectedIndex >= 0 Then
            'obtener las subclases 
            ds = oConsCatSAT.DSConsultaSubClasesPorDivisionGrupoYClase(pBaseDeDatos, pServidor, ArrDivision(cbDivisiones.SelectedIndex), ArrGrupo(cbGrupos.SelectedIndex), ArrClase(cbClases.SelectedIndex))
            If ds.Tables("SubClases").Rows.Count > 0 Then
                NumReg = ds.Tables("SubClases").Rows.Count
                RegInc = 0
                DefinirGridSeriesRegistradas(NumReg)
                For Each dr As DataRow In ds.Tables("SubClases").Rows
                    With dgvProductos
                        ' The array order must match the dgv_ constants, because RowEnter reads
                        ' cells by those indices.
                        ArrRenglon = {
                            dr.Item("ClaveProdServ").ToString.Trim(),
                            dr.Item("Div").ToString.Trim(),
                            dr.Item("Gpo").ToString.Trim(),
                            dr.Item("Cla").ToString.Trim(),
                            dr.Item("SbC").ToString.Trim(),
                            dr.Item("Descripcion").ToString.Trim()
                        }
                        .Rows.Add(ArrRenglon)
                        RegInc = RegInc + 1
                    End With
                Next dr
                dgvProductos.AutoResizeColumns()
            End If

        End If
    End Sub
#End Region
#Region "DATAGRID"
    ''' <summary>
    ''' Insert or Enter accepts the current row; the key is marked handled.
    ''' </summary>
    Private Sub dgvProductos_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvProductos.KeyDown
        If e.KeyCode = Keys.Insert Or e.KeyCode = Keys.Enter Then
            e.Handled = True
            ClicEnBotonAceptar()
        End If
    End Sub
    ''' <summary>
    ''' Copies the row's code and description into the public values. A row is eligible unless its
    ''' Cla cell is "00"; for example, "00" sets NoElegible to True and "15" sets it to False.
    ''' </summary>
    Private Sub dgvProductos_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductos.RowEnter
        Renglon = e.RowIndex
        ' Skips rows entered while the grid does not yet have its six columns.
        If dgvProductos.Columns.Count = dgv_Columnas Then
            tbRegistro.Text = dgvProductos.Item(dgv_Clave, e.RowIndex).Value

            pRegistro = dgvProductos.Item(dgv_Clave, e.RowIndex).Value
            pTexto = dgvProductos.Item(dgv_Descripcion, e.RowIndex).Value

            If dgvProductos.Item(dgv_Cla, e.RowIndex).Value = "00" Then
                NoElegible = True
            Else
                NoElegible = False
            End If

        End If
    End Sub
    ''' <summary>
    ''' Accepts the row at Renglon only when NoElegible is False; otherwise it shows a warning and
    ''' raises no event.
    ''' </summary>
    Private Sub ClicEnBotonAceptar()
        If NoElegible Then 'Si la subclave es "00", no es elegible, ya que porduce claves genéricas que no son de utilidad en el XML de 4.0
            MsgBox("El registro seleccionado no es elegible. Solo puede seleccionar registros cuya SubClave sea igual o mayor a [00]", MsgBoxStyle.Critical, "REGISTRO NO ELEGIBLE")
        Else
            pRegistro = dgvProductos.Item(dgv_Clave, Renglon).Value
            ' Through tbSalir_TextChanged, this makes OpcionDeSalida return "A".
            tbSalir.Text = "A"
            ' Keeps pRegistro from being blanked by the next Leave.
            ClicEnAceptar = True
            Dim Eventos As New clsSeleccionTerminadaEventArgs With {
                    .ErrorNumber = SeleccionTerminadaEstatus.SeleccionRealizada,
                    .Message = "Registro seleccionado."
                }
            RaiseEvent SeleccionTerminada(Me, Eventos)
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the six columns before rows are added. Zero rows is treated as 1, the code column
    ''' is hidden, and whole-row selection is set so RowEnter follows the row the user is on.
    ''' </summary>
    Private Sub DefinirGridSeriesRegistradas(ByVal Registros As Integer)
        If Registros = 0 Then
            Registros = 1
        End If
        With dgvProductos
            .Rows.Clear()
            .Columns.Clear()
            .RowCount = Registros
            .ColumnCount = 0
            .Columns.Add("dgvClave", "Clave")
            .Columns.Add("dgvDivision", "Div")
            .Columns.Add("dgvGrupo", "Gpo")
            .Columns.Add("dgvClase", "Cla")
            .Columns.Add("dgvSubClase", "SbC")
            .Columns.Add("dgvDescripcion", "Descripcion")
            .AutoResizeColumns()
            .Columns(0).Visible = False
            .RowsDefaultCellStyle.BackColor = Color.White
            .AlternatingRowsDefaultCellStyle.BackColor = Color.Turquoise
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .AllowUserToAddRows = False
        End With
    End Sub
    ''' <summary>
    ''' Runs the paged text query for PageNumber. Each space in the search text is replaced by "%"
    ''' before the text is sent to the query; for example, "TORNILLO ACERO" becomes
    ''' "TORNILLO%ACERO".
    ''' </summary>
    Private Sub BuscarPorTexto(ByVal PageNumber As Integer)
        Dim TotPages As Integer = 0
        Dim ds As DataSet
        Dim NumReg As Integer = 0
        Dim RegInc As Integer = 0
        Dim ArrRenglon As String() = Nothing
        Dim newSearch As String = ""
        newSearch = Replace(tbCadena.Text, " ", "%", 1, -1, CompareMethod.Binary)

        ' Cleared before querying, so a search with no results leaves an empty grid behind the
        ' message.
        dgvProductos.Rows.Clear()
        ds = oConsCatSAT.DSConsultaSubClasesPorTexto(pBaseDeDatos, pServidor, PageSize, PageNumber, TotPages, newSearch)

        If ds.Tables("SubClasesXTexto").Rows.Count > 0 Then
            NumReg = ds.Tables("SubClasesXTexto").Rows.Count
            RegInc = 0
            DefinirGridSeriesRegistradas(NumReg)
            For Each dr As DataRow In ds.Tables("SubClasesXTexto").Rows
                With dgvProductos
                    ArrRenglon = {
                            dr.Item("ClaveProdServ").ToString.Trim(),
                            dr.Item("Div").ToString.Trim(),
                            dr.Item("Gpo").ToString.Trim(),
                            dr.Item("Cla").ToString.Trim(),
                            dr.Item("SbC").ToString.Trim(),
                            dr.Item("Descripcion").ToString.Trim()
                        }
                    .Rows.Add(ArrRenglon)
                    RegInc = RegInc + 1
                End With
            Next dr
            dgvProductos.AutoResizeColumns()
            ' The page count is written only when rows came back.
            tbPaginas.Text = TotPages
        Else
            MsgBox("No se encontro información con las palabras solicitadas.", MsgBoxStyle.Exclamation, "LA BUSQUEDA NO ARROJO RESULTADOS")
            tbPaginas.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Only the lower three levels are cleared; the type list stays filled. Their lists are bound
    ''' (LlenarComboDS), so they are emptied by dropping the binding: a bound list refuses Clear.
    ''' </summary>
    Private Sub LimpiarCombos()
        cbDivisiones.DataSource = Nothing
        cbGrupos.DataSource = Nothing
        cbClases.DataSource = Nothing
    End Sub
    ''' <summary>
    ''' Hiding the group box hides every pager button in it, whatever their Enabled state.
    ''' </summary>
    Private Sub HabilitarBotonesDeNavegacion(ByVal Habilitar As Boolean)
        gbBotonesPaginacion.Visible = Habilitar
        btnInicio.Enabled = Habilitar
        btnInicio.Enabled = Habilitar
        btnFinal.Enabled = Habilitar
        btnFinal.Enabled = Habilitar
    End Sub
#End Region
#Region "CAJAS DE TEXTO"
    ''' <summary>
    ''' Selecting all lets new typing replace the previous search.
    ''' </summary>
    Private Sub tbCadena_GotFocus(sender As Object, e As EventArgs) Handles tbCadena.GotFocus
        tbCadena.BackColor = Color.Yellow
        tbCadena.SelectAll()
    End Sub
    Private Sub tbCadena_LostFocus(sender As Object, e As EventArgs) Handles tbCadena.LostFocus
        tbCadena.BackColor = Color.White
    End Sub
    ''' <summary>
    ''' Escape passes through, Enter searches when the text is not blank, and a key passes when its
    ''' code equals the value returned by SoloLetrasYNumeros. Any other key is swallowed.
    ''' </summary>
    Private Sub tbCadena_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbCadena.KeyPress
        Dim value As Short

        ' The character is uppercased before its code is compared. Keys.Escape and Keys.Enter
        ' equal the codes 27 and 13 of those characters.
        value = Asc(UCase(e.KeyChar))

        Select Case value ' Determine which key was pressed.
            Case System.Windows.Forms.Keys.Escape

            Case System.Windows.Forms.Keys.Enter ' Enter Key code
                If Len(tbCadena.Text.Trim) > 0 Then
                    btnBuscar_Click(sender, e)
                End If

            Case oProcGenerales.SoloLetrasYNumeros(value, True, True, True, False)

            Case Else
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Keeps OpcionDeSalida in step with the hidden tbSalir box.
    ''' </summary>
    Private Sub tbSalir_TextChanged(sender As Object, e As EventArgs) Handles tbSalir.TextChanged
        pSalir = tbSalir.Text
    End Sub
#End Region
    ''' <summary>
    ''' Records the column of the cell just entered.
    ''' </summary>
    Private Sub dgvProductos_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductos.CellEnter
        Columna = e.ColumnIndex
    End Sub
End Class

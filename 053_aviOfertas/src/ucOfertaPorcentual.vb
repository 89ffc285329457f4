Imports System.Windows.Forms
Imports System.Data.OleDb
Imports clsAVI7N
Imports clsVideoTutorial

''' <summary>
''' Lets retail staff build, reload or delete a percentage-discount offer, and is driven entirely by
''' its host. The host fills the write-only properties (connection values, store and category
''' context, user, operation mode and, for existing offers, the offer id) and then calls
''' InicializarFormulario. That call loads candidate products for a new offer, or reuses the Accept
''' handler's lookup path to show an existing offer. Later Accept clicks dispatch on
''' pProcesoDeOperacion to validate and save, delete after confirmation, or just close. Saving
''' writes the offer header, then links the comma-joined checked product codes, then rewrites each
''' checked product's price-list entry and colours its grid row. CerrarElControl is the only signal
''' back to the host that the work is done.
''' </summary>
Public Class ucOfertaPorcentual
    ''' <summary>
    ''' Raised after a successful save or delete, and when Accept is pressed in mode 5; the host
    ''' decides what closing means, since the control itself only hides on Escape.
    ''' </summary>
    Public Event CerrarElControl()
    ''' <summary>
    ''' pBDD and pSRV are passed unchanged as the first two arguments of every data call, so both
    ''' must be set before InicializarFormulario runs.
    ''' </summary>
    Private pBDD As String = Nothing
    Private pSRV As String = Nothing
    Private pTabla As String = ""
    ''' <summary>
    ''' Holds one of the mode constants below, or 5, and decides what btnAceptarClick does;
    ''' InicializarFormulario switches it to EnEspera only for the duration of the initial lookup.
    ''' </summary>
    Private pProcesoDeOperacion As Integer = 0
    ''' <summary>
    ''' Read only by the lookup branch of btnAceptarClick; save and delete take the id from
    ''' tbIdOferta, which the lookup fills.
    ''' </summary>
    Private pIdOferta As Integer = 0
    ''' <summary>
    ''' Sent both with the offer header and with every per-product price-list rewrite.
    ''' </summary>
    Private pAlmacen As Integer = 0
    Private pAlmacenNombre As String = Nothing
    Private pDepartamento As Integer = 0
    Private pDepartamentoDescripcion As String = Nothing
    Private pFamilia As Integer = 0
    Private pFamiliaDescripcion As String = Nothing
    Private pMarca As Integer = 0
    Private pMarcaDescripcion As String = Nothing
    Private pUsuario As String = Nothing
    ''' <summary>
    ''' Set once a grid cell edit has been committed in dgvOfertas_CurrentCellDirtyStateChanged.
    ''' </summary>
    Private pDatosModificados As Boolean = False
    ''' <summary>
    ''' Row and column of the cell last entered in the grid, kept up to date by both CellEnter and
    ''' RowEnter.
    ''' </summary>
    Private pRenglon As Integer = 0
    Private pColumna As Integer = 0
    ''' <summary>
    ''' Mode values compared against pProcesoDeOperacion; the value 5 is also handled but has no
    ''' named constant.
    ''' </summary>
    Const EnEspera As Integer = 0
    Const BuscandoRegistro As Integer = 1
    Const AgregandoRegistro As Integer = 2
    Const ModificandoRegistro As Integer = 3
    Const BorrandoRegistro As Integer = 4
    ''' <summary>
    ''' Fixed-width, zero-padded year-month-day text, so comparing two formatted dates as strings
    ''' gives the same order as comparing the dates; without the padding, month 9 would sort after
    ''' month 10.
    ''' </summary>
    Const MascaraFechaAMD As String = "yyyy-MM-dd"

    ''' <summary>
    ''' Reader for the offer header, loaded into a DataTable by the lookup in btnAceptarClick.
    ''' </summary>
    Private rsOfertas As OleDbDataReader = Nothing

    'Referencias de columnas de la tabla de datos.
    Const pro_Seleccionado = 0
    ''' <summary>
    ''' These indexes must match the order of the columns in the AddRange call of
    ''' InitializeComponent; every Cells(index) and Columns(index) access in this class relies on
    ''' that order.
    ''' </summary>
    Const pro_Producto = 1
    Const pro_Descripcion = 2
    Const pro_CodigoAlterno = 3
    Const pro_KitArmado = 4
    Const pro_Procesado = 5
    Const pro_Columnas = 6
    ''' <summary>
    ''' Data-access helpers created once per control instance and shared by all methods.
    ''' </summary>
    Dim oMantDepartamentos As New clsMantDepartamentos
    Dim oMantOfertas As New clsALVIVIO.clsMantOfertas
    ''' <summary>
    ''' Supplies the keystroke filters used by CamposNumericos_KeyPress.
    ''' </summary>
    Dim oPorcGenerales As New clsProcGenerales.clsProcGenerales


    ''' <summary>
    ''' All properties are write-only setters that only store the value; nothing is validated or
    ''' displayed until InicializarFormulario copies the descriptions into the read-only text boxes.
    ''' </summary>
    Public WriteOnly Property BDD() As String
        Set(ByVal value As String)
            pBDD = value
        End Set
    End Property

    Public WriteOnly Property SRV() As String
        Set(ByVal value As String)
            pSRV = value
        End Set
    End Property

    Public WriteOnly Property Tabla() As String
        Set(ByVal value As String)
            pTabla = value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before InicializarFormulario, which branches on it to choose between loading
    ''' products and reloading an existing offer.
    ''' </summary>
    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property

    ''' <summary>
    ''' Must be greater than zero for the lookup to run; otherwise btnAceptarClick shows the
    ''' missing-code message.
    ''' </summary>
    Public WriteOnly Property IdOferta() As Integer
        Set(ByVal value As Integer)
            pIdOferta = value
        End Set
    End Property

    Public WriteOnly Property Almacen() As Integer
        Set(ByVal value As Integer)
            pAlmacen = value
        End Set
    End Property

    Public WriteOnly Property AlmacenNombre() As String
        Set(ByVal value As String)
            pAlmacenNombre = value
        End Set
    End Property

    Public WriteOnly Property Departamento() As Integer
        Set(ByVal value As Integer)
            pDepartamento = value
        End Set
    End Property

    Public WriteOnly Property DepartamentoDescripcion() As String
        Set(ByVal value As String)
            pDepartamentoDescripcion = value
        End Set
    End Property

    Public WriteOnly Property Familia() As Integer
        Set(ByVal value As Integer)
            pFamilia = value
        End Set
    End Property

    Public WriteOnly Property FamiliaDescripcion() As String
        Set(ByVal value As String)
            pFamiliaDescripcion = value
        End Set
    End Property

    Public WriteOnly Property Marca() As Integer
        Set(ByVal value As Integer)
            pMarca = value
        End Set
    End Property

    Public WriteOnly Property MarcaDescripcion() As String
        Set(ByVal value As String)
            pMarcaDescripcion = value
        End Set
    End Property

    ''' <summary>
    ''' Passed as the last argument of the header save.
    ''' </summary>
    Public WriteOnly Property Usuario() As String
        Set(ByVal value As String)
            pUsuario = value
        End Set
    End Property

    ''' <summary>
    ''' Keeps the last entered grid position in pRenglon and pColumna.
    ''' </summary>
    Private Sub dgvOfertas_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvOfertas.CellEnter
        pRenglon = e.RowIndex
        pColumna = e.ColumnIndex
    End Sub
    ''' <summary>
    ''' Shared by the Accept button and by InicializarFormulario; the current mode alone decides
    ''' whether it looks up, saves, deletes or just closes.
    ''' </summary>
    Private Sub btnAceptarClick()
        Dim rsOfertasProductos As OleDbDataReader = Nothing
        Dim ds As DataSet = Nothing

        ' Lookup mode reads the header and its products into two tables of one DataSet and shows
        ' both.
        If pProcesoDeOperacion = EnEspera Then
            If pIdOferta > 0 Then
                rsOfertas = oMantOfertas.ConsultaDatosOferta(pBDD, pSRV, pIdOferta)
                ' Only the header reader is tested for rows; the products reader is loaded
                ' whatever it returns, and an empty one simply adds no grid rows.
                If rsOfertas.HasRows Then
                    rsOfertasProductos = oMantOfertas.ConsultaDatosOfertaProductos(pBDD, pSRV, pIdOferta)
                    ds = New DataSet
                    ds.Tables.Add("Oferta")
                    ds.Tables.Add("Productos")
                    ds.Tables("Oferta").Load(rsOfertas)
                    ds.Tables("Productos").Load(rsOfertasProductos)
                    If ds.Tables.Contains("Oferta") Then
                        ' A header reader with rows but no loaded row leaves the screen unchanged
                        ' and shows no message.
                        If ds.Tables("Oferta").Rows.Count > 0 Then
                            MoverInformacionAPantalla(ds)
                            MoverProductosAPantalla(ds)
                            ' Leaves all offer inputs disabled; InicializarFormulario then applies
                            ' the enabling set for the actual mode.
                            ControlesEnOperacion()
                        End If
                    End If
                Else
                    rsOfertas.Close()
                    MsgBox("El registro no existe.", MsgBoxStyle.Exclamation, "REGISTRO NO ENCONTRADO")
                End If
            Else
                MsgBox("Debe digitar un código de documento", MsgBoxStyle.Exclamation, "CÓDIGO DE DOCUMENTO")
            End If
        ElseIf pProcesoDeOperacion = AgregandoRegistro Then
            If ValidarInformacion() Then
                If ActualizarRegistroDeArticulo() Then
                    RaiseEvent CerrarElControl()
                End If
            End If
        ElseIf pProcesoDeOperacion = ModificandoRegistro Then
            If ValidarInformacion() Then
                If ActualizarRegistroDeArticulo() Then
                    RaiseEvent CerrarElControl()
                End If
            End If
        ElseIf pProcesoDeOperacion = 5 Then
            RaiseEvent CerrarElControl()
        ElseIf pProcesoDeOperacion = BorrandoRegistro Then
            ' Delete mode goes through the Yes/No confirmation in btnBorrarClick before anything
            ' is removed.
            btnBorrarClick()
        End If
    End Sub

    ''' <summary>
    ''' With no selected rows every row is selected first, so the button checks the whole list; when
    ''' some rows are already selected, only those get checked.
    ''' </summary>
    Private Sub btnSeleccionarTodo_Click(sender As Object, e As EventArgs) Handles btnSeleccionarTodo.Click
        If dgvOfertas.SelectedRows.Count <= 0 Then
            dgvOfertas.SelectAll()
        End If
        For Each rowSelected As DataGridViewRow In dgvOfertas.SelectedRows
            rowSelected.Cells.Item(pro_Seleccionado).Value = True
        Next
    End Sub

    ''' <summary>
    ''' Flips the checkbox of each selected row, then inverts the row selection across the whole
    ''' grid, so a second click acts on the rows that were left out the first time.
    ''' </summary>
    Private Sub btnInvertirSeleccion_Click(sender As Object, e As EventArgs) Handles btnInvertirSeleccion.Click
        Dim rowSelected As DataGridViewRow
        For Each rowSelected In dgvOfertas.SelectedRows
            rowSelected.Cells.Item(pro_Seleccionado).Value = Not rowSelected.Cells.Item(pro_Seleccionado).Value
        Next
        For Each row As DataGridViewRow In dgvOfertas.Rows
            row.Selected = Not row.Selected
        Next
    End Sub

    ''' <summary>
    ''' Help popup for the percentage option; it changes no state.
    ''' </summary>
    Private Sub pbPorcentaje_Click(sender As Object, e As EventArgs) Handles pbPorcentaje.Click
        MsgBox("La oferta por porcentaje se utiliza para especificar la cantidad de descuento por pieza. Por ejemplo" &
               vbCrLf & vbCrLf &
               "    30% de descuento" & vbCrLf &
               "    20% de descuento" & vbCrLf &
               "    10% de descuento", MsgBoxStyle.Information, "DESCUENTO POR PORCENTAJE")
    End Sub
    ''' <summary>
    ''' Explains the maximum-pieces field, where 0 means unlimited and pieces above the maximum are
    ''' sold without the discount.
    ''' </summary>
    Private Sub pbCantMaxPiezas_Click(sender As Object, e As EventArgs) Handles pbCantMaxPiezas.Click
        MsgBox("La cantidad máxima de piezas, establece un limite para evitar el abuso en la compra. En donde:" & vbCrLf & vbCrLf &
               "0 = Ilimitado." & vbCrLf &
               "n = Cantidad maxima de piezas que permite la oferta." & vbCrLf & vbCrLf &
               "    El cliente puede llevar mas piezas del máximo establecido, pero la piezas excedentes no gozarán del beneficio de la oferta.", MsgBoxStyle.Information, "CANTIDAD MÁXIMA DE PIEZAS POR VENTA")
    End Sub


    ''' <summary>
    ''' Routes the click to btnAceptarClick so InicializarFormulario can run the same logic without
    ''' going through a button event.
    ''' </summary>
    Private Sub btnGrabar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Call btnAceptarClick()
    End Sub

    ''' <summary>
    ''' Opens the tutorial through clsVideoTutorial; nothing on the control changes.
    ''' </summary>
    Private Sub pbVideoTutorial_Click(sender As Object, e As EventArgs) Handles pbVideoTutorial.Click
        Dim oVideoTutorial As clsVideoTutorial.clsVideoTutorial
        oVideoTutorial = New clsVideoTutorial.clsVideoTutorial With {.Video = "https://www.youtube.com/watch?v=5f2-ie_4l20"}
        Call oVideoTutorial.VideoTutorial()
    End Sub

    ''' <summary>
    ''' The only offer-type option; checking it enables the discount group, and nothing here
    ''' disables the group again.
    ''' </summary>
    Private Sub rbtnPorcentaje_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnPorcentaje.CheckedChanged
        If rbtnPorcentaje.Checked Then
            gbOxPorcentaje.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Checkbox edits stay pending until the cell is left, so committing on the first dirty change
    ''' makes the Selected value current before save, validation or the bulk-selection buttons read
    ''' it.
    ''' </summary>
    Private Sub dgvOfertas_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles dgvOfertas.CurrentCellDirtyStateChanged
        If dgvOfertas.IsCurrentCellDirty Then
            dgvOfertas.CommitEdit(DataGridViewDataErrorContexts.Commit)
            pDatosModificados = True
        End If
    End Sub

    ''' <summary>
    ''' Highlights the focused input in yellow and selects its text; the calls are late-bound on
    ''' sender, and any failure is swallowed so focus handling never interrupts the user.
    ''' </summary>
    Private Sub CamposDeCaptura_GotFocus(sender As Object, e As EventArgs) Handles tbPorcDescuento.GotFocus, tbCantMaxPiezas.GotFocus, tbPorcDescuento.GotFocus, tbCantMaxPiezas.GotFocus
        Try
            sender.backcolor = Color.Yellow
            sender.selectall()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub tbDescripcion_GotFocus(sender As Object, e As EventArgs) Handles tbDescripcion.GotFocus
        Try
            sender.backcolor = Color.Yellow
            sender.selectall()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Escape hides the control without raising CerrarElControl, so the host gets no notice of it.
    ''' </summary>
    Private Sub frmArticulo_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Hide()
        End If
    End Sub
    ''' <summary>
    ''' Keystroke filter chosen by the name of the sending box: a key is kept only when the helper
    ''' returns the same code, otherwise e.Handled discards it.
    ''' </summary>
    Private Sub CamposNumericos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbPorcDescuento.KeyPress, tbCantMaxPiezas.KeyPress
        Dim nTecla As Short

        nTecla = Asc(UCase(e.KeyChar))
        ' Escape (27) and Enter (13) always pass through unfiltered.
        If nTecla = 27 Or nTecla = 13 Then Exit Sub

        ' The True argument in the first branch allows a wider numeric set than the False used for
        ' every other box.
        Select Case sender.name
            Case "tbCosto", "tbPrecio"
                If nTecla <> oPorcGenerales.SoloNumeros(nTecla, True) Then e.Handled = True
            Case "tbModelo"
                If nTecla <> oPorcGenerales.SoloLetrasYNumeros(nTecla, False, False, False, False) Then e.Handled = True
            Case Else
                If nTecla <> oPorcGenerales.SoloNumeros(nTecla, False) Then e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Layout is applied on load and again on every resize, both through
    ''' ActualizarTamañoYPosicionDeLosControles.
    ''' </summary>
    Private Sub ucOfertaPorcentual_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ActualizarTamañoYPosicionDeLosControles()
    End Sub

    Private Sub CamposDeCaptura_LostFocus(sender As Object, e As EventArgs) Handles tbPorcDescuento.LostFocus, tbCantMaxPiezas.LostFocus, tbPorcDescuento.LostFocus, tbCantMaxPiezas.LostFocus
        Try
            sender.backcolor = SystemColors.Window
        Catch ex As Exception

        End Try
    End Sub
    Private Sub tbDescripcion_LostFocus(sender As Object, e As EventArgs) Handles tbDescripcion.LostFocus
        Try
            sender.backcolor = SystemColors.Window
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ucOferta_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ActualizarTamañoYPosicionDeLosControles()
    End Sub

    ''' <summary>
    ''' Same bookkeeping as dgvOfertas_CellEnter, also run when the row changes.
    ''' </summary>
    Private Sub dgvOfertas_RowEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvOfertas.RowEnter
        pRenglon = e.RowIndex
        pColumna = e.ColumnIndex
    End Sub

    ''' <summary>
    ''' Saves the header and, when adding, links the checked products and rewrites each one's
    ''' price-list entry; it returns False only when the header save returns no rows or a Resultado
    ''' other than "OK".
    ''' </summary>
    Private Function ActualizarRegistroDeArticulo() As Boolean
        Dim Resultado As Boolean = True
        Dim rs As OleDbDataReader
        Dim IdOferta As Integer = 0
        ' Typed as Object and left as Nothing when blank or zero, so the save call receives
        ' Nothing instead of an empty string or 0.
        Dim Descripcion As Object = Nothing
        Dim Departamento As Object = Nothing
        Dim Familia As Object = Nothing
        Dim Marca As Object = Nothing
        Dim TipoDeOferta As Integer = 0
        Dim PorcentajeDeDescuento As Decimal = 0.0
        Dim CantidadMaximaDePiezas As Integer = 0
        ' Fields for other offer types keep their defaults, because this control builds only
        ' percentage offers (TipoDeOferta 1).
        Dim NumeroDePiezas As Integer = 0
        Dim PrecioEspecial As Decimal = 0.0
        Dim CantidadMinima As Integer = 0
        Dim ConRegalo As Boolean
        Dim PiezasRegalo As Integer = 0
        Dim CantidadRegalo As Decimal = 0.0
        Dim PiezasIntervalo As Integer = 0
        Dim ParaTodaLaTienda As Boolean
        Dim FechaIniciar As Object = dtpFechaInicia.Value
        Dim FechaTerminar As Object = dtpFechaTermina.Value
        Dim SoloEfectivo As Boolean

        ' tbIdOferta is filled only by the lookup, so IdOferta stays 0 when adding a new offer.
        If IsNumeric(tbIdOferta.Text) Then
            IdOferta = CInt(tbIdOferta.Text)
        End If

        If tbDescripcion.Text.Trim.Length > 0 Then
            Descripcion = tbDescripcion.Text.Trim
        End If

        ' Only positive ids are sent; 0 leaves the parameter as Nothing. Familia and Marca follow
        ' the same rule.
        If IsNumeric(pDepartamento) Then
            If pDepartamento > 0 Then
                Departamento = pDepartamento
            End If
        End If

        If IsNumeric(pFamilia) Then
            If pFamilia > 0 Then
                Familia = pFamilia
            End If
        End If

        If IsNumeric(pMarca) Then
            If pMarca > 0 Then
                Marca = pMarca
            End If
        End If

        ' Type 1 is the same code MoverInformacionAPantalla checks when reloading, so the two must
        ' stay in step.
        If rbtnPorcentaje.Checked Then
            TipoDeOferta = 1
            ' Unparsable text leaves the defaults at 0, e.g. "12.5" gives 12.5 but "abc" gives 0;
            ' ValidarInformacion has already rejected a 0 percentage.
            If IsNumeric(tbPorcDescuento.Text) Then
                Decimal.TryParse(tbPorcDescuento.Text, PorcentajeDeDescuento)
            End If

            If IsNumeric(tbCantMaxPiezas.Text) Then
                Integer.TryParse(tbCantMaxPiezas.Text, CantidadMaximaDePiezas)
            End If
        End If

        ' The checkbox is disabled in the designer and is only ever set by
        ' MoverInformacionAPantalla, so a new offer is sent with False.
        If chbSoloEfectivo.Checked = True Then
            SoloEfectivo = True
        Else
            SoloEfectivo = False
        End If

        ' DoEvents lets the wait cursor paint before the blocking database calls begin.
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        ' Argument order must match the helper's parameter list exactly, because every value is
        ' passed by position.
        rs = oMantOfertas.ActualizarRegistroDeArticulo(pBDD, pSRV, IdOferta, Descripcion, pAlmacen, Departamento, Familia, Marca, TipoDeOferta, PorcentajeDeDescuento, CantidadMaximaDePiezas, NumeroDePiezas, PrecioEspecial, CantidadMinima, ConRegalo, PiezasRegalo, CantidadRegalo, PiezasIntervalo, ParaTodaLaTienda, FechaIniciar, FechaTerminar, SoloEfectivo, pUsuario)
        If rs.HasRows Then
            rs.Read()
            ' The reply's first row must carry a Resultado column; anything other than "OK" makes
            ' the method return False without touching the products.
            If rs("Resultado") = "OK" Then
                Dim Productos As Object = ""
                Dim LidiarConEsteVolado As Boolean = True
                ' Products are linked only when adding; in modify mode the Selected column is
                ' read-only and the linked products are left unchanged.
                If pProcesoDeOperacion = AgregandoRegistro Then
                    ' 1. Obtener la lista de productos seleccionados y actualizar la informaci-on de oferta en ellos.
                    Dim iIdOferta As Integer
                    iIdOferta = rs("IdOferta")
                    ' Builds a comma-separated code list, e.g. checked rows A1, B2 and C3 give
                    ' "A1,B2,C3"; LidiarConEsteVolado stays True until the first code is written,
                    ' which keeps a comma off the front.
                    For Each row As DataGridViewRow In dgvOfertas.Rows
                        ' Rows loaded by MoverProductosAPantalla start as False, so only rows the
                        ' user ticked match here.
                        If row.Cells(pro_Seleccionado).Value = True Then
                            If LidiarConEsteVolado = True Then
                                Productos &= row.Cells(pro_Producto).Value.ToString.Trim
                                LidiarConEsteVolado = False
                            Else
                                Productos &= "," & row.Cells(pro_Producto).Value.ToString.Trim
                            End If
                        End If
                    Next
                    ' rs now holds the linking reply; it is only checked for rows before the
                    ' per-product loop starts.
                    rs.Close()
                    rs = oMantOfertas.ActualizarParametrosDeOfertaEnProductos(pBDD, pSRV, iIdOferta, Productos)

                    ' Actualizar lista de precios en linea de los artículos seleccionados
                    If rs.HasRows Then
                        Dim FilaValor As Object
                        ' Recorrer la colección de filas y marcar las filas que se actualizaron correctamente.
                        rs.Read()
                        For Each rowSelected As DataGridViewRow In dgvOfertas.Rows
                            If rowSelected.Cells.Item(pro_Seleccionado).Value = True Then
                                FilaValor = rowSelected.Cells(pro_Producto).Value.ToString.Trim
                                ' One price-list rewrite per checked product, using the same
                                ' percentage and validity dates as the header; rs is replaced on
                                ' every call.
                                rs.Close()
                                rs = oMantOfertas.RegrabarOfertaEnLDP(pBDD, pSRV, pAlmacen, FilaValor, PorcentajeDeDescuento, FechaIniciar, FechaTerminar)
                                If rs.HasRows Then
                                    rs.Read()
                                    ' "OK" marks the row Procesado and turns it green; any other
                                    ' result turns it orange-red with yellow text, and a reply
                                    ' without rows leaves the row uncoloured.
                                    If rs("Resultado") = "OK" Then
                                        rowSelected.Cells(pro_Procesado).Value = True
                                        rowSelected.DefaultCellStyle.BackColor = Color.LightGreen
                                    Else
                                        rowSelected.DefaultCellStyle.BackColor = Color.OrangeRed
                                        rowSelected.DefaultCellStyle.ForeColor = Color.Yellow
                                    End If
                                End If
                            End If

                        Next

                    End If
                End If
                ' When adding, the number shown is read from whichever reader rs holds last; if
                ' that read fails, the exception is swallowed and no message appears.
                If pProcesoDeOperacion = AgregandoRegistro Then
                    Try
                        MsgBox("La oferta se ha agregado/actualizado con el número [" & rs("IdOferta") & "]")
                    Catch ex As Exception

                    End Try
                Else
                    ' When modifying, the number shown is the id taken from tbIdOferta.
                    Try
                        MsgBox("La oferta se ha agregado/actualizado con el número [" & IdOferta & "]")
                    Catch ex As Exception

                    End Try
                End If
                ' Inputs are cleared before the host is told to close.
                Call LimpiarCampos()
            Else
                Resultado = False
            End If
        Else
            Resultado = False
        End If

        rs.Close()
        Me.Cursor = Cursors.Default
        Application.DoEvents()
        Return (Resultado)
    End Function

    ''' <summary>
    ''' Deletes the offer whose id is in tbIdOferta; a missing, non-numeric or zero id makes no call
    ''' and returns True.
    ''' </summary>
    Private Function EliminarRegistroDeArticulo() As Boolean
        Dim Resultado As Boolean = True
        Dim rs As OleDbDataReader
        Dim iIdOferta As Integer = 0
        ' The result table is added only when the reply has rows, so the Contains check below
        ' tells an empty reply apart from a loaded one.
        Dim DS As New DataSet

        If IsNumeric(tbIdOferta.Text) Then
            Integer.TryParse(tbIdOferta.Text, iIdOferta)
        End If

        If iIdOferta > 0 Then
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            rs = oMantOfertas.BorrarDatosOferta(pBDD, pSRV, iIdOferta)
            If rs.HasRows Then
                DS.Tables.Add("BorrarArticulo")
                DS.Tables("BorrarArticulo").Load(rs)
            End If

            If DS.Tables.Contains("BorrarArticulo") Then
                If DS.Tables("BorrarArticulo").Rows.Count > 0 Then
                    ' Only an explicit "NOK" in the first row counts as failure; an empty reply
                    ' also returns True.
                    If DS.Tables("BorrarArticulo").Rows(0)("Resultado") = "NOK" Then
                        MsgBox("Ocurrio un error al borrar el registro del articulo. Notifique a su administrador de sistemas.")
                        Resultado = False
                    End If
                End If
            End If

            Me.Cursor = Cursors.Default
            Application.DoEvents()
        End If
        Return Resultado
    End Function

    ''' <summary>
    ''' Checks run in a fixed order, and each one runs only while Resultado is still True, so the
    ''' user sees only the first problem found.
    ''' </summary>
    Private Function ValidarInformacion() As Boolean
        Dim Resultado As Boolean = True

        ' Validar la descripcion de la oferta
        If tbDescripcion.Text.Trim.Length = 0 Then
            MsgBox("Especifique el motivo de la oferta (Descripción breve).", MsgBoxStyle.Exclamation, "DESCRIPCION")
            tbDescripcion.Select()
            tbDescripcion.Focus()
            Resultado = False
        End If
        ' Si todos los campos sin blancos
        ' validar cuando se selecciona "Porcentaje de descuento"
        If Resultado Then
            ' With the percentage option checked, a blank, non-numeric or zero discount is
            ' rejected.
            If rbtnPorcentaje.Checked Then
                Dim Porcentaje As Decimal = 0
                If IsNumeric(tbPorcDescuento.Text) Then
                    ' The IsNumeric guard keeps the implicit text-to-Decimal conversion from
                    ' throwing, e.g. "abc" stays 0 and is then rejected.
                    Porcentaje = tbPorcDescuento.Text
                End If
                ' si se selecciono "Porcentaje de descuento", entonces el porcentaje no puede ser cero.
                If (Porcentaje = 0) Then
                    MsgBox("Seleccionó oferta por porcentaje. Debe especificar un valor de porcentaje de descuento.", MsgBoxStyle.Exclamation, "PORCENTAJE DE DESCUENTO")
                    Resultado = False
                Else
                    Resultado = True
                End If
            End If
        End If

        ' Si todos los campos sin blancos
        ' validar las fechas de vigencia.
        If Resultado Then
            ' Formatting drops the time of day, so a start and an end on the same day pass, and
            ' only an end before the start fails.
            If Format(dtpFechaInicia.Value, MascaraFechaAMD) > Format(dtpFechaTermina.Value, MascaraFechaAMD) Then
                MsgBox("La vigencia de la oferta es invalida. Revise las fechas de vigencia.", MsgBoxStyle.Exclamation, "FECHAS DE VIGENCIA")
                Resultado = False
            End If
        End If


        'Validar que el usuario haya seleccionado al menos un producto para aplicarle la oferta
        If Resultado Then
            ' Cells(0) is the Selected column, pro_Seleccionado.
            Dim ProductosSeleccionados As Integer = 0
            For Each row As DataGridViewRow In dgvOfertas.Rows
                If row.Cells(0).Value = True Then
                    ProductosSeleccionados += 1
                End If
            Next
            ' The zero-products check applies only when adding; a modified offer keeps the
            ' products it already has.
            If ProductosSeleccionados = 0 AndAlso pProcesoDeOperacion = AgregandoRegistro Then
                MsgBox("Seleccione al menos un producto para aplicar la oferta.", MsgBoxStyle.Exclamation, "SELECCIONAR PRODUCTO")
                Resultado = False
            End If
        End If

        Return (Resultado)
    End Function

    ''' <summary>
    ''' Sizes are derived from the control's own size to keep fixed margins, e.g. the designer width
    ''' 622 gives 622 - 86 = 536 for the description boxes and 622 - 54 = 568 for the Accept
    ''' button's left edge.
    ''' </summary>
    Private Sub ActualizarTamañoYPosicionDeLosControles()
        tbAlmacenNombre.Width = Me.Width - 86
        tbDepartamentoDescripcion.Width = Me.Width - 86
        tbFamiliaDescripcion.Width = Me.Width - 86
        tbMarcaDescripcion.Width = Me.Width - 86
        tbDescripcion.Width = Me.Width - 86
        gbTipoDeOferta.Width = Me.Width - 7
        gbOxPorcentaje.Width = Me.Width - 117
        lblArticulosAfectados.Width = Me.Width - 7
        dgvOfertas.Width = Me.Width - 5
        dgvOfertas.Height = Me.Height - 280
        btnSeleccionarTodo.Top = Me.Height - 50
        btnInvertirSeleccion.Top = Me.Height - 50
        btnAceptar.Top = Me.Height - 50
        btnAceptar.Left = Me.Width - 54
    End Sub


    ''' <summary>
    ''' DefaultButton2 makes No the default answer, so pressing Enter on the prompt cancels the
    ''' delete.
    ''' </summary>
    Private Sub btnBorrarClick()
        Dim rs As OleDbDataReader
        Dim Mensaje As String = "El registro será eliminado de la base de datos" & vbCrLf & vbCrLf &
                                "Esto podría llevarse algo de tiempo" & vbCrLf &
                                "desea continuar con la operación...?"
        If IsNumeric(tbIdOferta.Text) AndAlso CStr(MsgBox(Mensaje, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "BORRAR REGISTRO")) = vbYes Then
            pProcesoDeOperacion = BorrandoRegistro
            ' Uses the id the lookup placed in tbIdOferta, not the IdOferta property.
            rs = oMantOfertas.BorrarDatosOferta(pBDD, pSRV, CInt(tbIdOferta.Text))
            If rs.HasRows Then
                rs.Read()
                ' Any Resultado other than "NOK" counts as success and closes the control; a reply
                ' without rows shows nothing.
                If rs("Resultado") = "NOK" Then
                    MsgBox("Ha ocurrido un error al borrar el registro. Notifique al administrador del sistema.", MsgBoxStyle.Critical, "BORRAR REGISTRO")
                Else
                    MsgBox("El registro ha sido borrado correctamente.", MsgBoxStyle.Information, "BORRAR REGISTRO")
                    RaiseEvent CerrarElControl()
                End If
            End If
            rs.Close()
        End If
    End Sub

    ''' <summary>
    ''' Fills the grid with every product the data layer offers as a candidate, each unchecked and
    ''' unprocessed.
    ''' </summary>
    Private Sub CargarProductos()
        Dim DS As New DataSet
        Dim rs As OleDbDataReader = Nothing
        Dim oMantProductos As New clsMantProductos

        ' The grid is unbound before clearing, because a DataGridView refuses Rows.Clear while it
        ' has a DataSource, and rows are then added unbound.
        dgvOfertas.DataSource = Nothing
        dgvOfertas.Rows.Clear()

        DS.Tables.Add("Productos")
        rs = oMantProductos.ConsultaProductosUnicosParaOfertar(pBDD, pSRV)
        If rs.HasRows Then
            DS.Tables("Productos").Load(rs)
            If DS.Tables("Productos").Rows.Count > 0 Then
                MoverProductosAPantalla(DS)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Add mode leaves every offer input and both bulk-selection buttons enabled.
    ''' </summary>
    Private Sub ControlesAgrega()
        Call HabilitarControlesDeOferta(True)
        gbTipoDeOferta.Enabled = True
        gbVigencia.Enabled = True
    End Sub

    ''' <summary>
    ''' Modify mode re-enables editing of the offer but disables the bulk-selection buttons,
    ''' matching the read-only Selected column.
    ''' </summary>
    Private Sub ControlesModifica()
        Call HabilitarControlesDeOferta(True)
        gbTipoDeOferta.Enabled = True
        gbVigencia.Enabled = True
        btnSeleccionarTodo.Enabled = False
        btnInvertirSeleccion.Enabled = False
    End Sub

    ''' <summary>
    ''' Delete mode, also used for mode 5, locks every input so the offer can only be viewed before
    ''' confirming.
    ''' </summary>
    Private Sub ControlesBorrar()
        Call HabilitarControlesDeOferta(False)
        gbTipoDeOferta.Enabled = False
        gbVigencia.Enabled = False
        btnSeleccionarTodo.Enabled = False
        btnInvertirSeleccion.Enabled = False
    End Sub
    ''' <summary>
    ''' Used right after a lookup to lock the inputs until the mode-specific set is applied.
    ''' </summary>
    Private Sub ControlesEnOperacion()
        Call HabilitarControlesDeOferta(False)
        gbTipoDeOferta.Enabled = False
        gbVigencia.Enabled = False
    End Sub

    ''' <summary>
    ''' The starting set; InicializarFormulario overrides it straight after.
    ''' </summary>
    Private Sub ControlesInicioOperacion()
        Call HabilitarControlesDeOferta(True)
        gbTipoDeOferta.Enabled = True
        gbVigencia.Enabled = True
    End Sub

    ''' <summary>
    ''' Call after the properties are set; it shows the context descriptions and then prepares the
    ''' screen for the current mode.
    ''' </summary>
    Public Sub InicializarFormulario()
        tbAlmacenNombre.Text = pAlmacenNombre
        tbDepartamentoDescripcion.Text = pDepartamentoDescripcion
        tbFamiliaDescripcion.Text = pFamiliaDescripcion
        tbMarcaDescripcion.Text = pMarcaDescripcion
        ' Inputs end up disabled here whatever the mode; only the add and modify branches turn
        ' them back on.
        Call ControlesInicioOperacion()
        Call HabilitarControlesDeOferta(False)

        ' In waiting mode nothing is loaded, and the user's first Accept click runs the lookup.
        If pProcesoDeOperacion <> EnEspera Then
            If pProcesoDeOperacion = AgregandoRegistro Then
                CargarProductos()
                ControlesAgrega()
            ElseIf pProcesoDeOperacion = ModificandoRegistro Then
                ' Switching to EnEspera makes btnAceptarClick run its lookup branch; restoring the
                ' mode afterwards makes the next Accept click save instead, so the order of these
                ' lines must be kept.
                pProcesoDeOperacion = EnEspera
                btnAceptarClick()
                ControlesModifica()
                dgvOfertas.Columns(pro_Seleccionado).ReadOnly = True 'En el modo modificacion aun no se permite agregar productos a la promocion que se modifica.
                ' From here on the Accept button saves the modified offer.
                pProcesoDeOperacion = ModificandoRegistro
            ElseIf pProcesoDeOperacion = 5 Then
                pProcesoDeOperacion = EnEspera
                btnAceptarClick()
                ControlesBorrar()
                dgvOfertas.Columns(pro_Seleccionado).ReadOnly = True
                pProcesoDeOperacion = 5
            ElseIf pProcesoDeOperacion = BorrandoRegistro Then
                pProcesoDeOperacion = EnEspera
                btnAceptarClick()
                ControlesBorrar()
                dgvOfertas.Columns(pro_Seleccionado).ReadOnly = True 'En el modo borrar no se permite agregar productos a la promocion que se borra.
                pProcesoDeOperacion = BorrandoRegistro
            End If
        End If

    End Sub

    ''' <summary>
    ''' Toggles the offer groups and date pickers together; the discount box follows only when the
    ''' percentage option is checked.
    ''' </summary>
    Private Sub HabilitarCampos(ByVal Habilitar As Boolean)
        gbTipoDeOferta.Enabled = Habilitar
        gbVigencia.Enabled = Habilitar

        If rbtnPorcentaje.Checked Then
            tbPorcDescuento.Enabled = Habilitar
        End If

        dtpFechaInicia.Enabled = Habilitar
        dtpFechaTermina.Enabled = Habilitar
    End Sub

    ''' <summary>
    ''' Shared by all the Controles* methods to switch the description, offer-type and validity
    ''' inputs on or off together.
    ''' </summary>
    Private Sub HabilitarControlesDeOferta(ByVal Habilitar As Boolean)
        tbDescripcion.Enabled = Habilitar
        gbTipoDeOferta.Enabled = Habilitar
        gbVigencia.Enabled = Habilitar
    End Sub

    ''' <summary>
    ''' Resets the offer inputs to their designer defaults, with both dates set to the current
    ''' moment.
    ''' </summary>
    Private Sub LimpiarCampos()
        rbtnPorcentaje.Checked = False
        tbPorcDescuento.Text = "0"
        tbCantMaxPiezas.Text = "0"
        dtpFechaInicia.Value = Now
        dtpFechaTermina.Value = Now
        chbSoloEfectivo.Checked = False
    End Sub

    ''' <summary>
    ''' Expects the header columns IdOfertaE, DescripcionOferta, TipoDeOferta, Porcentaje,
    ''' CantidadMaximaDePiezas, FechaIniciar, FechaTerminar and SoloEfectivo.
    ''' </summary>
    Private Sub MoverInformacionAPantalla(DS As DataSet)
        If DS.Tables("Oferta").Rows.Count > 0 Then
            tbAlmacenNombre.Text = pAlmacenNombre
            tbDepartamentoDescripcion.Text = pDepartamentoDescripcion
            tbFamiliaDescripcion.Text = pFamiliaDescripcion
            tbMarcaDescripcion.Text = pMarcaDescripcion
            ' This id is what save and delete later read from tbIdOferta.
            tbIdOferta.Text = DS.Tables("Oferta").Rows(0).Item("IdOfertaE").ToString.Trim
            tbDescripcion.Text = DS.Tables("Oferta").Rows(0).Item("DescripcionOferta").ToString.Trim
            ' Percentage fields are filled only for type 1; other types leave them as they were.
            If DS.Tables("Oferta").Rows(0)("TipoDeOferta") = 1 Then
                rbtnPorcentaje.Checked = True
                tbPorcDescuento.Text = DS.Tables("Oferta").Rows(0)("Porcentaje")
                tbCantMaxPiezas.Text = DS.Tables("Oferta").Rows(0)("CantidadMaximaDePiezas")
            End If
            ' A value that is not a date, such as a null column, falls back to the current moment
            ' instead of failing.
            dtpFechaInicia.Value = IIf(IsDate(DS.Tables("Oferta").Rows(0)("FechaIniciar")), DS.Tables("Oferta").Rows(0)("FechaIniciar"), Now)
            dtpFechaTermina.Value = IIf(IsDate(DS.Tables("Oferta").Rows(0)("FechaTerminar")), DS.Tables("Oferta").Rows(0)("FechaTerminar"), Now)
            chbSoloEfectivo.Checked = DS.Tables("Oferta").Rows(0)("SoloEfectivo")
        End If
    End Sub
    ''' <summary>
    ''' Appends one row per product without clearing the grid first, with Selected and Procesado
    ''' starting as False; callers that need an empty grid clear it beforehand, as CargarProductos
    ''' does.
    ''' </summary>
    Private Sub MoverProductosAPantalla(DS As DataSet)
        For Each row As DataRow In DS.Tables("Productos").Rows
            dgvOfertas.Rows.Add(New Object() {False,
                                                    row("Producto").ToString.Trim,
                                                    row("Descripcion").ToString.Trim,
                                                    row("Codigo alterno").ToString.Trim,
                                                    row("Kit Armado").ToString.Trim,
                                                    False,
                                                    Nothing})
        Next
        ' Every column is sized to its content after loading, overriding the fixed designer
        ' widths.
        dgvOfertas.Columns(pro_Seleccionado).AutoSizeMode = Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        dgvOfertas.Columns(pro_Producto).AutoSizeMode = Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        dgvOfertas.Columns(pro_Descripcion).AutoSizeMode = Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        dgvOfertas.Columns(pro_CodigoAlterno).AutoSizeMode = Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        dgvOfertas.Columns(pro_KitArmado).AutoSizeMode = Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        dgvOfertas.Columns(pro_Procesado).AutoSizeMode = Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
    End Sub
End Class

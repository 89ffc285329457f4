Public Class ucOferta

    ''' <summary>
    ''' Raised when the control has finished its work: after a successful save, after a confirmed
    ''' delete, or when Aceptar is pressed in mode 5. The control does not remove or dispose itself
    ''' on these paths; only Escape hides it.
    ''' </summary>
    Public Event CerrarElControl()
    Private pBDD As String = Nothing
    Private pSRV As String = Nothing
    Private pTabla As String = ""
    ''' <summary>
    ''' Holds the mode the host sets before calling InicializarFormulario. The code uses 0 (look up
    ''' and show), 2 (add), 3 (modify), 4 (delete) and 5 (show only). btnAceptarClick and
    ''' InicializarFormulario branch on it. InicializarFormulario briefly resets it to 0 for modes
    ''' 3, 4 and 5 to reuse the lookup path.
    ''' </summary>
    Private pProcesoDeOperacion As Integer = 0
    ''' <summary>
    ''' Offer number supplied by the host. It is used only for the lookup in mode 0. Saving and
    ''' deleting read the number shown in tbIdOferta instead.
    ''' </summary>
    Private pIdOferta As Integer = 0
    Private pAlmacen As Integer = 0
    Private pAlmacenNombre As String = Nothing
    ''' <summary>
    ''' Department, family and brand ids of zero mean "not restricted". ActualizarRegistroDeArticulo
    ''' sends Nothing instead of zero for each of them.
    ''' </summary>
    Private pDepartamento As Integer = 0
    Private pDepartamentoDescripcion As String = Nothing
    Private pFamilia As Integer = 0
    Private pFamiliaDescripcion As String = Nothing
    Private pMarca As Integer = 0
    Private pMarcaDescripcion As String = Nothing
    Private pUsuario As String = Nothing
    'Estados de ésta clase
    Private Const EnEspera = 0
    ''' <summary>
    ''' These mirror the literal numbers tested in btnAceptarClick and InicializarFormulario. Only
    ''' BorrandoRegistro is referenced by name, in btnBorrarClick. Mode 5 has no constant.
    ''' </summary>
    Private Const BuscandoRegistro = 1
    Private Const AgregandoRegistro = 2
    Private Const ModificandoRegistro = 3
    Private Const BorrandoRegistro = 4
    'Cadenas para fecha adecuada a MySQL y SQLServer
    Private Const MascaraFechaAMD = "yyyy-MM-dd"
    ''' <summary>
    ''' Reader shared between calls. btnAceptarClick fills it from the offer lookup and then loads
    ''' it into a DataSet at once.
    ''' </summary>
    Dim rsDocumentos As OleDb.OleDbDataReader = Nothing
    'Columnas de pantalla del dgvOfertas
    Private Const pro_Seleccionado = 0
    ''' <summary>
    ''' Cell indices into dgvOfertas. They follow the column order the designer adds: selected,
    ''' product, description, alternate code, kit, processed. Cells(0) elsewhere in this class is
    ''' the selection checkbox and Cells(1) is the product code. Reordering the designer columns
    ''' breaks both.
    ''' </summary>
    Private Const pro_Producto = 1
    Private Const pro_Descripcion = 2
    Private Const pro_CodigoAlterno = 3
    Private Const pro_KitArmado = 4
    Private Const pro_Procesado = 5
    Private Const pro_Columnas = 6

    ''' <summary>
    ''' Data-library objects. oMantOfertas performs the offer lookup, save and delete; each call
    ''' returns an OleDb reader whose first row carries a "Resultado" column.
    ''' </summary>
    Private oMantDepartamentos As New clsAVI7N.clsMantDepartamentos()
    Private oMantOfertas As New clsALVIVIO.clsMantOfertas()

    ''' <summary>
    ''' Helper used only by CamposNumericos_KeyPress to decide which typed characters are accepted.
    ''' </summary>
    Private oPorcGenerales As New clsProcGenerales.clsProcGenerales
    ''' <summary>
    ''' Connection settings and context are write-only. They must all be set before
    ''' InicializarFormulario, which copies the names into the read-only boxes and may query the
    ''' database at once.
    ''' </summary>
    Public WriteOnly Property BDD() As String
        Set(ByVal Value As String)
            pBDD = Value
        End Set
    End Property


    Public WriteOnly Property SRV() As String
        Set(ByVal Value As String)
            pSRV = Value
        End Set
    End Property


    Public WriteOnly Property Tabla() As String
        Set(ByVal Value As String)
            pTabla = Value
        End Set
    End Property

    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal Value As Integer)
            pProcesoDeOperacion = Value
        End Set
    End Property
    Public WriteOnly Property IdOferta() As Integer
        Set(ByVal Value As Integer)
            pIdOferta = Value
        End Set
    End Property
    Public WriteOnly Property Almacen() As Integer
        Set(ByVal Value As Integer)
            pAlmacen = Value
        End Set
    End Property
    Public WriteOnly Property AlmacenNombre() As String
        Set(ByVal Value As String)
            pAlmacenNombre = Value
        End Set
    End Property
    Public WriteOnly Property Departamento() As Integer
        Set(ByVal Value As Integer)
            pDepartamento = Value
        End Set
    End Property
    Public WriteOnly Property DepartamentoDescripcion() As String
        Set(ByVal Value As String)
            pDepartamentoDescripcion = Value
        End Set
    End Property
    Public WriteOnly Property Familia() As Integer
        Set(ByVal Value As Integer)
            pFamilia = Value
        End Set
    End Property
    Public WriteOnly Property FamiliaDescripcion() As String
        Set(ByVal Value As String)
            pFamiliaDescripcion = Value
        End Set
    End Property
    Public WriteOnly Property Marca() As Integer
        Set(ByVal Value As Integer)
            pMarca = Value
        End Set
    End Property
    Public WriteOnly Property MarcaDescripcion() As String
        Set(ByVal Value As String)
            pMarcaDescripcion = Value
        End Set
    End Property
    Public WriteOnly Property Usuario() As String
        Set(ByVal Value As String)
            pUsuario = Value
        End Set
    End Property


    ''' <summary>
    ''' Single entry point for the Aceptar button, dispatched on pProcesoDeOperacion. In mode 0 it
    ''' loads and shows the offer pIdOferta. In modes 2 and 3 it validates and saves. Mode 4 asks to
    ''' confirm and deletes, and mode 5 just raises CerrarElControl. InicializarFormulario also
    ''' calls it with the mode forced to 0 to preload an existing offer.
    ''' </summary>
    Private Sub btnAceptarClick()
        Dim DS As DataSet
        If pProcesoDeOperacion = 0 Then ' EnEspera
            ' A zero id means the host gave no offer, so the lookup is skipped and the user is
            ' told to supply one.
            If pIdOferta > 0 Then
                rsDocumentos = oMantOfertas.ConsultaDatosOferta(pBDD, pSRV, pIdOferta)
                If rsDocumentos.HasRows Then
                    ' The reader is copied into a DataSet table named "Oferta" because
                    ' MoverInformacionAPantalla reads columns by name from that table.
                    DS = New DataSet
                    DS.Tables.Add("Oferta")
                    DS.Tables("Oferta").Load(rsDocumentos)
                    If DS.Tables.Contains("Oferta") AndAlso DS.Tables("Oferta").Rows.Count > 0 Then
                        MoverInformacionAPantalla(DS)
                        ' After showing an existing offer, the editing controls are disabled; the
                        ' caller re-enables them afterwards for modify mode.
                        ControlesEnOperacion()
                    End If
                Else
                    rsDocumentos.Close()
                    MsgBox("El registro no existe.", MsgBoxStyle.Exclamation,
                           "REGISTRO NO ENCONTRADO")
                End If
            Else
                MsgBox("Debe digitar un código de documento", MsgBoxStyle.Exclamation, "CÓDIGO DE DOCUMENTO")
            End If
        ElseIf pProcesoDeOperacion = 2 Then 'AgregandoRegistro
            ' Add and modify share the same path; the stored procedure behind
            ' ActualizarRegistroDeArticulo distinguishes them by the id in tbIdOferta, which is 0
            ' for a new offer. ActualizarRegistroDeArticulo already raises CerrarElControl itself
            ' when the save reports "OK".
            If ValidarInformacion() Then
                If ActualizarRegistroDeArticulo() > 0 Then
                    RaiseEvent CerrarElControl()
                End If
            End If
        ElseIf pProcesoDeOperacion = 3 Then 'ModificandoRegistro
            If ValidarInformacion() Then
                If ActualizarRegistroDeArticulo() > 0 Then
                    RaiseEvent CerrarElControl()
                End If
            End If
        ElseIf pProcesoDeOperacion = 5 Then '    'AdministradorDeImportes - Info de importes de documentos
            RaiseEvent CerrarElControl()
        ElseIf pProcesoDeOperacion = 4 Then ' BorrandoRegistro
            btnBorrarClick()
        End If
    End Sub

    ''' <summary>
    ''' Marks the checkbox of every highlighted grid row. If nothing is highlighted, all rows are
    ''' highlighted first, so the button then marks the whole list.
    ''' </summary>
    Private Sub btnSeleccionarTodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarTodo.Click
        If dgvOfertas.SelectedRows.Count <= 0 Then
            dgvOfertas.SelectAll()
        End If
        For Each dgvRow As DataGridViewRow In dgvOfertas.SelectedRows
            dgvRow.Cells(0).Value = True
        Next
    End Sub

    ''' <summary>
    ''' Flips the checkbox of each highlighted row, then swaps which rows are highlighted. For
    ''' example, with rows A and B highlighted out of A–D, A and B toggle their mark, and C and D
    ''' become highlighted. The cell values start as False from MoverProductosAPantalla, so the Not
    ''' always acts on a Boolean.
    ''' </summary>
    Private Sub btnInvertirSeleccion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInvertirSeleccion.Click
        For Each dgvRow As DataGridViewRow In dgvOfertas.SelectedRows
            dgvRow.Cells(0).Value = Not dgvRow.Cells(0).Value
        Next

        'Cambiar las rows seleccionadas por las desselecionadas.
        For Each dgvRow As DataGridViewRow In dgvOfertas.Rows
            dgvRow.Selected = Not dgvRow.Selected
        Next
    End Sub

    ''' <summary>
    ''' The picture boxes in the offer-type group act as help buttons, each showing a fixed
    ''' explanation of one field.
    ''' </summary>
    Private Sub pbPorcentaje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbPorcentaje.Click
        MsgBox("La oferta por porcentaje se utiliza para especificar la cantidad de descuento por pieza. Por ejemplo" & vbCrLf & vbCrLf &
               "    30% de descuento" & vbCrLf &
               "    20% de descuento" & vbCrLf &
               "    10% de descuento", MsgBoxStyle.Information, "DESCUENTO POR PORCENTAJE")
    End Sub

    Private Sub pbCantidad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbCantidad.Click
        MsgBox("La oferta por cantidad se utiliza para especificar una cantidad base y otra de oferta. Por ejemplo:" & vbCrLf & vbCrLf &
               "    2 x 1   En la compra de dos piezas la segunda es (aparentementte gratis). Significando un 50% de descuento en cada pieza." & vbCrLf &
               "    3 x 2   En la compra de tres piezas la tercera es (aparentemente gratis). Significando un 33.33% de descuento en cada pieza." & vbCrLf &
               "Tambien podría ser:" & vbCrLf &
               "    2 x 1.5     En la compra de dos piezas la segunda tiene un 50% de descuento. Significando un 25% de descuento en cada pieza." & vbCrLf &
               "    2 x 1.7     En la compra de dos piezas la segunda tiene un 30% de descuento. Significando un 15% de descuento en cada pieza.",
               MsgBoxStyle.Information, "DESCUENTO POR CANTIDAD DE PIEZAS")
    End Sub

    Private Sub pbCantMaxPiezas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbCantMaxPiezas.Click
        MsgBox("La cantidad máxima de piezas, establece un limite para evitar el abuso en la compra. En donde:" & vbCrLf & vbCrLf &
               "0 = Ilimitado." & vbCrLf &
               "n = Cantidad maxima de piezas que permite la oferta." & vbCrLf & vbCrLf &
               "    El cliente puede llevar mas piezas del máximo establecido, pero la piezas excedentes no gozarán del beneficio de la oferta.",
               MsgBoxStyle.Information, "CANTIDAD MÁXIMA DE PIEZAS POR VENTA")
    End Sub

    Private Sub pbCantMaxJuegos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbCantMaxJuegos.Click
        MsgBox("La cantidad máxima de juegos, pone un tope para evitar el abuso en la compra. En donde:" & vbCrLf & vbCrLf &
               "    0 = Ilimitado." & vbCrLf &
               "    n = Cantidad maxima de juegos que soporta la oferta." & vbCrLf &
               "        El cliente puede llevar mas piezas del máximo establecido, " & vbCrLf &
               "        pero la piezas excedentes no gozarán del beneficio de la oferta.",
               MsgBoxStyle.Information, "CANTIDAD MÁXIMA DE JUEGOS POR VENTA")
    End Sub

    Private Sub pbMenorPrecio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbMenorPrecio.Click
        MsgBox("El descuento especificado se aplicará al articulo de menor precio. Por ejemplo: " & vbCrLf & vbCrLf &
               "    2 x 1   Si un articulo cuesta $200.00 y otro $100.00 el descuento se aplicara al articulo de menor precio." &
               vbCrLf &
               "            Quedando en: $200.00 + $80.00 dando un total de $280.00" & vbCrLf &
               "    Si todos los productos son del mismo precio, el descuento se aplicará al ultimo articulo." & vbCrLf &
               "    2 x 1   Si un articulo cuesta $200.00 y otro $200.00 el descuento se aplicara al articulo de menor precio." &
               vbCrLf &
               "            Quedando en: $200.00 + $180.00 dando un total de $380.00" & vbCrLf &
               "En caso de no seleccionar ésta bandera, el descuento se distribuye de acuerdo al descuento por cantidad. De click en el botón de ayuda correspondiente.",
               MsgBoxStyle.Information, "APLICAR AL ARTICULO DE MENOR PRECIO")

    End Sub

    Private Sub btnGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        btnAceptarClick()
    End Sub

    ''' <summary>
    ''' Choosing percentage enables only the percentage fields. The quantity handler below covers
    ''' the reverse and also the case where both radios are cleared.
    ''' </summary>
    Private Sub rbtnPorcentaje_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles rbtnPorcentaje.CheckedChanged
        If rbtnPorcentaje.Checked Then
            gbOxPorcentaje.Enabled = True
            gbOXCantidad.Enabled = False
        End If
    End Sub

    Private Sub rbtnCantidad_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles rbtnCantidad.CheckedChanged
        ' When LimpiarCampos clears both radios, this Else branch runs and leaves the percentage
        ' group enabled.
        If rbtnCantidad.Checked Then
            gbOxPorcentaje.Enabled = False
            gbOXCantidad.Enabled = True
        Else
            gbOxPorcentaje.Enabled = True
            gbOXCantidad.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Highlights the field and selects its text on entry, so typing replaces the whole value.
    ''' Sender is late-bound; the empty Catch ignores any sender without these members.
    ''' </summary>
    Private Sub CamposDeCaptura_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tbCantMaxPiezas.GotFocus,
                tbCantMaxPiezas.GotFocus,
                tbPorcDescuento.GotFocus,
                tbPorcDescuento.GotFocus

        Try
            sender.backcolor = Color.Yellow
            sender.selectall()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub tbDescripcion_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tbDescripcion.GotFocus

        Try
            sender.backcolor = Color.Yellow
            sender.selectall()
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Escape only hides the control; it does not raise CerrarElControl or clear the fields.
    ''' </summary>
    Private Sub frmArticulo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles Me.KeyDown

        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Filters keystrokes by the sender's Name. Escape (27) and Enter (13) always pass. For other
    ''' keys the upper-cased character code is compared with what the helper returns for it, and any
    ''' difference cancels the key through e.Handled.
    ''' </summary>
    Private Sub CamposNumericos_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbPorcDescuento.KeyPress, tbCantMaxPiezas.KeyPress
        Select Case Asc(UCase(e.KeyChar))
            Case 27, 13
            Case Else
                Select Case sender.name
                    Case "tbCosto", "tbPrecio"
                        If Asc(UCase(e.KeyChar)) <> oPorcGenerales.SoloNumeros(Asc(UCase(e.KeyChar)), True) Then
                            e.Handled = True
                            Exit Sub
                        End If
                    Case "tbModelo"
                        If Asc(UCase(e.KeyChar)) <> oPorcGenerales.SoloLetrasYNumeros(Asc(UCase(e.KeyChar)), False, False,
                                                                                      False, False) Then
                            e.Handled = True
                            Exit Sub
                        End If
                    Case Else
                        If Asc(UCase(e.KeyChar)) <> oPorcGenerales.SoloNumeros(Asc(UCase(e.KeyChar)), False) Then
                            e.Handled = True
                            Exit Sub
                        End If
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Restores the normal window color set back from the yellow focus highlight.
    ''' </summary>
    Private Sub CamposDeCaptura_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        tbCantMaxPiezas.LostFocus,
        tbCantMaxPiezas.LostFocus,
        tbPorcDescuento.LostFocus,
        tbPorcDescuento.LostFocus

        Try
            sender.backcolor = SystemColors.Window
        Catch ex As Exception
        End Try
    End Sub

    Private Sub tbDescripcion_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        tbDescripcion.LostFocus

        Try
            sender.backcolor = SystemColors.Window
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the layout tied to the control size with fixed margins. For example, at 837 by 681 the
    ''' description boxes become 751 wide. The grid becomes 832 wide and 315 tall, and the bottom
    ''' buttons sit at top 631. It runs alongside the designer anchors on the same controls.
    ''' </summary>
    Private Sub ucOferta_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        tbAlmacenNombre.Width = Me.Width - 86
        tbDepartamentoDescripcion.Width = Me.Width - 86
        tbFamiliaDescripcion.Width = Me.Width - 86
        tbMarcaDescripcion.Width = Me.Width - 86
        tbDescripcion.Width = Me.Width - 86
        gbTipoDeOferta.Width = Me.Width - 7
        gbOxPorcentaje.Width = Me.Width - 117
        gbOXCantidad.Width = Me.Width - 117
        lblArticulosAfectados.Width = Me.Width - 7
        dgvOfertas.Width = Me.Width - 5
        dgvOfertas.Height = Me.Height - 366
        btnSeleccionarTodo.Top = Me.Height - 50
        btnInvertirSeleccion.Top = Me.Height - 50
        btnAceptar.Top = Me.Height - 50
        btnAceptar.Left = Me.Width - 54
    End Sub


    ''' <summary>
    ''' Collects the screen values and sends them in one call to the data library, which adds or
    ''' updates the offer. It returns True only when the result row says "OK"; then it shows the
    ''' offer number, clears the fields and raises CerrarElControl. Any other answer, or no row at
    ''' all, returns False and leaves the form as it is.
    ''' </summary>
    Private Function ActualizarRegistroDeArticulo() As Boolean
        Dim resultado As Boolean = True
        Dim rsArticulo As OleDb.OleDbDataReader
        ' The local pIdOferta hides the field of the same name. The id saved comes from
        ' tbIdOferta, which stays empty, and so 0, for a new offer.
        Dim pIdOferta As Integer = 0
        Dim pDescripcionOferta As Object = Nothing
        Dim pIdAlmacen As Integer = pAlmacen
        Dim IIDepartamento As Object = Nothing
        Dim IIFamilia As Object = Nothing
        Dim IIMarca As Object = Nothing
        Dim pTipoDeOferta As Integer = 0
        Dim pPorcentaje As Decimal = 0.0
        Dim pCantMaxPiezas As Integer = 0
        Dim pPiezasBase1 As Integer = 0
        Dim pPiezasPromocion1 As Decimal = 0.0
        Dim pCantMaxJuegos1 As Integer = 0
        Dim pAplicaAlDeMenorPrecio1 As Boolean
        Dim pPiezasBase2 As Integer = 0
        Dim pPiezasPromocion2 As Decimal = 0.0
        Dim pCantMaxJuegos2 As Integer = 0
        Dim pAplicaAlDeMenorPrecio2 As Boolean
        Dim pIIFechaInicia As Object
        Dim pIIFechaTermina As Object
        Dim pSoloEfectivo As Boolean

        ' Optional values stay Nothing when not given, so the data library gets Nothing for an
        ' empty description or for a department, family or brand of 0.
        If IsNumeric(tbIdOferta.Text) Then pIdOferta = tbIdOferta.Text
        If tbDescripcion.Text.Trim.Length > 0 Then pDescripcionOferta = tbDescripcion.Text.Trim
        If IsNumeric(pDepartamento) AndAlso pDepartamento > 0 Then IIDepartamento = pDepartamento
        If IsNumeric(pFamilia) AndAlso pFamilia > 0 Then IIFamilia = pFamilia
        If IsNumeric(pMarca) AndAlso pMarca > 0 Then IIMarca = pMarca

        ' Type 1 is percentage and type 2 is quantity. If neither radio is checked, the type stays
        ' 0. Only the chosen type's fields are read; the other type's values go to the database as
        ' 0 or False.
        If rbtnPorcentaje.Checked Then
            pTipoDeOferta = 1
            ' TryParse leaves 0 when the text does not parse, so a bad value is saved as 0 rather
            ' than throwing. ValidarInformacion normally rejects a zero percentage first.
            If IsNumeric(tbPorcDescuento.Text) Then Decimal.TryParse(tbPorcDescuento.Text, pPorcentaje)
            If IsNumeric(tbCantMaxPiezas.Text) Then Integer.TryParse(tbCantMaxPiezas.Text, pCantMaxPiezas)
        End If
        If rbtnCantidad.Checked Then
            pTipoDeOferta = 2
            If IsNumeric(tbPiezasBase1.Text) Then Integer.TryParse(tbPiezasBase1.Text, pPiezasBase1)
            If IsNumeric(tbPiezasPromocion1.Text) Then Decimal.TryParse(tbPiezasPromocion1.Text, pPiezasPromocion1)
            If IsNumeric(tbCantMaxJuegos1.Text) Then Integer.TryParse(tbCantMaxJuegos1.Text, pCantMaxJuegos1)
            If chbMenorPrecioC1.Checked Then
                pAplicaAlDeMenorPrecio1 = True
            Else
                pAplicaAlDeMenorPrecio1 = False
            End If

            If IsNumeric(tbPiezasBase2.Text) Then Integer.TryParse(tbPiezasBase2.Text, pPiezasBase2)
            If IsNumeric(tbPiezasPromocion2.Text) Then Decimal.TryParse(tbPiezasPromocion2.Text, pPiezasPromocion2)
            If IsNumeric(tbCantMaxJuegos2.Text) Then Integer.TryParse(tbCantMaxJuegos2.Text, pCantMaxJuegos2)
            If chbMenorPrecioC2.Checked Then
                pAplicaAlDeMenorPrecio2 = True
            Else
                pAplicaAlDeMenorPrecio2 = False
            End If
        End If
        ' The pickers' full DateTime values are sent, including the current time of day, since
        ' only the date part is formatted in the pickers.
        pIIFechaInicia = dtpFechaInicia.Value
        pIIFechaTermina = dtpFechaTermina.Value

        If chbSoloEfectivo.Checked Then
            pSoloEfectivo = True
        Else
            pSoloEfectivo = False
        End If

        ' The wait cursor is set and DoEvents lets it repaint before the database call blocks the
        ' UI thread.
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        rsArticulo = oMantOfertas.ActualizarRegistroDeArticulo(pBDD, pSRV, pIdOferta, pDescripcionOferta, pIdAlmacen,
                            IIDepartamento, IIFamilia, IIMarca, pTipoDeOferta, pPorcentaje, pCantMaxPiezas, pPiezasBase1,
                            pPiezasPromocion1, pCantMaxJuegos1, pAplicaAlDeMenorPrecio1,
                            pPiezasBase2, pPiezasPromocion2, pCantMaxJuegos2, pAplicaAlDeMenorPrecio2,
                            pIIFechaInicia, pIIFechaTermina, pSoloEfectivo,
                            pUsuario)
        If rsArticulo.HasRows Then
            rsArticulo.Read()
            ' Only the first row of the result is read, and only the literal "OK" counts as
            ' success.
            If rsArticulo.Item("Resultado") = "OK" Then
                Dim pVal As Object = "("
                Dim pPrimero As Boolean = True
                For Each dgvRow As DataGridViewRow In dgvOfertas.Rows
                    If dgvRow.Cells(0).Value = True Then
                        If pPrimero Then
                            pVal = pVal & "'" & dgvRow.Cells(1).Value.ToString.Trim & "'"
                        Else
                            pVal = pVal & ",'" & dgvRow.Cells(1).Value.ToString.Trim & "'"
                        End If
                    End If
                Next
                pVal = pVal & ")"

                ' If the result row has no IdOferta column, the item lookup throws and the message
                ' falls back to the local id. That id is 0 for a new offer.
                Try
                    MsgBox("La oferta se ha agregado/actualizado con el número [" & rsArticulo.Item("IdOferta") & "]")
                Catch ex As Exception
                    MsgBox("La oferta se ha agregado/actualizado con el número [" & pIdOferta & "]")
                End Try
                LimpiarCampos()

                RaiseEvent CerrarElControl()
            Else
                resultado = False
            End If
        Else
            resultado = False
        End If
        rsArticulo.Close()
        Me.Cursor = Cursors.Default
        Application.DoEvents()
        Return resultado
    End Function

    ''' <summary>
    ''' Deletes the offer whose number is in tbIdOferta. It returns False only when the result row
    ''' says "NOK". A missing or zero id, or an empty result, still returns True.
    ''' </summary>
    Private Function EliminarRegistroDeArticulo() As Boolean
        Dim resultado As Boolean = True
        Dim pIdOferta As Integer = 0
        Dim rs As OleDb.OleDbDataReader
        Dim DS As New DataSet

        ' A blank or non-numeric id leaves pIdOferta at 0, and nothing is sent to the database.
        If IsNumeric(tbIdOferta.Text) Then Integer.TryParse(tbIdOferta.Text, pIdOferta)
        If pIdOferta > 0 Then
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            rs = oMantOfertas.BorrarDatosOferta(pBDD, pSRV, pIdOferta)
            If rs.HasRows Then
                DS.Tables.Add("BorrarArticulo")
                DS.Tables("BorrarArticulo").Load(rs)
            End If
            If DS.Tables.Contains("BorrarArticulo") AndAlso DS.Tables("BorrarArticulo").Rows.Count > 0 Then
                If DS.Tables("BorrarArticulo").Rows(0).Item("Resultado") = "NOK" Then
                    MsgBox("Ocurrio un error al borrar el registro del articulo. Notifique a su administrador de sistemas.")
                    resultado = False
                End If
            End If

            Me.Cursor = Cursors.Default
            Application.DoEvents()
        End If
        Return resultado
    End Function

    ''' <summary>
    ''' Checks the form before saving and shows a message for each rule broken. Within the quantity
    ''' branch, every check runs, so several messages can appear in a row. It returns False as soon
    ''' as any rule failed, and the date check is skipped in that case.
    ''' </summary>
    Private Function ValidarInformacion() As Boolean
        Dim bRegreso = True

        If tbDescripcion.Text.Trim.Length = 0 Then
            MsgBox("Especifique el motivo de la oferta (Descripción breve).", MsgBoxStyle.Exclamation,
                   "DESCRIPCION")
            tbDescripcion.Select()
            tbDescripcion.Focus()
            bRegreso = False
        End If

        ' Type checks run only when a description was given. Without a description, only that one
        ' message is shown.
        If bRegreso Then
            'Llenado de información de las ofertas
            If rbtnPorcentaje.Checked Then
                Dim pPorcentaje As Decimal = 0.0
                ' A non-numeric percentage counts as 0 and is rejected the same as an explicit
                ' zero.
                If IsNumeric(tbPorcDescuento.Text) Then pPorcentaje = CDec(tbPorcDescuento.Text)
                If pPorcentaje = 0 Then
                    MsgBox("Seleccionó oferta por porcentaje. Debe especificar un valor de porcentaje de descuento.",
                           MsgBoxStyle.Exclamation, "PORCENTAJE DE DESCUENTO")
                    bRegreso = False
                Else
                    bRegreso = True
                End If
            ElseIf rbtnCantidad.Checked Then
                'En caso de ser Informadas las cantidades, se calculan y validan los precios
                'Solo una información por cuadro de información base por oferta
                'Valida que exista información en la Oferta(1) PiezaBase
                Dim pPiezasBase1 As Integer = 0
                ' Two quantity deals can be defined, (1) and (2). Base is an integer piece count
                ' and Promocion may be fractional, for example 2 x 1.5.
                Dim pPiezasBase2 As Integer = 0
                Dim pPiezasPromocion1 As Decimal = 0.0
                Dim pPiezasPromocion2 As Decimal = 0.0

                If IsNumeric(tbPiezasBase1.Text) Then pPiezasBase1 = CInt(tbPiezasBase1.Text)
                If IsNumeric(tbPiezasBase2.Text) Then pPiezasBase2 = CInt(tbPiezasBase2.Text)
                If IsNumeric(tbPiezasPromocion1.Text) Then pPiezasPromocion1 = CDec(tbPiezasPromocion1.Text)
                If IsNumeric(tbPiezasPromocion2.Text) Then pPiezasPromocion2 = CDec(tbPiezasPromocion2.Text)

                ' All four values at zero means the quantity type was chosen without any deal.
                If pPiezasBase1 = 0 And pPiezasPromocion1 = 0 And pPiezasBase2 = 0 And pPiezasPromocion2 = 0 Then
                    MsgBox("Llene la información correspondiente a la oferta por cantidad.", MsgBoxStyle.Exclamation,
                           "OFERTA POR CANTIDAD")
                    bRegreso = False
                End If

                'Siempre debe existir información antes de (2) haber más información de la (1)
                If pPiezasBase1 = 0 And pPiezasBase2 > 0 Then
                    MsgBox("Llene la información de PiezasBase(1) primero.", MsgBoxStyle.Exclamation, "OFERTA POR CANTIDAD")
                    bRegreso = False
                End If

                'Validación de PiezasPromocion
                If pPiezasBase1 > 0 And pPiezasPromocion1 = 0 Then
                    MsgBox("Complete la información de PiezasPromocion(1).", MsgBoxStyle.Exclamation,
                           "OFERTA POR CANTIDAD")
                    bRegreso = False
                End If
                If pPiezasBase1 = 0 And pPiezasPromocion1 > 0 Then
                    MsgBox("Complete la información de PiezasBase(1).", MsgBoxStyle.Exclamation, "OFERTA POR CANTIDAD")
                    bRegreso = False
                End If
                ' Base equal to promotion, for example 2 x 2, would give no discount and is
                ' rejected.
                If pPiezasBase1 > 0 And pPiezasPromocion1 > 0 Then
                    If pPiezasBase1 = pPiezasPromocion1 Then
                        MsgBox("Las PiezasBase(1) NO puede ser igual a las PiezasPromocion(1). Corrija la información.",
                               MsgBoxStyle.Exclamation, "OFERTA POR CANTIDAD")
                        bRegreso = False
                    End If
                End If

                'Validación de PiezasBase
                If pPiezasBase2 > 0 Then
                    ' Deal (2) must have the larger base. For example, 3 x 2 in (1) with 2 x 1 in
                    ' (2) is rejected.
                    If pPiezasBase1 > pPiezasBase2 Then
                        MsgBox("La información de PiezasBase mas grande coloquela en PiezasBase(2).", MsgBoxStyle.Exclamation,
                               "OFERTA POR CANTIDAD")
                        bRegreso = False
                    End If
                End If
                If pPiezasBase2 > 0 And pPiezasPromocion2 = 0 Then
                    MsgBox("Complete la información de PiezasPromocion(2).", MsgBoxStyle.Exclamation,
                           "OFERTA POR CANTIDAD")
                    bRegreso = False
                End If
                If pPiezasBase2 = 0 And pPiezasPromocion2 > 0 Then
                    MsgBox("Complete la información de PiezasBase(2).", MsgBoxStyle.Exclamation, "OFERTA POR CANTIDAD")
                    bRegreso = False
                End If
                If pPiezasBase2 > 0 And pPiezasPromocion2 > 0 Then
                    If pPiezasBase2 = pPiezasPromocion2 Then
                        MsgBox("Las PiezasBase(2) NO puede ser igual a las PiezasPromocion(2). Corrija la información.",
                               MsgBoxStyle.Exclamation, "OFERTA POR CANTIDAD")
                        bRegreso = False
                    End If
                End If

                'Validación de valores de piezas según el núcleo
                Dim piezasAdquirir As Decimal
                Dim residuo As Decimal
                'La información de PiezasBase2 y PiezasPromocion2 es similar a la del # 1
                If chbMenorPrecioC1.Checked Then
                    ' With the lowest-price option, any positive pair is accepted, fractional
                    ' promotions included.
                    If pPiezasBase1 > 0 And pPiezasPromocion1 > 0 Then
                        piezasAdquirir = Math.Ceiling(CDbl(pPiezasPromocion1))
                        Dim residuoPieza As Decimal = piezasAdquirir - pPiezasPromocion1
                    Else
                        MsgBox("Si especifica [Aplicar descuento al menor precio], la informacion de PiezasBase(1) y PiezasPromocion(1) debe ser mayor a cero.",
                               MsgBoxStyle.Exclamation, "OFERTA POR CANTIDAD")
                        bRegreso = False
                    End If
                Else
                    ' Without the lowest-price option, the base modulo the promotion must come out
                    ' whole. For example, 3 Mod 2 = 1, whose ceiling is also 1, so it passes. But
                    ' 2 Mod 1.5 = 0.5 has ceiling 1 and leaves 0.5, and 2 Mod 1.7 = 0.3 leaves
                    ' 0.7, so both are rejected.
                    If Not (pPiezasBase1 = 0 And pPiezasPromocion1 = 0) Then
                        If pPiezasBase1 > 0 And pPiezasPromocion1 > 0 Then
                            residuo = pPiezasBase1 Mod pPiezasPromocion1
                            piezasAdquirir = Math.Ceiling(CDbl(residuo))
                            If (piezasAdquirir - residuo) > 0 And (piezasAdquirir - residuo) < 1 Then
                                MsgBox("Cuando no se especifica [Aplicar descuento al menor precio], la informacion de PiezasPromocion(1) debe contener enteros " &
                                       "solo numeros enteros. SIN DECIMALES", MsgBoxStyle.Exclamation, "OFERTA POR CANTIDAD")
                                bRegreso = False
                            End If
                        Else
                            ' Reached when only one value of pair (1) is positive. The message
                            ' text mentions the lowest-price option even though that box is
                            ' unchecked here.
                            MsgBox("Si especifica [Aplicar descuento al menor precio], la informacion de PiezasBase(1) y PiezasPromocion(1) debe ser mayor a cero.",
                                   MsgBoxStyle.Exclamation, "OFERTA POR CANTIDAD")
                            bRegreso = False
                        End If
                    End If
                End If
                ' Same rules as deal (1), applied to deal (2). When deal (2) is all zeros and the
                ' option is unchecked, nothing is checked. If its lowest-price box is checked,
                ' both values of (2) must be positive.
                If chbMenorPrecioC2.Checked Then
                    If pPiezasBase2 > 0 And pPiezasPromocion2 > 0 Then
                        piezasAdquirir = Math.Ceiling(CDbl(pPiezasPromocion2))
                        Dim residuoPieza As Decimal = piezasAdquirir - pPiezasPromocion2
                    Else
                        MsgBox("Si especifica [Aplicar descuento al menor precio], la informacion de PiezasBase(2) y PiezasPromocion(2) debe ser mayor a cero.",
                               MsgBoxStyle.Exclamation, "OFERTA POR CANTIDAD")
                        bRegreso = False
                    End If
                Else
                    If Not (pPiezasBase2 = 0 And pPiezasPromocion2 = 0) Then
                        If pPiezasBase2 > 0 And pPiezasPromocion2 > 0 Then
                            residuo = pPiezasBase2 Mod pPiezasPromocion2
                            piezasAdquirir = Math.Ceiling(CDbl(residuo))
                            If (piezasAdquirir - residuo) > 0 And (piezasAdquirir - residuo) < 1 Then
                                MsgBox("Cuando no se especifica [Aplicar descuento al menor precio], la informacion de PiezasPromocion(2) debe contener enteros " &
                                       "solo numeros enteros. SIN DECIMALES", MsgBoxStyle.Exclamation, "OFERTA POR CANTIDAD")
                                bRegreso = False
                            End If
                        Else
                            MsgBox("Si especifica [Aplicar descuento al menor precio], la informacion de PiezasBase(2) y PiezasPromocion(2) debe ser mayor a cero.",
                                   MsgBoxStyle.Exclamation, "OFERTA POR CANTIDAD")
                            bRegreso = False
                        End If
                    End If
                End If
            Else
                ' Reached when neither offer type radio is checked, for example after
                ' LimpiarCampos.
                MsgBox("Seleccione el tipo de oferta que aplicará, y seleccione uno de ellos.", MsgBoxStyle.Exclamation,
                       "TIPO DE OFERTA")
                bRegreso = False
            End If
        End If

        If bRegreso Then
            ' Both dates are formatted as yyyy-MM-dd, where text order equals date order. The time
            ' of day is dropped, so a start and end on the same day is accepted.
            If Format(dtpFechaInicia.Value, MascaraFechaAMD) > Format(dtpFechaTermina.Value, MascaraFechaAMD) Then
                MsgBox("La vigencia de la oferta es invalida. Revise las fechas de vigencia.", MsgBoxStyle.Exclamation,
                       "FECHAS DE VIGENCIA")
                bRegreso = False
            End If
        End If

        Return bRegreso
    End Function

    ''' <summary>
    ''' Delete after confirmation. DefaultButton2 makes No the default answer. The id is passed
    ''' straight from tbIdOferta as text. Only a "NOK" result is reported as an error; an empty
    ''' result shows no message and keeps the control open.
    ''' </summary>
    Private Sub btnBorrarClick()
        Dim rsOfertas As OleDb.OleDbDataReader
        Dim mensaje As String

        mensaje = "El registro será eliminado de la base de datos" & vbCrLf &
                  vbCrLf &
                  "Esto podría llevarse algo de tiempo" & vbCrLf &
                  "desea continuar con la operación...?"

        Select Case MsgBox(mensaje, MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2,
                           "BORRAR REGISTRO")
            Case MsgBoxResult.Yes
                ' The mode is set to delete even though the confirmation path is already running;
                ' later Aceptar presses also come back here.
                pProcesoDeOperacion = BorrandoRegistro
                rsOfertas = oMantOfertas.BorrarDatosOferta(pBDD, pSRV, tbIdOferta.Text)
                If rsOfertas.HasRows Then
                    rsOfertas.Read()
                    If rsOfertas.Item("Resultado") = "NOK" Then
                        MsgBox("Ha ocurrido un error al borrar el registro. Notifique al administrador del sistema.",
                               MsgBoxStyle.Critical, "BORRAR REGISTRO")
                    Else
                        MsgBox("El registro ha sido borrado correctamente.", MsgBoxStyle.Information, "BORRAR REGISTRO")
                        RaiseEvent CerrarElControl()
                    End If
                End If
                rsOfertas.Close()
                Exit Sub
            Case MsgBoxResult.No
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Fills the grid with every product the data library returns as eligible, each unmarked. It
    ''' first clears both any bound source and the unbound rows, so repeated calls do not duplicate
    ''' rows. It runs only in add mode.
    ''' </summary>
    Private Sub CargarProductos()
        Dim DS As New DataSet
        Dim rs As OleDb.OleDbDataReader = Nothing
        Dim oMantProductos As New clsAVI7N.clsMantProductos()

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
        rs.Close()
    End Sub

    ''' <summary>
    ''' The four Controles* routines toggle the same set of controls. The add/modify and start
    ''' routines enable it; the delete and in-operation routines disable it, which also blocks
    ''' editing in modes 4 and 5.
    ''' </summary>
    Private Sub ControlesAgregaModifica()
        'Debe modificar los controles para el proceso de actualización
        HabilitarControlesDeOferta(True)
        gbTipoDeOferta.Enabled = True
        gbVigencia.Enabled = True
        chbSoloEfectivo.Enabled = True
    End Sub
    Private Sub ControlesBorrar()
        HabilitarControlesDeOferta(False)
        gbTipoDeOferta.Enabled = False
        gbVigencia.Enabled = False
        chbSoloEfectivo.Enabled = False
    End Sub

    Private Sub ControlesEnOperacion()
        HabilitarControlesDeOferta(False)
        gbTipoDeOferta.Enabled = False
        gbVigencia.Enabled = False
        chbSoloEfectivo.Enabled = False
    End Sub

    Private Sub ControlesInicioOperacion()
        HabilitarControlesDeOferta(True)
        gbTipoDeOferta.Enabled = True
        gbVigencia.Enabled = True
        chbSoloEfectivo.Enabled = True
    End Sub


    ''' <summary>
    ''' Fills the context boxes from the properties, then prepares the form for the current mode.
    ''' For modes 3, 4 and 5 it sets the mode to 0 and calls btnAceptarClick to load the offer in
    ''' pIdOferta. It then sets the controls and restores the mode. For example, mode 3 becomes 0,
    ''' the offer loads, the controls are enabled and the mode is 3 again.
    ''' </summary>
    Public Sub InicializarFormulario()
        tbAlmacenNombre.Text = pAlmacenNombre
        tbDepartamentoDescripcion.Text = pDepartamentoDescripcion
        tbFamiliaDescripcion.Text = pFamiliaDescripcion
        tbMarcaDescripcion.Text = pMarcaDescripcion
        ControlesInicioOperacion()
        ' Right after enabling everything, the description, type and validity groups are disabled
        ' again. In mode 0 this leaves only the cash-only box and Aceptar usable.
        HabilitarControlesDeOferta(False)
        If pProcesoDeOperacion = 0 Then    'EnEspera
        ElseIf pProcesoDeOperacion = 2 Then    'AgregandoRegistro
            CargarProductos()
            ControlesAgregaModifica()
        ElseIf pProcesoDeOperacion = 3 Then    'ModificandoRegistro
            pProcesoDeOperacion = 0
            btnAceptarClick()
            ControlesAgregaModifica()
            pProcesoDeOperacion = 3
        ElseIf pProcesoDeOperacion = 5 Then    'AdministradorDeImportes - Info de importes de documentos
            pProcesoDeOperacion = 0
            btnAceptarClick()
            ControlesBorrar()
            pProcesoDeOperacion = 5
        ElseIf pProcesoDeOperacion = 4 Then    'BorrandoRegistro
            pProcesoDeOperacion = 0
            btnAceptarClick()
            ControlesBorrar()
            pProcesoDeOperacion = 4
        End If
    End Sub

    ''' <summary>
    ''' Enables only the fields of the checked offer type, plus the validity dates. Fields of the
    ''' other type keep whatever enabled state they had.
    ''' </summary>
    Private Sub HabilitarCampos(ByVal Habilitar As Boolean)
        gbTipoDeOferta.Enabled = Habilitar
        gbVigencia.Enabled = Habilitar

        If rbtnPorcentaje.Checked Then
            tbPorcDescuento.Enabled = Habilitar
            tbCantMaxPiezas.Enabled = Habilitar
        End If
        If rbtnCantidad.Checked Then
            tbPiezasBase1.Enabled = Habilitar
            tbPiezasPromocion1.Enabled = Habilitar
            tbCantMaxJuegos1.Enabled = Habilitar
        End If
        dtpFechaInicia.Enabled = Habilitar
        dtpFechaTermina.Enabled = Habilitar
    End Sub
    Private Sub HabilitarControlesDeOferta(ByVal Habilitar As Boolean)
        tbDescripcion.Enabled = Habilitar
        gbTipoDeOferta.Enabled = Habilitar
        gbVigencia.Enabled = Habilitar
    End Sub

    ''' <summary>
    ''' Resets the offer fields to the designer defaults and both dates to now. Unchecking both
    ''' radios leaves no offer type, so a later validation asks for one. The id, description and
    ''' grid are not cleared.
    ''' </summary>
    Private Sub LimpiarCampos()
        rbtnPorcentaje.Checked = False
        rbtnCantidad.Checked = False

        tbPorcDescuento.Text = "0"
        tbCantMaxPiezas.Text = "0"

        tbPiezasBase1.Text = "0"
        tbPiezasPromocion1.Text = "0.0"
        tbCantMaxJuegos1.Text = "0"
        chbMenorPrecioC1.Checked = False
        tbPiezasBase2.Text = "0"
        tbPiezasPromocion2.Text = "0.0"
        tbCantMaxJuegos2.Text = "0"
        chbMenorPrecioC2.Checked = False

        dtpFechaInicia.Value = Now()
        dtpFechaTermina.Value = Now()

        chbSoloEfectivo.Checked = False
    End Sub


    ''' <summary>
    ''' Copies the first row of the "Oferta" table into the form. Setting a radio's Checked also
    ''' fires its CheckedChanged handler, which enables the matching group. Numeric columns are
    ''' assigned straight to Text and flag columns to Checked, so a DBNull in any of them would
    ''' throw.
    ''' </summary>
    Private Sub MoverInformacionAPantalla(ByVal DS As DataSet)
        If DS.Tables("Oferta").Rows.Count > 0 Then
            tbAlmacenNombre.Text = pAlmacenNombre
            tbDepartamentoDescripcion.Text = pDepartamentoDescripcion
            tbFamiliaDescripcion.Text = pFamiliaDescripcion
            tbMarcaDescripcion.Text = pMarcaDescripcion

            tbIdOferta.Text = DS.Tables("Oferta").Rows(0).Item("IdOfertaE").ToString.Trim
            tbDescripcion.Text = DS.Tables("Oferta").Rows(0).Item("DescripcionOferta").ToString.Trim
            Dim TipoDef As Object = DS.Tables("Oferta").Rows(0).Item("TipoDeOferta")

            ' A type other than 1 or 2 checks no radio and leaves both sets of fields unchanged.
            If TipoDef = 1 Then
                rbtnPorcentaje.Checked = True
                tbPorcDescuento.Text = DS.Tables("Oferta").Rows(0).Item("Porcentaje")
                tbCantMaxPiezas.Text = DS.Tables("Oferta").Rows(0).Item("CantidadMaximaDePiezas")
            ElseIf TipoDef = 2 Then
                rbtnCantidad.Checked = True

                tbPiezasBase1.Text = DS.Tables("Oferta").Rows(0).Item("PiezasBase1")
                tbPiezasPromocion1.Text = DS.Tables("Oferta").Rows(0).Item("PiezasPromocion1")
                tbCantMaxJuegos1.Text = DS.Tables("Oferta").Rows(0).Item("CantidadMaximaDeJuegos1")
                chbMenorPrecioC1.Checked = DS.Tables("Oferta").Rows(0).Item("AplicaAlDeMenorPrecio1")

                tbPiezasBase2.Text = DS.Tables("Oferta").Rows(0).Item("PiezasBase2")
                tbPiezasPromocion2.Text = DS.Tables("Oferta").Rows(0).Item("PiezasPromocion2")
                tbCantMaxJuegos2.Text = DS.Tables("Oferta").Rows(0).Item("CantidadMaximaDeJuegos2")
                chbMenorPrecioC2.Checked = DS.Tables("Oferta").Rows(0).Item("AplicaAlDeMenorPrecio2")
            End If

            ' A value that is not a date, such as an empty database field, falls back to the
            ' current moment. IIf evaluates both branches before choosing.
            dtpFechaInicia.Value = IIf(IsDate(DS.Tables("Oferta").Rows(0).Item("FechaIniciar")),
                                       DS.Tables("Oferta").Rows(0).Item("FechaIniciar"), Now())
            dtpFechaTermina.Value = IIf(IsDate(DS.Tables("Oferta").Rows(0).Item("FechaTerminar")),
                                        DS.Tables("Oferta").Rows(0).Item("FechaTerminar"), Now())
            chbSoloEfectivo.Checked = DS.Tables("Oferta").Rows(0).Item("SoloEfectivo")

        End If
    End Sub

    ''' <summary>
    ''' Adds one row per product, then fills that row's cells by column constant, using the row
    ''' count minus one as the index of the row just added. Both checkbox columns start False, so
    ''' the selection buttons and the save loop always find Booleans.
    ''' </summary>
    Private Sub MoverProductosAPantalla(ByVal DS As DataSet)
        For Each renglon As DataRow In DS.Tables("Productos").Rows
            Dim datos(pro_Columnas) As Object
            dgvOfertas.Rows.Add(datos)
            dgvOfertas.Item(pro_Seleccionado, dgvOfertas.Rows.Count - 1).Value = False
            dgvOfertas.Item(pro_Producto, dgvOfertas.Rows.Count - 1).Value = renglon("Producto").ToString.Trim
            dgvOfertas.Item(pro_Descripcion, dgvOfertas.Rows.Count - 1).Value = renglon("Descripcion").ToString.Trim
            dgvOfertas.Item(pro_CodigoAlterno, dgvOfertas.Rows.Count - 1).Value = renglon("Codigo alterno").
                ToString.Trim
            dgvOfertas.Item(pro_KitArmado, dgvOfertas.Rows.Count - 1).Value = renglon("Kit Armado").ToString.Trim
            dgvOfertas.Item(pro_Procesado, dgvOfertas.Rows.Count - 1).Value = False
        Next
        dgvOfertas.AutoResizeColumns()
    End Sub
End Class

Imports System.Data.OleDb
Imports System.IO
Imports clsAVI7N

Partial Public Class ucArmaKits
    Inherits UserControl

    ''' <summary>
    ''' Servidor and BaseDeDatos are stored as pSVR and pBDD, and every database call in this
    ''' control receives the pair as (pBDD, pSVR), so both must be set before any lookup, photo load
    ''' or stock query runs.
    ''' </summary>
    Public WriteOnly Property Servidor As String
        Set(value As String)
            pSVR = value
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos As String
        Set(value As String)
            pBDD = value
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

    ''' <summary>
    ''' DGyCP is the only readable property; the same DataSet reference is handed to the code
    ''' generator window when it opens.
    ''' </summary>
    Public Property DGyCP As DataSet
        Get
            Return pDGyCP
        End Get
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property

    ''' <summary>
    ''' IdCompraE and IdCompraD together select the record whose photo ObtenerFotografia returns.
    ''' </summary>
    Public WriteOnly Property IdCompraE As Integer
        Set(value As Integer)
            pIdCompraE = value
        End Set
    End Property

    Public WriteOnly Property IdCompraD As Integer
        Set(value As Integer)
            pIdCompraD = value
        End Set
    End Property

    ''' <summary>
    ''' The user name is trimmed before it reaches the code generator, so a value left as Nothing
    ''' would fail at that point.
    ''' </summary>
    Public WriteOnly Property Usuario As String
        Set(value As String)
            pUsuario = value
        End Set
    End Property

    ''' <summary>
    ''' Deleting kit rows, enabling the photo buttons, the foreign currency warning and the
    ''' presentation combo update all run only when pProcesoDeOperacion is 2 or 3.
    ''' </summary>
    Public WriteOnly Property ProcesoDeOperacion As Integer
        Set(value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property

    Public WriteOnly Property Moneda As String
        Set(value As String)
            pMoneda = value
        End Set
    End Property

    Public WriteOnly Property TipoCambio As Decimal
        Set(value As Decimal)
            pTipoCambio = value
        End Set
    End Property

    Public WriteOnly Property FormaDeIngreso As String
        Set(value As String)
            pFormaDeIngreso = value
        End Set
    End Property

    ''' <summary>
    ''' Keeps pMonSel and pTdCSel, the currency and rate that are actually applied, in step with the
    ''' checkbox: the national currency always uses rate 1, while a foreign currency takes its rate
    ''' from the newest history row.
    ''' </summary>
    Private Sub chbMonedaNacional_CheckedChanged(sender As Object, e As EventArgs) Handles chbMonedaNacional.CheckedChanged

        If chbMonedaNacional.Checked Then
            cmbMoneda.Enabled = False
            cmbMoneda.Visible = False
            cmbMoneda.SelectedIndex = -1
            tbMoneda.Visible = True
            ' The national currency is its own reference, so the rate is fixed at 1 and no lookup
            ' is needed.
            pMonSel = pMON
            pTdCSel = 1
            tbMonSel.Text = pMON
        Else
            cmbMoneda.Enabled = True
            cmbMoneda.Visible = True
            ' Selecting the first entry gives SelectedValue a currency to pass to the rate lookup
            ' below.
            If cmbMoneda.Items.Count > 0 Then cmbMoneda.SelectedIndex = 0
            tbMoneda.Visible = False

            If cmbMoneda.Items.Count > 0 Then
                Dim oMantHistoricoMonedas As New clsMantHistoricoMonedas
                Dim oTdCDR As OleDbDataReader = Nothing

                oTdCDR = oMantHistoricoMonedas.TipoDeCambioPorMoneda(pBDD, pSVR, cmbMoneda.SelectedValue)

                ' If the lookup returns no rows, pMonSel and pTdCSel keep whatever they held
                ' before.
                If oTdCDR.HasRows Then
                    oTdCDR.Read()

                    Dim Fecha = oTdCDR("Fecha")
                    Dim Hora = oTdCDR("Hora")
                    Dim VC = CDec(oTdCDR("ValorDeCompra"))
                    Dim VV = CDec(oTdCDR("ValorDeVenta"))
                    Dim VP = CDec(oTdCDR("ValorPromedio"))

                    pMonSel = oTdCDR("Moneda").ToString.Trim

                    ' The flags are checked in order UsarVC, UsarVV, UsarVP, so the first one set
                    ' wins. If none is set, pTdCSel is left unchanged.
                    If CBool(oTdCDR("UsarVC")) Then
                        pTdCSel = CDec(oTdCDR("ValorDeCompra"))
                    ElseIf CBool(oTdCDR("UsarVV")) Then
                        pTdCSel = CDec(oTdCDR("ValorDeVenta"))
                    ElseIf CBool(oTdCDR("UsarVP")) Then
                        pTdCSel = CDec(oTdCDR("ValorPromedio"))
                    End If
                End If
                oTdCDR.Close()

                '-02072022 Msgbox para que se aplique el precio en moneda extranjera de la VENTA.
                If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
                    MsgBox("Verifique el tipo de cambio si su venta sera en moneda extranjera." + vbCrLf + vbCrLf _
                           + "Moneda seleccionada [" + pMonSel.Trim + "]. TipoDeCambio [" + Format(pTdCSel, "###,###,###,##0.00##") + "]", vbExclamation, "VENTA EN MONEDA EXTRANJERA")
                End If

                ' The format shows at least two and at most four decimals, so 20.1 displays as
                ' "20.10" and 1234.56789 as "1,234.5679".
                tbTipoCambio.Text = Format(pTdCSel, "###,###,###,##0.00##")
            Else
                pMonSel = pMON
                pTdCSel = 1
            End If
        End If

    End Sub

    ''' <summary>
    ''' pbFotografia shows the placeholder through Image and the real photo through BackgroundImage.
    ''' Each path here resets to the placeholder first, so a photo from a previous product never
    ''' lingers.
    ''' </summary>
    Private Sub chbMostrarFotografia_CheckedChanged(sender As Object, e As EventArgs)

        pbFotografia.Image = My.Resources.sinimagen
        pbFotografia.BackgroundImage = Nothing

        ' Work happens only when a product code is present. When the box is checked, the stored
        ' photo is loaded; when it is unchecked, the photo buttons are enabled or disabled
        ' instead.
        If tbProducto.Text.Trim > "" Then
            If chbMostrarFotografia.CheckState = CheckState.Checked Then
                Me.Cursor = Cursors.WaitCursor
                ' DoEvents lets the wait cursor paint before the blocking database read starts.
                Application.DoEvents()

                'Mostrar la fotografia del producto
                Dim oReader As OleDbDataReader = Nothing

                oReader = oMantCompras.ObtenerFotografia(pBDD, pSVR, pIdCompraE, pIdCompraD)

                Dim ImagenDB As Byte()

                If oReader.HasRows Then
                    oReader.Read()

                    If Not IsDBNull(oReader("Fotografia")) Then
                        ImagenDB = oReader("Fotografia")
                        ' Image is cleared so the placeholder does not draw over the photo loaded
                        ' as the background.
                        pbFotografia.Image = Nothing
                        pbFotografia.BackgroundImage = oProcGenerales.Bytes2Image(ImagenDB)
                    End If
                End If
                oReader.Close()

                Me.Cursor = Cursors.Default
                Application.DoEvents()
            Else
                '---> 130622 Que el usuario pueda cambiar la imagen de los productos nuevos.
                If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
                    HabilitarBotonesFotografia(True)
                Else
                    HabilitarBotonesFotografia(False)
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Checking the box turns the kit into one that needs no quantities. Column 5 and the quantity
    ''' box are hidden, tbCantidadSP is set to the current row count, the kit calculation is
    ''' disabled and the storage location is cleared and locked. Unchecking reverses this and
    ''' recomputes the totals.
    ''' </summary>
    Private Sub chbRequiereSP_CheckedChanged(sender As Object, e As EventArgs) Handles chbRequiereSP.CheckedChanged
        If chbRequiereSP.Checked Then
            chbRequiereSP.Text = "Si"
            lblMensajeSP.Visible = True
            tbCantidadSP.Text = dgvProductos.Rows.Count
            dgvProductos.Columns(5).Visible = False
            lblCantidadKit.Visible = False
            tbCantidadKit.Visible = False
            btnCalcularTK.Enabled = False
            ' Setting each location combo to -1 leaves it with no selection, so no stale location
            ' remains while the panel is disabled.
            cmbAlmacen.SelectedIndex = -1
            cmbNave.SelectedIndex = -1
            cmbZona.SelectedIndex = -1
            cmbAnaquel.SelectedIndex = -1
            pnlAlmacenaje.Enabled = False
        Else
            chbRequiereSP.Text = "No"
            lblMensajeSP.Visible = False
            dgvProductos.Columns(5).Visible = True
            lblCantidadKit.Visible = True
            tbCantidadKit.Visible = True
            SumarizarValoresProductosKit()
            btnCalcularTK.Enabled = True
            pnlAlmacenaje.Enabled = True
        End If
    End Sub

    Private Sub dgvProductos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductos.CellClick
        ' A ColumnIndex of -1 means the row header was clicked, which never triggers a delete.
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            pRenglon = e.RowIndex

            If dgvProductos.Columns(e.ColumnIndex).Name = "dgvBorrar" Then
                If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
                    ' The row is painted red on yellow only while the confirmation is open; Cancel
                    ' restores the default colors.
                    dgvProductos.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Red
                    dgvProductos.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Yellow

                    If MsgBox("El producto: [" & dgvProductos.Item(3, pRenglon).Value & "] será eliminado del kit. Desea continuar?", vbCritical + vbOKCancel + vbDefaultButton2, "BORRAR PRODUCTO DEL KIT") = MsgBoxResult.Cancel Then
                        dgvProductos.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Empty
                        dgvProductos.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black
                    Else
                        Dim fila As Integer = 0
                        Dim IdKit As Integer = 0
                        Dim IdProd As Integer = 0

                        ' Each id cell that is not numeric stays 0.
                        If IsNumeric(dgvProductos.Item(0, pRenglon).Value) Then
                            fila = CInt(dgvProductos.Item(0, pRenglon).Value)
                        End If

                        If IsNumeric(dgvProductos.Item(1, pRenglon).Value) Then
                            IdKit = CInt(dgvProductos.Item(1, pRenglon).Value)
                        End If

                        If IsNumeric(dgvProductos.Item(2, pRenglon).Value) Then
                            IdProd = CInt(dgvProductos.Item(2, pRenglon).Value)
                        End If

                        ' Only rows that carry both a positive row id and a positive kit id are
                        ' deleted from the database. Rows without ids, such as ones added in this
                        ' session, are only removed from the grid. IdProd is passed along but is
                        ' not checked here.
                        If fila > 0 And IdKit > 0 Then
                            '''''Borrar el registro.
                            BorrarRegistroDeProductos(fila, IdKit, IdProd)
                        End If

                        ' The grid row is removed whether or not a database delete ran, and
                        ' SumarizarValoresProductosKit then recomputes the totals from the rows
                        ' that remain.
                        dgvProductos.Rows.RemoveAt(pRenglon)
                        SumarizarValoresProductosKit()
                    End If
                End If
            End If
        End If

    End Sub

#Region "Botones"
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Call ClickEnBotonAceptar()
    End Sub

    ''' <summary>
    ''' Checks the input before btnAgregarProductoClick does the adding. A product is always
    ''' required; a non-zero quantity is required only when chbRequiereSP is unchecked, which
    ''' matches that checkbox hiding the quantity box. Text that is not numeric counts as 0.
    ''' </summary>
    Private Sub btnAgregarProducto_Click(sender As Object, e As EventArgs) Handles btnAgregarProducto.Click
        Dim ComposProdLargo As Boolean = False
        Dim CantidadKit As Decimal = 0

        ComposProdLargo = chbRequiereSP.Checked

        If IsNumeric(tbCantidadKit.Text) Then
            CantidadKit = CDec(tbCantidadKit.Text)
        End If

        If tbProductoKit.Text.Trim.Length = 0 Then
            MsgBox("Seleccione un producto para integrar al kit.", vbExclamation, "PRODUCTO")
            Exit Sub
        End If

        If ComposProdLargo = False Then
            If CantidadKit = 0 Then
                MsgBox("No ha especificado cantidad de producto.", vbInformation, "CANTIDAD")
                tbCantidadKit.Select()
                tbCantidadKit.Focus()
                Exit Sub
            End If
        End If

        Call btnAgregarProductoClick()
    End Sub

    ''' <summary>
    ''' Copies the kit count from the last calculation into tbCantidad. A blank or non-numeric total
    ''' gives 0, and the format drops trailing decimals, so 12 shows as "12" and 1234.5 as
    ''' "1,234.5".
    ''' </summary>
    Private Sub btnAplicar_Click(sender As Object, e As EventArgs) Handles btnAplicar.Click
        Dim KitCumulables As Decimal = 0

        If IsNumeric(tbTotalKits.Text) Then
            KitCumulables = CDec(tbTotalKits.Text)
        End If

        'Pasar la existencia del kit al producto.
        tbCantidad.Text = Format(KitCumulables, "###,###,###,##0.###")
    End Sub

    ''' <summary>
    ''' One handler serves both clear buttons by matching the sender's Name at run time. Any
    ''' exception from that late-bound access is ignored.
    ''' </summary>
    Private Sub BotonesBorrar_Click(sender As Object, e As EventArgs)
        Try
            Select Case sender.name
                Case "btnBorrarColor"
                    cmbColor.SelectedIndex = -1
                Case "btnBorrarTalla"
                    cmbTalla.SelectedIndex = -1
            End Select
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnBuscarClaveProdSAT_Click(sender As Object, e As EventArgs)
        Dim ClaveSAT As String = Nothing
        Dim Descripcion As String = Nothing

        ' The two textboxes change only when ClaveSAT comes back as something other than Nothing;
        ' otherwise the current key and description stay.
        Call BuscarClaveDeProductoDelSAT(ClaveSAT, Descripcion)

        If Not IsNothing(ClaveSAT) Then
            tbClaveSAT.Text = ClaveSAT
            tbDescripcionSAT.Text = Descripcion
        End If
    End Sub

    Private Sub btnBuscarPS1_Click(sender As Object, e As EventArgs)
        ' The three search buttons share this handler, told apart by Name. A description is
        ' fetched only when the search returned a code.
        Select Case sender.name
            Case "btnBuscarPS1"
                tbProductoS1.Text = BuscarProducto("Descripcion")

                If tbProductoS1.Text.Trim > "" Then
                    tbDescripcionPS1.Text = BuscarNombreDelProducto(tbProductoS1.Text)
                End If

            Case "btnBuscarPS2"
                tbProductoS2.Text = BuscarProducto("Descripcion")

                If tbProductoS2.Text.Trim > "" Then
                    tbDescripcionPS2.Text = BuscarNombreDelProducto(tbProductoS2.Text)
                End If

            Case "btnBuscarPS3"
                tbProductoS3.Text = BuscarProducto("Descripcion")

                If tbProductoS3.Text.Trim > "" Then
                    tbDescripcionPS3.Text = BuscarNombreDelProducto(tbProductoS3.Text)
                End If
        End Select
    End Sub

    Private Sub btnProductoDeKit_Click(sender As Object, e As EventArgs)
        Dim yaestaabierta As Boolean = False

        'Revisar que no este ya abierta la ventana de Generador de códigos.
        Try
            ' Only one code generator window is allowed. If one is already open it is brought to
            ' the front and made visible, and no new one is created.
            For Each ventana As Form In Application.OpenForms().OfType(Of frmGeneradorDeCodigos)
                If ventana.Name = "frmGeneradorDeCodigos" Then
                    yaestaabierta = True
                    ventana.BringToFront()
                    ventana.Visible = True
                    Exit For
                End If
            Next

        Catch ex As Exception

        End Try

        If Not yaestaabierta Then
            Dim oGeneradorDeCodigos As New frmGeneradorDeCodigos

            With oGeneradorDeCodigos
                .UcGeneradorDeCodigos1.Servidor = pSVR
                .UcGeneradorDeCodigos1.BaseDeDatos = pBDD
                .UcGeneradorDeCodigos1.DGyCP = pDGyCP
                .UcGeneradorDeCodigos1.NombreDeUsuario = pUsuario.Trim

                '27062022 Mandar a llamar al Suroutine InicializarControl, para poder asignar al Objeto DGYCP.
                .UcGeneradorDeCodigos1.InicializarControl()

                .StartPosition = FormStartPosition.CenterParent
                .ShowDialog(Me)

                ' Codigo is read after the modal dialog closes. An empty code leaves tbProducto as
                ' it was.
                If Len(.UcGeneradorDeCodigos1.Codigo) > 0 Then
                    tbProducto.Text = .UcGeneradorDeCodigos1.Codigo
                End If
            End With

            ' ShowDialog does not dispose the form when it closes, so it is disposed here once
            ' Codigo has been read.
            oGeneradorDeCodigos.Dispose()
        End If
    End Sub

    Private Sub btnEditarImagen_Click(sender As Object, e As EventArgs)
        Dim oEditarImg As New frmEditarImagenes
        oEditarImg.ShowDialog(Me)

        ' Only an image left in PBNormal when the editor closes replaces the photo and marks
        ' ImagenCargada.
        If Not IsNothing(oEditarImg.PBNormal.Image) Then
            pbFotografia.BackgroundImage = oEditarImg.PBNormal.Image
            pbFotografia.Image = Nothing
            ImagenCargada = True
        End If

        oEditarImg.Dispose()
        oEditarImg = Nothing
    End Sub

    Private Sub btnImagenDeArchivo_Click(sender As Object, e As EventArgs)
        Dim rArchivo = ""
        Dim EstaCargada As Boolean = False

        'Validar si existe la carpeta de imágenes locales.
        Try
            ' Creates the local image folder under the startup path when it is missing. Any
            ' failure is ignored, and the copy further down then fails inside its own Try.
            If Not Directory.Exists(Path.Combine(Application.StartupPath, pRutaDeImagenesWebLocales)) Then
                Directory.CreateDirectory(Path.Combine(Application.StartupPath, pRutaDeImagenesWebLocales))
            End If
        Catch ex As Exception

        End Try

        ' The flag is cleared before the dialog, so a cancelled, failed or oversized load leaves
        ' ImagenCargada False.
        ImagenCargada = False

        With ofd
            .Filter = "Imagenes JPG *.jpg|*.jpg"
            .FilterIndex = 1
            ' The result of ShowDialog is not checked; clearing FileName first makes the
            ' empty-name test below serve as the cancel check.
            .FileName = ""
            .ShowDialog()

            If .FileName.Trim.Length > 0 Then
                rArchivo = .FileName
                Dim rNombreDeArchivo = .SafeFileName
                Dim ArchivoLocal = Path.Combine(Application.StartupPath, pRutaDeImagenesWebLocales)

                ' The local copy is named after the product code, so choosing a new file for the
                ' same product replaces the old copy.
                ArchivoLocal = Path.Combine(ArchivoLocal, tbProducto.Text.Trim + ".jpg")

                If System.IO.File.Exists(ArchivoLocal) Then
                    System.IO.File.Delete(ArchivoLocal)
                End If

                Try
                    System.IO.File.Copy(rArchivo, ArchivoLocal)
                Catch ex As Exception
                    MsgBox("No se pudo copiar la imagen seleccionada." & vbCrLf & ex.Message, vbExclamation, "IMAGEN")
                    Exit Sub
                End Try

                Try
                    ' Bitmap(path) keeps the file locked until it is disposed. Drawing it into a
                    ' new bitmap of the same size lets bm be disposed while the copy stays on
                    ' screen.
                    Dim bm As New Bitmap(ArchivoLocal)
                    Dim bmReducido As New Bitmap(bm.Width, bm.Height)
                    Dim grafico As Graphics = Graphics.FromImage(bmReducido)
                    grafico.DrawImage(bm, 0, 0, bmReducido.Width, bmReducido.Height)

                    pbFotografia.Image = Nothing
                    pbFotografia.BackgroundImage = bmReducido
                    grafico.Dispose()
                    bm.Dispose()

                    'Validar el tamaño del archivo.
                    Dim DetailsOfFile As New System.IO.FileInfo(ArchivoLocal)

                    ' The limit is on bytes on disk, not on pixels. For example, a 102,400-byte
                    ' file is reported as 100 kb, the placeholder comes back and ImagenCargada
                    ' stays False, while a 68,000-byte file passes.
                    If DetailsOfFile.Length > 70000 Then
                        MsgBox("La foto es demasiado grande (Ancho:[" & bmReducido.Width & "]x Alto:[" & bmReducido.Height & "] Tamaño:[" & (DetailsOfFile.Length / 1024) & "]kb) para incluirla en la base de datos. Intente optimizarla (Usando fotos de 140x140 o menos de 70Kb) dando clic en el botón [Editar imagen], modifiquela e intente ingresarla nuevamente.", vbCritical, "FOTOGRAFIA DEMASIADO GRANDE")
                        pbFotografia.Image = My.Resources.sinimagen
                        pbFotografia.BackgroundImage = Nothing

                    Else
                        ImagenCargada = True
                    End If
                Catch ex As Exception

                End Try
            End If
        End With
    End Sub

    Private Sub btnListasYPorcentajes_Click(sender As Object, e As EventArgs)
        Dim oListasYPorcentajes As New frmListasYPorcentajes

        With oListasYPorcentajes
            .Servidor = pSVR
            .BaseDeDatos = pBDD
            .Producto = tbProducto.Text.Trim
            .ProcesoDeOperacion = pProcesoDeOperacion
            .StartPosition = FormStartPosition.CenterScreen
            .WindowState = FormWindowState.Normal
            .ShowDialog(Me)
        End With
    End Sub

    Private Sub btnPresentacion_Click(sender As Object, e As EventArgs)
        ' The presentation combo is refreshed only when pProcesoDeOperacion is 2 or 3; otherwise
        ' the click does nothing.
        If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
            Call ActualizaInformacionDelCombo(sender)
        End If
    End Sub

    Private Sub btnQuitarImagen_Click(sender As Object, e As EventArgs)
        pbFotografia.Image = My.Resources.sinimagen
        pbFotografia.BackgroundImage = Nothing
        ImagenCargada = False
    End Sub

    Private Sub btnTipsDeFotografias_Click(sender As Object, e As EventArgs)
        Dim oTFotografico As New frmTipsDeFotografia

        oTFotografico.ShowDialog(Me)
    End Sub

    Private Sub btnBorraTodo_Click(sender As Object, e As EventArgs) Handles btnBorraTodo.Click
        ' vbDefaultButton2 makes No the default, so pressing Enter does not delete everything.
        If MsgBox("Borrará todos los registros de productos que integran el kit. Desea continuar?", vbCritical + vbDefaultButton2 + vbYesNo, "BORRAR TODO") = vbYes Then
            Call BorrarTodosLosRegistrosDeProductos()
        End If
    End Sub

    ''' <summary>
    ''' Collects the product codes from column 3 of every grid row, fetches their stock in one query
    ''' and lets CalcularKits derive how many whole kits it allows. When no stock rows come back the
    ''' result is 0.
    ''' </summary>
    Private Sub btnCalcularTK_Click(sender As Object, e As EventArgs) Handles btnCalcularTK.Click
        Dim CodigosProd = Nothing
        Dim sStrPTK As OleDbDataReader = Nothing
        Dim ExistenciaTK As New DataSet
        Dim CantidadDeKitsCumulables As Integer = 0

        '--> Armar la consulta para saber la existencia de los productos que integran el kit.

        For Each Renglon As DataGridViewRow In dgvProductos.Rows
            ' Each code is wrapped in single quotes, with any inner quote doubled. For example, A1
            ' and B'2 give "'A1','B''2',".
            CodigosProd = CodigosProd & "'" + dgvProductos.Item(3, Renglon.Index).Value.ToString.Trim.Replace("'", "''") + "',"
        Next

        If CodigosProd Is Nothing Then
            tbTotalKits.Text = Format(CantidadDeKitsCumulables, "###,###,###,##0")
            Exit Sub
        End If

        ' The trailing comma is dropped, so "'A1','B''2'," becomes "'A1','B''2'" for the query.
        CodigosProd = Mid(CodigosProd, 1, CodigosProd.ToString.Trim.Length - 1)

        sStrPTK = oMantKits.ConsultaExistenciaParaKits(pBDD, pSVR, CodigosProd)

        If sStrPTK.HasRows Then
            ' The reader is loaded into a table named Existencias, which is the form CalcularKits
            ' receives.
            ExistenciaTK.Tables.Add("Existencias")
            ExistenciaTK.Tables("Existencias").Load(sStrPTK)

            CantidadDeKitsCumulables = CalcularKits(ExistenciaTK)
        End If
        sStrPTK.Close()

        ' The kit count is an Integer, so it shows with thousands separators and no decimals, for
        ' example "1,250".
        tbTotalKits.Text = Format(CantidadDeKitsCumulables, "###,###,###,##0")
    End Sub

    Private Sub pbComoCalcular_Click(sender As Object, e As EventArgs) Handles pbComoCalcular.Click
        Dim oComoCalcularElCosto = New frmFormulaCosto

        With oComoCalcularElCosto
            .StartPosition = FormStartPosition.CenterScreen
            .WindowState = FormWindowState.Normal
            .ShowDialog()
        End With
    End Sub

#End Region

#Region "Estilo de los controles"
    ''' <summary>
    ''' Highlights the focused box in yellow. SelectAll is called late-bound inside Try, so a sender
    ''' without that method is skipped without error.
    ''' </summary>
    Private Sub CamposAlfanumericos_GotFocus(sender As Object, e As EventArgs) Handles tbCantidadKit.GotFocus, tbProductoKit.GotFocus, tbCantidadSP.GotFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow, False)

        Try
            sender.selectall()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CheckBoxes_GotFocus(sender As Object, e As EventArgs)
        Try
            sender.backcolor = Color.Yellow
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each storage combo reveals its own panel, chosen by the sender's Name, when it gets focus.
    ''' </summary>
    Private Sub CombosAlmacenaje_GotFocus(sender As Object, e As EventArgs)
        Try
            Select Case sender.name
                Case "cmbAlmacen"
                    pnlAlmacen.Visible = True
                Case "cmbNave"
                    pnlNave.Visible = True
                Case "cmbZona"
                    pnlZona.Visible = True
                Case "cmbAnaquel"
                    pnlAnaquel.Visible = True
            End Select
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tbProducto_GotFocus(sender As Object, e As EventArgs)
        oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow, False)
    End Sub

    Private Sub tbCosto_Leave(sender As Object, e As EventArgs)
        ' The box's current text is reformatted in place as currency when focus leaves it.
        oProcGenerales.AplicaFormatoDeMonedaSS6D(sender, sender.text)
    End Sub
#End Region

End Class

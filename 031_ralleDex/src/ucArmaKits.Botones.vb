' Event handlers and write-only settings for a user control that builds product kits. The host
' sets the server, database, warehouse, purchase ids, user, operation mode, currency and entry
' form through the properties, and the handlers read those settings when they query or update
' data. Operation modes 2 and 3 unlock the editing actions: deleting grid rows, enabling photo
' buttons, refreshing combos and the foreign-currency warning. The kit grid dgvProductos is the
' shared centre: column 0 and 1 hold record ids, column 2 the product code and column 4 the
' per-product quantity, and changes to it are followed by SumarizarValoresProductosKit. The photo
' handlers share pbFotografia and the ImagenCargada flag, which is set True only after an image
' has been accepted.
Imports System.IO
Partial Public Class ucArmaKits
    Inherits UserControl

    ''' <summary>
    ''' Write-only, so the host must set it before any handler runs a query; the data calls here
    ''' pass pBDD first and pSVR second.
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
    ''' The only readable setting; btnProductoDeKit_Click forwards this DataSet unchanged to the
    ''' code generator control.
    ''' </summary>
    Public Property DGyCP As DataSet
        Get
            Return pDGyCP
        End Get
        Set(value As DataSet)
            pDGyCP = value
        End Set
    End Property

    ''' <summary>
    ''' Together with IdCompraD, this identifies the record whose photo
    ''' chbMostrarFotografia_CheckedChanged loads.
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

    Public WriteOnly Property Usuario As String
        Set(value As String)
            pUsuario = value
        End Set
    End Property

    ''' <summary>
    ''' Values 2 and 3 unlock the editing paths in this file; any other value leaves those actions
    ''' inert.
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

    ''' <summary>
    ''' The currency handler below works on pMonSel and pTdCSel rather than on this value.
    ''' </summary>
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
    ''' Checked means national currency at rate 1. Unchecked shows the currency combo, selects its
    ''' first entry and looks up that currency's latest rate. If the lookup returns no rows, pMonSel
    ''' and pTdCSel keep whatever values they had before.
    ''' </summary>
    Private Sub chbMonedaNacional_CheckedChanged(sender As Object, e As EventArgs) Handles chbMonedaNacional.CheckedChanged
        If chbMonedaNacional.Checked Then
            cmbMoneda.Enabled = False
            cmbMoneda.Visible = False
            ' Clearing the selection while the combo is hidden means SelectedValue holds no stale
            ' foreign currency.
            cmbMoneda.SelectedIndex = -1
            tbMoneda.Visible = True
            pMonSel = pMON
            ' A rate of 1 leaves amounts unchanged when converting in national currency.
            pTdCSel = 1
            tbMonSel.Text = pMON
        Else
            cmbMoneda.Enabled = True
            cmbMoneda.Visible = True
            ' The first entry is selected here because its SelectedValue is the key passed to the
            ' rate lookup below.
            If cmbMoneda.Items.Count > 0 Then cmbMoneda.SelectedIndex = 0
            tbMoneda.Visible = False
            If cmbMoneda.Items.Count > 0 Then
                Dim oMon As New clsALVIVIO.clsMantHistoricoMonedas
                Dim rgMon As OleDb.OleDbDataReader = Nothing
                'Obtenemos el tipo de cambio mas actualizado (Opcion predeterminada)
                rgMon = oMon.TipoDeCambioPorMoneda(pBDD, pSVR, cmbMoneda.SelectedValue)
                If rgMon.HasRows Then
                    rgMon.Read()
                    Dim fecha As New Object
                    Dim hhmm As New Object
                    Dim vc As New Decimal
                    Dim vv As New Decimal
                    Dim vp As New Decimal
                    fecha = rgMon("Fecha")
                    hhmm = rgMon("Hora")
                    vc = CDec(rgMon("ValorDeCompra"))
                    vv = CDec(rgMon("ValorDeVenta"))
                    vp = CDec(rgMon("ValorPromedio"))
                    pMonSel = rgMon("Moneda").ToString.Trim
                    ' Priority is purchase value, then sale value, then average. For example, if
                    ' UsarVC and UsarVV are both true, ValorDeCompra wins. If no flag is true,
                    ' pTdCSel keeps its previous value.
                    If CBool(rgMon("UsarVC")) Then
                        pTdCSel = CDec(rgMon("ValorDeCompra"))
                    ElseIf CBool(rgMon("UsarVV")) Then
                        pTdCSel = CDec(rgMon("ValorDeVenta"))
                    ElseIf CBool(rgMon("UsarVP")) Then
                        pTdCSel = CDec(rgMon("ValorPromedio"))
                    End If
                End If
                rgMon.Close()
                ' The warning appears only in the editing modes. The format shows two to four
                ' decimals with thousands separators, so 1234.5 shows as "1,234.50" and 17.123 as
                ' "17.123".
                If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
                    MsgBox("Verifique el tipo de cambio si su venta sera en moneda extranjera." + vbCrLf + vbCrLf + _
                           "Moneda seleccionada [" + pMonSel.Trim + "]. TipoDeCambio [" + Format(pTdCSel, "###,###,###,##0.00##") + "]", MsgBoxStyle.Exclamation, _
                           "VENTA EN MONEDA EXTRANJERA")
                End If
                tbTipoCambio.Text = Format(pTdCSel, "###,###,###,##0.00##")
            Else
                pMonSel = pMON
                pTdCSel = 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' The placeholder image is restored first on every toggle. Checking the box with a product
    ''' code entered loads the stored photo for the current purchase ids. Unchecking it instead
    ''' enables the photo buttons only in modes 2 and 3.
    ''' </summary>
    Private Sub chbMostrarFotografia_CheckedChanged(sender As Object, e As EventArgs) Handles chbMostrarFotografia.CheckedChanged
        pbFotografia.Image = My.Resources.sinimagen
        pbFotografia.BackgroundImage = Nothing
        ' A string comparison against "" is true for any non-blank text, so nothing beyond the
        ' reset happens without a product code.
        If tbProducto.Text.Trim > "" Then
            If chbMostrarFotografia.CheckState = CheckState.Checked Then
                Dim rgFotosK As OleDb.OleDbDataReader = Nothing
                ' DoEvents lets the wait cursor paint before the blocking query runs.
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()
                rgFotosK = oMantCompras.ObtenerFotografia(pBDD, pSVR, pIdCompraE, pIdCompraD)
                If rgFotosK.HasRows Then
                    rgFotosK.Read()
                    ' A null photo leaves the placeholder in place. Otherwise the foreground image
                    ' is cleared so the background photo is visible.
                    If Not IsDBNull(rgFotosK("Fotografia")) Then
                        pbFotografia.Image = Nothing
                        pbFotografia.BackgroundImage = oProcGenerales.Bytes2Image(rgFotosK("Fotografia"))
                    End If
                End If
                rgFotosK.Close()
                Me.Cursor = Cursors.Default
                Application.DoEvents()
            Else
                If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
                    HabilitarBotonesFotografia(True)
                Else
                    HabilitarBotonesFotografia(False)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checking the box makes the kit count equal to the grid row count. It also hides the
    ''' per-product quantity column and the kit quantity input, disables the kit calculation, and
    ''' clears and locks the storage location. Unchecking restores all of these and recomputes the
    ''' totals.
    ''' </summary>
    Private Sub chbRequiereSP_CheckedChanged(sender As Object, e As EventArgs) Handles chbRequiereSP.CheckedChanged
        Dim cantidadSP As Integer

        If chbRequiereSP.Checked Then
            chbRequiereSP.Text = "Si"
            lblMensajeSP.Visible = True
            'Obtenemos la cantidad de productos que integran el kit
            cantidadSP = dgvProductos.Rows.Count
            tbCantidadSP.Text = cantidadSP
            dgvProductos.Columns.Item(4).Visible = False
            lblCantidadKit.Visible = False
            tbCantidadKit.Visible = False
            btnCalcularTK.Enabled = False
            'Borramos los datos de almacenaje
            cmbAlmacen.SelectedIndex = -1
            cmbNave.SelectedIndex = -1
            cmbZona.SelectedIndex = -1
            cmbAnaquel.SelectedIndex = -1
            pnlAlmacenaje.Enabled = False
        Else
            chbRequiereSP.Text = "No"
            lblMensajeSP.Visible = False
            dgvProductos.Columns.Item(4).Visible = True
            lblCantidadKit.Visible = True
            tbCantidadKit.Visible = True
            SumarizarValoresProductosKit()
            btnCalcularTK.Enabled = True
            pnlAlmacenaje.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' pRenglon is updated on any cell click, including a header click, where RowIndex is -1.
    ''' Deletion additionally requires a real row and the "dgvBorrar" column.
    ''' </summary>
    Private Sub dgvProductos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductos.CellClick
        If e.ColumnIndex >= 0 Then
            pRenglon = e.RowIndex
            If dgvProductos.Columns.Item(e.ColumnIndex).Name = "dgvBorrar" AndAlso e.RowIndex >= 0 Then
                If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
                    With dgvProductos.Rows.Item(e.RowIndex)
                        ' The row is painted red on yellow while the confirmation is open.
                        ' Cancelling restores its colours and keeps the row.
                        .DefaultCellStyle.BackColor = Color.Red
                        .DefaultCellStyle.ForeColor = Color.Yellow
                        If MsgBox("El producto: [" & dgvProductos.Item(2, pRenglon).Value & "] será eliminado del kit. Desea continuar?",
                               MsgBoxStyle.Critical + MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2, "BORRAR PRODUCTO DEL KIT") = MsgBoxResult.Cancel Then
                            dgvProductos.Rows.Item(e.RowIndex).DefaultCellStyle.BackColor = Color.Empty
                            dgvProductos.Rows.Item(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black
                            Exit Sub
                        Else
                            Dim idCompraE As Integer = 0
                            Dim idCompraD As Integer = 0
                            If IsNumeric(dgvProductos.Item(0, pRenglon).Value) Then idCompraE = CInt(dgvProductos.Item(0, pRenglon).Value)
                            If IsNumeric(dgvProductos.Item(1, pRenglon).Value) Then idCompraD = CInt(dgvProductos.Item(1, pRenglon).Value)
                            ' Both ids must be positive numbers to delete the stored record. A row
                            ' with an empty or non-numeric id column, such as one not yet saved,
                            ' is only removed from the grid.
                            If idCompraE > 0 And idCompraD > 0 Then
                                Call BorrarRegistroDeProductos(dgvProductos.Item(0, pRenglon).Value, dgvProductos.Item(1, pRenglon).Value)
                            End If
                            dgvProductos.Rows.RemoveAt(pRenglon)
                            ' The totals are recomputed after the removal so they exclude the
                            ' deleted row.
                            Call SumarizarValoresProductosKit()
                        End If
                    End With
                End If
            End If
        End If
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        ClickEnBotonAceptar()
    End Sub

    ''' <summary>
    ''' A product code is always required. A non-zero quantity is required only when chbRequiereSP
    ''' is unchecked, and non-numeric text counts as 0, so "abc" triggers the quantity message.
    ''' </summary>
    Private Sub btnAgregarProducto_Click(sender As Object, e As EventArgs) Handles btnAgregarProducto.Click
        Dim _SinPS As Boolean = False
        Dim CantidadKit As New Decimal
        CantidadKit = 0

        _SinPS = chbRequiereSP.Checked
        If IsNumeric(tbCantidadKit.Text) Then CantidadKit = CDec(tbCantidadKit.Text)

        If tbProductoKit.Text.Trim.Length = 0 Then
            MsgBox("Seleccione un producto para integrar al kit.", MsgBoxStyle.Exclamation, "PRODUCTO")
        ElseIf Not _SinPS AndAlso CantidadKit = 0 Then
            MsgBox("No ha especificado cantidad de producto.", MsgBoxStyle.Information, "CANTIDAD")
            tbCantidadKit.Select()
            tbCantidadKit.Focus()
        Else
            btnAgregarProductoClick()
        End If
    End Sub

    ''' <summary>
    ''' Copies the calculated kit total into the quantity box with up to three decimals. Non-numeric
    ''' text yields "0".
    ''' </summary>
    Private Sub btnAplicar_Click(sender As Object, e As EventArgs) Handles btnAplicar.Click
        Dim cantidadKits As New Decimal
        cantidadKits = 0
        If IsNumeric(tbTotalKits.Text) Then cantidadKits = CDec(tbTotalKits.Text)
        tbCantidad.Text = Format(cantidadKits, "###,###,###,##0.###")
    End Sub

    ''' <summary>
    ''' Dispatches on the late-bound control name. Any failure is swallowed, so an unexpected sender
    ''' does nothing.
    ''' </summary>
    Private Sub BotonesBorrar_Click(sender As Object, e As EventArgs) Handles btnBorrarColor.Click,
                                                                              btnBorrarTalla.Click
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

    ''' <summary>
    ''' The search fills both variables through its arguments. If the key is still Nothing after the
    ''' call, the text boxes keep their previous values.
    ''' </summary>
    Private Sub btnBuscarClaveProdSAT_Click(sender As Object, e As EventArgs) Handles btnBuscarClaveProdSAT.Click

        Dim _ClaveSeleccionada As String = Nothing
        Dim _DescProductoSAT As String = Nothing
        Call BuscarClaveDeProductoDelSAT(_ClaveSeleccionada, _DescProductoSAT)
        If Not IsNothing(_ClaveSeleccionada) Then
            tbClaveSAT.Text = _ClaveSeleccionada
            tbDescripcionSAT.Text = _DescProductoSAT
        End If

    End Sub

    ''' <summary>
    ''' The three search buttons share one handler. BuscarProducto's return value becomes the code
    ''' in the matching box, and the description is looked up only when that code is non-blank.
    ''' </summary>
    Private Sub btnBuscarPS1_Click(sender As Object, e As EventArgs) Handles btnBuscarPS1.Click, _
                                                                             btnBuscarPS2.Click, _
                                                                             btnBuscarPS3.Click
        Dim prodId As Integer = 0
        Dim idCodigoSel As Integer = 0

        Select Case sender.name
            Case "btnBuscarPS1"
                tbProductoS1.Text = BuscarProducto(prodId, idCodigoSel, "Descripcion")
                If tbProductoS1.Text.Trim > "" Then
                    tbDescripcionPS1.Text = BuscarNombreDelProducto(tbProductoS1.Text)
                End If
            Case "btnBuscarPS2"
                tbProductoS2.Text = BuscarProducto(prodId, idCodigoSel, "Descripcion")
                If tbProductoS2.Text.Trim > "" Then
                    tbDescripcionPS2.Text = BuscarNombreDelProducto(tbProductoS2.Text)
                End If
            Case "btnBuscarPS3"
                tbProductoS3.Text = BuscarProducto(prodId, idCodigoSel, "Descripcion")
                If tbProductoS3.Text.Trim > "" Then
                    tbDescripcionPS3.Text = BuscarNombreDelProducto(tbProductoS3.Text)
                End If
        End Select
    End Sub


    Private Sub btnProductoDeKit_Click(sender As Object, e As EventArgs) Handles btnProductoDeKit.Click
        Dim abierto As Boolean = False

        Try
            ' An already open generator form is brought forward and reused. Its code is not read
            ' back, because that path never shows the dialog here.
            For Each _form As Form In Application.OpenForms.OfType(Of frmGeneradorDeCodigos)()
                If _form.Name = "frmGeneradorDeCodigos" Then
                    abierto = True
                    _form.BringToFront()
                    _form.Visible = True
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try

        If Not abierto Then
            Dim frmGC = New frmGeneradorDeCodigos
            With frmGC
                .UcGeneradorDeCodigos1.Servidor = pSVR
                .UcGeneradorDeCodigos1.BaseDeDatos = pBDD
                .UcGeneradorDeCodigos1.DGyCP = pDGyCP
                .UcGeneradorDeCodigos1.NombreDeUsuario = pUsuario.Trim
                ' Initialization runs after the connection, dataset and user are assigned, so it
                ' can use them.
                .UcGeneradorDeCodigos1.InicializarControl()
                .StartPosition = FormStartPosition.CenterParent
                .ShowDialog(Me)
                ' An empty code, for example after cancelling, leaves tbProducto unchanged.
                If Len(.UcGeneradorDeCodigos1.Codigo) > 0 Then
                    tbProducto.Text = .UcGeneradorDeCodigos1.Codigo
                End If
            End With
            frmGC.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' The edited image is taken only if the editor's PBNormal holds one. Only then is the image
    ''' marked as loaded.
    ''' </summary>
    Private Sub btnEditarImagen_Click(sender As Object, e As EventArgs) Handles btnEditarImagen.Click
        Dim fEI As New frmEditarImagenes

        fEI.ShowDialog(Me)
        If Not IsNothing(fEI.PBNormal.Image) Then
            pbFotografia.BackgroundImage = fEI.PBNormal.Image
            pbFotografia.Image = Nothing
            ImagenCargada = True
        End If
        fEI.Dispose()
        fEI = Nothing
    End Sub

    ''' <summary>
    ''' Copies a chosen JPG into the local images folder under the product code's name and shows a
    ''' redrawn copy. Files over 70000 bytes are rejected.
    ''' </summary>
    Private Sub btnImagenDeArchivo_Click(sender As Object, e As EventArgs) Handles btnImagenDeArchivo.Click
        Dim rutaDeArchivoOriginal As String = ""
        Dim nombreImagen As String
        Dim rutaArchivoDeImagen As String

        Try
            ' A failure to create the folder is ignored here; the later copy then fails with its
            ' message.
            If Not Directory.Exists(Path.Combine(Application.StartupPath, pRutaDeImagenesWebLocales)) Then
                Directory.CreateDirectory(Path.Combine(Application.StartupPath, pRutaDeImagenesWebLocales))
            End If
        Catch ex As Exception

        End Try

        ' Reset before the dialog, so a cancelled, failed or rejected load leaves the flag False.
        ImagenCargada = False

        With Me.ofd
            .Filter = "Imagenes JPG *.jpg|*.jpg"
            .FilterIndex = 1
            .FileName = ""
            .ShowDialog()
            ' FileName was blanked before showing the dialog, so it stays empty when the dialog is
            ' cancelled.
            If .FileName.Trim.Length > 0 Then

                rutaDeArchivoOriginal = .FileName
                nombreImagen = .SafeFileName

                rutaArchivoDeImagen = Path.Combine(Application.StartupPath, pRutaDeImagenesWebLocales)
                rutaArchivoDeImagen = Path.Combine(rutaArchivoDeImagen, tbProducto.Text.Trim + ".jpg")
                ' The existing file is deleted first because File.Copy without the overwrite
                ' argument fails when the target exists.
                If File.Exists(rutaArchivoDeImagen) Then File.Delete(rutaArchivoDeImagen)
                Try
                    File.Copy(rutaDeArchivoOriginal, rutaArchivoDeImagen)
                Catch ex As Exception
                    MsgBox("No se pudo copiar la imagen seleccionada." & vbCrLf & ex.Message, vbExclamation, "IMAGEN")
                    Exit Sub
                End Try

                Dim bmap As Bitmap = Nothing
                Dim bmapResize As Bitmap = Nothing
                Dim g As Graphics = Nothing
                Try
                    bmap = New Bitmap(rutaArchivoDeImagen)
                    ' Drawing onto a new bitmap of the same size lets the file-based bitmap be
                    ' disposed. That releases its hold on the copied file while the control keeps
                    ' the copy.
                    bmapResize = New Bitmap(bmap.Width, bmap.Height)
                    g = Graphics.FromImage(bmapResize)
                    g.DrawImage(bmap, 0, 0, bmapResize.Width, bmapResize.Height)
                    pbFotografia.Image = Nothing
                    pbFotografia.BackgroundImage = bmapResize
                    g.Dispose()
                    bmap.Dispose()
                    Dim fo As New FileInfo(rutaArchivoDeImagen)
                    ' The check uses the copied file's byte size. For example, a 90000-byte file
                    ' is reported as 87.890625 kb, the placeholder returns and ImagenCargada stays
                    ' False.
                    If fo.Length > 70000 Then

                        MsgBox("La foto es demasiado grande (Ancho:[" & bmapResize.Width & "]x Alto:[" & bmapResize.Height & "]" & _
                               " Tamaño:[" & fo.Length / 1024 & "]kb) para incluirla en la base de datos. Intente optimizarla " & _
                               "(Usando fotos de 140x140 o menos de 70Kb) dando clic en el botón [Editar imagen], modifiquela e " & _
                               "intente ingresarla nuevamente.", MsgBoxStyle.Critical, "FOTOGRAFIA DEMASIADO GRANDE")
                        pbFotografia.Image = My.Resources.sinimagen
                        pbFotografia.BackgroundImage = Nothing
                        Exit Sub
                    Else
                        ImagenCargada = True
                    End If

                Catch ex As Exception
                    Exit Sub
                End Try
            End If
        End With
    End Sub


    ''' <summary>
    ''' Opens the price lists dialog modally for the current product code and mode, then disposes
    ''' it.
    ''' </summary>
    Private Sub btnListasYPorcentajes_Click(sender As Object, e As EventArgs) Handles btnListasYPorcentajes.Click
        Dim oListasYPorcentajes = New frmListasYPorcentajes
        With oListasYPorcentajes
            .Servidor = pSVR
            .BaseDeDatos = pBDD
            .Producto = tbProducto.Text.Trim
            .ProcesoDeOperacion = pProcesoDeOperacion
            .StartPosition = FormStartPosition.CenterScreen
            .WindowState = FormWindowState.Normal
            .ShowDialog(Me)
        End With
        oListasYPorcentajes.Dispose()
    End Sub

    ''' <summary>
    ''' One handler serves all seven catalog buttons. The sender tells ActualizaInformacionDelCombo
    ''' which combo to refresh, and only modes 2 and 3 proceed.
    ''' </summary>
    Private Sub btnPresentacion_Click(sender As Object, e As EventArgs) Handles btnPresentacion.Click, btnTalla.Click, btnMedida.Click, btnMarca.Click, btnFamilia.Click, btnDepartamento.Click, btnColor.Click
        If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
            Call ActualizaInformacionDelCombo(sender)
        End If
    End Sub

    Private Sub btnQuitarImagen_Click(sender As Object, e As EventArgs) Handles btnQuitarImagen.Click
        pbFotografia.Image = My.Resources.sinimagen
        pbFotografia.BackgroundImage = Nothing
        ImagenCargada = False
    End Sub

    Private Sub btnTipsDeFotografias_Click(sender As Object, e As EventArgs) Handles btnTipsDeFotografias.Click
        Dim frmTip As New frmTipsDeFotografia

        frmTip.ShowDialog(Me)
        frmTip.Dispose()
    End Sub

    ''' <summary>
    ''' Both the product id and the second id must come back positive before the product is read.
    ''' The loaded row is kept in dsProducto, and its code and description fill the kit entry boxes.
    ''' </summary>
    Private Sub btnProductoKit_Click(sender As Object, e As EventArgs) Handles btnSubProductoKit.Click
        Dim _ProdId As Integer = 0
        Dim _Renglon As Integer = 0

        Call BuscarProducto(_ProdId, _Renglon, "Descripcion")
        If _ProdId > 0 And _Renglon > 0 Then
            Dim rgProducto As OleDb.OleDbDataReader = Nothing
            rgProducto = oMantProductos.ConsultaDatosProducto(pBDD, pSVR, _ProdId, _Renglon)
            If rgProducto.HasRows Then
                dsProducto = New DataSet
                dsProducto.Tables.Add("Producto")
                dsProducto.Tables("Producto").Load(rgProducto)
                tbProductoKit.Text = dsProducto.Tables("Producto").Rows(0).Item("Producto").ToString.Trim
                tbDescripcionKit.Text = dsProducto.Tables("Producto").Rows(0).Item("Descripcion").ToString.Trim
                ' With chbRequiereSP checked, each product counts once: quantity is fixed at
                ' "1.000", read-only and skipped by Tab. Otherwise it starts at "0.000" and
                ' receives focus for entry.
                If chbRequiereSP.Checked Then
                    tbCantidadKit.Text = "1.000"
                    tbCantidadKit.Refresh()
                    tbCantidadKit.ReadOnly = True
                    tbCantidadKit.TabStop = False
                    btnAgregarProducto.Select()
                    btnAgregarProducto.Focus()
                Else
                    tbCantidadKit.Text = "0.000"
                    tbCantidadKit.ReadOnly = False
                    tbCantidadKit.TabStop = True
                    tbCantidadKit.Select()
                    tbCantidadKit.Focus()
                End If
            End If
            rgProducto.Close()
        End If
    End Sub

    Private Sub btnBorraTodo_Click(sender As Object, e As EventArgs) Handles btnBorraTodo.Click
        If MsgBox("Borrará todos los registros de productos que integran el kit. Desea continuar?",
                   MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Exclamation, "BORRAR TODO") = vbYes Then
            Call BorrarTodosLosRegistrosDeProductos()
        End If
    End Sub

    ''' <summary>
    ''' Builds a quoted, comma-separated list of grid product codes, doubling embedded single
    ''' quotes. For example, codes A1 and O'K become 'A1','O''K' once the trailing comma is cut.
    ''' </summary>
    Private Sub btnCalcularTK_Click(sender As Object, e As EventArgs) Handles btnCalcularTK.Click
        Dim _RangoProductos As Object = Nothing
        Dim _RgExistencias As OleDb.OleDbDataReader = Nothing
        Dim _DsExistencias As New DataSet
        Dim _TotalKits As Integer = 0

        For Each row As DataGridViewRow In dgvProductos.Rows
            _RangoProductos = _RangoProductos & "'" & dgvProductos.Item(2, row.Index).Value.ToString.Trim.Replace("'", "''") & "',"
        Next

        ' An empty grid leaves the list as Nothing, so the total shows 0 without querying.
        If IsNothing(_RangoProductos) Then
            tbTotalKits.Text = Format(_TotalKits, "###,###,###,##0")
            Exit Sub
        End If

        _RangoProductos = Mid(_RangoProductos, 1, _RangoProductos.ToString.Trim.Length - 1)
        _RgExistencias = oMantKits.ConsultaExistenciaParaKits(pBDD, pSVR, _RangoProductos)
        If _RgExistencias.HasRows Then
            _DsExistencias.Tables.Add("Existencias")
            _DsExistencias.Tables("Existencias").Load(_RgExistencias)

            ' The kit count comes from CalcularKits over the returned stock rows. If no rows come
            ' back, the total stays 0.
            _TotalKits = CalcularKits(_DsExistencias)

        End If
        _RgExistencias.Close()
        tbTotalKits.Text = Format(_TotalKits, "###,###,###,##0")

    End Sub

    ''' <summary>
    ''' Shows the cost formula help dialog modally.
    ''' </summary>
    Private Sub pbComoCalcular_Click(sender As Object, e As EventArgs) Handles pbComoCalcular.Click
        Dim fSCC = New frmFormulaCosto
        With fSCC
            .StartPosition = FormStartPosition.CenterScreen
            .WindowState = FormWindowState.Normal
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' Highlights the focused field and selects its text. The late-bound SelectAll is wrapped so a
    ''' sender without it is ignored.
    ''' </summary>
    Private Sub CamposAlfanumericos_GotFocus(sender As Object, e As EventArgs) Handles tbClaveSAT.GotFocus, tbContenido.GotFocus, tbDescripcion.GotFocus, tbProductoS1.GotFocus, tbProductoS2.GotFocus, tbProductoS3.GotFocus, tbModelo.GotFocus, tbCodigoAlterno.GotFocus, tbCantidadKit.GotFocus, tbProductoKit.GotFocus, tbCantidadSP.GotFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow)
        Try
            sender.selectall
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CheckBoxes_GotFocus(sender As Object, e As EventArgs) Handles chbMostrarFotografia.GotFocus
        Try
            sender.backcolor = Color.Yellow
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows the panel matching the storage combo that gained focus. Other names fall through
    ''' silently.
    ''' </summary>
    Private Sub CombosAlmacenaje_GotFocus(sender As Object, e As EventArgs) Handles cmbAlmacen.GotFocus, cmbAnaquel.GotFocus, cmbNave.GotFocus, cmbZona.GotFocus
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

    Private Sub tbProducto_GotFocus(sender As Object, e As EventArgs) Handles tbProducto.GotFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow)
    End Sub

    ''' <summary>
    ''' Reformats the cost text when focus leaves, passing the control and its current text.
    ''' </summary>
    Private Sub tbCosto_Leave(sender As Object, e As EventArgs) Handles tbCosto.Leave
        oProcGenerales.AplicaFormatoDeMonedaSS6D(sender, sender.text)
    End Sub

End Class

Imports clsArchivosXML.ImportarExportar

Imports clsGARLERA7NL

Imports garveVex.clsDataGridViewCellStyle

Imports clsArchivosXML
Imports System.Data.OleDb
Imports System.Drawing.Imaging
Imports System.IO
Imports clsVideoTutorial.clsVideoTutorial

Partial Public Class ucProducto
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Every toggle first resets the picture box to the placeholder. After that, nothing more
    ''' happens unless the product code has visible text, since `Trim &gt; ""` is only true for a
    ''' non-blank string. The control keeps two slots apart: Image holds the placeholder and
    ''' BackgroundImage holds a real photo. Exactly one of them is set at any time.
    ''' </summary>
    Private Sub chbMostrarFotografia_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chbMostrarFotografia.CheckedChanged

        pbFotografia.Image = My.Resources.sinimagen
        pbFotografia.BackgroundImage = Nothing

        If tbProducto.Text.Trim > "" Then
            If chbMostrarFotografia.CheckState = CheckState.Checked Then

                Me.Cursor = Cursors.WaitCursor
                ' DoEvents lets the wait cursor paint before the database call blocks the UI
                ' thread.
                Application.DoEvents()

                Dim rsFotografia As OleDbDataReader = Nothing

                ' The photo is fetched by the purchase header and detail ids (pIdCompraE,
                ' pIdCompraD), not by the product code typed in tbProducto.
                rsFotografia = oMantCompras.ObtenerFotografia(pBDD, pSRV, pIdCompraE, pIdCompraD)

                ' Only the first row is read. With no rows, or a DBNull photo column, the
                ' placeholder set above stays visible.
                If rsFotografia.HasRows Then
                    rsFotografia.Read()

                    If Not IsDBNull(rsFotografia("Fotografia")) Then
                        ' Image is cleared so the placeholder does not draw on top of the photo
                        ' placed in BackgroundImage.
                        pbFotografia.Image = Nothing

                        pbFotografia.BackgroundImage = oProcGenerales.Bytes2Image(rsFotografia("Fotografia"))
                    End If

                End If

                rsFotografia.Close()

                Me.Cursor = Cursors.Default
                Application.DoEvents()

            Else

                ' The photo buttons' enabled state is only changed when the box is unchecked. They
                ' are enabled only while pProcesoDeOperacion is 2 or 3.
                If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
                    HabilitarBotonesFotografia(True)
                Else
                    HabilitarBotonesFotografia(False)
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' The caption mirrors the state as "Si" or "No".
    ''' </summary>
    Private Sub chbProductoPP_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chbProductoPP.CheckedChanged

        If chbProductoPP.CheckState = CheckState.Checked Then
            chbProductoPP.Text = "Si"
        Else
            chbProductoPP.Text = "No"
        End If

        ' While Cargando is set, the control is filling itself with stored data, so the change is
        ' not counted as a user edit.
        If Not Cargando Then
            pDatosModificados = True
        End If

    End Sub

    ''' <summary>
    ''' This handler updates only the caption and leaves pDatosModificados untouched.
    ''' </summary>
    Private Sub chbPSP_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chbProductoSP.CheckedChanged

        If chbProductoSP.Checked Then
            chbProductoSP.Text = "Si"
        Else
            chbProductoSP.Text = "No"
        End If

    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click

        ClickEnBotonAceptar()

    End Sub

    Private Sub btnAgregarProducto_Click(sender As System.Object, e As System.EventArgs) Handles btnAgregarProducto.Click

    End Sub

    ''' <summary>
    ''' One handler serves both clear buttons and picks the combo by the sender's Name. Setting
    ''' SelectedIndex to -1 leaves the combo with no selection. Any exception is swallowed.
    ''' </summary>
    Private Sub BotonesBorrar_Click(sender As System.Object, e As System.EventArgs) Handles btnBorrarColor.Click, btnBorrarTalla.Click

        Try

            ' `sender.name` is resolved by late binding at run time, which needs Option Strict
            ' Off.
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
    ''' Both variables start as Nothing. The text boxes are overwritten only when the search leaves
    ''' a code in pcveProducto, so a search that returns no code keeps the current key and
    ''' description.
    ''' </summary>
    Private Sub btnBuscarClaveProdSAT_Click(sender As Object, e As System.EventArgs) Handles btnBuscarClaveProdSAT.Click

        Dim pcveProducto As String = Nothing
        Dim pdecripcionProducto As String = Nothing

        BuscarClaveDeProductoDelSAT(pcveProducto, pdecripcionProducto)


        If Not IsNothing(pcveProducto) Then
            tbClaveSAT.Text = pcveProducto
            tbDescripcionSAT.Text = pdecripcionProducto
        End If

    End Sub

    ''' <summary>
    ''' Three buttons share this handler, and each fills one of the three substitute product slots.
    ''' The description is looked up only when a non-blank code comes back; otherwise the old
    ''' description is left as it was.
    ''' </summary>
    Private Sub btnBuscarPS1_Click(sender As System.Object, e As System.EventArgs) Handles btnBuscarPS1.Click, btnBuscarPS2.Click, btnBuscarPS3.Click

        Select Case sender.name

            Case "btnBuscarPS1"

                tbProductoS1.Text = BuscarProducto()

                If tbProductoS1.Text.Trim > "" Then
                    tbDescripcionPS1.Text = BuscarNombreDelProducto(tbProductoS1.Text)
                End If

            Case "btnBuscarPS2"

                tbProductoS2.Text = BuscarProducto()

                If tbProductoS2.Text.Trim > "" Then
                    tbDescripcionPS2.Text = BuscarNombreDelProducto(tbProductoS2.Text)
                End If

            Case "btnBuscarPS3"

                tbProductoS3.Text = BuscarProducto()

                If tbProductoS3.Text.Trim > "" Then
                    tbDescripcionPS3.Text = BuscarNombreDelProducto(tbProductoS3.Text)
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Reuses an already open code generator window instead of creating a second one. Only when
    ''' none is open does it build a new modal one and copy the new code back into tbProducto.
    ''' </summary>
    Private Sub btnCodigo_Click(sender As System.Object, e As System.EventArgs) Handles btnProducto.Click

        Dim encontrada As Boolean = False

        Try
            'Si la forma no es MDI la buscamos en el ámbito del control de usuario dentro del formulario:

            For Each frm As frmGeneradorDeCodigos In Application.OpenForms.OfType(Of frmGeneradorDeCodigos)()

                ' On this path the existing window is only brought forward; no code is read back
                ' from it.
                If frm.Name = "frmGeneradorDeCodigos" Then
                    encontrada = True
                    frm.BringToFront()
                    frm.Visible = True
                    Exit For
                End If

            Next


        Catch ex As Exception

        End Try

        If Not encontrada Then


            Dim fGen As New frmGeneradorDeCodigos

            With fGen

                ' Server, database, DGyCP and user name must all be set before InicializarControl
                ' runs, because that call is what prepares the embedded control.
                .UcGeneradorDeCodigos1.Servidor = pSRV
                .UcGeneradorDeCodigos1.BaseDeDatos = pBDD
                .UcGeneradorDeCodigos1.DGyCP = pDGyCP
                .UcGeneradorDeCodigos1.NombreDeUsuario = pNombreDeUsuario.Trim
                .UcGeneradorDeCodigos1.InicializarControl()
                .StartPosition = FormStartPosition.CenterParent

                .ShowDialog(Me)

                ' Len of Nothing is 0 in VB, so both a null code and an empty code leave
                ' tbProducto unchanged.
                If Len(.UcGeneradorDeCodigos1.Codigo) > 0 Then
                    tbProducto.Text = .UcGeneradorDeCodigos1.Codigo
                End If

            End With

            ' Forms shown with ShowDialog are not disposed when they close, so the window is
            ' disposed explicitly once the code has been read.
            fGen.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' Opens the image editor modally and adopts its PBNormal picture as the photo. ImagenCargada
    ''' is the flag that btnImagenDeArchivo, btnEditarImagen and btnQuitarImagen keep in step with
    ''' what the picture box shows.
    ''' </summary>
    Private Sub btnEditarImagen_Click(sender As System.Object, e As System.EventArgs) Handles btnEditarImagen.Click

        Dim fEditarImagen As New frmEditarImagenes

        fEditarImagen.ShowDialog(Me)

        If Not IsNothing(fEditarImagen.PBNormal.Image) Then
            pbFotografia.BackgroundImage = fEditarImagen.PBNormal.Image
            pbFotografia.Image = Nothing

            ImagenCargada = True

        End If

        fEditarImagen.Dispose()
        fEditarImagen = Nothing

    End Sub

    Private Sub btnGraficas_Click(sender As System.Object, e As System.EventArgs) Handles btnGraficas.Click

    End Sub

    ''' <summary>
    ''' Copies a chosen JPG into a local folder under the startup path, named after the product
    ''' code, and shows it. The photo is marked as loaded only if the copy is at most 70000 bytes.
    ''' </summary>
    Private Sub btnImagenDeArchivo_Click(sender As System.Object, e As System.EventArgs) Handles btnImagenDeArchivo.Click
        Dim vNombreDeArchivo As String = ""

        Try
            If Not Directory.Exists(Path.Combine(Application.StartupPath, pRutaDeImagenesWebLocales)) Then
                Directory.CreateDirectory(Path.Combine(Application.StartupPath, pRutaDeImagenesWebLocales))
            End If
        Catch ex As Exception
        End Try

        ' The flag is cleared before anything else, so every early exit and failure path leaves it
        ' False.
        ImagenCargada = False

        With ofd
            .Filter = "Imagenes JPG *.jpg|*.jpg"
            .FilterIndex = 1
            .FileName = ""
            .ShowDialog()

            ' FileName was emptied before the dialog opened, so cancelling leaves it empty and
            ' nothing happens.
            If .FileName.Trim.Length > 0 Then

                vNombreDeArchivo = .FileName      'Nombre del archivo con su ruta original para copiarlo a nuestro xml.

                Dim vNombreDeArchivoSinRuta = .SafeFileName   'Solo el nombre del archivo para copiarlo a otra ruta con otro nombre.

                Dim desc As String = Path.Combine(Application.StartupPath, pRutaDeImagenesWebLocales)            'Ruta de guardado de imagen sin el nombre.

                ' Example: a product code of " A100 " is trimmed, giving A100.jpg inside the local
                ' images folder.
                desc = Path.Combine(desc, tbProducto.Text.Trim + ".jpg")           'Agregamos el producto.

                ' File.Copy without the overwrite argument throws when the target exists, so any
                ' previous image for this product is removed first.
                If File.Exists(desc) Then
                    File.Delete(desc)       'Borramos el archivo existente.
                End If

                ' A failed copy is swallowed. Opening the missing file in the next block then
                ' throws and ends the method with ImagenCargada still False.
                Try
                    File.Copy(vNombreDeArchivo, desc)
                Catch ex As Exception
                End Try

                Try
                    '--------------------------------------------
                    'En esta sección se genera un archivo pequeño para el despliegue apropiado de la fotografía y además de es de menos peso.
                    Dim source As New Bitmap(desc)

                    ' Drawing the file bitmap onto a new bitmap of the same size gives an image
                    ' that does not depend on the file. Disposing the source afterwards releases
                    ' GDI+'s lock on it, so the file can later be deleted or replaced.
                    Dim destination As New Bitmap(source.Width, source.Height)

                    Dim grp As Graphics = Graphics.FromImage(destination)

                    grp.DrawImage(source, 0, 0, destination.Width, destination.Height)

                    pbFotografia.Image = Nothing
                    pbFotografia.BackgroundImage = destination

                    grp.Dispose()
                    source.Dispose()

                    ' The size check uses the copied file on disk, not the decoded bitmap.
                    ' Example: an 81920-byte file is reported as 80 kb and rejected, while exactly
                    ' 70000 bytes passes because the test is strictly greater.
                    Dim info As New System.IO.FileInfo(desc)

                    'Mostramos el peso de la imagen obtenida para una posible reducción subsecuente si es demasiado grande.

                    If info.Length > 70000 Then
                        ' After the warning, the placeholder replaces the rejected photo and the
                        ' flag stays False.
                        MsgBox("La foto es demasiado grande (Ancho:[" & destination.Width & "]x Alto:[" & destination.Height & "] Tamaño:[" & (info.Length / 1024) & "]kb) para incluirla en la base de datos. Intente optimizarla (Usando fotos de 140x140 o menos de 70Kb) dando clic en el botón [Editar imagen], modifiquela e intente ingresarla nuevamente.", vbCritical, "FOTOGRAFIA DEMASIADO GRANDE")

                        'Cargamos un icono mas pequeño.

                        pbFotografia.Image = My.Resources.sinimagen
                        pbFotografia.BackgroundImage = Nothing

                    Else
                        'comprobamos que se copió el archivo e indicamos que ya podemos guardarlo.
                        ImagenCargada = True

                    End If

                Catch ex As Exception
                    ' Any failure while loading or measuring ends the method without marking the
                    ' photo as loaded.
                    MsgBox("No se pudo cargar la imagen seleccionada." & vbCrLf & ex.Message, vbExclamation, "FOTOGRAFIA")
                    Exit Sub
                End Try

            End If

        End With

    End Sub

    ''' <summary>
    ''' Delegates the whole read to btnLeerXLClick.
    ''' </summary>
    Private Sub btnLeerXL_Click(sender As Object, e As System.EventArgs) Handles btnLeerXL.Click

        btnLeerXLClick()

    End Sub

    ''' <summary>
    ''' Opens the price lists window modally with the connection, the trimmed product code and the
    ''' current operation mode. Nothing is read back from it afterwards.
    ''' </summary>
    Private Sub btnListasYPorcentajes_Click(sender As Object, e As System.EventArgs) Handles btnListasYPorcentajes.Click

        Dim ListasYPorcentajes As New frmListasYPorcentajes

        With ListasYPorcentajes
            .Servidor = pSRV
            .BaseDeDatos = pBDD
            .Producto = tbProducto.Text.Trim
            .ProcesoDeOperacion = pProcesoDeOperacion

            .StartPosition = FormStartPosition.CenterScreen
            .WindowState = FormWindowState.Normal

            .ShowDialog(Me)

        End With

    End Sub

    ''' <summary>
    ''' Seven catalog buttons share this handler. The sender is passed on so
    ''' ActualizaInformacionDelCombo can tell which list to refresh, and refreshing is allowed only
    ''' in modes 2 and 3.
    ''' </summary>
    Private Sub btnPresentacion_Click(sender As Object, e As System.EventArgs) Handles _
        btnPresentacion.Click, btnDepartamento.Click, btnFamilia.Click, btnMarca.Click, btnMedida.Click, btnColor.Click, btnTalla.Click
        If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
            ActualizaInformacionDelCombo(sender)
        End If

    End Sub

    ''' <summary>
    ''' Restores the placeholder and clears the flag, so no photo is considered ready afterwards.
    ''' </summary>
    Private Sub btnQuitarImagen_Click(sender As System.Object, e As System.EventArgs) Handles btnQuitarImagen.Click

        pbFotografia.Image = My.Resources.sinimagen
        pbFotografia.BackgroundImage = Nothing

        ImagenCargada = False

    End Sub

    Private Sub btnTipsDeFotografias_Click(sender As System.Object, e As System.EventArgs) Handles btnTipsDeFotografias.Click
        Dim fTipsFot As New frmTipsDeFotografia

        fTipsFot.ShowDialog(Me)

    End Sub

    Private Sub pbProductoPP_Click(sender As Object, e As EventArgs) Handles pbProductoPP.Click

        Dim frmProdPP As New frmProductoPP

        frmProdPP.StartPosition = FormStartPosition.CenterParent

        frmProdPP.ShowDialog()
        frmProdPP.Dispose()

    End Sub

    ''' <summary>
    ''' A single click plays one tutorial through clsVideoTutorial. Because Windows Forms raises
    ''' Click before DoubleClick, a double click on the same picture runs this handler as well.
    ''' </summary>
    Private Sub pbVideoTutorial_Click(sender As Object, e As EventArgs) Handles pbVideoTutorial.Click

        Dim oVt As New clsVideoTutorial.clsVideoTutorial


        With oVt

            .Video = "https://www.youtube.com/watch?v=ca-BJeBWAp8"

            .VideoTutorial()

        End With


    End Sub

    ''' <summary>
    ''' A double click shows a different video in a modal frmVideo, which is disposed when it
    ''' closes.
    ''' </summary>
    Private Sub pbVideo_DoubleClick(sender As Object, e As EventArgs) Handles pbVideoTutorial.DoubleClick


        Dim frmVid As New frmVideo

        With frmVid

            .Video = "https://www.youtube.com/watch?v=mu6RtJmeZ14"

            .StartPosition = FormStartPosition.CenterScreen

            .ShowDialog()

            .Dispose()

        End With
    End Sub


    ''' <summary>
    ''' Highlights the focused field in yellow and selects all of its text so typing replaces it.
    ''' Select and Focus run before SelectAll. The late-bound calls sit in a Try, so a sender
    ''' without these members is simply ignored.
    ''' </summary>
    Private Sub CamposAlfanumericos_GotFocus(sender As System.Object, e As System.EventArgs) _
    Handles tbClaveSAT.GotFocus, _
        tbDescripcion.GotFocus, tbModelo.GotFocus, tbCodigoAlterno.GotFocus, tbProductoS1.GotFocus, tbProductoS2.GotFocus,
        tbProductoS3.GotFocus, tbCantidad.GotFocus, tbContenido.GotFocus, tbCosto.GotFocus, tbIdPedidoD.GotFocus

        'Este evento resuelve la selección completa de los datos en un textbox.

        oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow, False)

        Try
            sender.select()
            sender.focus()
            sender.selectall()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Checkboxes get the same yellow focus cue. CheckBoxes_LostFocus restores the Control colour.
    ''' </summary>
    Private Sub CheckBoxes_GotFocus(sender As System.Object, e As System.EventArgs) _
        Handles chbMostrarFotografia.GotFocus, chbProductoPP.GotFocus

        Try
            sender.backcolor = Color.Yellow
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Each storage combo shows its own panel only while it has focus; CombosAlmacenaje_LostFocus
    ''' hides it again.
    ''' </summary>
    Private Sub CombosAlmacenaje_GotFocus(sender As System.Object, e As System.EventArgs) _
    Handles cmbAlmacen.GotFocus, cmbNave.GotFocus, cmbZona.GotFocus, cmbAnaquel.GotFocus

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

    Private Sub tbProducto_GotFocus(sender As System.Object, e As System.EventArgs) Handles tbProducto.GotFocus

        oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow, False)

    End Sub

    ''' <summary>
    ''' The child price control's flag is copied, not OR-ed in, so this control's pDatosModificados
    ''' follows it both to True and back to False.
    ''' </summary>
    Private Sub UcCapturarPrecios1_InformacionModificada() Handles UcCapturarPrecios1.InformacionModificada
        pDatosModificados = UcCapturarPrecios1.DatosModificados
    End Sub

    ''' <summary>
    ''' Filters keys for the dimension and cost fields. SoloNumeros returns 0 for a rejected key,
    ''' and a 0 result cancels the keystroke.
    ''' </summary>
    Private Sub CamposNumericosMoneda_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) _
    Handles _
        tbAlto.KeyPress,
        tbLargo.KeyPress,
        tbAncho.KeyPress,
        tbCosto.KeyPress

        ' UCase makes letters arrive as upper-case codes; for example, "a" becomes 65. The
        ' character code of Enter equals Keys.Enter (13), so the comparison below works on
        ' characters.
        Dim key As Short = Asc(UCase(e.KeyChar))   'Nos apoyamos de una variable que nos servira para retornar el valor permitido.

        ' Enter skips the filter so it can reach the check at the end of the method.
        If key <> Keys.Enter Then

            Select Case sender.name

                Case "tbClaveSAT", "tbAlto", "tbAncho", "tbLargo"

                    ' The dimension fields take whole numbers only, and the caret is kept at the
                    ' end so digits are appended.
                    key = oProcGenerales.SoloNumeros(key, False)  'Este número decimal obedece a la bandera que no permite el punto decimal.

                    sender.Select(sender.Text.Length, 0)

                Case Else

                    ' Any other field here, such as tbCosto, also accepts the decimal point.
                    key = oProcGenerales.SoloNumeros(key, True)  'Este número decimal obedece a la bandera que permite el punto decimal.

            End Select

            If key = 0 Then
                e.Handled = True
            End If

        End If

        ' Enter and Esc are always marked handled, so the TextBox does not process them itself.
        If e.KeyChar = vbCr Or e.KeyChar = vbEsc Then
            e.Handled = True
        End If


    End Sub

    Private Sub CamposDePrecio_Leave(sender As System.Object, e As System.EventArgs) Handles tbCosto.Leave, tbCostoTotal.Leave

        ' On leaving, the cost fields are reformatted from their current text by
        ' AplicaFormatoDeMonedaSS6D.
        oProcGenerales.AplicaFormatoDeMonedaSS6D(sender, sender.text)

    End Sub

    Private Sub tbDescripcion_Leave(sender As System.Object, e As System.EventArgs) Handles tbDescripcion.Leave

    End Sub

    ''' <summary>
    ''' Looks up the order detail only for a positive numeric entry. Text such as "12.7" passes
    ''' IsNumeric and is rounded to 13 on assignment to the Integer, while "0", "-3" or blank text
    ''' skip the lookup.
    ''' </summary>
    Private Sub tbIdPedidoD_Leave(sender As System.Object, e As System.EventArgs) Handles tbIdPedidoD.Leave

        Dim idPedidoD As Integer = 0

        If IsNumeric(sender.text) Then
            Try
                idPedidoD = sender.text
            Catch ex As OverflowException
                idPedidoD = 0
            End Try
        End If

        If idPedidoD > 0 Then
            BuscarYValidarIdPedidoD(idPedidoD)
        End If

    End Sub

    ''' <summary>
    ''' Puts focus on the description and wires HandleKeyDown to the text boxes. In modes 2 and 3 it
    ''' fills the description list. Then, depending on pFormaDeIngreso, it loads an existing product
    ''' by one of two key pairs into the form and sets the matching control state.
    ''' </summary>
    Private Sub ucProductos_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        tbDescripcion.Select()
        tbDescripcion.Focus()

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Try

            ' Me.Controls holds only direct children, so text boxes nested inside tabs or panels
            ' do not get HandleKeyDown here.
            For Each c As Control In Me.Controls
                If TypeOf c Is TextBox Then
                    AddHandler c.KeyDown, AddressOf HandleKeyDown
                End If
            Next

            If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then

                LlenarDescripcionConProductos()

            End If

            ' "X" loads by pIdCompraEO plus pProducto and then applies ControlesAgregaFDIX; "CP"
            ' loads by pIdCompraE plus pIdCompraD and then applies ControlesConsulta.
            If pFormaDeIngreso = "X" Then

                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()

                Dim rsDatosProducto As OleDbDataReader = Nothing

                rsDatosProducto = oMantCompras.DatosProductoIdCompraEyProducto(pBDD, pSRV, pIdCompraEO, pProducto)

                Me.Cursor = Cursors.Default
                Application.DoEvents()

                Try

                    If rsDatosProducto.HasRows Then

                        ' DataTable.Load reads the whole reader into a table named "Producto", and
                        ' that DataSet is what MoverDatosDelProductoAlFormulario receives.
                        Dim pTablaEnBruto As DataSet = New DataSet

                        pTablaEnBruto.Tables.Add("Producto")
                        pTablaEnBruto.Tables("Producto").Load(rsDatosProducto)

                        MoverDatosDelProductoAlFormulario(pTablaEnBruto)

                        ControlesAgregaFDIX()

                        tabProductos.SelectedTab = tabProductos.TabPages(0)

                    Else

                        ' When no row matches, the user is told and focus goes to the product code
                        ' field.
                        MsgBox("El registro no existe.", vbExclamation, "REGISTRO NO ENCONTRADO")
                        tbProducto.Focus()

                    End If

                Catch ex As Exception
                    MsgBox("No se pudieron cargar los datos del producto." & vbCrLf & ex.Message, vbCritical, "ERROR AL CARGAR")
                Finally
                    If rsDatosProducto IsNot Nothing Then rsDatosProducto.Close()
                End Try

            ElseIf pFormaDeIngreso = "CP" Then

                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()

                Dim rsDatosProducto As OleDbDataReader = Nothing

                rsDatosProducto = oMantCompras.DatosProductoIdCompraD(pBDD, pSRV, pIdCompraE, pIdCompraD)

                Me.Cursor = Cursors.Default
                Application.DoEvents()

                Try

                    If rsDatosProducto.HasRows Then

                        Dim pTablaEnBruto As DataSet = New DataSet

                        pTablaEnBruto.Tables.Add("Producto")
                        pTablaEnBruto.Tables("Producto").Load(rsDatosProducto)

                        MoverDatosDelProductoAlFormulario(pTablaEnBruto)

                        ControlesConsulta()

                        tabProductos.SelectedTab = tabProductos.TabPages(0)

                    Else

                        MsgBox("El registro no existe.", vbExclamation, "REGISTRO NO ENCONTRADO")
                        tbProducto.Focus()

                    End If

                Catch ex As Exception
                    MsgBox("No se pudieron cargar los datos del producto." & vbCrLf & ex.Message, vbCritical, "ERROR AL CARGAR")
                Finally
                    If rsDatosProducto IsNot Nothing Then rsDatosProducto.Close()
                End Try

            End If

        Catch ex As Exception
        End Try

        ' The outer Try swallows loading errors, so this final reset restores the cursor even when
        ' loading failed.
        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub

    Private Sub CamposAlfanumericos_LostFocus(sender As System.Object, e As System.EventArgs) _
    Handles tbClaveSAT.LostFocus,
        tbDescripcion.LostFocus, tbModelo.LostFocus, tbCodigoAlterno.LostFocus, tbProductoS1.LostFocus, tbProductoS2.LostFocus,
        tbProductoS3.LostFocus, tbIdPedidoD.LostFocus


        ' A SAT description is looked up only for a numeric key exactly 8 characters long. For
        ' example, "12345678" is looked up, while "1234567" or "ABC12345" clear the description.
        If sender.name = "tbClaveSAT" Then
            If IsNumeric(tbClaveSAT.Text.Trim) Then
                If tbClaveSAT.Text.Trim.Length > 0 And tbClaveSAT.Text.Trim.Length = 8 Then
                    tbDescripcionSAT.Text = BuscarNombreDelProductoSAT(tbClaveSAT.Text.Trim)
                Else
                    tbDescripcionSAT.Text = ""
                End If
            Else
                tbDescripcionSAT.Text = ""
            End If
        End If

        Try
            ' Every field in this group gets the window colour back, whatever happened above.
            oProcGenerales.PintaFondoDelObjeto(sender, SystemColors.Window, False)
        Catch ex As Exception
        End Try

    End Sub

    Private Sub CamposDePrecio_LostFocus(sender As System.Object, e As System.EventArgs) Handles tbCosto.LostFocus, tbCostoTotal.LostFocus

        oProcGenerales.PintaFondoDelObjeto(sender, SystemColors.Window, False)

    End Sub

    Private Sub CamposNumericos_LostFocus(sender As System.Object, e As System.EventArgs) _
    Handles tbCantidad.LostFocus, tbContenido.LostFocus

        ' Quantity fields are reformatted by AplicaFormatoDeProducto before the highlight is
        ' removed.
        oProcGenerales.AplicaFormatoDeProducto(sender, sender.text)
        oProcGenerales.PintaFondoDelObjeto(sender, SystemColors.Window, False)

    End Sub

    Private Sub CheckBoxes_LostFocus(sender As System.Object, e As System.EventArgs) _
           Handles chbMostrarFotografia.LostFocus, chbProductoPP.LostFocus

        Try
            sender.backcolor = SystemColors.Control
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Hides the panel shown by CombosAlmacenaje_GotFocus, so a panel is visible only while its
    ''' combo has focus.
    ''' </summary>
    Private Sub CombosAlmacenaje_LostFocus(sender As System.Object, e As System.EventArgs) _
    Handles cmbAlmacen.LostFocus, cmbNave.LostFocus, cmbZona.LostFocus, cmbAnaquel.LostFocus

        Try

            Select Case sender.name

                Case "cmbAlmacen"

                    pnlAlmacen.Visible = False

                Case "cmbNave"

                    pnlNave.Visible = False

                Case "cmbZona"

                    pnlZona.Visible = False

                Case "cmbAnaquel"
                    pnlAnaquel.Visible = False

            End Select

        Catch ex As Exception

        End Try

    End Sub

    Private Sub tbProducto_LostFocus(sender As System.Object, e As System.EventArgs) Handles tbProducto.LostFocus

        oProcGenerales.PintaFondoDelObjeto(sender, SystemColors.Window, False)

    End Sub

    ''' <summary>
    ''' Alt+P toggles between tpProducto and tpPrecios and returns to tpProducto from any other tab.
    ''' Alt+C and Alt+S jump straight to their tabs. Each shortcut exits so only one of them runs.
    ''' </summary>
    Private Sub ucProducto_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.Alt AndAlso e.KeyCode = Keys.P Then

            If tabProductos.SelectedTab Is tpProducto Then

                tabProductos.SelectedTab = tpPrecios

            ElseIf tabProductos.SelectedTab Is tpPrecios Then

                tabProductos.SelectedTab = tpProducto

            Else

                tabProductos.SelectedTab = tpProducto

            End If

            Exit Sub

        End If


        If e.Alt AndAlso e.KeyCode = Keys.C Then

            tabProductos.SelectedTab = tpCaracteristicasAdicionales

            Exit Sub

        End If


        If e.Alt AndAlso e.KeyCode = Keys.S Then

            tabProductos.SelectedTab = tpNumerosDeSerie

            Exit Sub

        End If

    End Sub

    ''' <summary>
    ''' On Enter, the description (or Nothing when it is blank) is passed to
    ''' BuscarCodigoDelProducto. Focus then moves to tbProducto if it is enabled, otherwise to
    ''' tbCantidad.
    ''' </summary>
    Private Sub tbDescripcion_KeyDown(sender As Object, e As KeyEventArgs) Handles tbDescripcion.KeyDown


        ' Declared as Object so that Nothing can stand for a blank description.
        Dim pCodigo As Object = Nothing


        If e.KeyCode = Keys.Enter Then

            If tbDescripcion.Text.Trim.Length > 0 Then
                pCodigo = tbDescripcion.Text
            End If

            Me.BuscarCodigoDelProducto(pCodigo)

            If tbProducto.Enabled Then
                tbProducto.Select()
                tbProducto.Focus()
                tbProducto.SelectAll()
            Else
                tbCantidad.Select()
                tbCantidad.Focus()
                tbCantidad.SelectAll()
            End If

        End If

    End Sub


    ''' <summary>
    ''' Quantity and stock fields always allow a decimal point. Unlike the currency handler, Enter
    ''' goes through SoloNumeros too, but Enter and Esc are swallowed at the end either way.
    ''' </summary>
    Private Sub CamposNumericosDeCantidad_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) _
        Handles _
        tbCantidad.KeyPress,
        tbContenido.KeyPress, tbExistencia.KeyPress, tbStockMaximo.KeyPress, tbStockMinimo.KeyPress

        Dim key As Short = Asc(e.KeyChar)   'Nos apoyamos de una variable que nos servira para retornar el valor permitido.

        key = oProcGenerales.SoloNumeros(key, True)  'Este número decimal obedece a la bandera que permite el punto decimal.

        If key = 0 Then
            e.Handled = True
        End If

        If e.KeyChar = vbCr Or e.KeyChar = vbEsc Then
            e.Handled = True
        End If

    End Sub


End Class

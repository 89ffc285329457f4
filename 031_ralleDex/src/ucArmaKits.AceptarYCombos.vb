' Part of the kit-editing user control that does three jobs: refreshing lookup combo boxes after
' their catalogs change, building the kit's grid of sub-products, and carrying out the accept
' action for the current operation mode. Each combo refresh runs the same cycle: drop the cached
' XML copy and the matching table in the shared DataSet pDGyCP, query the database again, reload
' that table, refill the combo while keeping the prior choice, and write the XML copy back. The
' accept action branches on pProcesoDeOperacion. In the add and change modes it saves the purchase
' records first and hands their ids to UcCapturarPrecios1 before that control saves its own data.
' Grid rows keep their stored ids in the first two columns, and only rows with both ids above zero
' are deleted from the database.
Imports System.IO.Compression
Imports System.Data.OleDb
Imports System.Xml.Serialization
Imports clsAVI7N
Imports clsArchivosXML
Imports System.Drawing.Image
Imports aviCapturarPrecios
Imports clsProcGenerales
Partial Public Class ucArmaKits
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Picks the catalog to refresh from the clicked button's Name; a button with any other name
    ''' matches no case, so nothing is reloaded. Each case reads the selected value before the combo
    ''' is refilled, so the same item can be selected again afterwards. When a query returns no rows
    ''' the table is not added back, so the DataSet overload of ActualizaTablaDelDataSet finds no
    ''' table and leaves the combo's current items as they are.
    ''' </summary>
    Private Sub ActualizaInformacionDelCombo(ByVal Boton As System.Windows.Forms.Button)
        Dim dsKit As New DataSet
        Dim rsKit As OleDbDataReader = Nothing
        Dim vElemento As Object = Nothing
        Dim oArchivosXML As New clsArchivosXML.clsProcesarArchivosXML

        Select Case Boton.Name
            Case "btnPresentacion"
                vElemento = cmbPresentacion.SelectedValue

                ' A DataSet rejects a second table with the same name, so Tables.Add below only
                ' works if no "PRE" table remains in pDGyCP after this step.
                oArchivosXML.BorrarArchivoXML("PRE")
                oArchivosXML.BorrarDataTable(pDGyCP, "PRE")

                rsKit = New clsAVI7N.clsMantPresentacion().ConsultaPresentacionesPorNombre(pBDD, pSVR)
                If rsKit.HasRows Then
                    pDGyCP.Tables.Add("PRE")
                    pDGyCP.Tables("PRE").Load(rsKit)
                End If
                ' Because pDGyCP is passed here, the DataSet overload is the one called. It
                ' restores vElemento unless that value is DBNull or Nothing, and otherwise clears
                ' the selection.
                Me.ActualizaTablaDelDataSet(pDGyCP, vElemento, cmbPresentacion, "PRE", "Descripcion", "Presentacion")

                oArchivosXML.CrearArchivoXML(pDGyCP, "PRE")
            Case "btnMedida"
                vElemento = cmbUnidadDeMedida.SelectedValue
                oArchivosXML.BorrarArchivoXML("UdeMSAT")
                oArchivosXML.BorrarDataTable(pDGyCP, "UdeMSAT")
                rsKit = New clsAVI7N.clsMantUniDeMedida().ConsultaUnidadDeMedidaPorDescripcion(pBDD, pSVR)
                If rsKit.HasRows Then
                    pDGyCP.Tables.Add("UdeMSAT")
                    pDGyCP.Tables("UdeMSAT").Load(rsKit)
                End If
                Me.ActualizaTablaDelDataSet(pDGyCP, vElemento, cmbUnidadDeMedida, "UdeMSAT", "Nombre", "ClaveUnidad")
                oArchivosXML.CrearArchivoXML(pDGyCP, "UdeMSAT")
            Case "btnMarca"
                vElemento = cmbMarca.SelectedValue
                oArchivosXML.BorrarArchivoXML("MAR")
                oArchivosXML.BorrarDataTable(pDGyCP, "MAR")
                rsKit = New clsAVI7N.clsMantMarcas().ConsultaMarcasPorNombre(pBDD, pSVR)
                If rsKit.HasRows Then
                    pDGyCP.Tables.Add("MAR")
                    pDGyCP.Tables("MAR").Load(rsKit)
                End If
                Me.ActualizaTablaDelDataSet(pDGyCP, vElemento, cmbMarca, "MAR", "Descripcion", "Marca")
                oArchivosXML.CrearArchivoXML(pDGyCP, "MAR")
            Case "btnDepartamento"
                vElemento = cmbDepartamento.SelectedValue
                ' Departments and families are refreshed together because the family list is
                ' filtered by department. Both selections are captured before either combo is
                ' refilled.
                Dim vElemento1 As Object = cmbFamilia.SelectedValue
                oArchivosXML.BorrarArchivoXML("DEP")
                oArchivosXML.BorrarArchivoXML("FAM")
                oArchivosXML.BorrarDataTable(pDGyCP, "DEP")
                oArchivosXML.BorrarDataTable(pDGyCP, "FAM")

                rsKit = New clsAVI7N.clsMantDepartamentos().ConsultaDepartamentosPorNombre(pBDD, pSVR)
                If rsKit.HasRows Then
                    pDGyCP.Tables.Add("DEP")
                    pDGyCP.Tables("DEP").Load(rsKit)
                End If
                Me.ActualizaTablaDelDataSet(pDGyCP, vElemento, cmbDepartamento, "DEP", "Descripcion", "Departamento")
                oArchivosXML.CrearArchivoXML(pDGyCP, "DEP")
                ' This reader must be closed here because rsKit is reassigned next, and the close
                ' after the Select only reaches the last reader the variable holds.
                rsKit.Close()

                ' The family query uses the department combo's value after that combo has been
                ' refilled, so families follow whichever department is selected at that moment
                ' rather than the saved vElemento.
                rsKit = New clsAVI7N.clsMantFamilias().ConsultaFamiliasPorDepartamento(pBDD, pSVR, cmbDepartamento.SelectedValue)
                If rsKit.HasRows Then
                    pDGyCP.Tables.Add("FAM")
                    pDGyCP.Tables("FAM").Load(rsKit)
                End If
                Me.ActualizaTablaDelDataSet(pDGyCP, vElemento1, cmbFamilia, "FAM", "DescripcionFamilia", "Familia")
                oArchivosXML.CrearArchivoXML(pDGyCP, "FAM")
            Case "btnFamilia"
                vElemento = cmbDepartamento.SelectedValue
                Dim vElemento1 As Object = cmbFamilia.SelectedValue
                oArchivosXML.BorrarArchivoXML("FAM")
                oArchivosXML.BorrarDataTable(pDGyCP, "FAM")

                ' Only families are reloaded here, filtered by the department currently selected;
                ' the department combo is not touched.
                rsKit = New clsAVI7N.clsMantFamilias().ConsultaFamiliasPorDepartamento(pBDD, pSVR, vElemento)
                If rsKit.HasRows Then
                    pDGyCP.Tables.Add("FAM")
                    pDGyCP.Tables("FAM").Load(rsKit)
                End If
                Me.ActualizaTablaDelDataSet(pDGyCP, vElemento1, cmbFamilia, "FAM", "DescripcionFamilia", "Familia")
                oArchivosXML.CrearArchivoXML(pDGyCP, "FAM")

            Case "btnColor"
                vElemento = cmbColor.SelectedValue
                oArchivosXML.BorrarArchivoXML("COL")
                oArchivosXML.BorrarDataTable(pDGyCP, "COL")
                rsKit = New clsAVI7N.clsMantColores().ConsultaColoresPorNombre(pBDD, pSVR)
                If rsKit.HasRows Then
                    pDGyCP.Tables.Add("COL")
                    pDGyCP.Tables("COL").Load(rsKit)
                End If
                Me.ActualizaTablaDelDataSet(pDGyCP, vElemento, cmbColor, "COL", "Descripcion", "Color")
                oArchivosXML.CrearArchivoXML(pDGyCP, "COL")

            Case "btnTalla"
                vElemento = cmbTalla.SelectedValue
                oArchivosXML.BorrarArchivoXML("TAL")
                oArchivosXML.BorrarDataTable(pDGyCP, "TAL")
                rsKit = New clsALVIVIO.clsMantTallas().ConsultaTallasPorNombre(pBDD, pSVR)
                If rsKit.HasRows Then
                    pDGyCP.Tables.Add("TAL")
                    pDGyCP.Tables("TAL").Load(rsKit)
                End If
                Me.ActualizaTablaDelDataSet(pDGyCP, vElemento, cmbTalla, "TAL", "Descripcion", "Talla")
                oArchivosXML.CrearArchivoXML(pDGyCP, "TAL")
        End Select
        ' Closes whichever reader was assigned last. The variable stays Nothing when no case
        ' matched, hence the check.
        If rsKit IsNot Nothing Then rsKit.Close()
    End Sub
    ''' <summary>
    ''' Reader-based variant: it adds table Tabla to DGyCP and fills it from rsData, then fills the
    ''' combo only when at least one row loaded, restoring Elemento unless it is DBNull.
    ''' </summary>
    Private Sub ActualizaTablaDelDataSet(ByVal rsData As OleDbDataReader, ByVal Elemento As Object, ByRef Combo As ComboBox, ByVal Tabla As String, ByVal CampoD As String, ByVal CampoK As String)
        If rsData.HasRows Then
            DGyCP.Tables.Add(Tabla)
            DGyCP.Tables(Tabla).Load(rsData)
            If DGyCP.Tables(Tabla).Rows.Count > 0 Then
                oProcGenerales.LlenarComboDS(Combo, DGyCP.Tables(Tabla), CampoD, CampoK)
                If Not IsDBNull(Elemento) Then
                    Combo.SelectedValue = Elemento
                Else
                    Combo.SelectedIndex = -1
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Refills Combo only when dsData holds table Tabla with at least one row, passing CampoD and
    ''' CampoK on to LlenarComboDS. For example, an Elemento of 5 reselects the item whose value is
    ''' 5, while DBNull or Nothing sets SelectedIndex to -1 and leaves the combo blank.
    ''' </summary>
    Private Sub ActualizaTablaDelDataSet(ByVal dsData As DataSet, ByVal Elemento As Object, ByRef Combo As ComboBox, ByVal Tabla As String, ByVal CampoD As String, ByVal CampoK As String)
        If dsData.Tables.Contains(Tabla) Then
            If dsData.Tables(Tabla).Rows.Count > 0 Then
                oProcGenerales.LlenarComboDS(Combo, DGyCP.Tables(Tabla), CampoD, CampoK)
                If Not IsDBNull(Elemento) AndAlso Elemento IsNot Nothing Then
                    Combo.SelectedValue = Elemento
                Else
                    Combo.SelectedIndex = -1
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Appends the found product to the kit grid from the first row of the "Producto" table in
    ''' dsProducto, so that table must already hold a row or Rows(0) throws. The quantity falls back
    ''' to 0 when tbCantidadKit is not numeric, so "abc" gives 0 while "3" gives 3.
    ''' </summary>
    Private Sub btnAgregarProductoClick()
        Dim vCantidad As Decimal = 0, bRequiereSP As Boolean = False
        vCantidad = 0 : bRequiereSP = chbRequiereSP.Checked
        If IsNumeric(tbCantidadKit.Text) Then vCantidad = tbCantidadKit.Text

        Dim oRows As DataRow = dsProducto.Tables("Producto").Rows(0)

        Dim objeto(8) As Object
        dgvProductos.Rows.Add(objeto)
        ' Columns 0 and 1 hold the stored ids and start at 0 for a new row, so
        ' BorrarTodosLosRegistrosDeProductos removes such a row from the grid without calling the
        ' database.
        dgvProductos(0, dgvProductos.Rows.Count - 1).Value = 0
        dgvProductos(1, dgvProductos.Rows.Count - 1).Value = 0
        dgvProductos(2, dgvProductos.Rows.Count - 1).Value = oRows("Producto").ToString.Trim
        dgvProductos(3, dgvProductos.Rows.Count - 1).Value = oRows("Descripcion").ToString.Trim
        dgvProductos(4, dgvProductos.Rows.Count - 1).Value = vCantidad
        dgvProductos(5, dgvProductos.Rows.Count - 1).Value = oRows("Costo")
        dgvProductos(6, dgvProductos.Rows.Count - 1).Value = oRows("CostoMN")
        dgvProductos(7, dgvProductos.Rows.Count - 1).Value = "Borrar"
        'SEGUN SEAN EL NUMERO DE PRODUCTOS DEL KIT, SE RESPETAN LOS IMPORTES DE LOS CAMPOS CostoMN Y IMPORTE-MN O SE AJUSTAN PARA QUE LA SUMA DE LOS IMPORTES NO SEA MAYOR MAYOR AL TOTAL INTRODUCIDO POR EL USUARIO
        SumarizarValoresProductosKit()
        ' Focus returns to tbProductoKit after InicializarProductoKit, so the next sub-product can
        ' be entered at once.
        InicializarProductoKit()
        tbProductoKit.Select()
        tbProductoKit.Focus()
    End Sub
    ''' <summary>
    ''' Deletes one stored sub-product through oMantKits and reads a single result row. Only a
    ''' Resultado of "NOK" brings up the error message; an empty result passes silently. The reader
    ''' is closed whether or not a row came back.
    ''' </summary>
    Private Sub BorrarRegistroDeProductos(IdKitE As Integer, IdKitD As Integer)
        Dim rsKit As OleDbDataReader = Nothing
        rsKit = oMantKits.BorrarSubProducto(pBDD, pSVR, IdKitE, IdKitD)
        If rsKit.HasRows Then
            rsKit.Read()
            If rsKit.Item("Resultado") = "NOK" Then
                MsgBox("Ocurrio un error al borrar el sub producto del kit en la base de datos. Notifique al encargado del sistema.", 16, "ERROR AL BORRAR SUB PRODUCTO DE KIR DE BASE DE DATOS")
            End If
        End If
        rsKit.Close()
    End Sub
    Private Sub BorrarTodosLosRegistrosDeProductos()
        ' Walks the rows from last to first because RemoveAt shifts later rows up. With three rows
        ' it removes index 2, then 1, then 0, so no row is skipped.
        For iRenglon As Integer = dgvProductos.Rows.Count - 1 To 0 Step -1
            Dim IdKitE As Integer = 0, IdKitD As Integer = 0

            If IsNumeric(dgvProductos(0, iRenglon).Value) Then IdKitE = dgvProductos(0, iRenglon).Value
            If IsNumeric(dgvProductos(1, iRenglon).Value) Then IdKitD = dgvProductos(1, iRenglon).Value
            ' Only rows carrying both ids above zero are sent to the database; rows added in this
            ' session carry 0 and are only removed from the grid. A row is removed from the grid
            ' even when its database delete reports NOK.
            If IdKitE > 0 And IdKitD > 0 Then Call BorrarRegistroDeProductos(dgvProductos(0, iRenglon).Value, dgvProductos(1, iRenglon).Value)

            dgvProductos.Rows.RemoveAt(iRenglon)
        Next
    End Sub
    ''' <summary>
    ''' Opens the product-key search dialog with this control's database, server and user values. It
    ''' writes Clave and Descripcion back only when the dialog ends with option "A" and a non-empty
    ''' record number; otherwise both ByRef arguments keep their incoming values.
    ''' </summary>
    Private Sub BuscarClaveDeProductoDelSAT(ByRef Clave As String, ByRef Descripcion As String)
        Dim formBuscarCod As New garveVex.frmBuscarClaveProductoSAT
        With formBuscarCod
            .UcBuscarCodProdSAT1.BaseDeDatos = pBDD
            .UcBuscarCodProdSAT1.Servidor = pSVR
            .UcBuscarCodProdSAT1.NombreDeUsuario = pUsuario
            .UcBuscarCodProdSAT1.InicializarControl()
            ' ShowDialog throws if the form is already visible, so the form is hidden before it is
            ' shown modally.
            .Visible = False
            .ShowDialog(Me)

            ' Any error while reading the search results is swallowed, which can leave Clave
            ' updated but Descripcion unchanged.
            Try
                If .UcBuscarCodProdSAT1.OpcionDeSalida = "A" Then
                    If Len(.UcBuscarCodProdSAT1.NumeroDeRegistro) > 0 Then
                        Clave = .UcBuscarCodProdSAT1.NumeroDeRegistro
                        Descripcion = .UcBuscarCodProdSAT1.TextoDeRegistro
                    End If
                End If
            Catch ex As Exception

            End Try

        End With
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        formBuscarCod.Dispose()
    End Sub
    ''' <summary>
    ''' Carries out the accept action for the mode in pProcesoDeOperacion. Mode 0 loads and shows
    ''' the record, 2 and 3 validate and save, 7 closes without saving, and 4 asks before deleting
    ''' and then closes. Any other value only resets the cursor.
    ''' </summary>
    Private Sub ClickEnBotonAceptar()
        Dim rsKit As OleDbDataReader = Nothing, rsSubKit As OleDbDataReader = Nothing

        If pProcesoDeOperacion = 0 Then  'ES CONSULTA

            Me.Cursor = Cursors.WaitCursor
            ' DoEvents lets the wait cursor appear before the blocking database calls.
            Application.DoEvents()
            rsKit = oMantCompras.DatosProductoIdCompraD(pBDD, pSVR, pIdCompraE, pIdCompraD)
            rsSubKit = oMantCompras.DatosSubProductoIdCompraD(pBDD, pSVR, pIdCompraE, pIdCompraD)
            Me.Cursor = Cursors.Default
            Application.DoEvents()

            ' Product and sub-product data are read on their own, so sub-products are still shown
            ' even when the product record is missing.
            If rsKit.HasRows Then
                Dim dsKit As New DataSet
                dsKit.Tables.Add("Producto")
                dsKit.Tables("Producto").Load(rsKit)
                Call MoverDatosDelProductoAlFormulario(dsKit)
                tabKits.SelectedTab = tabKits.TabPages(0)
            Else
                rsKit.Close()
                MsgBox("El registro no existe.", 48, "REGISTRO NO ENCONTRADO")
                tbProducto.Focus()
            End If

            If rsSubKit.HasRows Then
                Dim dsKit As New DataSet
                dsKit.Tables.Add("SubProducto")
                dsKit.Tables("SubProducto").Load(rsSubKit)
                Call MoverDatosDelSubProductoAlFormulario(dsKit)
            Else
                rsSubKit.Close()
            End If

        ElseIf pProcesoDeOperacion = 2 Then  'ES ALTA
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            If ValidarInformacionIntroducida() Then
                ' Setting ValidarInformacion runs the price control's own check, and the
                ' result is read back through CodigoDeError and MensajeDeError. The header is
                ' written only once the check passes, so a refused attempt writes nothing.
                UcCapturarPrecios1.ValidarInformacion = True
                ' Any non-empty error code stops the save. A code of Nothing compares like an
                ' empty string in VB, so it counts as no error.
                If UcCapturarPrecios1.CodigoDeError > "" Then
                    Me.Cursor = Cursors.Default
                    Application.DoEvents()
                    MsgBox("Error " & UcCapturarPrecios1.CodigoDeError.Trim & " " & UcCapturarPrecios1.MensajeDeError.Trim & ". Lo cual podria ocasionar errores al facturar. Verifique.", 48, "ERROR EN CAPTURA DE PRECIOS")
                Else
                    ' Records are written in dependency order: the header id is needed for the
                    ' detail, both ids for the detail update and the sub-products, and the price
                    ' control gets them before GrabarDatos is set. A header id of 0 or less ends
                    ' the chain with no message from this method.
                    pIdCompraE = GrabarRegistroCompraEncabezado()
                    If pIdCompraE > 0 Then
                        pIdCompraD = GrabarRegistroCompraDetalle()
                        ' In add mode the return value here is ignored. In change mode only a
                        ' result of 0 lets the save go on.
                        Call ActualizarRegistroCompraDetalle(pIdCompraE, pIdCompraD)
                        Call ActualizarSubProductos(pIdCompraE, pIdCompraD)

                        UcCapturarPrecios1.IdCompraE = pIdCompraE
                        UcCapturarPrecios1.IdCompraD = pIdCompraD
                        UcCapturarPrecios1.GrabarDatos = True

                        Me.Cursor = Cursors.Default
                        Application.DoEvents()

                        If UcCapturarPrecios1.CodigoDeError > "" Then
                            MsgBox("Error " & UcCapturarPrecios1.CodigoDeError.Trim & " " & UcCapturarPrecios1.MensajeDeError.Trim & ". Lo cual podria ocasionar errores al facturar. Verifique.", 48, "ERROR EN CAPTURA DE PRECIOS")
                        Else
                            Call MoverValoresAPropiedadesDeSalida()
                            ' The exit marker "A" is set before CerrarElControl is raised, so
                            ' handlers of that event can read it. After a price-save error the
                            ' control stays open instead.
                            tbSalir.Text = "A"
                            RaiseEvent CerrarElControl()

                        End If

                    End If


                End If

            End If

        ElseIf pProcesoDeOperacion = 3 Then  'ES CAMBIO
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            If ValidarInformacionIntroducida() Then
                UcCapturarPrecios1.ValidarInformacion = True
                If UcCapturarPrecios1.CodigoDeError > "" Then
                    MsgBox("Error " & UcCapturarPrecios1.CodigoDeError.Trim & " " & UcCapturarPrecios1.MensajeDeError.Trim & ". Lo cual podria ocasionar errores al facturar. Verifique.", 48, "ERROR EN CAPTURA DE PRECIOS")
                Else
                    ' Change mode rewrites only the existing detail record; a result other than 0
                    ' leaves the control open with no message from here.
                    If ActualizarRegistroCompraDetalle(pIdCompraE, pIdCompraD) = 0 Then
                        UcCapturarPrecios1.IdCompraE = pIdCompraE
                        UcCapturarPrecios1.IdCompraD = pIdCompraD
                        UcCapturarPrecios1.GrabarDatos = True

                        Me.Cursor = Cursors.Default
                        Application.DoEvents()

                        ' Unlike add mode, a price-save error here is reported, but the control
                        ' still closes and pDatosModificados is cleared.
                        If UcCapturarPrecios1.CodigoDeError > "" Then
                            MsgBox("Error " & UcCapturarPrecios1.CodigoDeError.Trim & " " & UcCapturarPrecios1.MensajeDeError.Trim & ". Lo cual podria ocasionar errores al facturar. Verifique.", 48, "IMPUESTOS")
                        End If

                        pDatosModificados = False

                        Call MoverValoresAPropiedadesDeSalida()
                        tbSalir.Text = "A"
                        RaiseEvent CerrarElControl()

                    End If
                End If
            End If
        ElseIf pProcesoDeOperacion = 7 Then  'ES ACTUALIZAR ACTUALIZAR COSTO
            ' Mode 7 writes nothing before closing.
            tbSalir.Text = "A"
            RaiseEvent CerrarElControl()

        ElseIf pProcesoDeOperacion = 4 Then  'ES BAJA
            ' 68 + 256 shows a Yes/No prompt with No as the default button, and 6 is the Yes
            ' result, so BorrarRegistro runs only on an explicit Yes. The control closes whether
            ' or not deletion was chosen.
            If MsgBox("El programa intentará borrar el registro. " &
                      "Pero si ya existe información de alguna venta, cotizacion o movimiento historico, el borrado no será posible de realizar. " &
                      "Desea continuar con el borrado..?", 68 + 256, "BORRAR EL PRODUCTO") = 6 Then
                Call BorrarRegistro()
            End If
            tbSalir.Text = "A"
            RaiseEvent CerrarElControl()
        End If

        ' This final reset covers every branch, including the validation-error paths that never
        ' restored the cursor.
        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Prepares the control for a new record: InicializarCampos runs first, then the editing
    ''' controls are enabled and the progress bar is hidden. The kit quantity box starts read-only
    ''' and out of the tab order, and btnAgregarProducto, btnBorraTodo and btnCalcularTK start
    ''' disabled in a fresh record.
    ''' </summary>
    Private Sub ControlesAgrega()
        Call InicializarCampos()
        dtpFecha.Enabled = True
        chbMonedaNacional.Enabled = True
        btnProductoDeKit.Enabled = True : tbProducto.Enabled = True : tbCantidad.Enabled = True
        tbDescripcion.Enabled = True
        btnBuscarClaveProdSAT.Enabled = True : tbClaveSAT.Enabled = True
        ProgressBar.Visible = False

        btnPresentacion.Enabled = True : cmbPresentacion.Enabled = True : tbContenido.Enabled = True : btnMedida.Enabled = True
        cmbUnidadDeMedida.Enabled = True : btnMarca.Enabled = True : cmbMarca.Enabled = True : btnDepartamento.Enabled = True
        cmbDepartamento.Enabled = True : btnFamilia.Enabled = True : cmbFamilia.Enabled = True

        cmbAlmacen.Enabled = True : cmbNave.Enabled = True : cmbZona.Enabled = True : cmbAnaquel.Enabled = True

        chbMostrarFotografia.Enabled = True : btnImagenDeArchivo.Enabled = True : btnQuitarImagen.Enabled = True : btnEditarImagen.Enabled = True
        pbFotografia.Enabled = True

        chbRequiereSP.Enabled = True : btnSubProductoKit.Enabled = True : tbProductoKit.Enabled = True
        tbCantidadKit.ReadOnly = True : tbCantidadKit.TabStop = False
        btnAgregarProducto.Enabled = False : btnBorraTodo.Enabled = False : btnCalcularTK.Enabled = False

        UcCapturarPrecios1.HControles = True

        tbCodigoAlterno.Enabled = True
        tbModelo.Enabled = True

        btnColor.Enabled = True : cmbColor.Enabled = True : btnBorrarColor.Enabled = True
        btnTalla.Enabled = True : cmbTalla.Enabled = True : btnBorrarTalla.Enabled = True

        tbAlto.Enabled = True : tbAncho.Enabled = True : tbLargo.Enabled = True

        tbProductoS1.Enabled = True : btnBuscarPS1.Enabled = True
        tbProductoS2.Enabled = True : btnBuscarPS2.Enabled = True
        tbProductoS3.Enabled = True : btnBuscarPS3.Enabled = True
        btnAceptar.Enabled = True
    End Sub

End Class

Partial Public Class ucArmaKits
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Returns 1 or 2 when the first row's RegistroExistente column holds that value, and 0 for any
    ''' other value or when the query returns no rows. For example, a reader whose first row has
    ''' RegistroExistente = 2 yields 2, and an empty reader yields 0. Only the first row is read.
    ''' </summary>
    Private Function ValidarSiExisteElProducto(Producto As String) As Integer
        Dim iRegistroExiste As Integer = 0
        Dim rsData As OleDb.OleDbDataReader = Nothing

        ' The reader comes back open and is closed here once its first row has been read, which
        ' also releases the connection behind it.
        rsData = oMantCompras.VerificaExistenciaDelProducto(pBDD, pSVR, Producto)
        If rsData.HasRows Then
            rsData.Read()
            If rsData("RegistroExistente") = 1 Then
                iRegistroExiste = 1
            ElseIf rsData("RegistroExistente") = 2 Then
                iRegistroExiste = 2
            Else
                iRegistroExiste = 0
            End If
        End If
        rsData.Close()
        Return iRegistroExiste
    End Function
    ''' <summary>
    ''' Reloads one catalog drop-down, chosen by the name of the button that was pressed. Each case
    ''' follows the same steps: remember the current selection, drop the cached XML file and the
    ''' in-memory table, reload the table from the database, and refill the combo. Then the XML file
    ''' is written again from pDGyCP, so the file and the DataSet stay in step.
    ''' </summary>
    Private Sub ActualizaInformacionDelCombo(Boton As Button)
        Dim pDS As New DataSet
        Dim rsData As OleDb.OleDbDataReader = Nothing
        Dim iCodigoKey As Object = Nothing
        Dim oXMLArchivos As New clsArchivosXML.clsProcesarArchivosXML

        ' A button whose name matches no case does nothing, so a renamed button silently stops
        ' refreshing its combo.
        Select Case Boton.Name
            Case "btnPresentacion"
                ' The selection is captured before the table is dropped, so it can be restored
                ' after the combo is refilled with fresh rows.
                iCodigoKey = cmbPresentacion.SelectedValue
                oXMLArchivos.BorrarArchivoXML("PRE")
                oXMLArchivos.BorrarDataTable(pDGyCP, "PRE")
                rsData = New clsGARLERA7N.clsMantPresentacion().ConsultaPresentacionesPorNombre(pBDD, pSVR)
                If rsData.HasRows Then
                    ' The table is added only when the query returned rows. On an empty result the
                    ' table is absent, and the DataSet overload of ActualizaTablaDelDataSet then
                    ' leaves the combo untouched.
                    pDGyCP.Tables.Add("PRE")
                    pDGyCP.Tables("PRE").Load(rsData)
                End If
                rsData.Close()
                ' Picks the DataSet overload because pDGyCP is a DataSet. The combo shows the
                ' Descripcion column and uses Presentacion as its value.
                ActualizaTablaDelDataSet(pDGyCP, iCodigoKey, cmbPresentacion, "PRE", "Descripcion", "Presentacion")
                oXMLArchivos.CrearArchivoXML(pDGyCP, "PRE")

            Case "btnMedida"
                iCodigoKey = cmbUnidadDeMedida.SelectedValue
                oXMLArchivos.BorrarArchivoXML("UdeMSAT")
                oXMLArchivos.BorrarDataTable(pDGyCP, "UdeMSAT")
                rsData = New clsGARLERA7N.clsMantUniDeMedida().ConsultaUnidadDeMedidaPorDescripcion(pBDD, pSVR)
                If rsData.HasRows Then
                    pDGyCP.Tables.Add("UdeMSAT")
                    pDGyCP.Tables("UdeMSAT").Load(rsData)
                End If
                rsData.Close()
                ActualizaTablaDelDataSet(pDGyCP, iCodigoKey, cmbUnidadDeMedida, "UdeMSAT", "Nombre", "ClaveUnidad")
                oXMLArchivos.CrearArchivoXML(pDGyCP, "UdeMSAT")

            Case "btnMarca"
                iCodigoKey = cmbMarca.SelectedValue
                oXMLArchivos.BorrarArchivoXML("MAR")
                oXMLArchivos.BorrarDataTable(pDGyCP, "MAR")
                rsData = New clsGARLERA7N.clsMantMarcas().ConsultaMarcasPorNombre(pBDD, pSVR)
                If rsData.HasRows Then
                    pDGyCP.Tables.Add("MAR")
                    pDGyCP.Tables("MAR").Load(rsData)
                End If
                rsData.Close()
                ActualizaTablaDelDataSet(pDGyCP, iCodigoKey, cmbMarca, "MAR", "Descripcion", "Marca")
                oXMLArchivos.CrearArchivoXML(pDGyCP, "MAR")
            Case "btnDepartamento"
                iCodigoKey = cmbDepartamento.SelectedValue
                ' The family selection is saved as well, because a department refresh also
                ' rebuilds the family list, which depends on the department.
                Dim iCodFam As Object = cmbFamilia.SelectedValue
                oXMLArchivos.BorrarArchivoXML("DEP")
                oXMLArchivos.BorrarArchivoXML("FAM")
                oXMLArchivos.BorrarDataTable(pDGyCP, "DEP")
                oXMLArchivos.BorrarDataTable(pDGyCP, "FAM")
                rsData = New clsGARLERA7N.clsMantDepartamentos().ConsultaDepartamentosPorNombre(pBDD, pSVR)
                If rsData.HasRows Then
                    pDGyCP.Tables.Add("DEP")
                    pDGyCP.Tables("DEP").Load(rsData)
                End If
                rsData.Close()
                ActualizaTablaDelDataSet(pDGyCP, iCodigoKey, cmbDepartamento, "DEP", "Descripcion", "Departamento")
                oXMLArchivos.CrearArchivoXML(pDGyCP, "DEP")
                ' Families are queried for the department that is selected after the refill above,
                ' so a changed department list decides which families appear. CLng turns a Nothing
                ' selection into 0, but a DBNull selection raises an InvalidCastException.
                rsData = New clsGARLERA7N.clsMantFamilias().ConsultaFamiliasPorDepartamento(pBDD, pSVR, CLng(cmbDepartamento.SelectedValue))
                If rsData.HasRows Then
                    pDGyCP.Tables.Add("FAM")
                    pDGyCP.Tables("FAM").Load(rsData)
                End If
                rsData.Close()
                ActualizaTablaDelDataSet(pDGyCP, iCodFam, cmbFamilia, "FAM", "DescripcionFamilia", "Familia")
                oXMLArchivos.CrearArchivoXML(pDGyCP, "FAM")
            Case "btnFamilia"
                ' Only the family list is reloaded here, filtered by the current department; the
                ' department table and its XML file are left as they are.
                iCodigoKey = cmbDepartamento.SelectedValue
                Dim iCodFam As Object = cmbFamilia.SelectedValue
                oXMLArchivos.BorrarArchivoXML("FAM")
                oXMLArchivos.BorrarDataTable(pDGyCP, "FAM")
                rsData = New clsGARLERA7N.clsMantFamilias().ConsultaFamiliasPorDepartamento(pBDD, pSVR, CLng(iCodigoKey))
                If rsData.HasRows Then
                    pDGyCP.Tables.Add("FAM")
                    pDGyCP.Tables("FAM").Load(rsData)
                End If
                rsData.Close()
                ActualizaTablaDelDataSet(pDGyCP, iCodFam, cmbFamilia, "FAM", "DescripcionFamilia", "Familia")
                oXMLArchivos.CrearArchivoXML(pDGyCP, "FAM")
            Case "btnColor"
                iCodigoKey = cmbColor.SelectedValue
                oXMLArchivos.BorrarArchivoXML("COL")
                oXMLArchivos.BorrarDataTable(pDGyCP, "COL")
                rsData = New clsGARLERA7N.clsMantColores().ConsultaColoresPorNombre(pBDD, pSVR)
                If rsData.HasRows Then
                    pDGyCP.Tables.Add("COL")
                    pDGyCP.Tables("COL").Load(rsData)
                End If
                rsData.Close()
                ActualizaTablaDelDataSet(pDGyCP, iCodigoKey, cmbColor, "COL", "Descripcion", "Color")
                oXMLArchivos.CrearArchivoXML(pDGyCP, "COL")
            Case "btnTalla"
                iCodigoKey = cmbTalla.SelectedValue
                oXMLArchivos.BorrarArchivoXML("TAL")
                oXMLArchivos.BorrarDataTable(pDGyCP, "TAL")
                rsData = New clsGARLERA7N.clsMantTallas().ConsultaTallasPorNombre(pBDD, pSVR)
                If rsData.HasRows Then
                    pDGyCP.Tables.Add("TAL")
                    pDGyCP.Tables("TAL").Load(rsData)
                End If
                rsData.Close()
                ActualizaTablaDelDataSet(pDGyCP, iCodigoKey, cmbTalla, "TAL", "Descripcion", "Talla")
                oXMLArchivos.CrearArchivoXML(pDGyCP, "TAL")
        End Select

    End Sub
    ''' <summary>
    ''' Overload that takes an open reader instead of a DataSet. It loads the reader into a new
    ''' table in DGyCP and fills the combo only when rows arrived. The reader is closed on every
    ''' path, including when it is empty. DataTableCollection.Add throws if a table named Tabla
    ''' already exists in DGyCP, so that table must not be present when this runs.
    ''' </summary>
    Private Sub ActualizaTablaDelDataSet(rsData As OleDb.OleDbDataReader, Elemento As Object, ByRef Combo As ComboBox, Tabla As String, CampoD As String, CampoK As String)

        If rsData.HasRows Then
            DGyCP.Tables.Add(Tabla)
            DGyCP.Tables(Tabla).Load(rsData)
            If DGyCP.Tables(Tabla).Rows.Count > 0 Then
                oProcGenerales.LlenarComboDS(Combo, DGyCP.Tables(Tabla), CampoD, CampoK)
                ' IsDBNull is false for Nothing, so a Nothing selection is assigned as
                ' SelectedValue. Only DBNull clears the selection through SelectedIndex = -1.
                If Not IsDBNull(Elemento) Then
                    Combo.SelectedValue = Elemento
                Else
                    Combo.SelectedIndex = -1
                End If
            End If
        End If
        rsData.Close()
        ' Setting the ByVal parameter to Nothing affects only the local copy; the caller's
        ' reference is unchanged.
        rsData = Nothing

    End Sub
    ''' <summary>
    ''' Fills the combo from a table that has already been loaded. It does nothing when the table is
    ''' missing or empty, so the combo keeps its earlier items. The check runs against dsData, but
    ''' the combo is filled from pDGyCP.Tables(Tabla); every caller in this class passes pDGyCP, so
    ''' both name the same table.
    ''' </summary>
    Private Sub ActualizaTablaDelDataSet(dsData As DataSet, Elemento As Object, ByRef Combo As ComboBox, Tabla As String, CampoD As String, CampoK As String)

        If dsData.Tables.Contains(Tabla) Then
            If dsData.Tables(Tabla).Rows.Count > 0 Then
                oProcGenerales.LlenarComboDS(Combo, pDGyCP.Tables(Tabla), CampoD, CampoK)
                ' A prior value that is no longer in the reloaded list is simply not matched by
                ' the combo. DBNull or Nothing means there was no selection, so the index is cleared instead.
                If Not IsDBNull(Elemento) AndAlso Elemento IsNot Nothing Then
                    Combo.SelectedValue = Elemento
                Else
                    Combo.SelectedIndex = -1
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Appends the current kit component to the grid. The product data comes from the first row of
    ''' dsProducto's Producto table, so that table must hold at least one row or Rows(0) throws.
    ''' Afterwards the kit totals are recomputed and the entry fields are reset for the next
    ''' component.
    ''' </summary>
    Private Sub btnAgregarProductoClick()
        Dim vCostoSMN As Decimal = 0
        Dim vCantidad As Decimal = 0
        Dim oRenglon As Object()
        Dim bRequiereSP As Boolean = False
        Dim rowPR As DataRow

        vCantidad = 0
        ' The checkbox value is read into bRequiereSP, but nothing written to the grid row depends
        ' on it.
        bRequiereSP = chbRequiereSP.Checked
        ' A non-numeric quantity falls back to 0 rather than failing. For example, "2.5" gives
        ' 2.5, while "" or "abc" gives 0.
        If IsNumeric(tbCantidadKit.Text) Then
            vCantidad = CDec(tbCantidadKit.Text)
        End If
        rowPR = dsProducto.Tables("Producto").Rows(0)
        oRenglon = Nothing
        ' ReDim(9) makes ten empty cells, one for each grid column from 0 to 9, so Rows.Add
        ' receives a row of the right width.
        ReDim oRenglon(9)

        ' Every write below targets Rows.Count - 1, which is the row just added. This holds only
        ' if the grid has no uncommitted new-row placeholder at the end.
        dgvProductos.Rows.Add(oRenglon)
        'idcompraE
        dgvProductos(0, dgvProductos.Rows.Count - 1).Value = 0
        'idcompraD
        dgvProductos(1, dgvProductos.Rows.Count - 1).Value = 0
        'producto
        dgvProductos(3, dgvProductos.Rows.Count - 1).Value = rowPR("Producto").ToString.Trim()
        'Descripcion
        dgvProductos(4, dgvProductos.Rows.Count - 1).Value = rowPR("Descripcion").ToString.Trim
        'Cantidad
        dgvProductos(5, dgvProductos.Rows.Count - 1).Value = vCantidad
        'costo
        dgvProductos(6, dgvProductos.Rows.Count - 1).Value = rowPR("Costo")
        'costoMN
        dgvProductos(7, dgvProductos.Rows.Count - 1).Value = rowPR("CostoMN")
        ' Column 2, which BorrarTodosLosRegistrosDeProductos reads as the sub-product id, is left
        ' empty on rows added here. Columns 0 and 1 are set to 0, so a bulk clear removes such
        ' rows from the grid only and never sends them to the database delete.
        dgvProductos(8, dgvProductos.Rows.Count - 1).Value = "Borrar"

        ' Totals are summed before InicializarProductoKit resets the entry fields, while the new
        ' row is already in the grid.
        SumarizarValoresProductosKit()
        InicializarProductoKit()

        tbProductoKit.Select()
        tbProductoKit.Focus()

    End Sub
    ''' <summary>
    ''' Deletes one kit sub-product in the database by its three ids. Only a first-row Resultado of
    ''' "NOK" is reported to the user; an empty reader or any other value passes silently.
    ''' </summary>
    Private Sub BorrarRegistroDeProductos(IdKitE As Integer, IdKitD As Integer, IdKitS As Integer)
        Dim rsData As OleDb.OleDbDataReader = Nothing

        rsData = oMantKits.BorrarSubProducto(pBDD, pSVR, IdKitE, IdKitD, IdKitS)
        If rsData.HasRows Then
            rsData.Read()
            If rsData("Resultado") = "NOK" Then
                MsgBox("Ocurrio un error al borrar el sub producto del kit en la base de datos. Notifique al encargado del sistema.", MsgBoxStyle.Critical, "ERROR AL BORRAR SUB PRODUCTO DE KIR DE BASE DE DATOS")
            End If
        End If
        rsData.Close()
    End Sub
    ''' <summary>
    ''' Empties the component grid. Database deletes are sent only for rows that carry saved ids.
    ''' </summary>
    Private Sub BorrarTodosLosRegistrosDeProductos()
        ' The loop walks from the last row to the first, so RemoveAt never shifts a row that has
        ' not yet been visited.
        For iRenglon As Integer = dgvProductos.Rows.Count - 1 To 0 Step -1
            Dim iIdCompraE As Integer = 0
            Dim iIdCompraD As Integer = 0
            Dim iIdCompraDSub As Integer = 0

            ' Cells that are empty or non-numeric leave their id at 0, so rows that were never
            ' saved are skipped by the test below.
            If IsNumeric(dgvProductos(0, iRenglon).Value) Then
                iIdCompraE = dgvProductos(0, iRenglon).Value
            End If
            If IsNumeric(dgvProductos(1, iRenglon).Value) Then
                iIdCompraD = dgvProductos(1, iRenglon).Value
            End If
            If IsNumeric(dgvProductos(2, iRenglon).Value) Then
                iIdCompraDSub = dgvProductos(2, iRenglon).Value
            End If
            ' A row needs both a header id and a detail id above 0 to be deleted in the database;
            ' the sub-product id may still be 0. For example, ids (15, 40, empty) call
            ' BorrarRegistroDeProductos(15, 40, 0), while a new row (0, 0) is only removed from
            ' the grid.
            If iIdCompraE > 0 And iIdCompraD > 0 Then
                BorrarRegistroDeProductos(iIdCompraE, iIdCompraD, iIdCompraDSub)
            End If
            dgvProductos.Rows.RemoveAt(iRenglon)
        Next
    End Sub
    ''' <summary>
    ''' Opens the code search dialog modally and returns the chosen code and text through the ByRef
    ''' arguments. Both arguments keep their incoming values unless the dialog ends with
    ''' OpcionDeSalida "A" and a non-empty NumeroDeRegistro.
    ''' </summary>
    Private Sub BuscarClaveDeProductoDelSAT(ByRef Clave As String, ByRef Descripcion As String)
        Dim frmSAT As New frmBuscarClaveProductoSAT
        With frmSAT
            ' The search control is given the connection and user before the form is shown, and
            ' InicializarControl runs after these values are set.
            With .UcBuscarCodProdSAT1
                .BaseDeDatos = pBDD
                .Servidor = pSVR
                .NombreDeUsuario = pUsuario
                .InicializarControl()
            End With
            .Visible = False
            .ShowDialog(Me)
            ' Any exception while reading the results is swallowed, which leaves Clave and
            ' Descripcion as they were passed in.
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
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' explicitly.
        frmSAT.Dispose()

    End Sub
    ''' <summary>
    ''' Runs the action for the current pProcesoDeOperacion: 0 loads a product and its sub-products,
    ''' 2 saves a new kit, 3 updates an existing one, 4 deletes after confirmation, and 7 just
    ''' closes. Any other value only resets the cursor.
    ''' </summary>
    Private Sub ClickEnBotonAceptar()
        Dim rsData As OleDb.OleDbDataReader = Nothing
        Dim rsDataS As OleDb.OleDbDataReader = Nothing

        If pProcesoDeOperacion = 0 Then
            Me.Cursor = Cursors.WaitCursor
            ' DoEvents lets the wait cursor paint before the blocking database calls that follow.
            Application.DoEvents()
            rsData = oMantCompras.DatosProductoIdCompraD(pBDD, pSVR, pIdCompraE, pIdCompraD)
            rsDataS = oMantCompras.DatosSubProductoIdCompraD(pBDD, pSVR, pIdCompraE, pIdCompraD)
            Me.Cursor = Cursors.Default
            Application.DoEvents()
            If rsData.HasRows Then
                Dim pDSProducto As New DataSet
                pDSProducto.Tables.Add("Producto")
                pDSProducto.Tables("Producto").Load(rsData)
                MoverDatosDelProductoAlFormulario(pDSProducto)
                tabKits.SelectedTab = tabKits.TabPages(0)
            Else
                MsgBox("El registro no existe.", MsgBoxStyle.Exclamation, "REGISTRO NO ENCONTRADO")
                tbProducto.Focus()
            End If
            rsData.Close()
            If rsDataS.HasRows Then
                Dim pDSProducto As New DataSet
                pDSProducto.Tables.Add("SubProducto")
                pDSProducto.Tables("SubProducto").Load(rsDataS)
                MoverDatosDelSubProductoAlFormulario(pDSProducto)
            End If
            rsDataS.Close()
        ElseIf pProcesoDeOperacion = 2 Then
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            ' Saving order: the prices are validated first, then the header is written to obtain
            ' pIdCompraE, then the detail, the detail update and the sub-products are written, and
            ' prices are written last. If price validation fails, nothing has been written yet.
            If ValidarInformacionIntroducida() Then
                UcCapturarPrecios1.ValidarInformacion = True
                ' The string comparison is true for any non-empty code. VB treats Nothing as
                ' "" here, so a missing code counts as no error.
                If UcCapturarPrecios1.CodigoDeError > "" Then
                    Me.Cursor = Cursors.Default
                    Application.DoEvents()
                    MsgBox("Error " & UcCapturarPrecios1.CodigoDeError.Trim & " " & UcCapturarPrecios1.MensajeDeError.Trim & ". Lo cual podria ocasionar errores al facturar. Verifique.", MsgBoxStyle.Exclamation, "ERROR EN CAPTURA DE PRECIOS")
                Else
                    pIdCompraE = GrabarRegistroCompraEncabezado()
                    If pIdCompraE > 0 Then
                        pIdCompraD = GrabarRegistroCompraDetalle()
                        ActualizarRegistroCompraDetalle(pIdCompraE, pIdCompraD)
                        ActualizarSubProductos(pIdCompraE, pIdCompraD)
                        With UcCapturarPrecios1
                            ' The ids must be assigned before GrabarDatos = True, so the prices
                            ' are saved against the header and detail records just created.
                            .IdCompraE = pIdCompraE
                            .IdCompraD = pIdCompraD
                            .GrabarDatos = True
                        End With
                        Me.Cursor = Cursors.Default
                        Application.DoEvents()
                        ' In this mode a price save error keeps the control open. The update mode
                        ' below closes even after reporting the same kind of error.
                        If UcCapturarPrecios1.CodigoDeError > "" Then
                            MsgBox("Error " & UcCapturarPrecios1.CodigoDeError.Trim & " " & UcCapturarPrecios1.MensajeDeError.Trim & ". Lo cual podria ocasionar errores al facturar. Verifique.", MsgBoxStyle.Exclamation, "ERROR EN CAPTURA DE PRECIOS")
                        Else
                            MoverValoresAPropiedadesDeSalida()
                            tbSalir.Text = "A"
                            RaiseEvent CerrarElControl()
                        End If
                    End If
                End If
            End If
        ElseIf pProcesoDeOperacion = 3 Then
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            If ValidarInformacionIntroducida() Then
                UcCapturarPrecios1.ValidarInformacion = True
                If UcCapturarPrecios1.CodigoDeError > "" Then
                    MsgBox("Error " & UcCapturarPrecios1.CodigoDeError.Trim & " " & UcCapturarPrecios1.MensajeDeError.Trim & ". Lo cual podria ocasionar errores al facturar. Verifique.", MsgBoxStyle.Exclamation, "ERROR EN CAPTURA DE PRECIOS")
                Else
                    ' Only a return value of 0 continues to the price save and closing. Any other
                    ' value leaves the control open with no message from this method.
                    If ActualizarRegistroCompraDetalle(pIdCompraE, pIdCompraD) = 0 Then
                        With UcCapturarPrecios1
                            .IdCompraE = pIdCompraE
                            .IdCompraD = pIdCompraD
                            .GrabarDatos = True

                        End With
                        Me.Cursor = Cursors.Default
                        Application.DoEvents()
                        If UcCapturarPrecios1.CodigoDeError > "" Then
                            MsgBox("Error " & UcCapturarPrecios1.CodigoDeError.Trim & " " & UcCapturarPrecios1.MensajeDeError.Trim & ". Lo cual podria ocasionar errores al facturar. Verifique.", MsgBoxStyle.Exclamation, "IMPUESTOS")
                        End If
                        ' The modified flag is cleared only after a successful detail update, just
                        ' before the control is closed.
                        pDatosModificados = False
                        MoverValoresAPropiedadesDeSalida()
                        tbSalir.Text = "A"
                        RaiseEvent CerrarElControl()
                    End If
                End If
            End If
        ElseIf pProcesoDeOperacion = 7 Then
            tbSalir.Text = "A"
            RaiseEvent CerrarElControl()
        ElseIf pProcesoDeOperacion = 4 Then
            ' Defaults to No. Whatever the user answers, the control is closed afterwards.
            If MsgBox("El programa intentará borrar el registro. Pero si ya existe información de alguna venta, cotizacion o movimiento historico, el borrado no será posible de realizar. Desea continuar con el borrado..?", MsgBoxStyle.Information + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "BORRAR EL PRODUCTO") = MsgBoxResult.Yes Then
                BorrarRegistro()
            End If
            tbSalir.Text = "A"
            RaiseEvent CerrarElControl()
        End If
        ' The cursor is reset on every path, including paths that already reset it earlier.
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Prepares the screen for adding a new kit. InicializarCampos clears the fields first, and
    ''' then the editable controls are enabled. The kit quantity box starts read-only and out of the
    ''' tab order, and the add, clear-all and calculate buttons start disabled, unlike the rest of
    ''' the fields.
    ''' </summary>
    Private Sub ControlesAgrega()
        Call InicializarCampos()
        dtpFecha.Enabled = True
        chbMonedaNacional.Enabled = True
        btnProductoDeKit.Enabled = True
        tbProducto.Enabled = True
        tbCantidad.Enabled = True
        tbDescripcion.Enabled = True
        btnBuscarClaveProdSAT.Enabled = True
        tbClaveSAT.Enabled = True
        ProgressBar.Visible = False
        btnPresentacion.Enabled = True
        cmbPresentacion.Enabled = True
        tbContenido.Enabled = True
        btnMedida.Enabled = True
        cmbUnidadDeMedida.Enabled = True
        btnMarca.Enabled = True
        cmbMarca.Enabled = True
        btnDepartamento.Enabled = True
        cmbDepartamento.Enabled = True
        btnFamilia.Enabled = True
        cmbFamilia.Enabled = True
        cmbAlmacen.Enabled = True
        cmbNave.Enabled = True
        cmbZona.Enabled = True
        cmbAnaquel.Enabled = True
        chbMostrarFotografia.Enabled = True
        btnImagenDeArchivo.Enabled = True
        btnQuitarImagen.Enabled = True
        btnEditarImagen.Enabled = True
        pbFotografia.Enabled = True
        chbRequiereSP.Enabled = True
        btnSubProductoKit.Enabled = True
        tbProductoKit.Enabled = True
        tbCantidadKit.ReadOnly = True
        tbCantidadKit.TabStop = False
        btnAgregarProducto.Enabled = False
        btnBorraTodo.Enabled = False
        btnCalcularTK.Enabled = False
        ' Passes the enable state on to the embedded price capture control, which manages its own
        ' inner fields.
        UcCapturarPrecios1.HControles = True
        tbCodigoAlterno.Enabled = True
        tbModelo.Enabled = True
        btnColor.Enabled = True
        cmbColor.Enabled = True
        btnBorrarColor.Enabled = True
        btnTalla.Enabled = True
        cmbTalla.Enabled = True
        btnBorrarTalla.Enabled = True
        tbAlto.Enabled = True
        tbAncho.Enabled = True
        tbLargo.Enabled = True
        tbProductoS1.Enabled = True
        btnBuscarPS1.Enabled = True
        tbProductoS2.Enabled = True
        btnBuscarPS2.Enabled = True
        tbProductoS3.Enabled = True
        btnBuscarPS3.Enabled = True
        btnAceptar.Enabled = True
    End Sub
End Class

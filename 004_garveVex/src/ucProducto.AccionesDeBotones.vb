Imports System.IO
Imports clsBuscarP.BuscarP
Imports clsAVI7N
Imports clsAVI7NL
Imports clsProcGenerales
Imports clsArchivosXML
Imports System.Data.SqlTypes
Imports System.Data.OleDb
Imports System.Data.Common
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class ucProducto
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Refreshes one lookup combo, chosen by the clicked button's Name, from the database. Each
    ''' branch first keeps the current SelectedValue and clears the XML file and table stored under
    ''' a short key. It then reloads the table into pDGyCP from a fresh reader, refills the combo
    ''' through the DataSet overload of ActualizaTablaDelDataSet, and writes the XML file again from
    ''' pDGyCP. A button name that matches no Case does nothing.
    ''' </summary>
    Private Sub ActualizaInformacionDelCombo(ByVal Boton As Button)

        Dim rsData As OleDbDataReader = Nothing
        Dim dsData As New DataSet
        Dim Elemento As Object = Nothing
        Dim oProcesarXML As New clsProcesarArchivosXML
        Select Case Boton.Name
            Case "btnPresentacion"
                Elemento = cmbPresentacion.SelectedValue
                ' Clearing under the same key has to happen before the Tables.Add below, because a
                ' DataSet rejects a second table with a name it already holds.
                oProcesarXML.BorrarArchivoXML("PRE")
                oProcesarXML.BorrarDataTable(pDGyCP, "PRE")
                rsData = oConsPresentacion.ConsultaPresentacionesPorNombre(pBDD, pSRV)
                ' When the query returns no rows, the table is not added here. The refill step
                ' then repopulates the combo only if a table under this key is still present in
                ' the DataSet.
                If rsData.HasRows Then
                    pDGyCP.Tables.Add("PRE")
                    pDGyCP.Tables("PRE").Load(rsData)
                End If
                rsData.Close()
                ActualizaTablaDelDataSet(pDGyCP, Elemento, cmbPresentacion, "PRE", "Descripcion", "Presentacion")
                oProcesarXML.CrearArchivoXML(pDGyCP, "PRE")
            Case "btnMedida"
                Elemento = cmbUnidadDeMedida.SelectedValue
                ' Units show Nombre as their text and use ClaveUnidad as their value.
                ' Presentation, brand, colour and size show Descripcion instead.
                oProcesarXML.BorrarArchivoXML("UdeMSAT")
                oProcesarXML.BorrarDataTable(pDGyCP, "UdeMSAT")
                rsData = oConsUdM.ConsultaUnidadDeMedidaPorDescripcion(pBDD, pSRV)
                If rsData.HasRows Then
                    pDGyCP.Tables.Add("UdeMSAT")
                    pDGyCP.Tables("UdeMSAT").Load(rsData)
                End If
                rsData.Close()
                ActualizaTablaDelDataSet(pDGyCP, Elemento, cmbUnidadDeMedida, "UdeMSAT", "Nombre", "ClaveUnidad")
                oProcesarXML.CrearArchivoXML(pDGyCP, "UdeMSAT")
            Case "btnMarca"
                Elemento = cmbMarca.SelectedValue
                oProcesarXML.BorrarArchivoXML("MAR")
                oProcesarXML.BorrarDataTable(pDGyCP, "MAR")
                rsData = oConsMarca.ConsultaMarcasPorNombre(pBDD, pSRV)
                If rsData.HasRows Then
                    pDGyCP.Tables.Add("MAR")
                    pDGyCP.Tables("MAR").Load(rsData)
                End If
                rsData.Close()
                ActualizaTablaDelDataSet(pDGyCP, Elemento, cmbMarca, "MAR", "Descripcion", "Marca")
                oProcesarXML.CrearArchivoXML(pDGyCP, "MAR")
            ' Department and family are refreshed together. Both keys are cleared, departments are
            ' reloaded and rebound first, and then families are queried for whatever department
            ' the refreshed combo now holds.
            Case "btnDepartamento"
                Elemento = cmbDepartamento.SelectedValue
                Dim Fam = cmbFamilia.SelectedValue
                oProcesarXML.BorrarArchivoXML("DEP")
                oProcesarXML.BorrarArchivoXML("FAM")
                oProcesarXML.BorrarDataTable(pDGyCP, "DEP")
                oProcesarXML.BorrarDataTable(pDGyCP, "FAM")
                rsData = oConsDepto.ConsultaDepartamentosPorNombre(pBDD, pSRV)
                If rsData.HasRows Then
                    pDGyCP.Tables.Add("DEP")
                    pDGyCP.Tables("DEP").Load(rsData)
                End If
                rsData.Close()
                ActualizaTablaDelDataSet(pDGyCP, Elemento, cmbDepartamento, "DEP", "Descripcion", "Departamento")
                oProcesarXML.CrearArchivoXML(pDGyCP, "DEP")
                ' This query reads cmbDepartamento.SelectedValue after the rebinding above, so it
                ' must stay after the department refill.
                rsData = oConsFamilia.ConsultaFamiliasPorDepartamento(pBDD, pSRV, cmbDepartamento.SelectedValue)
                If rsData.HasRows Then
                    pDGyCP.Tables.Add("FAM")
                    pDGyCP.Tables("FAM").Load(rsData)
                End If
                rsData.Close()
                ActualizaTablaDelDataSet(pDGyCP, Fam, cmbFamilia, "FAM", "DescripcionFamilia", "Familia")
                oProcesarXML.CrearArchivoXML(pDGyCP, "FAM")
            ' Refreshing families alone leaves the department list as it is and filters families
            ' by the department currently selected.
            Case "btnFamilia"
                Elemento = cmbDepartamento.SelectedValue
                Dim Fam = cmbFamilia.SelectedValue
                oProcesarXML.BorrarArchivoXML("FAM")
                oProcesarXML.BorrarDataTable(pDGyCP, "FAM")
                rsData = oConsFamilia.ConsultaFamiliasPorDepartamento(pBDD, pSRV, Elemento)
                If rsData.HasRows Then
                    pDGyCP.Tables.Add("FAM")
                    pDGyCP.Tables("FAM").Load(rsData)
                End If
                rsData.Close()
                ActualizaTablaDelDataSet(pDGyCP, Fam, cmbFamilia, "FAM", "DescripcionFamilia", "Familia")
                oProcesarXML.CrearArchivoXML(pDGyCP, "FAM")
            Case "btnColor"
                Elemento = cmbColor.SelectedValue
                oProcesarXML.BorrarArchivoXML("COL")
                oProcesarXML.BorrarDataTable(pDGyCP, "COL")
                rsData = oConsColor.ConsultaColoresPorNombre(pBDD, pSRV)
                If rsData.HasRows Then
                    pDGyCP.Tables.Add("COL")
                    pDGyCP.Tables("COL").Load(rsData)
                End If
                rsData.Close()
                ActualizaTablaDelDataSet(pDGyCP, Elemento, cmbColor, "COL", "Descripcion", "Color")
                oProcesarXML.CrearArchivoXML(pDGyCP, "COL")
            Case "btnTalla"
                Elemento = cmbTalla.SelectedValue
                oProcesarXML.BorrarArchivoXML("TAL")
                oProcesarXML.BorrarDataTable(pDGyCP, "TAL")
                rsData = oConsTalla.ConsultaTallasPorNombre(pBDD, pSRV)
                If rsData.HasRows Then
                    pDGyCP.Tables.Add("TAL")
                    pDGyCP.Tables("TAL").Load(rsData)
                End If
                rsData.Close()
                ActualizaTablaDelDataSet(pDGyCP, Elemento, cmbTalla, "TAL", "Descripcion", "Talla")
                oProcesarXML.CrearArchivoXML(pDGyCP, "TAL")
        End Select
    End Sub

    ''' <summary>
    ''' Reader-based variant. It adds a table named Tabla to DGyCP and loads it from the reader. It
    ''' then binds the combo with CampoD as the display text and CampoK as the value, and restores
    ''' the earlier selection. Load reads the reader to its end, so the reader cannot be read again
    ''' afterwards.
    ''' </summary>
    Private Sub ActualizaTablaDelDataSet(ByVal rsData As OleDb.OleDbDataReader, ByVal Elemento As Object, ByRef Combo As ComboBox, ByVal Tabla As String, ByVal CampoD As String, ByVal CampoK As String)
        If rsData.HasRows Then
            DGyCP.Tables.Add(Tabla)
            DGyCP.Tables(Tabla).Load(rsData)
            If DGyCP.Tables(Tabla).Rows.Count > 0 Then
                Call oProcGenerales.LlenarComboDS(Combo, DGyCP.Tables(Tabla), CampoD, CampoK)
                ' An earlier value of DBNull clears the selection with index -1. Any other value
                ' is put back as SelectedValue; for example, brand key 12 stays selected after the
                ' refill if 12 is still in the list.
                If Not IsDBNull(Elemento) Then
                    Combo.SelectedValue = Elemento
                Else
                    Combo.SelectedIndex = -1
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' DataSet-based variant used by ActualizaInformacionDelCombo. It does nothing unless dsData
    ''' holds a table named Tabla with at least one row. Otherwise it binds the combo from the table
    ''' of that name in DGyCP and restores the selection the same way as the reader variant.
    ''' </summary>
    Private Sub ActualizaTablaDelDataSet(ByVal dsData As DataSet, ByVal Elemento As Object, ByRef Combo As ComboBox, ByVal Tabla As String, ByVal CampoD As String, ByVal CampoK As String)
        If dsData.Tables.Contains(Tabla) AndAlso dsData.Tables(Tabla).Rows.Count > 0 Then
            Call oProcGenerales.LlenarComboDS(Combo, DGyCP.Tables(Tabla), CampoD, CampoK)
            If Not IsDBNull(Elemento) Then
                Combo.SelectedValue = Elemento
            Else
                Combo.SelectedIndex = -1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Imports serial numbers for the current purchase line from the LAYOUT sheet of a chosen
    ''' workbook into dgvSeries, replacing whatever the grid held. Cancelling the dialog leaves
    ''' ArchivoAImportar empty, so nothing else runs.
    ''' </summary>
    Private Sub btnLeerXLClick()
        Dim openFileDialog = New OpenFileDialog()
        Dim ArchivoAImportar As String = ""
        openFileDialog.CheckFileExists = True
        openFileDialog.CheckPathExists = True
        openFileDialog.InitialDirectory = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "Documents")
        openFileDialog.Multiselect = False
        openFileDialog.DefaultExt = "xlsm"
        openFileDialog.FileName = ""
        openFileDialog.Filter = "Archivos XLSM (*.xlsm)|*.xlsm|Todos los archivos (*.*)|*.*"
        openFileDialog.Title = "Seleccionar archivo XLSM a importar."
        If openFileDialog.ShowDialog() = DialogResult.OK Then
            Try
                ArchivoAImportar = openFileDialog.FileName
            Catch ex As System.Exception
                MessageBox.Show("Cannot read file from disk. Original error: " & ex.Message)
            End Try
        End If
        ' Comparing with > "" is a test that the trimmed path is not empty.
        If ArchivoAImportar.Trim > "" Then
            Dim ExcelOK As Boolean = True
            Dim xlBook As Excel.Workbook = Nothing
            Dim xlSheet As Excel.Worksheet = Nothing
            Dim objApp As New Excel.Application()
            ' If the workbook cannot be opened or has no LAYOUT sheet, ExcelOK becomes False and
            ' the grid is left untouched. Field protection and the Excel cleanup below still run.
            Try
                xlBook = objApp.Workbooks.Open(ArchivoAImportar)
                xlSheet = xlBook.Worksheets("LAYOUT")
            Catch ex As System.Exception
                ExcelOK = False
            End Try
            Dim xlRange As Excel.Range
            Dim Salir As Boolean = False
            If ExcelOK Then
                dgvSeries.DataSource = Nothing
                dgvSeries.Rows.Clear()
                CargandoGrid = True
                ' Data starts on sheet row 5, and at most 996 rows (5 to 1000) are read. The first
                ' row whose column A is empty ends the import.
                For renglon = 5 To 1000
                    Dim datos(3) As Object
                    ' Columns 1 to 8 are visited, but only column 2 is kept, as the serial. Column
                    ' A serves only as the end marker.
                    For columna = 1 To 8
                        xlRange = xlSheet.Cells(renglon, columna)
                        If columna = 1 AndAlso IsNothing(xlRange.Value) Then
                            Salir = True
                            Exit For
                        End If
                        datos(0) = pIdCompraE
                        datos(1) = pIdCompraD
                        ' The consecutive number is the sheet row minus 4, so row 5 becomes 1 and
                        ' row 12 becomes 8.
                        datos(2) = renglon - 4
                        If columna = 2 Then
                            datos(3) = xlRange.Value
                        End If
                    Next
                    If Salir Then
                        Exit For
                    Else
                        ' Each grid row carries six cells: the purchase header id, the purchase
                        ' detail id, the consecutive number, the serial and two blank strings.
                        Dim row(5) As Object
                        dgvSeries.Rows.Add(row)
                        dgvSeries(0, dgvSeries.Rows.Count - 1).Value = datos(0)
                        dgvSeries(1, dgvSeries.Rows.Count - 1).Value = datos(1)
                        dgvSeries(2, dgvSeries.Rows.Count - 1).Value = datos(2)
                        dgvSeries(3, dgvSeries.Rows.Count - 1).Value = datos(3)
                        dgvSeries(4, dgvSeries.Rows.Count - 1).Value = ""
                        dgvSeries(5, dgvSeries.Rows.Count - 1).Value = ""
                    End If
                Next
                CargandoGrid = False
                dgvSeries.AutoResizeColumns()
            End If

            ProtegerCamposPorXL()
            ' The workbook is closed only when it was opened. Quit and the three
            ' ReleaseExcelObject calls run either way.
            If xlBook IsNot Nothing Then
                xlBook.Close()
            End If
            objApp.Quit()
            ReleaseExcelObject(objApp)
            ReleaseExcelObject(xlBook)
            ReleaseExcelObject(xlSheet)
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick a tax product code in a modal search dialog and returns it through the
    ''' ByRef arguments. Clave and Descripcion are overwritten only when the dialog ends with exit
    ''' option "A" and a non-empty record number. Any other outcome leaves the caller's values as
    ''' they were.
    ''' </summary>
    Private Sub BuscarClaveDeProductoDelSAT(ByRef Clave As String, ByRef Descripcion As String)
        Dim oFBuscarClaveProductoSAT = New frmBuscarClaveProductoSAT()

        With oFBuscarClaveProductoSAT

            .UcBuscarCodProdSAT1.BaseDeDatos = pBDD
            .UcBuscarCodProdSAT1.Servidor = pSRV
            .UcBuscarCodProdSAT1.NombreDeUsuario = pNombreDeUsuario

            ' InicializarControl runs after the database, server and user are set, so the search
            ' control starts with that connection data.
            .UcBuscarCodProdSAT1.InicializarControl()

            ' ShowDialog refuses a form that is already visible, so Visible is set to False first.
            .Visible = False
            .ShowDialog(Me)

            Try
                If .UcBuscarCodProdSAT1.OpcionDeSalida = "A" AndAlso Len(.UcBuscarCodProdSAT1.NumeroDeRegistro) > 0 Then
                    Clave = .UcBuscarCodProdSAT1.NumeroDeRegistro
                    Descripcion = .UcBuscarCodProdSAT1.TextoDeRegistro
                End If
            Catch ex As Exception

            End Try

        End With
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' after its results have been read.
        oFBuscarClaveProductoSAT.Dispose()
    End Sub

    ''' <summary>
    ''' Looks up the trimmed text of tbProducto as an alternate code. If any row comes back, it is
    ''' loaded into a table named Producto and copied to the form through
    ''' MoverDatosDelProductoAlFormulario. With no match, the form is left unchanged and no message
    ''' is shown.
    ''' </summary>
    Private Sub BuscarInformacionDelCodigoAlterno()
        Dim rsData As OleDb.OleDbDataReader = Nothing
        Dim dsData As DataSet

        rsData = oMantCompras.ConsultaProductosPorCodigoAlterno(pBDD, pSRV, tbProducto.Text.Trim)
        If rsData.HasRows Then
            dsData = New DataSet()
            dsData.Tables.Add("Producto")
            dsData.Tables("Producto").Load(rsData)
            MoverDatosDelProductoAlFormulario(dsData)
        End If
        rsData.Close()
    End Sub

    ''' <summary>
    ''' Follows the same path as BuscarInformacionDelCodigoAlterno, but matches the trimmed text as
    ''' the product code itself.
    ''' </summary>
    Private Sub BuscarInformacionDelProducto()
        Dim rsData As OleDb.OleDbDataReader = Nothing
        Dim dsData As DataSet

        rsData = oMantCompras.ConsultaProductosPorProducto(pBDD, pSRV, tbProducto.Text.Trim)
        If rsData.HasRows Then
            dsData = New DataSet()
            dsData.Tables.Add("Producto")
            dsData.Tables("Producto").Load(rsData)
            MoverDatosDelProductoAlFormulario(dsData)
        End If
        rsData.Close()
    End Sub

    ''' <summary>
    ''' Re-enables the price capture control and passes it the currency and exchange rate held in
    ''' pMoneda and pTipoCambio.
    ''' </summary>
    Private Sub CambioDeTipoDeMoneda()
        UcCapturarPrecios1.Enabled = True
        UcCapturarPrecios1.Moneda = pMoneda
        UcCapturarPrecios1.TipoCambio = pTipoCambio
    End Sub

    ''' <summary>
    ''' Runs the accept action for the mode in pProcesoDeOperacion. Mode 0 shows an existing
    ''' purchase line, 2 saves a new one, 3 updates one, 7 updates without price validation or
    ''' product upkeep, and 4 deletes after confirmation. Any other value only resets the cursor.
    ''' The closing paths set tbSalir to "A" and raise CerrarElControl.
    ''' </summary>
    Private Sub ClickEnBotonAceptar()
        Dim rsData As OleDbDataReader = Nothing
        Dim Producto = tbProducto.Text.Trim
        Dim Descripcion = tbDescripcion.Text.Trim
        Dim CodigoAlterno = tbCodigoAlterno.Text.Trim
        ' Non-numeric text yields Nothing, which becomes 0 in an Integer. For example, "12" gives
        ' 12 and "" gives 0.
        Dim IdPedidoD As Integer = If(IsNumeric(tbIdPedidoD.Text), CInt(tbIdPedidoD.Text), Nothing)
        If pProcesoDeOperacion = 0 Then
            ' DoEvents after each cursor change lets the wait cursor paint before the blocking
            ' query runs.
            Cursor = Cursors.WaitCursor
            Application.DoEvents()
            ' The line is fetched by the pair pIdCompraE and pIdCompraD. The first tab is then
            ' selected so the loaded data is in view.
            rsData = oMantCompras.DatosProductoIdCompraD(pBDD, pSRV, pIdCompraE, pIdCompraD)
            Cursor = Cursors.Default
            Application.DoEvents()
            If rsData.HasRows Then
                Dim dsData As DataSet = New DataSet
                dsData.Tables.Add("Producto")
                dsData.Tables("Producto").Load(rsData)
                MoverDatosDelProductoAlFormulario(dsData)
                tabProductos.SelectedTab = tabProductos.TabPages(0)
            Else
                rsData.Close()
                MsgBox("El registro no existe.", vbExclamation + vbOKOnly, "REGISTRO NO ENCONTRADO")
                tbProducto.Focus()
            End If
        ElseIf pProcesoDeOperacion = 2 Then
            Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' If the form check fails, the panel stays open, and the cursor is reset at the end of
            ' the method.
            If ValidarInformacionIntroducida() Then
                ' Setting ValidarInformacion makes the price control check its data. A non-empty
                ' CodigoDeError afterwards means the prices are rejected and nothing is saved.
                UcCapturarPrecios1.ValidarInformacion = True
                If UcCapturarPrecios1.CodigoDeError > "" Then
                    Cursor = Cursors.Default
                    Application.DoEvents()
                    MsgBox("Error " & UcCapturarPrecios1.CodigoDeError.Trim & " " & UcCapturarPrecios1.MensajeDeError.Trim & ". Lo cual podria ocasionar errores al facturar. Verifique.", vbExclamation + vbOKOnly, "ERROR EN CAPTURA DE PRECIOS")
                Else
                    ' GrabarRegistroCompraDetalle returns the id of the new detail row. That id
                    ' replaces pIdCompraD before the update and the price saving use it.
                    pIdCompraD = GrabarRegistroCompraDetalle()
                    ActualizarRegistroCompraDetalle(pIdCompraE, pIdCompraD)
                    ' Product upkeep works as update-or-insert: RegistraProductoL runs only when
                    ' ActualizaProductoL reports False.
                    If Not oMantProductosL.ActualizaProductoL(Producto, Descripcion, CodigoAlterno) Then
                        oMantProductosL.RegistraProductoL(Producto, Descripcion, CodigoAlterno)
                    End If
                    ' Both ids are handed to the price control before GrabarDatos is set, so the
                    ' prices are stored for this line.
                    UcCapturarPrecios1.IdCompraE = pIdCompraE
                    UcCapturarPrecios1.IdCompraD = pIdCompraD
                    UcCapturarPrecios1.GrabarDatos = True
                    Cursor = Cursors.Default
                    Application.DoEvents()
                    ' If the price save fails here, the detail row has already been written, but
                    ' the panel stays open with the error shown.
                    If UcCapturarPrecios1.CodigoDeError > "" Then
                        MsgBox("Error " & UcCapturarPrecios1.CodigoDeError.Trim & " " & UcCapturarPrecios1.MensajeDeError.Trim & ". Lo cual podria ocasionar errores al facturar. Verifique.", vbExclamation + vbOKOnly, "ERROR EN CAPTURA DE PRECIOS")
                    Else
                        MoverValoresAPropiedadesDeSalida()
                        tbSalir.Text = "A"
                        RaiseEvent CerrarElControl()
                    End If
                End If
            End If

        ElseIf pProcesoDeOperacion = 3 Then
            Cursor = Cursors.WaitCursor
            Application.DoEvents()

            If ValidarInformacionIntroducida() Then
                UcCapturarPrecios1.ValidarInformacion = True
                If UcCapturarPrecios1.CodigoDeError > "" Then
                    MsgBox("Error " & UcCapturarPrecios1.CodigoDeError.Trim & " " & UcCapturarPrecios1.MensajeDeError.Trim & ". Lo cual podria ocasionar errores al facturar. Verifique.", vbExclamation + vbOKOnly, "ERROR EN CAPTURA DE PRECIOS")
                ElseIf ActualizarRegistroCompraDetalle(pIdCompraE, pIdCompraD) = 0 Then
                    If Not oMantProductosL.ActualizaProductoL(Producto, Descripcion, CodigoAlterno) Then
                        oMantProductosL.RegistraProductoL(Producto, Descripcion, CodigoAlterno)
                    End If
                    UcCapturarPrecios1.IdCompraE = pIdCompraE
                    UcCapturarPrecios1.IdCompraD = pIdCompraD
                    UcCapturarPrecios1.GrabarDatos = True
                    Cursor = Cursors.Default
                    Application.DoEvents()
                    ' Unlike the new-record path, a price save error here is reported and the
                    ' panel still closes.
                    If UcCapturarPrecios1.CodigoDeError > "" Then
                        MsgBox("Error " & UcCapturarPrecios1.CodigoDeError.Trim & " " & UcCapturarPrecios1.MensajeDeError.Trim & ". Lo cual podria ocasionar errores al facturar. Verifique.", vbExclamation + vbOKOnly, "IMPUESTOS")
                    End If

                    ' pDatosModificados is cleared because the changes have now been stored.
                    pDatosModificados = False
                    MoverValoresAPropiedadesDeSalida()
                    tbSalir.Text = "A"
                    RaiseEvent CerrarElControl()
                End If
            End If
        ElseIf pProcesoDeOperacion = 7 Then
            Cursor = Cursors.WaitCursor
            Application.DoEvents()

            If ValidarInformacionIntroducida() Then
                ' Mode 7 skips the price validation and the product upkeep. It also closes without
                ' calling MoverValoresAPropiedadesDeSalida.
                If ActualizarRegistroCompraDetalle(pIdCompraE, pIdCompraD) = 0 Then
                    UcCapturarPrecios1.IdCompraE = pIdCompraE
                    UcCapturarPrecios1.IdCompraD = pIdCompraD
                    UcCapturarPrecios1.GrabarDatos = True
                    Cursor = Cursors.Default
                    Application.DoEvents()

                    tbSalir.Text = "A"
                    RaiseEvent CerrarElControl()
                End If
            End If

        ElseIf pProcesoDeOperacion = 4 Then
            ' vbDefaultButton2 makes No the default answer. The panel closes with tbSalir set to
            ' "A" whether or not the delete was confirmed.
            If MsgBox("El programa intentará borrar el registro. Pero si ya existe información de alguna venta, cotizacion o movimiento historico, el borrado no será posible de realizar. Desea continuar con el borrado..?", vbInformation + vbYesNo + vbDefaultButton2, "BORRAR EL PRODUCTO") = vbYes Then
                BorrarRegistro()
            End If
            tbSalir.Text = "A"
            RaiseEvent CerrarElControl()
        End If
        ' This final reset covers every branch that left the wait cursor on, such as a failed
        ' validation.
        Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

End Class

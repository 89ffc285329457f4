' Defines the kit-building part of the ucArmaKits control: it checks the similar-product boxes,
' validates the kit form, writes the purchase header and detail through oMantCompras, and counts
' how many whole kits current stock can build. The control's shared fields tie these routines
' together: pBDD and pSVR select the database for every call, and pIdCompraE and pIdCompraD carry
' the header and detail keys from one step to the next. GrabarRegistroCompraDetalle sends
' pIdCompraE, so that field must already hold the header key that GrabarRegistroCompraEncabezado
' returns. Readers taken from oMantCompras are closed in the routine that opens them.
Option Explicit On

Imports System.Data.OleDb
Imports clsGARLERA7N

Partial Public Class ucArmaKits
    Inherits UserControl

    ''' <summary>
    ''' Validates the three similar-product code boxes with one handler, and only while
    ''' pProcesoDeOperacion is 2 or 3. A non-blank code goes to ValidarProductoSimilar together with
    ''' that slot's own first-time flag, captured flag and description box. A blank code just clears
    ''' the matching description.
    ''' </summary>
    Private Sub tbProductoSimilares_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbProductoS1.Validating, tbProductoS2.Validating, tbProductoS3.Validating
        If (pProcesoDeOperacion = 2) Or (pProcesoDeOperacion = 3) Then
            ' The dispatch uses late binding on the sender's Name, so each Case string must match
            ' the control's name exactly. A renamed text box would drop silently out of
            ' validation.
            Select Case sender.name
                Case "tbProductoS1"
                    If tbProductoS1.Text.Trim.Length > 0 Then
                        ValidarProductoSimilar(PriVezPS1, PS1Capturado, tbProductoS1.Text, tbDescripcionPS1.Text)
                    Else
                        tbDescripcionPS1.Text = ""
                    End If
                Case "tbProductoS2"
                    If tbProductoS2.Text.Trim.Length > 0 Then
                        ValidarProductoSimilar(PriVezPS2, PS2Capturado, tbProductoS2.Text, tbDescripcionPS2.Text)
                    Else
                        tbDescripcionPS2.Text = ""
                    End If
                Case "tbProductoS3"
                    If tbProductoS3.Text.Trim.Length > 0 Then
                        ValidarProductoSimilar(PriVezPS3, PS3Capturado, tbProductoS3.Text, tbDescripcionPS3.Text)
                    Else
                        tbDescripcionPS3.Text = ""
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Gathers every field of the kit's detail form into local values. The rule for each field: a
    ''' blank text stays Nothing, a non-numeric number stays 0, and an unselected combo becomes
    ''' DBNull.Value. It then fills a clsRegistrarProductoSP with these values only when pIdCompraD
    ''' already points to a detail row. ProductoPP and KitArmado are fixed to True, and Resultado is
    ''' returned unchanged as 0.
    ''' </summary>
    Private Function ActualizarRegistroCompraDetalle(IdCompraE As Integer, IdCompraD As Integer) As Integer
        Dim Resultado As Integer = 0
        Dim NoIdentificacion As Object = Nothing
        Dim Producto As String = Nothing
        Dim Cantidad As Decimal = 0
        Dim Descripcion As String = Nothing
        Dim ClaveProdServ As String = Nothing
        Dim ProductoPP As Boolean = True
        Dim KitArmado As Boolean = True
        Dim RequiereSP As Boolean = False
        Dim CantidadSP As Integer = 0
        Dim Presentacion As Object = Nothing
        Dim Contenido As Decimal = 0
        Dim ClaveUnidad As Object = Nothing
        Dim Marca As Object = Nothing
        Dim Departamento As Object = Nothing
        Dim Familia As Object = Nothing
        Dim Almacen As Object = Nothing
        Dim Nave As Object = Nothing
        Dim Zona As Object = Nothing
        Dim Anaquel As Object = Nothing
        Dim Costo As Decimal = 0
        Dim ProductoS1 As Object = Nothing
        Dim ProductoS2 As Object = Nothing
        Dim ProductoS3 As Object = Nothing
        Dim Fotografia() As Byte = Nothing
        Dim CodigoAlterno As Object = Nothing
        Dim Modelo As Object = Nothing
        Dim Color As Object = Nothing
        Dim Talla As Object = Nothing
        Dim Alto As Integer = 0
        Dim Ancho As Integer = 0
        Dim Largo As Integer = 0
        Dim Volumen As Decimal = 0
        Dim Moneda As Object = Nothing
        Dim TipoCambio As Decimal = 0
        Dim CostoMN As Decimal = 0
        Dim PorcentajeDescuento As Decimal = 0
        Dim Observaciones As Object = Nothing

        If tbProducto.Text.Trim.Length > 0 Then Producto = tbProducto.Text.Trim()
        ' Unlike the numeric fields below, this assignment has no IsNumeric guard. Non-blank text
        ' that is not a number raises an InvalidCastException when converted to Decimal.
        If tbCantidad.Text.Trim.Length > 0 Then Cantidad = tbCantidad.Text.Trim()
        If tbDescripcion.Text.Trim.Length > 0 Then Descripcion = tbDescripcion.Text.Trim
        If tbClaveSAT.Text.Trim.Length > 0 Then ClaveProdServ = tbClaveSAT.Text.Trim
        If tbCodigoAlterno.Text.Trim.Length > 0 Then CodigoAlterno = tbCodigoAlterno.Text.Trim
        ' Unselected combos map to DBNull.Value rather than Nothing, so the column is sent as a
        ' database null. The same pattern repeats for each combo and for the model and
        ' similar-product boxes.
        If cmbPresentacion.SelectedIndex >= 0 Then
            Presentacion = cmbPresentacion.SelectedValue
        Else
            Presentacion = DBNull.Value
        End If
        If IsNumeric(tbContenido.Text) Then Contenido = tbContenido.Text
        If cmbUnidadDeMedida.SelectedIndex >= 0 Then
            ClaveUnidad = cmbUnidadDeMedida.SelectedValue
        Else
            ClaveUnidad = DBNull.Value
        End If
        If IsNumeric(tbAlto.Text) Then Alto = tbAlto.Text
        If IsNumeric(tbAncho.Text) Then Ancho = tbAncho.Text
        If IsNumeric(tbLargo.Text) Then Largo = tbLargo.Text
        If IsNumeric(tbVolumen.Text) Then Volumen = tbVolumen.Text
        If cmbMarca.SelectedIndex >= 0 Then
            Marca = cmbMarca.SelectedValue
        Else
            Marca = DBNull.Value
        End If
        If cmbDepartamento.SelectedIndex >= 0 Then
            Departamento = cmbDepartamento.SelectedValue
        Else
            Departamento = DBNull.Value
        End If
        If cmbFamilia.SelectedIndex >= 0 Then
            Familia = cmbFamilia.SelectedValue
        Else
            Familia = DBNull.Value
        End If
        If cmbAlmacen.SelectedIndex >= 0 Then
            Almacen = cmbAlmacen.SelectedValue
        Else
            Almacen = DBNull.Value
        End If
        If cmbNave.SelectedIndex >= 0 Then
            Nave = cmbNave.SelectedValue
        Else
            Nave = DBNull.Value
        End If
        If cmbZona.SelectedIndex >= 0 Then
            Zona = cmbZona.SelectedValue
        Else
            Zona = DBNull.Value
        End If
        If cmbAnaquel.SelectedIndex >= 0 Then
            Anaquel = cmbAnaquel.SelectedValue
        Else
            Anaquel = DBNull.Value
        End If
        ' CheckState converts to Boolean as its numeric value, so both Checked (1) and
        ' Indeterminate (2) become True, and only Unchecked gives False.
        RequiereSP = chbRequiereSP.CheckState
        If IsNumeric(tbCantidadSP.Text) Then CantidadSP = tbCantidadSP.Text

        If Len(tbModelo.Text.Trim) > 0 Then
            Modelo = tbModelo.Text.Trim
        Else
            Modelo = DBNull.Value
        End If
        If cmbColor.SelectedIndex >= 0 Then
            Color = cmbColor.SelectedValue
        Else
            Color = DBNull.Value
        End If
        If cmbTalla.SelectedIndex >= 0 Then
            Talla = cmbTalla.SelectedValue
        Else
            Talla = DBNull.Value
        End If
        ' Currency and exchange rate come from the control's fields, not from the form, so they
        ' must be set before this runs.
        Moneda = pMoneda
        TipoCambio = pTipoCambio
        If IsNumeric(tbCosto.Text) Then Costo = tbCosto.Text
        If IsNumeric(tbCostoMN.Text) Then CostoMN = tbCostoMN.Text
        If Len(tbProductoS1.Text.Trim) > 0 Then
            ProductoS1 = tbProductoS1.Text.Trim()
        Else
            ProductoS1 = DBNull.Value
        End If
        If Len(tbProductoS2.Text.Trim) > 0 Then
            ProductoS2 = tbProductoS2.Text.Trim()
        Else
            ProductoS2 = DBNull.Value
        End If
        If Len(tbProductoS3.Text.Trim) > 0 Then
            ProductoS3 = tbProductoS3.Text.Trim()
        Else
            ProductoS3 = DBNull.Value
        End If
        ' With no background image, the foreground image is cleared as well. This keeps the
        ' picture box empty in both layers.
        If IsNothing(pbFotografia.BackgroundImage) Then
            pbFotografia.Image = Nothing
            pbFotografia.BackgroundImage = Nothing
        End If

        ' The rewrite path is taken only when pIdCompraD > 0. With no detail key, nothing is built
        ' and the function returns 0.
        If pIdCompraD > 0 Then
            '
            ' REGRABAR REGISTRO DE COMPRAS DETALLE
            '
            Dim oRegistrarProductoSP = New clsRegistrarProductoSP
            With oRegistrarProductoSP
                .BaseDeDatos = pBDD.Trim
                .Servidor = pSVR.Trim
                .IdCompraE = pIdCompraE
                .IdCompraD = pIdCompraD
                .NoIdentificacion = NoIdentificacion
                .Producto = Producto
                .Cantidad = Cantidad
                .Descripcion = Descripcion
                .ClaveProdServ = ClaveProdServ
                .ProductoPP = ProductoPP
                .KitArmado = KitArmado
                .RequiereSP = RequiereSP
                .CantidadSP = CantidadSP
                .Presentacion = Presentacion
                .Contenido = Contenido
                .ClaveUnidad = ClaveUnidad
                .Marca = Marca
                .Departamento = Departamento
                .Familia = Familia
                .Almacen = Almacen
                .Nave = Nave
                .Zona = Zona
                .Anaquel = Anaquel
                .Moneda = Moneda
                .TipoCambio = TipoCambio
                .Costo = Costo
                .PorcentajeDescuento = PorcentajeDescuento

                .CodigoAlterno = CodigoAlterno
                .Modelo = Modelo
                .Color = Color
                .Talla = Talla
                .Alto = Alto
                .Ancho = Ancho
                .Largo = Largo
                .Volumen = Volumen
                .Observaciones = Observaciones

                .ProductoS1 = ProductoS1
                .ProductoS2 = ProductoS2
                .ProductoS3 = ProductoS3
                ' The photo is turned into bytes only when ImagenCargada is set. Otherwise
                ' Fotografia is sent as Nothing, whatever the picture box shows.
                If ImagenCargada Then
                    .Fotografia = oProcGenerales.Image2Bytes(pbFotografia)
                Else
                    .Fotografia = Nothing
                End If
                .Usuario = pUsuario
                .Fecha = Now
                ' The EO/DO keys are set to 0 and RegrabarRegistro to True, which marks this as a
                ' rewrite of the detail identified by pIdCompraE and pIdCompraD.
                .IdCompraEO = 0
                .IdCompraDO = 0
                .RegrabarRegistro = True
            End With
        End If

        Return Resultado
    End Function

    ''' <summary>
    ''' Copies the component grid into a 7-by-N object array, one column per grid row. Slot 0 holds
    ''' the header key, slot 1 the detail key, slot 2 the grid's code column 2 and slot 4 its
    ''' quantity column 4. The array is then handed to a clsRegistrarSubProductoSP flagged for
    ''' rewrite.
    ''' </summary>
    Private Function ActualizarSubProductos(IdCompraE As Integer, IdCompraD As Integer) As Integer
        Dim Resultado As Integer = 0
        ' The second bound is Rows.Count - 1. An empty grid gives a zero-width array, and the loop
        ' adds nothing.
        Dim ArrSP(6, dgvProductos.Rows.Count - 1) As Object
        For Each fRow As DataGridViewRow In dgvProductos.Rows
            ArrSP(0, fRow.Index) = IdCompraE
            ArrSP(1, fRow.Index) = IdCompraD
            ArrSP(2, fRow.Index) = fRow.Cells(2).Value
            ArrSP(4, fRow.Index) = fRow.Cells(4).Value
        Next
        Dim oRegistrarSubProductoSP = New clsRegistrarSubProductoSP
        With oRegistrarSubProductoSP
            .BaseDeDatos = pBDD.Trim
            .Servidor = pSVR.Trim
            .ArrSP = ArrSP
            .RegrabarRegistro = True
        End With

        Return Resultado
    End Function

    ''' <summary>
    ''' Deletes the current kit through oMantCompras.BorrarKit, keyed by pIdCompraE and pIdCompraD,
    ''' and returns its Boolean result.
    ''' </summary>
    Private Function BorrarRegistro() As Boolean
        Cursor = Cursors.WaitCursor
        ' DoEvents lets the wait cursor paint before the blocking database call. The second
        ' DoEvents does the same for the restored cursor.
        Application.DoEvents()
        Dim RetVal As Boolean = oMantCompras.BorrarKit(pBDD, pSVR, pIdCompraE, pIdCompraD)
        Cursor = Cursors.Default
        Application.DoEvents()
        Return RetVal
    End Function

    ''' <summary>
    ''' Looks up a product's description by code. A blank or all-space code skips the query and
    ''' returns an empty string.
    ''' </summary>
    Private Function BuscarNombreDelProducto(CodigoABuscar As String) As Object
        Dim Resultado As String = ""
        Dim drBuscarProducto As OleDbDataReader = Nothing
        ' The string comparison is True for any non-empty trimmed text, so it acts as a "not
        ' blank" test.
        If CodigoABuscar.Trim > "" Then
            drBuscarProducto = oMantCompras.NombreDelProducto(pBDD, pSVR, CodigoABuscar)
            If drBuscarProducto.HasRows Then
                drBuscarProducto.Read()
                ' Only the first row's Descripcion is read; any later rows are ignored.
                Resultado = drBuscarProducto.Item("Descripcion")
            End If
            ' The reader is closed whether or not a row came back.
            drBuscarProducto.Close()
        End If
        Return Resultado
    End Function

    ''' <summary>
    ''' Reads the SAT product description from the first row of the ProductoSAT table in the
    ''' returned DataSet, trimmed. It returns an empty string when the table has no rows.
    ''' </summary>
    Private Function BuscarNombreDelProductoSAT(CodigoABuscar As String) As String
        Dim Resultado As String = ""
        Dim dsBuscar As DataSet = (New clsConsCatSAT).DSConsultaNombreDeProducto(pBDD, pSVR, CodigoABuscar)
        If dsBuscar.Tables("ProductoSAT").Rows.Count > 0 Then
            Resultado = dsBuscar.Tables("ProductoSAT").Rows(0).Item("Descripcion").ToString.Trim
        End If
        Return Resultado
    End Function

    ''' <summary>
    ''' Shows the product search form as a modal dialog and passes the chosen keys back through the
    ''' ByRef IdCompraE and IdCompraD. Those arguments keep their incoming values unless both
    ''' selected keys are positive. The function result itself is always an empty string.
    ''' </summary>
    Private Function BuscarProducto(ByRef IdCompraE As Integer, ByRef IdCompraD As Integer, Optional CampoDeBusqueda As Object = "Descripcion") As Object
        Dim Resultado As String = ""
        Dim frmBuscarProducto As New frmBuscarProducto
        With frmBuscarProducto
            .UcBuscarP1.BaseDeDatos = pBDD
            .UcBuscarP1.Servidor = pSVR
            .UcBuscarP1.DGyCP = pDGyCP
            .UcBuscarP1.NombreDeUsuario = pUsuario
            .UcBuscarP1.InicializarControl()
            .Visible = False
            .StartPosition = FormStartPosition.CenterScreen
            .ShowDialog(Me)
            Try
                ' pCerrarPorEscape is a shared flag; when it is True the dialog's selection is
                ' ignored.
                If pCerrarPorEscape = False Then
                    If .UcBuscarP1.IdCompraE > 0 And .UcBuscarP1.IdCompraD > 0 Then
                        IdCompraE = .UcBuscarP1.IdCompraE
                        IdCompraD = .UcBuscarP1.IdCompraD
                    End If
                End If
                ' The flag is reset after every search, so an Escape close does not carry over to
                ' the next call.
                pCerrarPorEscape = False
            Catch ex As Exception
                Resultado = ""
            End Try
        End With
        frmBuscarProducto.Dispose()
        Return Resultado
    End Function

    ''' <summary>
    ''' Computes how many whole kits the stock in Existencias can build: the smallest floor(stock /
    ''' required quantity) over the grid's components. Column 2 of each grid row gives the code and
    ''' column 4 the quantity per kit.
    ''' </summary>
    Private Function CalcularKits(dsKits As DataSet) As Integer
        ' 1000000000 serves as an "unbounded" starting value. If no component lowers it, it is
        ' turned into 0 at the end.
        Dim Resultado As Integer = 1000000000
        If dsKits.Tables.Contains("Existencias") = True Then
            If dsKits.Tables("Existencias").Rows.Count > 0 Then
                For Each fRow As DataGridViewRow In dgvProductos.Rows
                    Dim pProducto As String = Nothing
                    Dim pCantidad As Decimal = 0
                    Dim pExistencia As Decimal = 0
                    pProducto = (dgvProductos(2, fRow.Index).Value.ToString.Trim)
                    pCantidad &= dgvProductos(4, fRow.Index).Value.ToString.Trim
                    Dim RowsFound As DataRow() = Nothing
                    Dim drFound As DataRow = Nothing
                    ' Single quotes in the code are doubled so the DataTable.Select filter stays a
                    ' valid string literal.
                    RowsFound = dsKits.Tables("Existencias").Select("Producto='" & pProducto.ToString.Trim.Replace("'", "''") & "'")
                    If RowsFound.Count > 0 Then
                        drFound = RowsFound(0)
                        If IsNumeric(drFound("Existencia")) Then pExistencia = drFound("Existencia")
                        ' A component with zero quantity is skipped. A component with zero
                        ' or negative stock caps the kit count at 0.
                        If pCantidad > 0 Then
                            ' Example: component A with stock 10 and quantity 3 gives 3.33, which
                            ' floors to 3. Component B with stock 5 and quantity 2 then gives 2.5
                            ' < 3, so the result becomes 2.
                            If (pExistencia / pCantidad) < Resultado Then
                                ' The quotient is rounded down, so only whole kits are counted.
                                Resultado = Math.Floor(Math.Max(pExistencia, 0) / pCantidad)
                            End If
                        End If
                    Else
                        ' A component missing from Existencias caps the kit count at 0.
                        Resultado = 0
                    End If
                Next
            End If
        End If
        ' la cantidad es infinito
        If Resultado = 1000000000 Then Resultado = 0
        ' A table that is absent or empty, or a grid whose quantities are all zero, leaves the
        ' starting value in place and therefore returns 0.
        Return Resultado
    End Function

    ''' <summary>
    ''' Registers the detail line for the product code under the header in pIdCompraE. It returns
    ''' the new IdCompraD when the reader's Resultado column is "OK", and 0 with an error box
    ''' otherwise. A blank product code returns 0 without a message.
    ''' </summary>
    Private Function GrabarRegistroCompraDetalle() As Integer
        Dim Resultado As Integer = 0
        Dim drCapturaCD As OleDbDataReader = Nothing
        Dim Producto As String = Nothing
        If tbProducto.Text.Trim.Length > 0 Then
            Producto = tbProducto.Text.Trim
            '
            ' ACTUALIZAR LOS DATOS DEL PRODUCTO
            '
            With oMantCompras
                drCapturaCD = .RegistrarCompraDetalle(pBDD, pSVR, pIdCompraE, Producto)
                If drCapturaCD.HasRows Then
                    drCapturaCD.Read()
                    ' Resultado is compared to "OK" as text, so any other value counts as failure,
                    ' including different casing.
                    If drCapturaCD.Item("Resultado") = "OK" Then
                        Resultado = drCapturaCD.Item("IdCompraD")
                    Else
                        Resultado = 0
                        MsgBox("Ocurrio un error al actualizar el registro", MsgBoxStyle.Critical, "ERROR AL REGRABAR")
                    End If
                Else
                    Resultado = 0
                    MsgBox("Ocurrio un error al actualizar el registro", MsgBoxStyle.Critical, "ERROR AL REGRABAR")
                End If
                ' The reader is closed on both the success and the failure path before the
                ' function returns.
                drCapturaCD.Close()
            End With
        End If
        Return Resultado
    End Function

    ''' <summary>
    ''' Creates the purchase header for a kit, with origin "K", supplier "K1", not confirmed,
    ''' created now, and dated from dtpFecha. The total comes from tbCostoTotal, or 0 if that box is
    ''' not numeric. It returns the new IdCompraE, or 0 with an error box; a blank product code
    ''' returns 0 without calling the database.
    ''' </summary>
    Private Function GrabarRegistroCompraEncabezado() As Integer
        Dim Resultado As Integer = 0
        Dim Origen As Object = "K"
        Dim Confirmada As Boolean = False
        Dim FechaCreacion As Object = Now
        Dim FechaEntrada As Object = Nothing
        Dim IdFactura As Object = Nothing
        Dim Proveedor As Object = "K1"
        Dim Moneda As Object = Nothing
        Dim TipoCambio As Object = Nothing
        Dim Fecha As Object = dtpFecha.Value
        Dim Peso As Decimal = Nothing
        Dim tbCostoTotalMN As Decimal = 0
        Dim Flete As Object = Nothing
        Dim drGrabarCompraE As OleDbDataReader = Nothing
        Dim Producto As String = Nothing
        If IsNumeric(tbCostoTotal.Text) Then tbCostoTotalMN = tbCostoTotal.Text
        If tbProducto.Text.Trim.Length > 0 Then
            Producto = tbProducto.Text.Trim
            '
            ' GRABAR REGISTRO DE COMPRAS ENCABEZADO
            '
            With oMantCompras
                ' Currency, exchange rate, entry date, invoice and freight are passed as Nothing,
                ' and Peso as 0, so only the warehouse, date and total carry real values.
                drGrabarCompraE = .RegistrarCompraEncabezadoKit(pBDD, pSVR, pAlmacen, Origen, Confirmada, FechaCreacion, FechaEntrada, IdFactura, Proveedor, Moneda, TipoCambio, Fecha, Peso, tbCostoTotalMN, Flete)
                If drGrabarCompraE.HasRows Then
                    drGrabarCompraE.Read()
                    If drGrabarCompraE.Item("Resultado") = "OK" Then
                        Resultado = drGrabarCompraE.Item("IdCompraE")
                    Else
                        Resultado = 0
                        MsgBox("Ocurrio un error al actualizar el registro [K]", MsgBoxStyle.Critical, "ERROR AL GRABAR")
                    End If
                Else
                    Resultado = 0
                    MsgBox("Ocurrio un error al actualizar el registro [K]", MsgBoxStyle.Critical, "ERROR AL GRABAR")
                End If
                drGrabarCompraE.Close()
            End With
        End If
        Return Resultado
    End Function

    ''' <summary>
    ''' Returns the trimmed description for a product code, or an empty string when no row comes
    ''' back. Unlike BuscarNombreDelProducto, it queries even when the code is blank.
    ''' </summary>
    Private Function ObtenerNombreDelProducto(Producto As String) As String
        Dim Resultado As String = ""
        Dim drNombreDelProducto As OleDbDataReader = Nothing
        With oMantCompras
            drNombreDelProducto = .NombreDelProducto(pBDD, pSVR, Producto)
            If drNombreDelProducto.HasRows Then
                drNombreDelProducto.Read()
                Resultado = drNombreDelProducto.Item("Descripcion").ToString.Trim
            End If
            drNombreDelProducto.Close()
        End With
        Return Resultado
    End Function

    ''' <summary>
    ''' Checks the kit form field by field and returns False if any check fails, moving focus to the
    ''' failing control. The code and quantity checks both run. The chain from description to
    ''' anaquel then stops at its first failure, because each step tests Resultado. The cost and tax
    ''' checks run no matter what. So an empty code together with a zero quantity shows two
    ''' messages, and focus ends on tbCantidad.
    ''' </summary>
    Private Function ValidarInformacionIntroducida() As Boolean
        Dim Resultado As Boolean = True
        Dim Cantidad As Decimal = 0
        Dim CostoSinFlete As Decimal = 0
        UcCapturarPrecios1.CodigoDeError = ""
        UcCapturarPrecios1.MensajeDeError = ""
        If Len(tbProducto.Text.Trim) = 0 Then
            MsgBox("Debe especificar un código de producto", MsgBoxStyle.Exclamation, "CÓDIGO DE PRODUCTO")
            tbProducto.Select()
            tbProducto.Focus()
            Resultado = False
        End If
        ' Non-numeric quantity text stays 0. When chbRequiereSP is checked, the zero-quantity
        ' check is skipped entirely.
        If IsNumeric(tbCantidad.Text.Trim) Then Cantidad = tbCantidad.Text
        If chbRequiereSP.Checked = False Then
            If Cantidad = 0 Then
                MsgBox("Debe especificar una cantidad de producto", MsgBoxStyle.Exclamation, "CANTIDAD DE PRODUCTO")
                tbCantidad.Select()
                tbCantidad.Focus()
                Resultado = False
            End If
        End If
        If Resultado = True Then
            If Len(tbDescripcion.Text.Trim) = 0 Then
                MsgBox("Debe especificar la descripcion del producto", MsgBoxStyle.Exclamation, "DESCRIPCION DEL PRODUCTO")
                tbDescripcion.Select()
                tbDescripcion.Focus()
                Resultado = False
            End If
        End If
        If Resultado = True Then
            ' The SAT check fails only when both the SAT key and its description are empty; either
            ' one alone is enough.
            If Len(tbClaveSAT.Text.Trim) = 0 And tbDescripcionSAT.Text.Trim.Length = 0 Then
                MsgBox("Debe especificar la clave de producto SAT", MsgBoxStyle.Exclamation, "CLAVE DE PRODUCTO SAT")
                tbClaveSAT.Select()
                tbClaveSAT.Focus()
                Resultado = False
            End If
        End If
        If Resultado = True Then
            If cmbPresentacion.SelectedIndex < 0 Then
                MsgBox("Debe asignar una presentacion del producto", MsgBoxStyle.Exclamation, "PRESENTACION")
                cmbPresentacion.Select()
                cmbPresentacion.Focus()
                Resultado = False
            End If
        End If
        If Resultado = True Then
            ' Contenido must be numeric and non-zero. Blank text fails through the IsNumeric
            ' branch with the same message.
            If IsNumeric(tbContenido.Text) Then
                If tbContenido.Text = 0 Then
                    MsgBox("Debe especificar la cantidad de la presentacion del producto", MsgBoxStyle.Exclamation, "CANTIDAD DE LA PRESENTACION")
                    tbContenido.Select()
                    tbContenido.Focus()
                    Resultado = False
                End If
            Else
                MsgBox("Debe especificar la cantidad de la presentacion del producto", MsgBoxStyle.Exclamation, "CANTIDAD DE LA PRESENTACION")
                tbContenido.Select()
                tbContenido.Focus()
                Resultado = False
            End If
        End If
        If Resultado = True Then
            If cmbUnidadDeMedida.SelectedIndex < 0 Then
                MsgBox("Debe asignar una unidad de medida del producto", MsgBoxStyle.Exclamation, "UNIDAD DE MEDIDA")
                cmbUnidadDeMedida.Select()
                cmbUnidadDeMedida.Focus()
                Resultado = False
            End If
        End If
        If Resultado = True Then
            If cmbDepartamento.SelectedIndex < 0 Then
                MsgBox("Debe asignar el producto a un departamento", MsgBoxStyle.Exclamation, "DEPARTAMENTO")
                cmbDepartamento.Select()
                cmbDepartamento.Focus()
                Resultado = False
            End If
        End If
        If Resultado = True Then
            If cmbFamilia.SelectedIndex < 0 Then
                MsgBox("Debe asignar el producto a una familia", MsgBoxStyle.Exclamation, "FAMILIA")
                cmbFamilia.Select()
                cmbFamilia.Focus()
                Resultado = False
            End If
        End If
        ' Solo revisar los datos de almacen y ubicacion
        ' si el producto no requiere servicio profesional
        '
        If chbRequiereSP.Checked = False Then
            If Resultado = True Then
                If cmbAlmacen.SelectedIndex < 0 Then
                    MsgBox("Debe asignar un almacen de deposito del producto", MsgBoxStyle.Exclamation, "ALMACEN")
                    cmbAlmacen.Select()
                    cmbAlmacen.Focus()
                    Resultado = False
                End If
            End If
            If Resultado = True Then
                If cmbNave.SelectedIndex < 0 Then
                    MsgBox("Debe asignar una nave de deposito del producto", MsgBoxStyle.Exclamation, "NAVE")
                    cmbNave.Select()
                    cmbNave.Focus()
                    Resultado = False
                End If
            End If
            If Resultado = True Then
                If cmbZona.SelectedIndex < 0 Then
                    MsgBox("Debe asignar una zona de deposito del producto", MsgBoxStyle.Exclamation, "ZONA")
                    cmbZona.Select()
                    cmbZona.Focus()
                    Resultado = False
                End If
            End If
            If Resultado = True Then
                If cmbAnaquel.SelectedIndex < 0 Then
                    MsgBox("Debe asignar un anaquel de deposito del producto", MsgBoxStyle.Exclamation, "ANAQUEL")
                    cmbAnaquel.Select()
                    cmbAnaquel.Focus()
                    Resultado = False
                End If
            End If
        End If
        ' The cost is required whatever the earlier results were. Non-numeric text counts as 0 and
        ' fails.
        If IsNumeric(tbCosto.Text) Then CostoSinFlete = tbCosto.Text
        If CostoSinFlete = 0 Then
            MsgBox("Debe especificar el costo del producto", MsgBoxStyle.Exclamation, "COSTO DEL PRODUCTO")
            tbCosto.Select()
            tbCosto.Focus()
            Resultado = False
        End If
        ' Any non-empty error code reported by the price-capture control fails validation and
        ' shows that code with its message.
        If UcCapturarPrecios1.CodigoDeError > "" Then
            MsgBox("Error " & UcCapturarPrecios1.CodigoDeError.Trim & " " & UcCapturarPrecios1.MensajeDeError.Trim, MsgBoxStyle.Exclamation, "IMPUESTOS")
            UcCapturarPrecios1.Select()
            UcCapturarPrecios1.Focus()
            Resultado = False
        End If
        Return Resultado
    End Function

    ''' <summary>
    ''' Asks oMantCompras whether the product code already exists, and passes through a
    ''' RegistroExistente of 1 or 2 unchanged. Any other value, or no row at all, returns 0.
    ''' </summary>
    Private Function ValidarSiExisteElProducto(Producto As String) As Integer
        Dim Resultado As Integer = 0
        Dim drExisteElProductoE As OleDbDataReader = Nothing
        With oMantCompras
            drExisteElProductoE = .VerificaExistenciaDelProducto(pBDD, pSVR, Producto)
            If drExisteElProductoE.HasRows Then
                drExisteElProductoE.Read()
                If drExisteElProductoE("RegistroExistente") = 1 Then
                    Resultado = 1
                ElseIf drExisteElProductoE("RegistroExistente") = 2 Then
                    Resultado = 2
                Else
                    Resultado = 0
                End If
            End If
            drExisteElProductoE.Close()
        End With
        Return Resultado
    End Function

End Class

Partial Public Class ucArmaKits
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Runs when one of the three similar-product code boxes is validated. The same handler serves
    ''' tbProductoS1, tbProductoS2 and tbProductoS3 and tells them apart by the sender's control
    ''' name, so renaming one of those controls stops its checks without any error.
    ''' </summary>
    Private Sub tbProductoSimilares_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs)

        ' Checks run only while pProcesoDeOperacion is 2 or 3. In any other mode the box keeps
        ' what was typed, and this handler never cancels validation.
        If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then

            Dim TextBoxAActualizar As System.Windows.Forms.TextBox
            Dim DescripcionDelProducto As System.Windows.Forms.TextBox
            Dim Producto As String
            Dim Descripcion As String

            ' sender is typed Object, so .name is resolved late, at run time. A sender without a
            ' Name member would raise an error here.
            Select Case sender.name

                Case "tbProductoS1"

                    ' A code that is blank after trimming skips the lookup and just clears the
                    ' matching description box.
                    If tbProductoS1.Text.Trim().Length > 0 Then
                        TextBoxAActualizar = tbProductoS1
                        DescripcionDelProducto = tbDescripcionPS1

                        ' The code and description texts are copied into locals and passed to
                        ' ValidarProductoSimilar with this slot's own first-time flag and captured
                        ' flag. The locals are then written back into both boxes, so the boxes
                        ' show whatever the locals hold once the call returns.
                        With TextBoxAActualizar
                            Producto = .Text
                        End With
                        With DescripcionDelProducto
                            Descripcion = .Text
                        End With

                        ValidarProductoSimilar(PriVezPS1, PS1Capturado, Producto, Descripcion)

                        With DescripcionDelProducto
                            .Text = Descripcion
                        End With
                        With TextBoxAActualizar
                            .Text = Producto
                        End With
                    Else : tbDescripcionPS1.Text = ""
                    End If

                ' Same steps as the first slot, using the second code box, its description box and
                ' the PS2 flags.
                Case "tbProductoS2"
                    If tbProductoS2.Text.Trim().Length > 0 Then
                        TextBoxAActualizar = tbProductoS2
                        DescripcionDelProducto = tbDescripcionPS2

                        With TextBoxAActualizar
                            Producto = .Text
                        End With
                        With DescripcionDelProducto
                            Descripcion = .Text
                        End With

                        ValidarProductoSimilar(PriVezPS2, PS2Capturado, Producto, Descripcion)

                        With DescripcionDelProducto
                            .Text = Descripcion
                        End With
                        With TextBoxAActualizar
                            .Text = Producto
                        End With
                    Else : tbDescripcionPS2.Text = ""
                    End If

                ' Same steps as the first slot, using the third code box, its description box and
                ' the PS3 flags.
                Case "tbProductoS3"
                    If tbProductoS3.Text.Trim().Length > 0 Then
                        TextBoxAActualizar = tbProductoS3
                        DescripcionDelProducto = tbDescripcionPS3

                        With TextBoxAActualizar
                            Producto = .Text
                        End With
                        With DescripcionDelProducto
                            Descripcion = .Text
                        End With

                        ValidarProductoSimilar(PriVezPS3, PS3Capturado, Producto, Descripcion)

                        With DescripcionDelProducto
                            .Text = Descripcion
                        End With
                        With TextBoxAActualizar
                            .Text = Producto
                        End With
                    Else : tbDescripcionPS3.Text = ""
                    End If
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Gathers the kit's fields from the form into one product record for a clsRegistrarProductoSP
    ''' instance. The product-planning and kit-assembled flags are fixed to True.
    ''' </summary>
    Private Function ActualizarRegistroCompraDetalle(ByVal IdCompraE As Integer, ByVal IdCompraD As Integer) As Integer

        ActualizarRegistroCompraDetalle = 0
        Dim NumIdentificacion As Object = Nothing
        Dim Producto As String = Nothing
        Dim Cantidad As Decimal = 0.0
        Dim Descripcion As String = Nothing
        Dim ClaveProdServ As String = Nothing
        Dim ProductoPP As Boolean = True
        Dim KitArmado As Boolean = True
        Dim RequiereSP As Boolean = False
        Dim CantidadSP As Integer = 0
        Dim Presentacion As Object = Nothing
        Dim Contenido As Decimal = 0.0
        Dim ClaveUnidad As Object = Nothing
        Dim Marca As Object = Nothing
        Dim Departamento As Object = Nothing
        Dim Familia As Object = Nothing
        Dim Almacen As Object = Nothing
        Dim Nave As Object = Nothing
        Dim Zona As Object = Nothing
        Dim Anaquel As Object = Nothing
        Dim Costo As Decimal = 0.0
        Dim CodigoAlterno As Object = Nothing
        Dim Modelo As Object = Nothing
        Dim Color As Object = Nothing
        Dim Talla As Object = Nothing
        Dim Alto As Integer = 0
        Dim Ancho As Integer = 0
        Dim Largo As Integer = 0
        Dim Volumen As Decimal = 0.0
        Dim Observaciones As Object = Nothing
        Dim Moneda As Object = Nothing
        Dim TipoCambio As Decimal = 0.0
        Dim CostoMN As Decimal = 0.0
        Dim PorcentajeDescuento As Decimal = 0.0


        ' Text fields are taken only when they are non-blank after trimming. Otherwise they stay
        ' Nothing rather than becoming empty strings.
        If tbProducto.Text.Trim().Length > 0 Then
            Producto = tbProducto.Text.Trim()
        End If
        If tbCantidad.Text.Trim().Length > 0 Then
            Cantidad = CDec(tbCantidad.Text.Trim())
        End If
        If tbDescripcion.Text.Trim().Length > 0 Then
            Descripcion = tbDescripcion.Text.Trim()
        End If
        If tbClaveSAT.Text.Trim().Length > 0 Then
            ClaveProdServ = tbClaveSAT.Text.Trim()
        End If
        If tbCodigoAlterno.Text.Trim().Length > 0 Then
            CodigoAlterno = tbCodigoAlterno.Text.Trim()
        End If
        ' Each combo contributes its SelectedValue when an item is selected and DBNull.Value when
        ' none is, so the record carries a database null for an unset choice.
        If cmbPresentacion.SelectedIndex >= 0 Then
            Presentacion = cmbPresentacion.SelectedValue
        Else
            Presentacion = DBNull.Value
        End If
        ' Numeric boxes are converted only when IsNumeric accepts their text, and anything else
        ' leaves the default 0. For example, "12.5" in tbContenido gives 12.5, while "abc" gives
        ' 0.
        If IsNumeric(tbContenido.Text) Then
            Contenido = CDec(tbContenido.Text)
        End If
        If cmbUnidadDeMedida.SelectedIndex >= 0 Then
            ClaveUnidad = cmbUnidadDeMedida.SelectedValue
        Else
            ClaveUnidad = DBNull.Value
        End If
        If IsNumeric(tbAlto.Text) Then
            ' CInt uses banker's rounding, so "2.5" in tbAlto becomes 2 and "3.5" becomes 4.
            Alto = CInt(tbAlto.Text)
        End If
        If IsNumeric(tbAncho.Text) Then
            Ancho = CInt(tbAncho.Text)
        End If
        If IsNumeric(tbLargo.Text) Then
            Largo = CInt(tbLargo.Text)
        End If
        If IsNumeric(tbVolumen.Text) Then
            Volumen = CDec(tbVolumen.Text)
        End If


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
        ' CheckState converts to 0 for Unchecked, 1 for Checked and 2 for Indeterminate, and any
        ' nonzero value counts as True. An indeterminate box therefore also marks sub-products as
        ' required.
        If CInt(chbRequiereSP.CheckState) Then
            RequiereSP = True
        End If
        If IsNumeric(tbCantidadSP.Text) Then
            CantidadSP = CInt(tbCantidadSP.Text)
        End If
        If Len(tbModelo.Text.Trim()) > 0 Then
            Modelo = tbModelo.Text.Trim()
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


        ' Currency and exchange rate come from the control's pMoneda and pTipoCambio fields, not
        ' from anything entered on this form.
        Moneda = pMoneda
        TipoCambio = pTipoCambio
        If IsNumeric(tbCosto.Text) Then
            Costo = CDec(tbCosto.Text)
        End If
        If IsNumeric(tbCostoMN.Text) Then
            CostoMN = CDec(tbCostoMN.Text)
        End If

        Dim ProductoS1 As Object
        Dim ProductoS2 As Object
        Dim ProductoS3 As Object
        If Len(tbProductoS1.Text.Trim()) > 0 Then
            ProductoS1 = tbProductoS1.Text.Trim()
        Else
            ProductoS1 = DBNull.Value
        End If
        If Len(tbProductoS2.Text.Trim()) > 0 Then
            ProductoS2 = tbProductoS2.Text.Trim()
        Else
            ProductoS2 = DBNull.Value
        End If
        If Len(tbProductoS3.Text.Trim()) > 0 Then
            ProductoS3 = tbProductoS3.Text.Trim()
        Else : ProductoS3 = DBNull.Value
        End If

        ' When the picture box has no background image, its foreground Image is cleared too, so no
        ' leftover picture stays on screen.
        If IsNothing(pbFotografia.BackgroundImage) Then
            pbFotografia.Image = Nothing
            pbFotografia.BackgroundImage = Nothing
        End If

        ' The record is built only when pIdCompraD is greater than 0. For 0 or less, nothing is
        ' assigned.
        If pIdCompraD > 0 Then

            Dim oClsRegistrarProductoSP As New clsRegistrarProductoSP

            oClsRegistrarProductoSP.BaseDeDatos = pBDD.Trim()
            oClsRegistrarProductoSP.Servidor = pSVR.Trim()

            oClsRegistrarProductoSP.IdCompraE = pIdCompraE
            oClsRegistrarProductoSP.IdCompraD = pIdCompraD

            oClsRegistrarProductoSP.NoIdentificacion = NumIdentificacion
            oClsRegistrarProductoSP.Producto = Producto
            oClsRegistrarProductoSP.Cantidad = Cantidad
            oClsRegistrarProductoSP.Descripcion = Descripcion
            oClsRegistrarProductoSP.ClaveProdServ = ClaveProdServ
            oClsRegistrarProductoSP.ProductoPP = ProductoPP
            oClsRegistrarProductoSP.KitArmado = KitArmado
            oClsRegistrarProductoSP.RequiereSP = RequiereSP
            oClsRegistrarProductoSP.CantidadSP = CantidadSP

            oClsRegistrarProductoSP.Presentacion = Presentacion
            oClsRegistrarProductoSP.Contenido = Contenido
            oClsRegistrarProductoSP.ClaveUnidad = ClaveUnidad

            oClsRegistrarProductoSP.Marca = Marca
            oClsRegistrarProductoSP.Departamento = Departamento
            oClsRegistrarProductoSP.Familia = Familia

            oClsRegistrarProductoSP.Almacen = Almacen
            oClsRegistrarProductoSP.Nave = Nave
            oClsRegistrarProductoSP.Zona = Zona
            oClsRegistrarProductoSP.Anaquel = Anaquel

            oClsRegistrarProductoSP.Moneda = Moneda
            oClsRegistrarProductoSP.TipoCambio = TipoCambio
            oClsRegistrarProductoSP.Costo = Costo

            oClsRegistrarProductoSP.PorcentajeDescuento = CDec(PorcentajeDescuento)
            oClsRegistrarProductoSP.CodigoAlterno = CodigoAlterno

            oClsRegistrarProductoSP.Modelo = Modelo
            oClsRegistrarProductoSP.Color = Color
            oClsRegistrarProductoSP.Talla = Talla

            oClsRegistrarProductoSP.Alto = Alto
            oClsRegistrarProductoSP.Ancho = Ancho
            oClsRegistrarProductoSP.Largo = Largo
            oClsRegistrarProductoSP.Volumen = Volumen

            oClsRegistrarProductoSP.Observaciones = Observaciones

            ' The similar-product codes are passed as trimmed text taken straight from the boxes,
            ' so a blank box gives an empty string here.
            oClsRegistrarProductoSP.ProductoS1 = tbProductoS1.Text.Trim()
            oClsRegistrarProductoSP.ProductoS2 = tbProductoS2.Text.Trim()
            oClsRegistrarProductoSP.ProductoS3 = tbProductoS3.Text.Trim()

            ' The photo goes in as bytes from oProcGenerales.Image2Bytes only when ImagenCargada
            ' is set. Otherwise Fotografia is Nothing.
            If ImagenCargada Then
                oClsRegistrarProductoSP.Fotografia = oProcGenerales.Image2Bytes(pbFotografia)
            Else
                oClsRegistrarProductoSP.Fotografia = Nothing
            End If
            oClsRegistrarProductoSP.Usuario = pUsuario
            ' Fecha is the local date and time at the moment the record is filled in.
            oClsRegistrarProductoSP.Fecha = Now
            oClsRegistrarProductoSP.IdCompraEO = 0
            oClsRegistrarProductoSP.IdCompraDO = 0
            oClsRegistrarProductoSP.RegrabarRegistro = True

            oClsRegistrarProductoSP = Nothing

        End If

    End Function

    ''' <summary>
    ''' Packs the kit's components from dgvProductos into a two-dimensional array and hands it, with
    ''' the connection settings, to a clsRegistrarSubProductoSP instance.
    ''' </summary>
    Private Function ActualizarSubProductos(ByVal IdCompraE As Integer, ByVal IdCompraD As Integer) As Integer

        Dim ArrSP(,) As Object

        ActualizarSubProductos = 0

        ' The first dimension holds seven fields (0 to 6), and the second has one slot per grid
        ' row. With three rows the array is 7 by 3. An empty grid gives an upper bound of -1,
        ' which leaves the second dimension empty.
        ReDim ArrSP(6, dgvProductos.Rows.Count() - 1)

        ' Each row's Index selects its slot in the array. Fields 0 and 1 receive the same header
        ' and detail ids for every component.
        For Each ReglonDGV As DataGridViewRow In dgvProductos.Rows

            ArrSP(0, ReglonDGV.Index) = IdCompraE
            ArrSP(1, ReglonDGV.Index) = IdCompraD
            ArrSP(2, ReglonDGV.Index) = ReglonDGV.Cells(3).Value 'Codigo de producto
            ArrSP(4, ReglonDGV.Index) = ReglonDGV.Cells(5).Value 'Cantidad de producto

        Next

        Dim oClsRegistrarSubProductoSP As New clsRegistrarSubProductoSP

        oClsRegistrarSubProductoSP.BaseDeDatos = pBDD.Trim()
        oClsRegistrarSubProductoSP.Servidor = pSVR.Trim()

        oClsRegistrarSubProductoSP.ArrSP = ArrSP
        oClsRegistrarSubProductoSP.RegrabarRegistro = True

    End Function

    ''' <summary>
    ''' Deletes the kit identified by pIdCompraE and pIdCompraD through oMantKits.BorrarKit and
    ''' returns that call's Boolean result, showing a wait cursor meanwhile.
    ''' </summary>
    Private Function BorrarRegistro() As Boolean

        Me.Cursor = Cursors.WaitCursor
        ' DoEvents lets the wait cursor paint before the blocking database call starts. The second
        ' DoEvents does the same for the restored cursor.
        Application.DoEvents()

        BorrarRegistro = oMantKits.BorrarKit(pBDD, pSVR, pIdCompraE, pIdCompraD)

        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Function

    ''' <summary>
    ''' Returns the product's Descripcion from oMantCompras.NombreDelProducto. It returns an empty
    ''' string when the code is blank or no row comes back.
    ''' </summary>
    Private Function BuscarNombreDelProducto(ByVal CodigoABuscar As String) As Object

        Dim NombreDelProducto As String = ""
        Dim DbReader As OleDb.OleDbDataReader = Nothing

        ' A code that is blank after trimming skips the query and yields an empty name.
        If CodigoABuscar.Trim() > "" Then

            DbReader = oMantCompras.NombreDelProducto(pBDD, pSVR, CodigoABuscar)

            If DbReader.HasRows Then
                DbReader.Read()
                ' Only the first row is read, and any further rows are ignored.
                NombreDelProducto = DbReader("Descripcion")
            End If
            DbReader.Close()

        End If

        BuscarNombreDelProducto = NombreDelProducto

    End Function

    ''' <summary>
    ''' Looks up a tax-catalog product name through clsConsCatSAT. It returns the trimmed
    ''' Descripcion of the first row in the ProductoSAT table, or an empty string when that table
    ''' has no rows.
    ''' </summary>
    Private Function BuscarNombreDelProductoSAT(ByVal CodigoABuscar As String) As String

        Dim NombreDelProducto As String = ""
        Dim DSTmp As DataSet = Nothing

        Dim oclsConsCatSAT As New clsGARLERA7N.clsConsCatSAT

        ' The returned dataset must contain a table named ProductoSAT, because the next line
        ' indexes it by that name.
        DSTmp = oclsConsCatSAT.DSConsultaNombreDeProducto(pBDD, pSVR, CodigoABuscar)

        If DSTmp.Tables("ProductoSAT").Rows.Count > 0 Then
            NombreDelProducto = DSTmp.Tables("ProductoSAT").Rows(0).Item("Descripcion").ToString().Trim()
        End If

        BuscarNombreDelProductoSAT = NombreDelProducto

    End Function

    ''' <summary>
    ''' Opens the product search dialog modally and returns the chosen code as trimmed text. It
    ''' returns Nothing when no code was chosen, or an empty string if reading the choice failed.
    ''' </summary>
    Private Function BuscarProducto(Optional ByVal CampoDeBusqueda = "Descripcion") As Object

        Dim DSProducto As New DataSet
        Dim IdProducto As Object = Nothing
        Dim IdCompraE As Integer = 0
        Dim IdCompraD As Integer = 0

        Dim oFrmBuscar As New frmBuscarProducto
        With oFrmBuscar
            .UcBuscarP1.Servidor = pSVR
            .UcBuscarP1.BaseDeDatos = pBDD
            .UcBuscarP1.Almacen = pAlmacen
            .UcBuscarP1.DGyCP = pDGyCP ' 09/DICIEMBRE/2016
            .UcBuscarP1.NombreDeUsuario = pUsuario '- 08/Octubre/2018 - Captura en la Bitacora Usuario  => Boton de Busqueda de Productos <=
            ' The search control receives server, database, warehouse, pDGyCP and user name before
            ' InicializarControl runs, so it starts with those settings.
            .UcBuscarP1.InicializarControl()

            ' Visible is forced to False because ShowDialog throws on a form that is already
            ' visible.
            .Visible = False

            .StartPosition = FormStartPosition.CenterScreen

            .ShowDialog(Me)
        End With

        Try

            ' When pCerrarPorEscape is set, no code is read. The flag is reset to False
            ' afterwards, so the next search starts clear.
            If pCerrarPorEscape = False Then
                If oFrmBuscar.UcBuscarP1.Producto.ToString().Trim().Length > 0 Then
                    IdProducto = oFrmBuscar.UcBuscarP1.Producto.ToString().Trim()
                    ' The chosen code is looked up with the current currency, exchange rate and
                    ' warehouse. The first row's IdCompraE and IdCompraD are read into locals.
                    DSProducto = BuscarElProductoEspecificado(pBDD, pSVR, IdProducto, pMonSel, pTdCSel, pAlmacen, 0, Now) '- 22 -AGOSTO -2017 COMPRAS MULTI-MONEDA
                    If DSProducto.Tables("Producto").Rows.Count() > 0 Then
                        Dim drNewRow As DataRow
                        drNewRow = DSProducto.Tables(0).Rows(0)
                        IdCompraE = drNewRow("IdCompraE")
                        IdCompraD = drNewRow("IdCompraD")
                    End If
                End If
            End If
            pCerrarPorEscape = False

        Catch ex As Exception
            IdProducto = ""
        End Try

        ' The dialog is disposed only after its search control's values have been read.
        oFrmBuscar.Dispose()

        BuscarProducto = IdProducto

    End Function

    ''' <summary>
    ''' Computes how many whole kits the current stock allows. For each component row in
    ''' dgvProductos, it divides that component's stock by the quantity one kit needs and keeps the
    ''' smallest truncated quotient.
    ''' </summary>
    Private Function CalcularKits(ByVal dsKits As DataSet) As Integer

        ' 1000000000 acts as a starting ceiling, which the first qualifying component always
        ' lowers.
        CalcularKits = 1000000000
        Dim DR() As DataRow = Nothing
        Dim dtrExis As DataRow = Nothing


        If dsKits.Tables.Contains("Existencias") Then
            If dsKits.Tables("Existencias").Rows.Count > 0 Then

                For Each ReglonDGV As DataGridViewRow In dgvProductos.Rows
                    Dim ProductoSP As String = Nothing
                    Dim CantidadReqSP As Decimal = 0.0
                    Dim Existencia As Decimal = 0.0
                    ProductoSP = ProductoSP & dgvProductos.Item(3, ReglonDGV.Index).Value.ToString().Trim()
                    CantidadReqSP = CantidadReqSP & dgvProductos.Item(5, ReglonDGV.Index).Value.ToString().Trim()

                    DR = Nothing
                    dtrExis = Nothing

                    ' Stock is found by filtering the Existencias table on Producto, and only the
                    ' first matching row is used. Single quotes in the code are doubled so the
                    ' filter expression stays valid, so a code written O'R becomes O''R.
                    DR = dsKits.Tables("Existencias").Select("Producto='" + ProductoSP.ToString().Trim().Replace("'", "''") + "'")

                    If DR.Count > 0 Then

                        dtrExis = DR(0)
                        If IsNumeric(dtrExis.Item("Existencia")) Then
                            Existencia = dtrExis.Item("Existencia")
                        End If

                        ' A component with no matching row, with non-numeric or non-positive
                        ' stock, or with a non-positive required quantity leaves the result
                        ' unchanged.
                        If Existencia > 0 Then

                            If CantidadReqSP > 0 Then
                                ' The raw quotient is compared with the current minimum, and Fix
                                ' drops the fraction when the value is stored. For example, stock
                                ' 10 with 3 needed gives 3.33, stored as 3. Stock 5 with 2 needed
                                ' then gives 2.5, which is below 3, so the result becomes 2.
                                If Existencia / CantidadReqSP < CalcularKits Then
                                    CalcularKits = Fix(Existencia / CantidadReqSP)
                                End If
                            End If

                        End If

                    End If


                Next

            End If
        End If

        ' If no component qualified, or if the Existencias table is missing or empty, the ceiling
        ' is still in place and the result becomes 0.
        If CalcularKits = 1000000000 Then CalcularKits = 0

    End Function

    ''' <summary>
    ''' Creates the kit's detail record for the code in tbProducto under the header held in
    ''' pIdCompraE. It returns the new IdCompraD, or 0 on failure.
    ''' </summary>
    Private Function GrabarRegistroCompraDetalle() As Integer

        GrabarRegistroCompraDetalle = 0
        Dim dbReader As OleDb.OleDbDataReader = Nothing
        Dim NumIdentificacion As String = Nothing

        ' A blank product code skips the call and returns 0 without a message.
        If tbProducto.Text.Trim().Length > 0 Then

            NumIdentificacion = tbProducto.Text.Trim()

            dbReader = oMantCompras.RegistrarCompraDetalle(pBDD, pSVR, pIdCompraE, NumIdentificacion)
            If dbReader.HasRows Then
                dbReader.Read()
                ' The call reports success through a Resultado column equal to "OK". Any other
                ' value, or no row at all, returns 0 and shows an error message, so callers must
                ' treat 0 as failure.
                If dbReader("Resultado") = "OK" Then
                    GrabarRegistroCompraDetalle = dbReader("IdCompraD")
                Else
                    GrabarRegistroCompraDetalle = 0
                    MsgBox("Ocurrio un error al actualizar el registro", MsgBoxStyle.Critical, "ERROR AL REGRABAR")
                End If
            Else
                GrabarRegistroCompraDetalle = 0
                MsgBox("Ocurrio un error al actualizar el registro", MsgBoxStyle.Critical, "ERROR AL REGRABAR")
            End If
            dbReader.Close()

        End If

    End Function

    ''' <summary>
    ''' Creates the kit's header record as a document of type "K" with order "K1". It returns the
    ''' new IdCompraE, or 0 on failure.
    ''' </summary>
    Private Function GrabarRegistroCompraEncabezado() As Integer

        Dim TipoDeDocumento As Object = "K"
        ' The header is marked with EntradaSalida False, the current date and time, the reception
        ' date from dtpFecha, and a CostoFinal of 0. Proveedor, Cliente, Moneda, TipoCambio and
        ' Observaciones are sent as Nothing.
        Dim EntradaSalida As Boolean = False
        Dim Fecha As Object = Now()
        Dim Proveedor As Object = Nothing
        Dim Cliente As Object = Nothing
        Dim OrdenDeCompra As Object = "K1"
        Dim Moneda As Object = Nothing
        Dim TipoCambio As Object = Nothing
        Dim FechaRecepcion As Object = dtpFecha.Value
        Dim CostoFinal As Decimal = 0
        Dim CostoTotal As Decimal = 0
        Dim Observaciones As Object = Nothing
        Dim dbReader As OleDb.OleDbDataReader = Nothing

        GrabarRegistroCompraEncabezado = 0

        ' CostoTotal takes tbCostoTotal only when its text is numeric, and is 0 otherwise.
        If IsNumeric(tbCostoTotal.Text) Then CostoTotal = CDec(tbCostoTotal.Text)

        ' The header is written only when tbProducto is non-blank after trimming. Otherwise the
        ' method returns 0 without a message.
        If tbProducto.Text.Trim().Length > 0 Then
            Dim ProductoPP As String = tbProducto.Text.Trim()

            dbReader = oMantCompras.RegistrarCompraEncabezadoKit(pBDD, pSVR, pAlmacen, TipoDeDocumento, EntradaSalida, Fecha, Proveedor, Cliente, OrdenDeCompra, Moneda, TipoCambio, FechaRecepcion, CostoFinal, CostoTotal, Observaciones)
            If dbReader.HasRows Then
                dbReader.Read()
                ' As with the detail record, only a Resultado of "OK" yields the new id. Any other
                ' outcome returns 0 and shows an error.
                If dbReader("Resultado") = "OK" Then
                    GrabarRegistroCompraEncabezado = dbReader("IdCompraE")
                Else
                    GrabarRegistroCompraEncabezado = 0
                    MsgBox("Ocurrio un error al actualizar el registro [K]", MsgBoxStyle.Critical, "ERROR AL GRABAR")
                End If
            Else
                GrabarRegistroCompraEncabezado = 0
                MsgBox("Ocurrio un error al actualizar el registro [K]", MsgBoxStyle.Critical, "ERROR AL GRABAR")
            End If
            dbReader.Close()

        End If

    End Function

    ''' <summary>
    ''' Returns the trimmed Descripcion for Producto, or an empty string when no row comes back.
    ''' Unlike BuscarNombreDelProducto, it queries even for a blank code.
    ''' </summary>
    Private Function ObtenerNombreDelProducto(ByVal Producto As String) As String

        ObtenerNombreDelProducto = ""

        Dim dbReader As OleDb.OleDbDataReader = Nothing

        dbReader = oMantCompras.NombreDelProducto(pBDD, pSVR, Producto)
        If dbReader.HasRows Then
            dbReader.Read()
            ObtenerNombreDelProducto = dbReader("Descripcion").ToString().Trim()
        End If
        dbReader.Close()

    End Function

    ''' <summary>
    ''' Checks the kit form before saving and returns False when a required value is missing or
    ''' invalid. Each failure shows a message and moves focus to the field concerned.
    ''' </summary>
    Private Function ValidarInformacionIntroducida() As Boolean

        ValidarInformacionIntroducida = True
        Dim CantidadDeProducto As Decimal = 0.0
        Dim CostoDeProducto As Decimal = 0.0

        ' The price control's error code and message are cleared first, and the last check reads
        ' them again after all other checks.
        UcCapturarPrecios1.CodigoDeError = ""
        UcCapturarPrecios1.MensajeDeError = ""

        ' The product-code check and the quantity check both run whatever the earlier result, so
        ' both messages can appear in one pass.
        If Len(tbProducto.Text.Trim()) = 0 Then
            MsgBox("Debe especificar un código de producto", MsgBoxStyle.Exclamation, "CÓDIGO DE PRODUCTO")
            tbProducto.Select()
            tbProducto.Focus()
            ValidarInformacionIntroducida = False
        End If

        If IsNumeric(tbCantidad.Text.Trim()) Then CantidadDeProducto = CDec(tbCantidad.Text)
        ' Quantity is required only when chbRequiereSP is unchecked, and a non-numeric quantity
        ' counts as 0.
        If chbRequiereSP.Checked = False Then
            If CantidadDeProducto = 0 Then
                MsgBox("Debe especificar una cantidad de producto", MsgBoxStyle.Exclamation, "CANTIDAD DE PRODUCTO")
                tbCantidad.Select()
                tbCantidad.Focus()
                ValidarInformacionIntroducida = False
            End If
        End If

        ' From here each check runs only if all earlier ones passed, so the user sees one message
        ' at a time. The order is description, tax key, presentation, content, unit, department,
        ' family, then the storage fields.
        If ValidarInformacionIntroducida Then
            If Len(tbDescripcion.Text.Trim()) = 0 Then
                MsgBox("Debe especificar la descripcion del producto", MsgBoxStyle.Exclamation, "DESCRIPCION DEL PRODUCTO")
                tbDescripcion.Select()
                tbDescripcion.Focus()
                ValidarInformacionIntroducida = False
            End If
        End If

        If ValidarInformacionIntroducida Then
            ' This check fails only when both the tax key and its description are blank, so either
            ' one alone passes.
            If Len(tbClaveSAT.Text.Trim()) = 0 And tbDescripcionSAT.Text.Trim().Length = 0 Then
                MsgBox("Debe especificar la clave de producto SAT", MsgBoxStyle.Exclamation, "CLAVE DE PRODUCTO SAT")
                tbClaveSAT.Select()
                tbClaveSAT.Focus()
                ValidarInformacionIntroducida = False
            End If
        End If

        If ValidarInformacionIntroducida Then
            If cmbPresentacion.SelectedIndex < 0 Then
                MsgBox("Debe asignar una presentacion del producto", MsgBoxStyle.Exclamation, "PRESENTACION")
                cmbPresentacion.Select()
                cmbPresentacion.Focus()
                ValidarInformacionIntroducida = False
            End If

        End If

        If ValidarInformacionIntroducida Then
            ' Content must be numeric and nonzero. "0", "0.00" and non-numeric text all fail with
            ' the same message.
            If IsNumeric(tbContenido.Text) Then
                If tbContenido.Text = 0 Then
                    MsgBox("Debe especificar la cantidad de la presentacion del producto", MsgBoxStyle.Exclamation, "CANTIDAD DE LA PRESENTACION")
                    tbContenido.Select()
                    tbContenido.Focus()
                    ValidarInformacionIntroducida = False
                End If
            Else
                MsgBox("Debe especificar la cantidad de la presentacion del producto", MsgBoxStyle.Exclamation, "CANTIDAD DE LA PRESENTACION")
                tbContenido.Select()
                tbContenido.Focus()
                ValidarInformacionIntroducida = False
            End If

        End If

        If ValidarInformacionIntroducida Then
            If cmbUnidadDeMedida.SelectedIndex < 0 Then
                MsgBox("Debe asignar una unidad de medida del producto", MsgBoxStyle.Exclamation, "UNIDAD DE MEDIDA")
                cmbUnidadDeMedida.Select()
                cmbUnidadDeMedida.Focus()
                ValidarInformacionIntroducida = False
            End If
        End If

        If ValidarInformacionIntroducida Then
            If cmbDepartamento.SelectedIndex < 0 Then
                MsgBox("Debe asignar el producto a un departamento", MsgBoxStyle.Exclamation, "DEPARTAMENTO")
                cmbDepartamento.Select()
                cmbDepartamento.Focus()
                ValidarInformacionIntroducida = False
            End If
        End If

        If ValidarInformacionIntroducida Then
            If cmbFamilia.SelectedIndex < 0 Then
                MsgBox("Debe asignar el producto a una familia", MsgBoxStyle.Exclamation, "FAMILIA")
                cmbFamilia.Select()
                cmbFamilia.Focus()
                ValidarInformacionIntroducida = False
            End If
        End If

        ' Warehouse, bay, zone and shelf are required only when chbRequiereSP is unchecked, and
        ' they are checked in that order.
        If chbRequiereSP.Checked = False Then
            If ValidarInformacionIntroducida Then
                If cmbAlmacen.SelectedIndex < 0 Then
                    MsgBox("Debe asignar un almacen de deposito del producto", MsgBoxStyle.Exclamation, "ALMACEN")
                    cmbAlmacen.Select()
                    cmbAlmacen.Focus()
                    ValidarInformacionIntroducida = False
                End If
            End If

            If ValidarInformacionIntroducida Then
                If cmbNave.SelectedIndex < 0 Then
                    MsgBox("Debe asignar una nave de deposito del producto", MsgBoxStyle.Exclamation, "NAVE")
                    cmbNave.Select()
                    cmbNave.Focus()
                    ValidarInformacionIntroducida = False
                End If
            End If

            If ValidarInformacionIntroducida Then
                If cmbZona.SelectedIndex < 0 Then
                    MsgBox("Debe asignar una zona de deposito del producto", MsgBoxStyle.Exclamation, "ZONA")
                    cmbZona.Select()
                    cmbZona.Focus()
                    ValidarInformacionIntroducida = False
                End If
            End If

            If ValidarInformacionIntroducida Then
                If cmbAnaquel.SelectedIndex < 0 Then
                    MsgBox("Debe asignar un anaquel de deposito del producto", MsgBoxStyle.Exclamation, "ANAQUEL")
                    cmbAnaquel.Select()
                    cmbAnaquel.Focus()
                    ValidarInformacionIntroducida = False
                End If
            End If
        End If

        ' The cost check is not gated by earlier results, so a non-numeric or zero cost can add a
        ' second message after an earlier failure.
        If IsNumeric(tbCosto.Text) Then CostoDeProducto = CDec(tbCosto.Text)
        If CostoDeProducto = 0 Then
            MsgBox("Debe especificar el costo del producto", MsgBoxStyle.Exclamation, "COSTO DEL PRODUCTO")
            tbCosto.Select()
            tbCosto.Focus()
            ValidarInformacionIntroducida = False
        End If

        ' Any non-blank error code on the price control fails validation and shows that code with
        ' its message, whatever the earlier checks found.
        If UcCapturarPrecios1.CodigoDeError > "" Then
            MsgBox("Error " & UcCapturarPrecios1.CodigoDeError.Trim & " " & UcCapturarPrecios1.MensajeDeError.Trim, MsgBoxStyle.Exclamation, "IMPUESTOS")
            UcCapturarPrecios1.Select()
            UcCapturarPrecios1.Focus()
            ValidarInformacionIntroducida = False
        End If

    End Function

End Class

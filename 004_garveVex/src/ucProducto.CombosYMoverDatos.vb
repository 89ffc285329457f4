Imports System.Data.OleDb
Imports clsGARLERA7N
Imports clsGARLERA7NL
Imports clsArchivosXML
Imports clsBuscarCodProdSAT
Imports clsBuscarP
Imports clsVideoTutorial
Imports System.Data.SqlClient

Partial Public Class ucProducto
    Inherits System.Windows.Forms.UserControl


#Region "Tarea D"

    ''' <summary>
    ''' Fills the product line's lookup lists, loads one product row into the screen, and reads the
    ''' edited screen back into output values. Catalog lists come from tables in the shared pDGyCP
    ''' data set. The warehouse list is limited to pAlmacenCompra, and the Nave, Zona and Anaquel
    ''' lists form a chain in which each is filtered by the keys above it; that chain is filled only
    ''' when a product is loaded. MoverDatosDelProductoAlFormulario writes costs into the text boxes
    ''' and then passes the unit cost, currency, exchange rate and ids to UcCapturarPrecios1.
    ''' MoverValoresAPropiedadesDeSalida later reads the boxes back and takes the retained and
    ''' transferred tax arrays from that same price control.
    ''' </summary>
    Private Sub LlenarCombos()

        ' The warehouse list is rebuilt only when the table exists and has rows. Otherwise
        ' cmbAlmacen keeps whatever data source it already had.
        If pDGyCP.Tables.Contains("Almacenes") = True AndAlso pDGyCP.Tables("Almacenes").Rows.Count > 0 Then
            Call LlenarComboAlmacenes()
        End If

        With pDGyCP
            If .Tables.Contains("PRE") AndAlso .Tables("PRE").Rows.Count > 0 Then
                oProcGenerales.LlenarComboDS(cmbPresentacion, .Tables("PRE"), "Descripcion", "Presentacion")
            End If
            ' Every list is reset to no selection even when its table is missing or empty, so no
            ' catalog value is preselected before a product is loaded.
            cmbPresentacion.SelectedIndex = -1

            If .Tables.Contains("UdeMSAT") AndAlso .Tables("UdeMSAT").Rows.Count > 0 Then
                oProcGenerales.LlenarComboDS(cmbUnidadDeMedida, .Tables("UdeMSAT"), "Nombre", "ClaveUnidad")
            End If
            cmbUnidadDeMedida.SelectedIndex = -1

            If .Tables.Contains("MAR") AndAlso .Tables("MAR").Rows.Count > 0 Then
                oProcGenerales.LlenarComboDS(cmbMarca, .Tables("MAR"), "Descripcion", "Marca")
            End If
            cmbMarca.SelectedIndex = -1

            If .Tables.Contains("DEP") AndAlso .Tables("DEP").Rows.Count > 0 Then
                oProcGenerales.LlenarComboDS(cmbDepartamento, .Tables("DEP"), "Descripcion", "Departamento")
            End If
            cmbDepartamento.SelectedIndex = -1

            If .Tables.Contains("COL") AndAlso .Tables("COL").Rows.Count > 0 Then
                oProcGenerales.LlenarComboDS(cmbColor, .Tables("COL"), "Descripcion", "Color")
            End If
            cmbColor.SelectedIndex = -1

            If .Tables.Contains("TAL") AndAlso .Tables("TAL").Rows.Count > 0 Then
                oProcGenerales.LlenarComboDS(cmbTalla, .Tables("TAL"), "Descripcion", "Talla")
            End If
            cmbTalla.SelectedIndex = -1

        End With

    End Sub


    ''' <summary>
    ''' Binds cmbAlmacen to a private copy that holds only the purchase warehouse's rows, so the
    ''' user sees just one choice and the shared Almacenes table is left unchanged.
    ''' </summary>
    Private Sub LlenarComboAlmacenes()

        'Esto lo cambié el 2022-11-01 porque se supone que el usuario compra con un solo almacén
        ALMTable = pDGyCP.Tables("Almacenes").Clone
        ' The filter compares numerically against pAlmacenCompra. If no row matches, the list ends
        ' up empty.
        ALMRows = pDGyCP.Tables("Almacenes").Select("Almacen = " & pAlmacenCompra)

        For Each drRow As DataRow In ALMRows
            ALMTable.ImportRow(drRow)
        Next

        With cmbAlmacen
            .DataSource = ALMTable
            .ValueMember = "Almacen"
            .DisplayMember = "Nombre"
        End With

    End Sub

    ''' <summary>
    ''' Builds the Nave list for one warehouse from the NAV table. The product loader calls it
    ''' first, before the Zona and Anaquel lists that depend on its key.
    ''' </summary>
    Private Sub LlenarComboNaves(ByVal ALM As Integer)

        NavesTable = pDGyCP.Tables("NAV").Clone

        NavesRows = pDGyCP.Tables("NAV").Select("Almacen=" & ALM)

        For Each drRow As DataRow In NavesRows
            NavesTable.ImportRow(drRow)
        Next

        With cmbNave
            ' The list is bound to the filtered copy and not to pDGyCP's NAV table, so other
            ' warehouses' Naves never appear.
            .DataSource = NavesTable
            .ValueMember = "IdNave"
            .DisplayMember = "Descripcion"
        End With

    End Sub

    ''' <summary>
    ''' Zonas are filtered by both warehouse and Nave, so a Zona id is only meaningful together with
    ''' those two keys.
    ''' </summary>
    Private Sub LlenarComboZonas(ByVal ALM As Integer, ByVal NAV As Integer)

        ZonasTable = pDGyCP.Tables("ZNA").Clone

        ' The ids are written inside quotes. DataTable.Select converts the quoted text to the
        ' column's type before comparing.
        ZonasRows = pDGyCP.Tables("ZNA").Select("Almacen='" & ALM & "' and IdNave='" & NAV & "'")

        For Each drRow As DataRow In ZonasRows
            ZonasTable.ImportRow(drRow)
        Next

        With cmbZona
            .DataSource = ZonasTable
            .ValueMember = "IdZona"
            .DisplayMember = "Descripcion"
        End With

    End Sub

    ''' <summary>
    ''' The Anaquel list is the deepest level of the chain and needs all three parent keys, because
    ''' the same IdAnaquel can exist under different Zonas.
    ''' </summary>
    Private Sub LlenarComboAnaqueles(ByVal ALM As Integer, ByVal NAV As Integer, ByVal ZNA As Integer)

        AnaquelesTable = pDGyCP.Tables("ANA").Clone

        AnaquelesRows = pDGyCP.Tables("ANA").Select("Almacen='" & ALM _
                                                   & "' and IdNave='" & NAV _
                                                   & "' and IdZona='" & ZNA & "'")

        For Each drRow As DataRow In AnaquelesRows
            AnaquelesTable.ImportRow(drRow)
        Next

        With cmbAnaquel
            .DataSource = AnaquelesTable
            .ValueMember = "IdAnaquel"
            .DisplayMember = "Descripcion"
        End With

    End Sub

#End Region

#Region "Tarea E"
    'El 05/Dic/2021 se coloca este método acá porque se debe 
    'mover el costo unitario original del producto al control
    'de captura de precios para poder realizar el cálculo del
    'porcentaje de descuento para mantener el precio unitario
    'de venta al cambiar la cantidad de productos.
    Private Sub MoverCostoUnitarioACaptura()
        Try

            ' Text that is not numeric leaves the price control's previous CostoUnitario in place;
            ' it is not reset to zero.
            If IsNumeric(tbCosto.Text) Then
                UcCapturarPrecios1.CostoUnitario = CDec(tbCosto.Text)
            End If

        Catch ex As Exception
            ' Reached only when the conversion fails on text that passed IsNumeric, for example a
            ' value too large for Decimal. The cost is then forced to zero.
            UcCapturarPrecios1.CostoUnitario = CDec(0.0)
        End Try
    End Sub


    ''' <summary>
    ''' Copies the first row of the Producto table onto the screen. How quantity and cost are filled
    ''' depends on pFormaDeIngreso and UsarProducto. This method must finish writing tbCosto before
    ''' MoverCostoUnitarioACaptura reads it.
    ''' </summary>
    Private Sub MoverDatosDelProductoAlFormulario(ByVal dsProducto As DataSet)

        Me.Cursor = Cursors.WaitCursor
        ' Pumping messages here lets the wait cursor appear before the slower work of filling the
        ' lists.
        System.Windows.Forms.Application.DoEvents()

        ' Only the first row is used, so the data set must hold at least one Producto row.
        Dim oDR As DataRow = dsProducto.Tables("Producto").Rows(0)

        ' When UsarProducto is set, the purchase header and detail ids come from the row, and the
        ' quantity and costs below are shown as zero.
        If UsarProducto = True Then
            UsarIdCompraE = oDR("IdCompraE")
            UsarIdCompraD = oDR("IdCompraD")
        Else
            UsarIdCompraE = 0
            UsarIdCompraD = 0
        End If

        If oDR("Kit armado") = True Then

            ' A built kit that needs sub-products has no storage location of its own, so the four
            ' location lists are cleared and their panel is locked.
            If oDR("RequiereSubProducto") = True Then

                'En este caso las existencias se toman
                'del kit y no de cada producto.
                cmbAlmacen.SelectedIndex = -1
                cmbNave.SelectedIndex = -1
                cmbZona.SelectedIndex = -1
                cmbAnaquel.SelectedIndex = -1
                pnlAlmacenaje.Enabled = False
            Else

                'Solo si es Kit y NO requiere
                'sub producto. de lo contrario,
                'la existencia se obtiene de 
                'los subproductos. Estas cajas 
                'combo, se deshabilitan totalmente
                'para evitar la confusión del usuario 
                'o bien para evitar la necesidad de 
                'instanciar o mostrar valores que no 
                'corresponden.

                LlenarComboNaves(oDR("AlmacenDeposito"))
                ' The Zona list is filtered by the same warehouse and Nave just used for the Nave
                ' list. These three calls must stay in this order.
                LlenarComboZonas(oDR("AlmacenDeposito"), oDR("NaveDeposito"))
                LlenarComboAnaqueles(oDR("AlmacenDeposito"), oDR("NaveDeposito"), oDR("ZonaDeposito"))
                pnlAlmacenaje.Enabled = True
            End If

        Else 'Caso para los productos que no son kit armado:

            ' Products that are not built kits get the full location chain when a deposit warehouse
            ' is stored, built from the stored deposit warehouse, Nave and Zona.
            If Not IsDBNull(oDR("AlmacenDeposito")) Then
                LlenarComboNaves(oDR("AlmacenDeposito"))
                LlenarComboZonas(oDR("AlmacenDeposito"), oDR("NaveDeposito"))
                LlenarComboAnaqueles(oDR("AlmacenDeposito"), oDR("NaveDeposito"), oDR("ZonaDeposito"))
            End If
            pnlAlmacenaje.Enabled = True

        End If

        ' With no stored deposit warehouse, any selection left in the warehouse list is cleared.
        If IsDBNull(oDR("AlmacenDeposito")) Then cmbAlmacen.SelectedIndex = -1

        tbProducto.Text = oDR("Producto").ToString.Trim

        ' In mode X the quantity already typed is kept. In mode S, or when UsarProducto is set, it
        ' is reset to zero; otherwise it comes from PiezasSurtidas.
        If pFormaDeIngreso <> "X" Then

            'Si el producto se está ingresando a través de un ingreso 
            'Sobre pedido, la existencia será variable
            If pFormaDeIngreso = "S" Then
                tbCantidad.Text = Format(0, "###,###,###,##0.###")
            Else
                If UsarProducto = True Then
                    tbCantidad.Text = Format(0, "###,###,###,##0.###")
                Else
                    ' The format shows up to three decimals and groups thousands, so 1234.5
                    ' displays as 1,234.5.
                    tbCantidad.Text = Format(oDR("PiezasSurtidas"), "###,###,###,##0.###")
                End If
            End If

        End If

        chbProductoPP.Checked = oDR("Kit armado")

        tbDescripcion.Text = oDR("Descripcion").ToString.Trim
        ' The loaded description is also kept in DescripcionOriginal, so later code can compare it
        ' with the edited text.
        DescripcionOriginal = oDR("Descripcion").ToString.Trim

        tbClaveSAT.Text = oDR("ClaveProdServ").ToString.Trim
        tbDescripcionSAT.Text = oDR("ClaveProdServDescripcion").ToString.Trim

        ' The selection is cleared before SelectedValue is set. If the value is not in the list,
        ' the list stays with no selection.
        cmbPresentacion.SelectedIndex = -1
        If Not IsDBNull(oDR("Presentacion")) Then
            cmbPresentacion.SelectedValue = oDR("Presentacion")
        Else : cmbPresentacion.SelectedIndex = -1
        End If
        cmbPresentacion.Refresh()

        tbContenido.Text = Format(oDR("ContenidoDeLaPresentacion"), "#,##0.000")

        cmbUnidadDeMedida.SelectedIndex = -1
        If Not IsDBNull(oDR("ClaveUnidad")) Then
            cmbUnidadDeMedida.SelectedValue = oDR("ClaveUnidad")
        Else : cmbUnidadDeMedida.SelectedIndex = -1
        End If
        cmbUnidadDeMedida.Refresh()

        If Not IsDBNull(oDR("Marca")) Then
            cmbMarca.SelectedValue = oDR("Marca")
        Else : cmbMarca.SelectedIndex = -1
        End If
        cmbMarca.Refresh()

        If Not IsDBNull(oDR("Departamento")) Then
            cmbDepartamento.SelectedValue = oDR("Departamento")
        Else : cmbDepartamento.SelectedIndex = -1
        End If
        cmbDepartamento.Refresh()

        If Not IsDBNull(oDR("Familia")) Then
            cmbFamilia.SelectedValue = oDR("Familia")
        Else : cmbFamilia.SelectedIndex = -1
        End If
        cmbFamilia.Refresh()

        cmbAlmacen.Refresh()
        cmbNave.Refresh()
        cmbZona.Refresh()
        cmbAnaquel.Refresh()

        If IsNumeric(oDR("PSPIdPedidoD")) Then tbIdPedidoD.Text = oDR("PSPIdPedidoD")
        chbProductoSP.Checked = oDR("ProductoSobrePedido")

        System.Windows.Forms.Application.DoEvents()

        ' Stock on hand is shown with the same quantity format as the quantity box.
        tbExistencia.Text = Format(oDR("PiezasExistencia"), "###,###,###,##0.###")

        tbMoneda.Text = oDR("Moneda").ToString.Trim
        tbMonedaDescripcion.Text = oDR("MonedaDescripcion").ToString.Trim

        ' In mode X the costs are recalculated from what is already typed. With Costo 10, Cantidad
        ' 3 and pTipoCambio 20, the boxes show 10.00, 200.00, 30.00 and 600.00.
        If pFormaDeIngreso = "X" Then
            Dim Costo As Decimal = 0D
            Dim Cantidad As Decimal = 0D
            'de entrada
            If IsNumeric(tbCosto.Text) Then Costo = CDec(tbCosto.Text)
            If IsNumeric(tbCantidad.Text) Then Cantidad = CDec(tbCantidad.Text)

            ' The format keeps at least two and at most six decimals, so 12.5 shows as 12.50 and
            ' 0.1234567 rounds to 0.123457.
            tbCosto.Text = Format(Costo, "###,###,###,##0.00####")
            tbCostoMN.Text = Format(Costo * pTipoCambio, "###,###,###,##0.00####")
            tbCostoTotal.Text = Format(Costo * Cantidad, "###,###,###,##0.00####")
            tbCostoTotalMN.Text = Format(Costo * Cantidad * pTipoCambio, "###,###,###,##0.00####")

        ElseIf pFormaDeIngreso = "S" Then

            tbCosto.Text = Format(0, "###,###,###,##0.00####")
            tbCostoMN.Text = Format(0, "###,###,###,##0.00####")
            tbCostoTotal.Text = Format(0, "###,###,###,##0.00####")
            tbCostoTotalMN.Text = Format(Format(0, "###,###,###,##0.00####"), "")

        Else
            If UsarProducto = True Then
                tbCosto.Text = Format(0, "###,###,###,##0.00####")
                tbCostoMN.Text = Format(0, "###,###,###,##0.00####")
                tbCostoTotal.Text = Format(0, "###,###,###,##0.00####")
                tbCostoTotalMN.Text = Format(0, "###,###,###,##0.00####")
            Else
                ' In other modes the unit and total costs, in the document currency and in MN, are
                ' taken directly from the row and are not recalculated here.
                tbCosto.Text = Format(oDR("Costo"), "###,###,###,##0.00####")
                tbCostoMN.Text = Format(oDR("CostoMN"), "###,###,###,##0.00####")
                tbCostoTotal.Text = Format(oDR("CostoFinal"), "###,###,###,##0.00####")
                tbCostoTotalMN.Text = Format(Format(oDR("CostoFinalMN"), "###,###,###,##0.00####"), "")
            End If
        End If

        ' The price control receives the purchase currency and exchange rate, not the product's
        ' own Moneda.
        UcCapturarPrecios1.Moneda = pMoneda
        UcCapturarPrecios1.TipoCambio = pTipoCambio

        ' This call reads tbCosto as filled above, so it has to come after the cost branches.
        MoverCostoUnitarioACaptura()
        UcCapturarPrecios1.IdCompraE = pIdCompraE
        UcCapturarPrecios1.IdCompraD = pIdCompraD
        UcCapturarPrecios1.Producto = pProducto

        tbCodigoAlterno.Text = oDR("Codigo alterno").ToString.Trim
        tbModelo.Text = oDR("Modelo").ToString.Trim

        ' The typed text is cleared first, so a product without a color does not keep text from
        ' the previous product.
        cmbColor.Text = ""
        If Not IsDBNull(oDR("Color")) Then
            cmbColor.SelectedValue = oDR("Color")
        Else : cmbColor.SelectedIndex = -1
        End If

        cmbTalla.Text = ""
        If (Not IsDBNull(oDR("Talla"))) Then
            cmbTalla.SelectedValue = oDR("Talla")
        Else : cmbTalla.SelectedIndex = -1
        End If

        tbAlto.Text = oDR("AltoProducto")
        tbAncho.Text = oDR("AnchoProducto")
        tbLargo.Text = oDR("LargoProducto")
        tbVolumen.Text = oDR("VolumenProducto")

        tbProductoS1.Text = ""
        tbDescripcionPS1.Text = ""
        tbProductoS1.Text = oDR("ProductoSimilar1").ToString.Trim
        tbDescripcionPS1.Text = oDR("ProductoSimilar1Descripcion").ToString.Trim
        tbProductoS2.Text = ""
        tbDescripcionPS2.Text = ""
        tbProductoS2.Text = oDR("ProductoSimilar2").ToString.Trim
        tbDescripcionPS2.Text = oDR("ProductoSimilar2Descripcion").ToString.Trim
        tbProductoS3.Text = ""
        tbDescripcionPS3.Text = ""
        tbProductoS3.Text = oDR("ProductoSimilar3").ToString.Trim
        tbDescripcionPS3.Text = oDR("ProductoSimilar3Descripcion").ToString.Trim

        tbUsuario.Text = oDR("Usuario").ToString.Trim

        If IsDBNull(oDR("FechaDeActualizacion")) Then
            tbFechaDeActualizacion.Text = ""
        Else
            ' The stored value is turned into text, parsed as a date, and shown as day/month/year.
            tbFechaDeActualizacion.Text = Format(CDate(oDR("FechaDeActualizacion").ToString.Trim), "dd/MM/yyyy")
        End If

        Me.Refresh()
        Me.Cursor = Cursors.Default
        ' The cursor is restored only at the end of the method, so it stays a wait cursor until
        ' the whole row has been shown.
        System.Windows.Forms.Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Reads the edited screen into the p output values that the rest of the control uses. Blank
    ''' text becomes Nothing, lists with no selection become DBNull.Value, and non-numeric amounts
    ''' become zero.
    ''' </summary>
    Private Sub MoverValoresAPropiedadesDeSalida()

        Dim vProducto As String = Nothing
        Dim vCantidad As Decimal = 0D
        Dim vDescripcion As String = Nothing
        Dim vClaveSAT As String = Nothing
        Dim vKitArmado As Boolean = Nothing
        Dim vCodigoAlterno As String = Nothing
        Dim vPresentacion As Object = Nothing
        Dim vContenido As Decimal = 0D
        Dim vClaveMedida As Object = Nothing
        Dim vUnidad As Object = Nothing
        Dim vMarca As Object = Nothing
        Dim vDepartamento As Object = Nothing
        Dim vFamilia As Object = Nothing
        Dim vModelo As Object = Nothing
        Dim vColor As Object = Nothing
        Dim vTalla As Object = Nothing
        Dim vPrecioUnitario As Decimal = 0D
        Dim vPrecioUnitarioMN As Decimal = 0D
        Dim vDescuentoUnitario As Decimal = 0D

        If tbProducto.Text.Trim.Length > 0 Then
            vProducto = tbProducto.Text.Trim
        End If

        ' The quantity box holds formatted text, so "1,234.5" passes IsNumeric and converts back
        ' to 1234.5.
        If IsNumeric(tbCantidad.Text) Then vCantidad = CDec(tbCantidad.Text)

        If tbDescripcion.Text.Trim.Length > 0 Then
            vDescripcion = tbDescripcion.Text.Trim
        End If

        If tbClaveSAT.Text.Trim.Length > 0 Then
            vClaveSAT = tbClaveSAT.Text.Trim
        End If

        vKitArmado = chbProductoPP.Checked

        If tbCodigoAlterno.Text.Trim.Length > 0 Then vCodigoAlterno = tbCodigoAlterno.Text.Trim


        ' A list with no selection becomes DBNull.Value instead of Nothing, so it can be stored as
        ' a database null.
        If cmbPresentacion.SelectedIndex >= 0 Then
            vPresentacion = cmbPresentacion.SelectedValue
        Else : vPresentacion = DBNull.Value
        End If

        If IsNumeric(tbContenido.Text) Then vContenido = CDec(tbContenido.Text)

        If (cmbUnidadDeMedida.SelectedIndex >= 0) Then
            vClaveMedida = cmbUnidadDeMedida.SelectedValue
        Else : vClaveMedida = DBNull.Value
        End If

        ' The key and the display name of the unit are taken separately: pClaveMedida gets the
        ' selected value, and pUnidad gets the shown text.
        If (cmbUnidadDeMedida.SelectedIndex >= 0) Then
            vUnidad = cmbUnidadDeMedida.Text
        Else : vUnidad = DBNull.Value
        End If

        If (cmbMarca.SelectedIndex >= 0) Then
            vMarca = cmbMarca.SelectedValue
        Else : vMarca = DBNull.Value
        End If

        If (cmbDepartamento.SelectedIndex >= 0) Then
            vDepartamento = cmbDepartamento.SelectedValue
        Else : vDepartamento = DBNull.Value
        End If

        If (cmbFamilia.SelectedIndex >= 0) Then
            vFamilia = cmbFamilia.SelectedValue
        Else : vFamilia = DBNull.Value
        End If

        If Len(tbModelo.Text.Trim) >= 0 Then
            vModelo = tbModelo.Text.Trim
        Else : vModelo = DBNull.Value
        End If

        If (cmbColor.SelectedIndex >= 0) Then
            vColor = cmbColor.SelectedValue
        Else : vColor = DBNull.Value
        End If

        If (cmbTalla.SelectedIndex >= 0) Then
            vTalla = cmbTalla.SelectedValue
        Else : vTalla = DBNull.Value
        End If

        ' The unit price outputs come from the cost boxes filled by
        ' MoverDatosDelProductoAlFormulario or typed by the user.
        If IsNumeric(tbCosto.Text) Then vPrecioUnitario = CDec(tbCosto.Text)

        If IsNumeric(tbCostoMN.Text) Then vPrecioUnitarioMN = CDec(tbCostoMN.Text)

        'Antes de finalizar, igualamos las propiedades
        'a sus valores de entrada. Con esto, se eliminan 
        'los problemas con valores nulos.
        pCantidad = vCantidad
        pProducto = vProducto
        pDescripcion = vDescripcion
        pPresentacion = vPresentacion
        pContenido = vContenido
        pClaveMedida = vClaveMedida
        pUnidad = vUnidad
        pPrecioUnitario = vPrecioUnitario
        pPrecioUnitarioMN = vPrecioUnitarioMN
        pDescuentoUnitario = vDescuentoUnitario

        pClaveSAT = vClaveSAT

        ' The retained and transferred tax arrays are taken from the price control exactly as it
        ' holds them when this method runs.
        pImpRet = UcCapturarPrecios1.ArrImpRet
        pImpTra = UcCapturarPrecios1.ArrImpTra

    End Sub

#End Region

#Region "Tarea F"
    ''' <summary>
    ''' Turns off reading, adding and clearing, and makes the fifth and sixth columns of dgvSeries
    ''' read-only and hidden. Nothing here turns them back on.
    ''' </summary>
    Private Sub ProtegerCamposPorXL()
        btnLeerXL.Enabled = False
        btnAgregarProducto.Enabled = False
        btnBorraTodo.Enabled = False

        'Deshabilitamos
        dgvSeries.Columns(4).ReadOnly = True
        dgvSeries.Columns(5).ReadOnly = True
        dgvSeries.Columns(4).Visible = False
        dgvSeries.Columns(5).Visible = False
    End Sub

    ''' <summary>
    ''' Releases a COM object's runtime wrapper. Errors during release are caught and ignored, and a
    ''' garbage collection is always forced afterwards.
    ''' </summary>
    Private Sub ReleaseExcelObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            ' The Finally block forces a collection whether or not the release threw an error.
            GC.Collect()
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Keeps one similar-product entry in step with its description. PV says the entry still needs
    ''' checking, PC holds the last name found, PS is the typed code and DPS is the description
    ''' shown. All four are passed ByRef, so the caller's variables change.
    ''' </summary>
    Private Sub ValidarProductoSimilar(ByRef PV As Boolean, ByRef PC As String, ByRef PS As String, ByRef DPS As String)

        Dim NombreDelProductoSimilar As String = ""

        If PV = True Then 'Se está escribiendo en PS 

            ' The cached name is dropped before the lookup, so a failed lookup leaves PC as
            ' Nothing and PV stays True.
            PC = Nothing

            If PS.Trim.Length > 0 Then

                NombreDelProductoSimilar = ObtenerNombreDelProducto(PS.Trim)

                ' An empty name from ObtenerNombreDelProducto counts as not found. When a name is
                ' found, for example "Tornillo" for code A1, both DPS and PC receive it and PV
                ' becomes False.
                If NombreDelProductoSimilar.Trim.Length > 0 Then
                    DPS = NombreDelProductoSimilar
                    PC = NombreDelProductoSimilar
                    PV = False
                Else
                    DPS = "" 'Detecto que el texto que escriben 
                    'en el producto similar es invalido, por ello
                    'borro la descripción hasta encontrar un  
                    'producto similar válido.
                End If

            End If

        Else

            ' Once checked, the entry is looked up again only when the trimmed PC and PS differ.
            ' The check is reopened first by setting PV back to True.
            If PC.Trim <> PS.Trim Then

                PC = Nothing

                PV = True

                If PS.Trim.Length > 0 Then

                    NombreDelProductoSimilar = ObtenerNombreDelProducto(PS.Trim)

                    If NombreDelProductoSimilar.Trim.Length > 0 Then
                        DPS = NombreDelProductoSimilar
                        PC = NombreDelProductoSimilar
                        PV = False
                    Else
                        DPS = "" 'Detecto que el texto que escriben 
                        'en el producto similar es invalido, por ello
                        'borro la descripción hasta encontrar un  
                        'producto similar válido.
                    End If

                End If

            End If

        End If

    End Sub

End Class

' Loads a purchase DataSet into the product grid and the two tax grids, totals the product grid
' into summary text boxes, checks the purchase header before saving, and sends detail lines,
' taxes, deletions and header changes to oMantCompras. The grids link everything: the load methods
' fill dgvProductos by fixed column index and by the gp_ column constants, and
' SumarizaDetalleDeProductos and ActualizarRegistroCompraDetalle read those same positions back.
' Every save or delete call reads the first row of the returned OleDb reader, treats a "Resultado"
' of "NOK" as failure and then closes the reader. The CargandoGrid flag is True only while product
' rows are being added.
Imports System.Math
Imports clsBuscarP
Imports clsBuscarProveedor
Imports clsVideoTutorial
Imports clsProcGenerales
Imports clsAVI7N
Imports clsAVI7NL

Partial Public Class ucSubDividirProducto
    Inherits UserControl

    Private Sub MoverInformacionDeProductosAPantalla(dsData As DataSet)
        '.........................................
        'Mueve la informacion del producto
        '.........................................
        dgvProductos.Visible = False
        ' The grid is hidden and the loading label shown first; Refresh and DoEvents let the label
        ' paint before the fill loop keeps the UI thread busy.
        lblCargandoInformacion.Visible = True
        lblCargandoInformacion.Refresh()
        Application.DoEvents()

        ' Existing rows are cleared so that loading another purchase replaces the lines instead of
        ' appending to them.
        dgvProductos.Rows.Clear()
        Dim Vendidas As Decimal = 0
        Dim TotalImpRetPesos As Decimal = 0
        Dim TotalPesos As Decimal = 0
        Dim Subtotal As Decimal = 0
        Dim TotalPesosR As Decimal = 0
        Dim TotalPesosT As Decimal = 0

        ' CargandoGrid stays True for the whole fill and goes back to False afterwards, so other
        ' code can tell these rows are being added by the program.
        CargandoGrid = True
        For Each drDeta As DataRow In dsData.Tables("CompraD").Rows
            ' Detail rows whose IdCompraD is not numeric, such as a DBNull, are skipped and get no
            ' grid row.
            If IsNumeric(drDeta("IdCompraD")) Then
                With dgvProductos
                    ' New Object(21) holds 22 empty cells, indices 0 to 21, and the cells are
                    ' filled one by one after that; columns 1 and 8 are not set here.
                    .Rows.Add(New Object(21) {})
                    dgvProductos(0, (.Rows.Count - 1)).Value = drDeta("IdCompraD")
                    dgvProductos(2, (.Rows.Count - 1)).Value = drDeta("PiezasSurtidas")
                    dgvProductos(3, (.Rows.Count - 1)).Value = drDeta("Producto").ToString.Trim
                    dgvProductos(4, (.Rows.Count - 1)).Value = drDeta("Descripcion").ToString.Trim
                    dgvProductos(5, (.Rows.Count - 1)).Value = drDeta("Presentacion").ToString.Trim
                    dgvProductos(6, (.Rows.Count - 1)).Value = drDeta("ContenidoDeLaPresentacion").ToString.Trim
                    dgvProductos(7, (.Rows.Count - 1)).Value = drDeta("ClaveUnidad").ToString.Trim
                    ' The pattern groups thousands and shows two to six decimals, so 1234.5 shows
                    ' as "1,234.50" and 0.1234567 shows as "0.123457".
                    dgvProductos(9, (.Rows.Count - 1)).Value = Format(drDeta("Costo"), "###,###,###,##0.00####")
                    '....................................
                    dgvProductos(gp_PrecioMN, (.Rows.Count - 1)).Value = Format(drDeta("CostoMN"), "###,###,###,##0.00####")
                    dgvProductos(gp_Descuento, (.Rows.Count - 1)).Value = drDeta("PorcentajeDescuento")
                    '...........
                    dgvProductos(gp_ImpuestoR, (.Rows.Count - 1)).Value = Format(drDeta("ImpRetUnitario"), "###,###,###,##0.00####")
                    Vendidas += drDeta("ImpRetUnitario")
                    dgvProductos(gp_ImpuestoRMN, (.Rows.Count - 1)).Value = Format(drDeta("ImpRetUnitarioMN"), "###,###,###,##0.00####")
                    TotalImpRetPesos += drDeta("ImpRetUnitarioMN")
                    dgvProductos(gp_ImpuestoT, (.Rows.Count - 1)).Value = Format(drDeta("ImpTraUnitario"), "###,###,###,##0.00####")
                    TotalPesosR += drDeta("ImpTraUnitario")
                    dgvProductos(gp_ImpuestoTMN, (.Rows.Count - 1)).Value = Format(drDeta("ImpTraUnitarioMN"), "###,###,###,##0.00####")
                    TotalPesosT += drDeta("ImpTraUnitarioMN")
                    '...........
                    dgvProductos(16, (.Rows.Count - 1)).Value = Format(drDeta("CostoTotal"), "###,###,###,##0.00####")
                    Subtotal += drDeta("CostoTotal")
                    dgvProductos(gp_TotalMN, (.Rows.Count - 1)).Value = Format(drDeta("CostoTotalMN"), "###,###,###,##0.00####")
                    TotalPesos += drDeta("CostoTotalMN")
                    dgvProductos(gp_ClaveSAT, (.Rows.Count - 1)).Value = drDeta("ClaveProdServ")
                End With
            End If
        Next
        CargandoGrid = False

        ' Columns are sized to their content only after every row is in, which avoids resizing
        ' once per added row.
        dgvProductos.AutoResizeColumns()
        dgvProductos.Refresh()

        lblCargandoInformacion.Visible = False
        dgvProductos.Visible = True
    End Sub

    Private Sub MoverInformacionDeImpuestosAPantalla(dsCompra As DataSet)
        '..............................................................................
        'Revisa todos los impuestos del registro indicado
        '..............................................................................
        If dsCompra.Tables.Contains("ImpuestosRyT") Then
            If dsCompra.Tables("ImpuestosRyT").Rows.Count > 0 Then

                dgvImpRet.Rows.Clear()
                dgvImpTra.Rows.Clear()

                For Each drIm As DataRow In dsCompra.Tables("ImpuestosRyT").Rows
                    ' Rows with type "R" (retentions) go to dgvImpRet and rows with type "T"
                    ' (transfers) go to dgvImpTra; a row with any other type is dropped.
                    If drIm("TipoDeImpuesto") = "R" Then 'Retenciones
                        ' Each tax row gets nine cells; column 0 holds IdCompraD, which links the
                        ' tax back to its product line in dgvProductos.
                        dgvImpRet.Rows.Add(New Object(8) {})
                        dgvImpRet(0, (dgvImpRet.Rows.Count - 1)).Value = drIm("IdCompraD")
                        dgvImpRet(1, (dgvImpRet.Rows.Count - 1)).Value = drIm("Base")
                        dgvImpRet(2, (dgvImpRet.Rows.Count - 1)).Value = drIm("Impuesto").ToString.Trim
                        dgvImpRet(3, (dgvImpRet.Rows.Count - 1)).Value = drIm("Factor").ToString.Trim
                        dgvImpRet(4, (dgvImpRet.Rows.Count - 1)).Value = drIm("ValorMaximo").ToString.Trim
                        dgvImpRet(5, (dgvImpRet.Rows.Count - 1)).Value = drIm("Importe")
                        dgvImpRet(6, (dgvImpRet.Rows.Count - 1)).Value = drIm("ClaveImpuesto").ToString.Trim
                        dgvImpRet(7, (dgvImpRet.Rows.Count - 1)).Value = drIm("Porcentaje")
                    ElseIf drIm("TipoDeImpuesto") = "T" Then 'Traslados
                        dgvImpTra.Rows.Add(New Object(8) {})
                        dgvImpTra(0, (dgvImpTra.Rows.Count - 1)).Value = drIm("IdCompraD")
                        dgvImpTra(1, (dgvImpTra.Rows.Count - 1)).Value = drIm("Base")
                        dgvImpTra(2, (dgvImpTra.Rows.Count - 1)).Value = drIm("Impuesto")
                        dgvImpTra(3, (dgvImpTra.Rows.Count - 1)).Value = drIm("Factor").ToString.Trim
                        dgvImpTra(4, (dgvImpTra.Rows.Count - 1)).Value = drIm("ValorMaximo").ToString.Trim
                        dgvImpTra(5, (dgvImpTra.Rows.Count - 1)).Value = drIm("Importe")
                        dgvImpTra(6, (dgvImpTra.Rows.Count - 1)).Value = drIm("ClaveImpuesto").ToString.Trim
                        dgvImpTra(7, (dgvImpTra.Rows.Count - 1)).Value = drIm("Porcentaje")
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Column 2 (pieces), gp_ImpuestoR, gp_ImpuestoT and column 16 (line total) are read from every
    ''' row; a cell that is not numeric adds zero.
    ''' </summary>
    Public Sub SumarizaDetalleDeProductos(Grid As DataGridView)
        '........................................................
        'Sumariza el detalle de los productos en el grid
        '........................................................
        Dim Piezas As Decimal = 0.0
        Dim ImpuestosR As Decimal = 0.0
        Dim ImpuestosT As Decimal = 0.0
        Dim Total As Decimal = 0.0
        Dim Total2 As Decimal = 0.0
        Dim Descuento As Decimal = 0.0

        Dim ImpuestosRMN As Decimal = 0.0
        Dim ImpuestosTMN As Decimal = 0.0
        Dim TotalMN As Decimal = 0.0
        Dim TotalMN2 As Decimal = 0.0
        Dim DescuentoMN As Decimal = 0.0

        ' The exchange rate is fixed at 1, so each MN amount equals the grid amount. For example,
        ' a line total of 116.00 adds 116.00 to TotalMN.
        Dim iTC As Decimal = 1

        For I As Integer = 0 To Grid.Rows.Count - 1
            Dim iPiezasSurtidas As Decimal = 0.0
            Dim iImpuestosR As Decimal = 0.0
            Dim iImpuestosT As Decimal = 0.0
            Dim iTotal As Decimal = 0.0

            Dim iImpRetMN As Decimal = 0.0 'Impuestos
            Dim iImpTraMN As Decimal = 0.0
            Dim iTMN As Decimal = 0.0 'Total

            If IsNumeric(Grid(2, I).Value) Then iPiezasSurtidas = Grid(2, I).Value
            If IsNumeric(Grid(gp_ImpuestoR, I).Value) Then iImpuestosR = Grid(gp_ImpuestoR, I).Value
            If IsNumeric(Grid(gp_ImpuestoT, I).Value) Then iImpuestosT = Grid(gp_ImpuestoT, I).Value
            If IsNumeric(Grid(16, I).Value) Then iTotal = Grid(16, I).Value

            iImpRetMN = iImpuestosR * iTC
            iImpTraMN = iImpuestosT * iTC
            iTMN = iTotal * iTC

            Piezas += iPiezasSurtidas
            ImpuestosR += iImpuestosR
            ImpuestosT += iImpuestosT
            Total += iTotal
            '---
            ImpuestosRMN += iImpRetMN
            ImpuestosTMN += iImpTraMN
            TotalMN += iTMN
        Next

        ' Pieces are shown with three decimals and money amounts with two.
        tbPiezasSurtidas.Text = Format(Piezas, "###,###,###,##0.000")
        tbImpRetMN.Text = Format(ImpuestosRMN, "###,###,###,##0.00")
        tbImpTraMN.Text = Format(ImpuestosTMN, "###,###,###,##0.00")
        ' The subtotal is the total minus both tax sums. For example, a total of 116.00 with
        ' transfers of 16.00 and retentions of 0.00 gives 100.00.
        tbSubTotalMN.Text = Format(TotalMN - (ImpuestosTMN + ImpuestosRMN), "###,###,###,##0.00")

        ' CalcularTotalCompra runs only after the summary boxes above have been filled.
        Call CalcularTotalCompra()
    End Sub

    ''' <summary>
    ''' Resultado starts as True and is set to False by the first check that fails; the caller reads
    ''' it through ByRef.
    ''' </summary>
    Private Sub ValidaCompra(ByRef Resultado As Boolean)

        Dim iProducto As Integer = 0

        Resultado = True

        Dim iProveedor As Integer = 0
        Dim cPedimento As String = ""
        Dim iCantProductos As Integer = 0

        Dim dcVal2 As Decimal = 0.0
        Dim dcSumaReal As Decimal = 0.0

        Dim dcImporte_Real As Decimal = 0.0
        Dim dcResta As Decimal = 0.0

        ' Provider text that is not numeric leaves the id at 0, which then fails the provider
        ' check below.
        If IsNumeric(tbProveedor.Text) Then
            iProveedor = CType(tbProveedor.Text, Integer)
        End If
        cPedimento = CType(pTDD, String)

        iCantProductos = dgvProductos.Rows.Count
        ' Amount boxes that are not numeric count as 0 in the comparison below.
        If IsNumeric(tbCostoMN.Text) Then dcImporte_Real = CType(tbCostoMN.Text, Decimal)
        If IsNumeric(tbTotalMN.Text) Then dcSumaReal = CType(tbTotalMN.Text, Decimal)

        ' Checks run in this order: provider, then product count, then amounts. The first two
        ' focus the control at fault and leave right away.
        If iProveedor = 0 Then
            MsgBox("Debe especificar un proveedor de la REMISION/NOTA/FACTURA", MsgBoxStyle.Critical, "PROVEEDOR")
            tbProveedor.Focus()
            Resultado = False
            Exit Sub
        End If

        If iCantProductos = 0 Then
            MsgBox("Debe agregar los productos del documento REMISION/FACTURA", MsgBoxStyle.Critical, "PRODUCTOS")
            btnAgregarProducto.Focus()
            Resultado = False
            Exit Sub
        End If

        '....................................................
        ' Validar que los importes concuerden 
        '....................................................
        If dcSumaReal <> dcImporte_Real Then
            ' The difference is made positive so it can be compared against the tolerance.
            dcResta = dcSumaReal - dcImporte_Real
            If dcResta < 0 Then
                'Este dato se resto al total del importe anterior
                'por ende voy a invertir el valor para obtener el real
                dcResta = dcResta * -1
            End If

            ' Up to 1 unit of difference is allowed. For example, totals of 1000.80 and 1000.00
            ' differ by 0.80 and pass, 1001.50 against 1000.00 fails, and a difference of exactly
            ' 1 still passes.
            If dcResta > 1 Then
                MsgBox("La suma del valor de los productos relacionados" & vbNewLine &
                       "no coincide con el total del producto en la REMISION/FACTURA especificado." & vbNewLine & "Verifique.",
                       MsgBoxStyle.Critical, "PRODUCTOS")
                ' Unlike the earlier checks, this failure does not move focus to any control.
                Resultado = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads one dgvProductos row and sends it, together with pIdCompraE and many fields left at
    ''' Nothing, 0 or DBNull, to oMantCompras.ActualizarRegistroCompraDetalle. It returns False only
    ''' when the reply says "NOK".
    ''' </summary>
    Private Function ActualizarRegistroCompraDetalle(Renglon As Integer) As Boolean
        'Inserta el registro en el archivo de DETALLES
        ActualizarRegistroCompraDetalle = True
        Dim drCompraD As OleDb.OleDbDataReader = Nothing

        Dim bAplicaImpuestos As Object = Nothing
        Dim iNoParte As Integer = 0
        Dim iUMComercial As Integer = 0
        Dim iNoRenglon As Integer = 0
        Dim dcCantidadUMComercial As Decimal = 0.0
        Dim cNoSerie As Object = Nothing
        Dim cNoLote As Object = Nothing
        Dim dcPrecio As Object = Nothing
        Dim dcTC As Object = Nothing
        Dim bIncluyeIva As Boolean = False
        Dim iCIva As Integer = 0
        Dim dcCPedimento As Object = Nothing
        Dim cUMPedimento As Object = Nothing
        Dim cFechaCaducidad As Object = Nothing
        Dim dcDescuento As Decimal = 0.0
        Dim iNoID As Object = Nothing
        Dim cTipoMovimiento As Object = Nothing
        Dim dcImportePesos As Object = Nothing
        Dim iRenglon As Integer = 0
        Dim iIdCompraDetalle As Object = Nothing
        Dim cNoPartePedimento As Object = Nothing
        Dim cClaveProducto As String = Nothing
        Dim cClaveSAT As Object = Nothing
        Dim bEnOferta As Boolean = False
        Dim cNombreUM As String = Nothing
        Dim dcPUM As Object = Nothing
        Dim iTC As Decimal = 1
        Dim dcTotal As Decimal = 0.0
        Dim dcCosto As Decimal = 0.0
        Dim dcCostoMN As Decimal = 0.0
        Dim iIdUMTienda As Integer = 0
        Dim dcCantidadTienda As Decimal = 0.0

        Dim iIdCompra As Integer = 0
        Dim dcCantidadRemision As Decimal = 1

        Dim iIdUMCompra As Object = DBNull.Value
        Dim dcCantidadUMCompra As Object = DBNull.Value
        Dim dcFactorUM As Object = DBNull.Value
        Dim iIdCompraOrigen As Object = DBNull.Value
        Dim iIdCompraDOrigen As Object = DBNull.Value

        '...................................
        ' Extrae datos del grid
        '...................................
        iRenglon = CType(dgvProductos.Rows(Renglon).Cells(0).Value, Integer)
        iIdCompra = CType(dgvProductos.Rows(Renglon).Cells(1).Value, Integer)
        dcCantidadRemision = CType(dgvProductos.Rows(Renglon).Cells(2).Value, Decimal)
        cNoPartePedimento = dgvProductos.Rows(Renglon).Cells(3).Value
        cClaveProducto = CType(dgvProductos.Rows(Renglon).Cells(4).Value, String)
        '...............................................................
        If IsNumeric(dgvProductos.Rows(Renglon).Cells(5).Value) Then
            iIdUMTienda = CType(dgvProductos.Rows(Renglon).Cells(5).Value, Integer)
        Else
            Dim dsRenglones = pDGyCP.Tables("PRE").Select("Descripcion = '" & Replace(dgvProductos.Rows(Renglon).Cells(5).Value & "", "'", "''") & "'")
            If dsRenglones.Length > 0 Then
                iIdUMTienda = CType(dsRenglones(0).Item("Presentacion"), Integer)
            End If
        End If
        '...............................................................
        dcCantidadTienda = CType(dgvProductos.Rows(Renglon).Cells(6).Value, Decimal)
        ' The unit name in column 7 is turned into its ClaveUnidad through the UdeMSAT table. With
        ' no match the grid text is kept, and any exception is swallowed, leaving whatever was
        ' assigned so far.
        Try
            cNombreUM = CType(dgvProductos.Rows(Renglon).Cells(7).Value, String)
            Dim dsRenglones = pDGyCP.Tables("UdeMSAT").Select("Nombre = '" & Replace(dgvProductos.Rows(Renglon).Cells(7).Value & "", "'", "''") & "'")
            If dsRenglones.Length > 0 Then
                cNombreUM = CType(dsRenglones(0).Item("ClaveUnidad"), String)
            End If
        Catch ex As Exception

        End Try

        If IsNumeric(dgvProductos.Rows(Renglon).Cells(9).Value) Then
            dcCosto = CType(dgvProductos.Rows(Renglon).Cells(9).Value, Decimal)
        End If
        If IsNumeric(dgvProductos.Rows(Renglon).Cells(gp_PrecioMN).Value) Then
            dcCostoMN = CType(dgvProductos.Rows(Renglon).Cells(gp_PrecioMN).Value, Decimal)
        End If
        ' A discount that is not numeric is sent as zero.
        If IsNumeric(dgvProductos.Rows(Renglon).Cells(gp_Descuento).Value) Then
            dcDescuento = CType(dgvProductos.Rows(Renglon).Cells(gp_Descuento).Value, Decimal)
        Else
            dcDescuento = 0.0
        End If
        cClaveSAT = dgvProductos.Rows(Renglon).Cells(gp_ClaveSAT).Value
        ' A SAT key that is empty or only spaces is replaced by a fixed default code.
        If cClaveSAT.ToString.Trim = "" Then cClaveSAT = "01010101"
        '...............................................................

        '...................................
        ' Actualiza los datos calculados
        '...................................
        dcTotal = CType(dgvProductos.Rows(Renglon).Cells(2).Value, Decimal)
        dcCantidadTienda = CType(dgvProductos.Rows(Renglon).Cells(6).Value, Decimal)

        ' CType of the Nothing held in bAplicaImpuestos passes False; the values held in DBNull
        ' are sent as database nulls.
        drCompraD = oMantCompras.ActualizarRegistroCompraDetalle(pBaseDeDatos, pServidor, pIdCompraE,
                iRenglon, iIdCompraDetalle,
                cNoPartePedimento, cClaveProducto, cClaveSAT, bEnOferta, False, CType(bAplicaImpuestos, Boolean),
                iIdUMTienda, dcCantidadTienda, cNombreUM,
                iNoParte, iUMComercial, iNoRenglon, dcCantidadUMComercial,
                iIdUMCompra, dcCantidadUMCompra, dcFactorUM,
                cNoSerie, cNoLote, dcPrecio, dcTC, bIncluyeIva, iCIva,
                dcCPedimento, cUMPedimento, cFechaCaducidad, dcPUM,
                iTC, dcTotal, dcCosto, dcCostoMN, dcDescuento,
                iNoID, cTipoMovimiento, dcImportePesos,
                pNombreDeUsuario, Now(), iIdCompraOrigen, iIdCompraDOrigen)

        ' An empty reply, or any Resultado other than "NOK", counts as success. The error message
        ' names the row by its column 3 value.
        If drCompraD.HasRows Then
            drCompraD.Read()
            If drCompraD("Resultado") = "NOK" Then
                MsgBox("Ocurrio un error al registrar producto: " & dgvProductos.Rows(Renglon).Cells(3).Value & ". Notifiquelo a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISRAR PRODUCTO")
                ActualizarRegistroCompraDetalle = False
            End If
        End If
        ' The reader is closed on success and on "NOK" alike.
        drCompraD.Close()
    End Function

    Private Function ActualizarRegistroImpuestosDetalle(IdCompraE As Integer, Base As Decimal, Moneda As Object, TipoCambio As Decimal, ArrImpTra As Object(,)) As Boolean
        ActualizarRegistroImpuestosDetalle = True
        'Registra los impuestos
        For i As Integer = 0 To UBound(ArrImpTra, 2)
            If ArrImpTra(7, i) > 0 Then
                oMantCompras.RegistrarImpuestoCompraDetalle(pBaseDeDatos, pServidor, IdCompraE, ArrImpTra(0, i), "T", ArrImpTra(2, i), ArrImpTra(4, i), ArrImpTra(5, i), Base, ArrImpTra(6, i), ArrImpTra(7, i), Moneda, TipoCambio).Close()
            End If
        Next
    End Function

    Private Function BorrarCompra() As Boolean
        BorrarCompra = True
        Dim drCompra As OleDb.OleDbDataReader = Nothing

        Dim IdCompraEB As Integer = 0
        ' Text in tbIdCompraEA that is not numeric sends id 0 to BorrarCompra.
        If IsNumeric(tbIdCompraEA.Text) Then IdCompraEB = CType(tbIdCompraEA.Text, Integer)

        drCompra = oMantCompras.BorrarCompra(pBaseDeDatos, pServidor, IdCompraEB)
        If drCompra.HasRows Then
            drCompra.Read()
            ' A "NOK" reply shows a warning and returns False; any other reply returns True.
            If drCompra("Resultado") = "NOK" Then
                MsgBox("Ha ocurrido un error al eliminar la compra. Notifique a su administrador de sistemas.", MsgBoxStyle.Exclamation, "BORRAR COMPRA")
                BorrarCompra = False
            End If
        End If
        drCompra.Close()
    End Function

    Private Function ModificarCompra(MDP As String, FDP As String,
                                     ANT As Decimal, TPAG As Decimal,
                                     PZO As Integer, PDT As Object, APD As Object) As Boolean
        ModificarCompra = True

        Dim drCompra As OleDb.OleDbDataReader = Nothing

        Dim bOperacion As Boolean = Nothing 'Operación de Inserción
        Dim iIdCompra As Integer = Nothing
        Dim iIdProveedor As Integer = Nothing
        Dim cProveedor As String = ""
        Dim bOperacionEncontrada As Boolean
        Dim dFechaDeEmbarque As Date = Nothing
        Dim cSerieFactura As Object = Nothing 'Serie de la Factura Interna
        Dim cNoFacturaInterna As Object = Nothing 'No de la Factura Interna
        Dim cNoRemision As Object = Nothing 'No de la Remision
        Dim dFechaFactura As Object = Nothing 'Fecha de la Factura Interna
        Dim dFechaPedido As Object = Nothing 'Fecha del pedido
        Dim dFechaSurtido As Object = Nothing 'Fecha de la Surtido del BO
        Dim dcImporte As Decimal = 0.0 'Importe de la Compra
        Dim dcImporte_MN As Decimal = 0.0 'Total de Operacion en Moneda Nacional

        Dim iMoneda As Object = Nothing 'Moneda
        Dim dcTC As Decimal = 0.0 'incluimos el tipo de cambio
        Dim dcImpuestos As Decimal = 0.0
        Dim cTexto As Object = Nothing 'Anotaciones Genericas
        Dim iIdEjercicio As Decimal = 1
        Dim iIdPeriodo As Object = Nothing
        Dim iNoPartidas As Decimal = 0.0 'No. de partidas por renglon
        Dim TipoP As String = "C" 'Clase de detalle de partidas (FA)

        ' Ids that are not numeric stay 0.
        If IsNumeric(tbIdCompraEA.Text) Then iIdCompra = CType(tbIdCompraEA.Text, Integer)
        If IsNumeric(tbProveedor.Text) Then iIdProveedor = CType(tbProveedor.Text, Integer)

        bOperacionEncontrada = False
        dFechaDeEmbarque = dtpFecha.Value
        '
        If tbSFactura.Text.Trim.Length > 0 Then cSerieFactura = tbSFactura.Text.Trim
        If tbNFactura.Text.Trim.Length > 0 Then cNoFacturaInterna = tbNFactura.Text.Trim
        If tbNotaORemision.Text.Trim.Length > 0 Then cNoRemision = tbNotaORemision.Text.Trim
        If IsDate(dtpFechaPedido.Value) Then dFechaPedido = dtpFechaPedido.Value
        ' IsDate on the picker's Date value succeeds, so the MinDate comparison decides: a picker
        ' left at its minimum date is sent as DBNull.Value.
        If dtpFechaPedido.Value = dtpFechaPedido.MinDate Then dFechaPedido = DBNull.Value
        If IsDate(dtpFechaSurtido.Value) Then dFechaSurtido = dtpFechaSurtido.Value
        If dtpFechaSurtido.Value = dtpFechaSurtido.MinDate Then dFechaSurtido = DBNull.Value

        If dcImporte = 0.0 Then
            dFechaPedido = DBNull.Value
        End If
        ' For method "PUE" the TPAG argument is replaced by dcImporte_MN before it is sent.
        If MDP = "PUE" Then
            TPAG = dcImporte_MN
        End If
        ' With PZO at zero, PDT and APD are cleared to Nothing; they are ByVal, so only the values
        ' sent here change.
        If PZO = 0 Then
            PDT = Nothing
            APD = Nothing
        End If

        drCompra = oMantCompras.ModificarCompra(pBaseDeDatos, pServidor, iIdCompra, pALMCompra, iIdProveedor, cProveedor, bOperacionEncontrada,
                                                dFechaDeEmbarque, cSerieFactura, cNoFacturaInterna, cNoRemision,
                                                dFechaFactura, dFechaPedido, dFechaSurtido, dcImporte, dcImporte_MN,
                                                iMoneda, dcTC, dcImpuestos, cTexto, iIdEjercicio, iIdPeriodo,
                                                MDP, FDP, ANT, TPAG, PZO, PDT, APD, iNoPartidas, TipoP, pNombreDeUsuario, Now())
        If drCompra.HasRows Then
            drCompra.Read()
            ' A "NOK" reply shows a warning and returns False; an empty reply keeps True.
            If drCompra("Resultado") = "NOK" Then
                MsgBox("Ha ocurrido un error al registrar el producto en COMPRAS. Notifique a su administrador de sistemas.", MsgBoxStyle.Exclamation, "PRODUCTO DE COMPRA")
                ModificarCompra = False
            End If
        End If
        drCompra.Close()

    End Function

End Class

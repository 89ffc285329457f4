''' <summary>
''' Shared helpers for the purchase screens that move data from database readers and the global
''' DataSet pDGyCP into controls and ByRef outputs. Supplier, purchase-line and product data come
''' through the module-level maintenance objects. The tax grids and the currency combo read named
''' tables already loaded in pDGyCP, while the exchange-rate combo queries its own history object by
''' date. LLenarComboDeMonedas calls ObtenerMonedaPredeterminada first, so pMON through pVPM hold
''' the default currency before the combo lists the other currencies.
''' </summary>
Public Module mdlProcesosGenerales
    ''' <summary>
    ''' Returns the supplier's Nombre and fills RFC, RegFis and PersonaFoM from the first row only;
    ''' with no row it shows a warning, returns "" and leaves the ByRef arguments as the caller
    ''' passed them.
    ''' </summary>
    Public Function BuscarNombreDelProveedor(ByVal BDD As String, ByVal SRV As String, ByVal Proveedor As Integer, ByRef RFC As String, ByRef RegFis As Integer, ByRef PersonaFoM As String) As String
        Dim Resultado As String = ""
        Dim dr As OleDb.OleDbDataReader = Nothing

        dr = oMantProveedores.ConsultaDatosProveedores(BDD, SRV, Proveedor)
        If dr.HasRows Then
            dr.Read()
            Resultado = dr("Nombre").ToString.Trim
            RFC = dr("RFC").ToString.Trim
            ' Val reads leading digits and yields 0 for empty or non-numeric text, so "601" gives
            ' 601 and "" gives 0.
            RegFis = Val(dr("RegimenFiscal").ToString)
            PersonaFoM = dr("PersonaFisicaOMoral").ToString.Trim

        Else
            MsgBox("No se ha encontrado el registro del proveedor especificado.", MsgBoxStyle.Exclamation, "PROVEEDOR")
        End If
        ' Runs on both branches, so the reader is closed whether or not the supplier was found.
        dr.Close()

        Return Resultado

    End Function

    ''' <summary>
    ''' Rebuilds both tax grids from the "ImpRetSAT" and "ImpTraSAT" tables; a missing or empty
    ''' table leaves its grid with no rows but visible again at the end.
    ''' </summary>
    Public Sub LlenarGridsDeImpuestos(pDGyCP As DataSet, ByRef dgvImpuestosR As DataGridView, ByRef dgvImpuestosT As DataGridView)
        ' DataSource is cleared before Rows.Clear because a WinForms grid that is bound to a data
        ' source does not allow its rows to be cleared directly.
        dgvImpuestosR.DataSource = Nothing
        dgvImpuestosR.Rows.Clear()

        dgvImpuestosT.DataSource = Nothing
        dgvImpuestosT.Rows.Clear()

        ' Both grids stay hidden while rows are added, so they are not redrawn for each cell.
        dgvImpuestosR.Visible = False
        dgvImpuestosT.Visible = False

        If pDGyCP.Tables.Contains("ImpRetSAT") AndAlso pDGyCP.Tables("ImpRetSAT").Rows.Count > 0 Then
            For Each dr As DataRow In pDGyCP.Tables("ImpRetSAT").Rows
                Dim row(0 To 13 - 1) As String
                ' Each row starts as blank strings and is then filled cell by cell on the row just
                ' added (Rows.Count - 1); the selection box starts False and ValorCalculado starts
                ' at 0.
                dgvImpuestosR.Rows.Add(row)
                dgvImpuestosR(ir_ImpuestoSeleccionado, dgvImpuestosR.Rows.Count - 1).Value = False
                dgvImpuestosR(ir_Impuesto, dgvImpuestosR.Rows.Count - 1).Value = dr("Impuesto").ToString.Trim
                dgvImpuestosR(ir_Porcentaje, dgvImpuestosR.Rows.Count - 1).Value = dr("Porcentaje").ToString.Trim
                dgvImpuestosR(ir_ClaveImpuesto, dgvImpuestosR.Rows.Count - 1).Value = dr("Descripcion").ToString.Trim
                dgvImpuestosR(ir_RangoOFijo, dgvImpuestosR.Rows.Count - 1).Value = dr("RangoOFijo").ToString.Trim
                dgvImpuestosR(ir_ValorMinimo, dgvImpuestosR.Rows.Count - 1).Value = dr("ValorMinimo").ToString.Trim
                dgvImpuestosR(ir_ValorMaximo, dgvImpuestosR.Rows.Count - 1).Value = dr("ValorMaximo").ToString.Trim
                dgvImpuestosR(ir_Factor, dgvImpuestosR.Rows.Count - 1).Value = dr("Factor").ToString.Trim
                dgvImpuestosR(ir_LocalOFederal, dgvImpuestosR.Rows.Count - 1).Value = dr("LocalOFederal").ToString.Trim
                dgvImpuestosR(ir_ObjetoImp, dgvImpuestosR.Rows.Count - 1).Value = dr("ObjetoImp").ToString.Trim
                dgvImpuestosR(ir_RegimenAplica, dgvImpuestosR.Rows.Count - 1).Value = dr("RegimenQueAplica").ToString.Trim
                dgvImpuestosR(ir_ValorCalculado, dgvImpuestosR.Rows.Count - 1).Value = 0
            Next
        End If

        If pDGyCP.Tables.Contains("ImpTraSAT") AndAlso pDGyCP.Tables("ImpTraSAT").Rows.Count > 0 Then
            For Each dr As DataRow In pDGyCP.Tables("ImpTraSAT").Rows
                Dim row(0 To 13 - 1) As String
                dgvImpuestosT.Rows.Add(row)
                ' Column 0 is written with the retention constant, which has the same value as
                ' it_ImpuestoSeleccionado.
                dgvImpuestosT(ir_ImpuestoSeleccionado, dgvImpuestosT.Rows.Count - 1).Value = False
                dgvImpuestosT(it_Impuesto, dgvImpuestosT.Rows.Count - 1).Value = dr("Impuesto").ToString.Trim
                dgvImpuestosT(it_Porcentaje, dgvImpuestosT.Rows.Count - 1).Value = dr("Porcentaje").ToString.Trim
                dgvImpuestosT(it_ClaveImpuesto, dgvImpuestosT.Rows.Count - 1).Value = dr("Descripcion").ToString.Trim
                dgvImpuestosT(it_RangoOFijo, dgvImpuestosT.Rows.Count - 1).Value = dr("RangoOFijo").ToString.Trim
                dgvImpuestosT(it_ValorMinimo, dgvImpuestosT.Rows.Count - 1).Value = dr("ValorMinimo").ToString.Trim
                dgvImpuestosT(it_ValorMaximo, dgvImpuestosT.Rows.Count - 1).Value = dr("ValorMaximo").ToString.Trim
                dgvImpuestosT(it_Factor, dgvImpuestosT.Rows.Count - 1).Value = dr("Factor").ToString.Trim
                dgvImpuestosT(it_LocalOFederal, dgvImpuestosT.Rows.Count - 1).Value = dr("LocalOFederal").ToString.Trim
                dgvImpuestosT(it_ObjetoImp, dgvImpuestosT.Rows.Count - 1).Value = dr("ObjetoImp").ToString.Trim
                dgvImpuestosT(it_RegimenAplica, dgvImpuestosT.Rows.Count - 1).Value = dr("RegimenQueAplica").ToString.Trim
                dgvImpuestosT(it_ValorCalculado, dgvImpuestosT.Rows.Count - 1).Value = 0
            Next
        End If

        dgvImpuestosR.Visible = True
        dgvImpuestosT.Visible = True
    End Sub

    ''' <summary>
    ''' Lists only the non-default currencies (Predeterminado = 0), imported into a clone of
    ''' "TdeMSAT" so the shared table is not bound to the combo; the default currency goes to pMON
    ''' and the related fields instead.
    ''' </summary>
    Public Sub LLenarComboDeMonedas(ByRef cmbMoneda As ComboBox)
        ObtenerMonedaPredeterminada()
        Dim dt As DataTable = Nothing
        dt = pDGyCP.Tables("TdeMSAT").Clone()
        Dim dr As DataRow() = pDGyCP.Tables("TdeMSAT").Select("Predeterminado = 0")
        For Each newrow As DataRow In dr
            dt.ImportRow(newrow)
        Next
        ' With no non-default currency the combo keeps its current items; otherwise "USD" is
        ' preselected when it is among the Moneda values.
        If dt.Rows.Count > 0 Then
            cmbMoneda.DataSource = dt
            cmbMoneda.ValueMember = "Moneda"
            cmbMoneda.DisplayMember = "Moneda"
            cmbMoneda.SelectedValue = "USD"
        End If
    End Sub

    Public Sub ObtenerMonedaPredeterminada()
        Dim dr4 As DataRow() = Nothing, dt4 As DataTable = Nothing
        dt4 = pDGyCP.Tables("TdeMSAT").Clone()
        ' ElementAt(0) takes the first row Select returns when several are marked default; with
        ' none, the global fields keep their previous values.
        dr4 = pDGyCP.Tables("TdeMSAT").Select("Predeterminado=1")
        If dr4.Count > 0 Then
            pMON = dr4.ElementAt(0).Item("Moneda")
            pDES = dr4.ElementAt(0).Item("Descripcion")
            pDEC = dr4.ElementAt(0).Item("Decimales")
            pPVAR = dr4.ElementAt(0).Item("PorcentajeVariacion")
            pIVIG = dr4.ElementAt(0).Item("InicioVigencia")
            pFVIG = dr4.ElementAt(0).Item("FinVigencia")
            pVDC = dr4.ElementAt(0).Item("ValorDeCompra")
            pVDV = dr4.ElementAt(0).Item("ValorDeVenta")
            pVPM = dr4.ElementAt(0).Item("ValorPromedio")
        End If
    End Sub

    ''' <summary>
    ''' Appends one line for each exchange rate returned for FechaDeOperacion and does not clear the
    ''' combo first, so a caller that refills it must clear Items beforehand.
    ''' </summary>
    Public Sub LLenarComboMonedasYTDC(ByVal BDD As String, ByVal SVR As String, ByVal FechaDeOperacion As Date, ByRef cmbMoneda As ToolStripComboBox)

        Dim oMantHistMon As New clsALVIVIO.clsMantHistoricoMonedas
        Dim dr As OleDb.OleDbDataReader = Nothing
        Dim DsTDC As New DataSet
        Dim str As String = Nothing              'Cadena para el texto del combo

        dr = oMantHistMon.TipoDeCambioPorFecha(BDD, SVR, FechaDeOperacion)
        ' The table is only created when the reader has rows, which is why the loop below checks
        ' Contains first.
        If dr.HasRows Then
            DsTDC.Tables.Add("TDC")
            DsTDC.Tables("TDC").Load(dr)
        End If
        dr.Close()

        If DsTDC.Tables.Contains("TDC") AndAlso DsTDC.Tables("TDC").Rows.Count > 0 Then
            For Each dx As DataRow In DsTDC.Tables("TDC").Rows
                str = Nothing
                ' The first flag that is True picks the rate shown, checked in the order UsarVC,
                ' UsarVV, UsarVP, and a row with none set adds no item; a row with UsarVC True and
                ' ValorDeCompra 17.5 ends in "$17.50" after the currency and its date and time in
                ' parentheses.
                If dx("UsarVC") = True Then
                    str = dx("Moneda") & " (" & CStr(Format(CDate(dx("Fecha")), "yyyy-MM-dd")) & " " & Format(CDate(dx("Hora")), "HH:mm:ss") & ") " & Format(dx("ValorDeCompra"), "$###,###,###,##0.00")
                    cmbMoneda.Items.Add(str)
                ElseIf dx("UsarVV") = True Then
                    str = dx("Moneda") & " (" & CStr(Format(CDate(dx("Fecha")), "yyyy-MM-dd")) & " " & Format(CDate(dx("Hora")), "HH:mm:ss") & ") " & Format(dx("ValorDeVenta"), "$###,###,###,##0.00")
                    cmbMoneda.Items.Add(str)
                ElseIf dx("UsarVP") = True Then
                    str = dx("Moneda") & " (" & CStr(Format(CDate(dx("Fecha")), "yyyy-MM-dd")) & " " & Format(CDate(dx("Hora")), "HH:mm:ss") & ") " & Format(dx("ValorPromedio"), "$###,###,###,##0.00")
                    cmbMoneda.Items.Add(str)
                End If

            Next
        End If
    End Sub


    ''' <summary>
    ''' The number of lines a purchase holds, which the purchase screens page through.
    ''' </summary>
    Public Function ObtenerCantidadDeProductosDeLaCompra(ByVal BDD As String, ByVal SRV As String, ByVal IdCompraE As Integer) As Integer
        Dim Cantidad As Integer = 0
        ' Counts by reading every row of the purchase's product reader, so no rows gives 0; Using
        ' closes the reader even if reading throws.
        Using rsProductos As OleDb.OleDbDataReader = oMantCompras.ConsultaProductosPorCompra(BDD, SRV, IdCompraE)
            While rsProductos.Read()
                Cantidad += 1
            End While
        End Using
        Return Cantidad
    End Function

    ''' <summary>
    ''' The product's sale data (price in the currency and list of the operation, stock).
    ''' </summary>
    Public Function BuscarElProductoEspecificado(ByVal BDD As String, ByVal SVR As String, ByVal Producto As String,
                                                 ByVal Moneda As String, ByVal TipoCambio As Decimal, ByVal Almacen As Integer, ByVal Cliente As Integer, ByVal Fecha As Date) As DataSet
        ' Passes every argument through unchanged, so the returned DataSet and any error come from
        ' DSDatosProductoVenta.
        Return oMantProductos.DSDatosProductoVenta(BDD, SVR, Producto, Moneda, TipoCambio, Almacen, Cliente, Fecha)
    End Function

End Module

Public Module mdlProcesosGenerales

    Public Function BuscarElProductoEspecificado(ByVal BDD As String, ByVal SVR As String, ByVal Producto As String,
                                                 ByVal Moneda As String, ByVal TipoCambio As Decimal, ByVal Almacen As Integer, ByVal Cliente As Integer, ByVal Fecha As Date) As DataSet
        Dim DSx As DataSet
        DSx = New DataSet
        Return oMantProductos.DSDatosProductoVenta(BDD, SVR, Producto, Moneda, TipoCambio, Almacen, Cliente, Fecha)
    End Function

    ''' <summary>
    ''' Hides the grid and clears it so each call replaces its contents, then fills it from the
    ''' first source that returns rows: the product's own lists, then the base lists, then a single
    ''' zero row.
    ''' </summary>
    Public Sub LlenarListasDePrecios(ByVal dgvLdP As DataGridView, ByVal Producto As String,
                                     ByVal SoloOpcionesDePrecio As Integer, ByVal ListaDePrecios As Object, ByVal FechaDeOperacion As Date)
        Dim LdP As OleDb.OleDbDataReader
        Dim LdPB() As String
        dgvLdP.Visible = False
        dgvLdP.Rows.Clear()
        ' Uses the global gBaseDeDatos and gServidor rather than a parameter, trims the product
        ' code, and passes ListaDePrecios and the operation date through.
        LdP = oMantListasDePrecios.ConsultaListasDePreciosPorProducto(gBaseDeDatos, gServidor, Producto.Trim(), 1, ListaDePrecios, FechaDeOperacion)
        If LdP.HasRows = True Then
            Do While LdP.Read
                With dgvLdP
                    ' Each row has four text cells: the list, the percentage with two decimals,
                    ' the sign (blank when empty or only spaces) and the quantity with three
                    ' decimals. For example, a percentage of 0.5 becomes "0.50" and a quantity of
                    ' 2.5 becomes "2.500".
                    LdPB = New String() {LdP.Item("Lista"),
                                         Format(LdP.Item("Porcentaje"), "##0.00"),
                                         IIf(Len(LdP.Item("Signo").ToString().Trim) = 0, "", LdP.Item("Signo")),
                                         Format(LdP.Item("Cantidad de producto"), "##0.000")}
                    .Rows.Add(LdPB)
                End With
            Loop
            LdP.Close()
        Else
            ' Reached only when the product query returned no rows. The base lists are read with
            ' the same column names, so the rows are built the same way.
            LdP.Close()
            LdP = oMantPorcentajesBase.ConsultaListasDePreciosBase(gBaseDeDatos, gServidor, True)
            If LdP.HasRows = True Then
                Do While LdP.Read
                    With dgvLdP
                        LdPB = New String() {LdP.Item("Lista"),
                                             Format(LdP.Item("Porcentaje"), "##0.00"),
                                             IIf(Len(LdP.Item("Signo").ToString().Trim) = 0, "", LdP.Item("Signo")),
                                             Format(LdP.Item("Cantidad de producto"), "##0.000")}
                        .Rows.Add(LdPB)
                    End With
                Loop
                LdP.Close()
            Else
                With dgvLdP
                    ' When neither query returns rows, this zero row means the grid always shows
                    ' at least one entry.
                    LdPB = New String() {0, Format(0, "##0.00"), "", Format(0, "##0.000")}
                    .Rows.Add(LdPB)
                End With
            End If
        End If
        LdP.Close()
        dgvLdP.Visible = True
    End Sub

    Public Sub LLenarComboDeMonedas(ByRef cmbMoneda As ComboBox)
        Dim TabMonedaDestino As DataTable = Nothing
        Dim MonedasPredeterminadas() As DataRow
        Dim Contador As Integer

        ' Runs first so the default-currency globals are refreshed before the combo is filled.
        ObtenerMonedaPredeterminada()
        ' Clone copies only the table's structure, so ImportRow can copy the selected rows into a
        ' separate table for the combo to bind to.
        TabMonedaDestino = pDGyCP.Tables("TdeMSAT").Clone()
        ' Keeps only the non-default currencies.
        MonedasPredeterminadas = pDGyCP.Tables("TdeMSAT").Select("Predeterminado = 'False'")
        For Contador = 0 To MonedasPredeterminadas.Length - 1
            Dim MonedaPredeterminada As DataRow = MonedasPredeterminadas(Contador)
            TabMonedaDestino.ImportRow(MonedaPredeterminada)
        Next
        ' With no non-default currencies, the combo's current DataSource is left unchanged.
        If TabMonedaDestino.Rows.Count > 0 Then
            With cmbMoneda
                .DataSource = TabMonedaDestino
                .ValueMember = "Moneda"
                .DisplayMember = "Moneda"
                .SelectedValue = "USD"
            End With
        End If
    End Sub


    Public Sub ObtenerMonedaPredeterminada()
        Dim TabMoneda As DataTable = Nothing
        Dim MonedaPredeterminada() As DataRow

        TabMoneda = pDGyCP.Tables("TdeMSAT").Clone()
        ' If several rows are marked as default, only the first one is used.
        MonedaPredeterminada = pDGyCP.Tables("TdeMSAT").Select("Predeterminado=1")

        ' When no row is marked as default, pMON through pVPM keep whatever values they held
        ' before.
        If MonedaPredeterminada.Count > 0 Then
            pMON = MonedaPredeterminada.ElementAt(0).Item("Moneda")
            pDES = MonedaPredeterminada.ElementAt(0).Item("Descripcion")
            pDEC = MonedaPredeterminada.ElementAt(0).Item("Decimales")
            pPVAR = MonedaPredeterminada.ElementAt(0).Item("PorcentajeVariacion")
            pIVIG = MonedaPredeterminada.ElementAt(0).Item("InicioVigencia")
            pFVIG = MonedaPredeterminada.ElementAt(0).Item("FinVigencia")
            pVDC = MonedaPredeterminada.ElementAt(0).Item("ValorDeCompra")
            pVDV = MonedaPredeterminada.ElementAt(0).Item("ValorDeVenta")
            pVPM = MonedaPredeterminada.ElementAt(0).Item("ValorPromedio")
        End If
    End Sub

End Module

''' <summary>
''' The currency routines the order screens call, written from their callers (089's module holds
''' the same routines for its own screens).
''' </summary>
Module mdlProcesosGenerales
    ''' <summary>
    ''' Fills the currency picker with every currency of TdeMSAT except the default one, after
    ''' reading the default one into pMON.
    ''' </summary>
    Public Sub LLenarComboDeMonedas(ByRef cmbMoneda As ComboBox)
        ObtenerMonedaPredeterminada()
        Dim DtAMostrar As DataTable = pDGyCP.Tables("TdeMSAT").Clone()
        For Each moneda As DataRow In pDGyCP.Tables("TdeMSAT").Select("Predeterminado = 0")
            DtAMostrar.ImportRow(moneda)
        Next
        If DtAMostrar.Rows.Count > 0 Then
            cmbMoneda.DataSource = DtAMostrar
            cmbMoneda.ValueMember = "Moneda"
            cmbMoneda.DisplayMember = "Moneda"
            cmbMoneda.SelectedValue = "USD"
        End If
    End Sub
    ''' <summary>
    ''' Takes the currency flagged Predeterminado in TdeMSAT as pMON.
    ''' </summary>
    Public Sub ObtenerMonedaPredeterminada()
        Dim ResultadoDeBusqueda As DataRow() = pDGyCP.Tables("TdeMSAT").Select("Predeterminado=1")
        If ResultadoDeBusqueda.Count > 0 Then
            pMON = ResultadoDeBusqueda(0)("Moneda")
        End If
    End Sub
    ''' <summary>
    ''' Fills a toolbar list with the exchange rates valid on FechaDeOperacion, one text item per
    ''' currency, showing the value its flags choose (purchase, sale or average).
    ''' </summary>
    Public Sub LLenarComboMonedasYTDC(BDD As String, SVR As String, FechaDeOperacion As Date, ByRef cmbMoneda As ToolStripComboBox)
        Dim oMonedas As New clsALVIVIO.clsMantHistoricoMonedas
        Dim dsMonedas As New DataSet
        Dim olrMonedas As OleDb.OleDbDataReader = oMonedas.TipoDeCambioPorFecha(BDD, SVR, FechaDeOperacion)
        dsMonedas.Tables.Add("TDC")
        dsMonedas.Tables("TDC").Load(olrMonedas)
        cmbMoneda.Items.Clear()
        For Each registro As DataRow In dsMonedas.Tables("TDC").Rows
            Dim cValor As String = ""
            If registro("UsarVC") = True Then
                cValor = "ValorDeCompra"
            ElseIf registro("UsarVV") = True Then
                cValor = "ValorDeVenta"
            ElseIf registro("UsarVP") = True Then
                cValor = "ValorPromedio"
            End If
            If cValor <> "" Then
                cmbMoneda.Items.Add(registro("Moneda") & " (" & Format(CDate(registro("Fecha")), "yyyy-MM-dd") & " " &
                                    Format(CDate(registro("Hora")), "HH:mm:ss") & ") " &
                                    Format(registro(cValor), "$###,###,###,##0.00####"))
            End If
        Next
    End Sub
End Module

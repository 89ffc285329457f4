''' <summary>
''' The catalogue data set the control receives (DGyCP) and the default currency read from its
''' TdeMSAT table when the control starts.
''' </summary>
Module mdlDefinicionesGlobales
    Public pDGyCP As DataSet = Nothing
    Public pMON As String = Nothing

    Public Sub ObtenerMonedaPredeterminada()
        Dim MonedaPredeterminada() As DataRow = pDGyCP.Tables("TdeMSAT").Select("Predeterminado=1")
        If MonedaPredeterminada.Count > 0 Then pMON = MonedaPredeterminada(0).Item("Moneda")
    End Sub
End Module

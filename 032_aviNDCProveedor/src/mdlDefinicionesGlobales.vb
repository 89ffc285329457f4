''' <summary>
''' The session values and shared objects ucNDCProveedor and ucNotaDeCreditoP name: server and
''' database (set through ucNDCProveedor's SRV and BDD), the catalogue DataSet, the national
''' currency, and the supplier lookup and currency list they call.
''' </summary>
Module mdlDefinicionesGlobales
    Public gSRV As String = ""
    Public gBDD As String = ""
    Public pDGyCP As DataSet = Nothing
    ''' <summary>National currency: the TdeMSAT row marked Predeterminado.</summary>
    Public pMON As String = Nothing
    Public oProcGenerales As New clsProcGenerales.clsProcGenerales
    Public oMantNDCP As New clsGARLERA7N.clsMantNDCProveedor
    Public oMantProveedores As New clsAVI7N.clsMantProveedores

    ''' <summary>
    ''' Returns the supplier's name and fills RFC, RegFis and PersonaFoM from its record; with no
    ''' record it shows a message and returns "". RegFis is an Integer, as both callers hold it (0
    ''' for a supplier with no regime).
    ''' </summary>
    Public Function BuscarNombreDelProveedor(ByVal BDD As String, ByVal SRV As String, ByVal Proveedor As Integer, ByRef RFC As String, ByRef RegFis As Integer, ByRef PersonaFoM As String) As String
        Dim Resultado As String = ""
        Dim dr As OleDb.OleDbDataReader = oMantProveedores.ConsultaDatosProveedores(BDD, SRV, Proveedor)
        If dr.HasRows Then
            dr.Read()
            Resultado = dr("Nombre").ToString.Trim
            RFC = dr("RFC").ToString.Trim
            RegFis = Val(dr("RegimenFiscal").ToString)
            PersonaFoM = dr("PersonaFisicaOMoral").ToString.Trim
        Else
            MsgBox("No se ha encontrado el registro del proveedor especificado.", MsgBoxStyle.Exclamation, "PROVEEDOR")
        End If
        dr.Close()
        Return Resultado
    End Function

    ''' <summary>
    ''' Takes the national currency from TdeMSAT and lists the other currencies in cmbMoneda, USD
    ''' selected when present.
    ''' </summary>
    Public Sub LLenarComboDeMonedas(ByRef cmbMoneda As ComboBox)
        Dim Predeterminada As DataRow() = pDGyCP.Tables("TdeMSAT").Select("Predeterminado=1")
        If Predeterminada.Count > 0 Then pMON = Predeterminada(0)("Moneda")
        Dim dt As DataTable = pDGyCP.Tables("TdeMSAT").Clone()
        For Each Renglon As DataRow In pDGyCP.Tables("TdeMSAT").Select("Predeterminado = 'False'")
            dt.ImportRow(Renglon)
        Next
        If dt.Rows.Count > 0 Then
            cmbMoneda.DataSource = dt
            cmbMoneda.ValueMember = "Moneda"
            cmbMoneda.DisplayMember = "Moneda"
            cmbMoneda.SelectedValue = "USD"
        End If
    End Sub
End Module

''' <summary>
''' What frmDatosDelPago reads and this part did not declare: the shared general routines and the
''' vendor connection CC, built the same way as every vendor call in ucConfiguraAcceso (DCMP of
''' the hidden clsSyraLor value, then DFZ with its key).
''' </summary>
Module mdlDefinicionesGlobales
    Public oProcGenerales As New clsProcGenerales.clsProcGenerales

    Public ReadOnly Property CC As String
        Get
            Dim oEncDec As New clsProcGenerales.clsEncDec
            Dim oSyraLor As New clsProcGenerales.clsSyraLor
            Dim PSW As String = "G" & oSyraLor.GetBELTAVEL() & "S"
            Dim CnBELTAVEL As String = oEncDec.DCMP(oSyraLor.GetCCG3S())
            oEncDec.DFZ(CnBELTAVEL, PSW)
            Return CnBELTAVEL
        End Get
    End Property
End Module

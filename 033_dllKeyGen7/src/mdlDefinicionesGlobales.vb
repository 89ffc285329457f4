''' <summary>
''' Working fields of the key-file routines in mdlEncDec: the packet matrix t_fpc, its column and
''' packet lengths, the disk and product identifiers and their encoded forms. They are declared with
''' the same names and types as in the program's own global module (046 mdlAVI7N.vb), because
''' mdlEncDec uses them and this library cannot see that module.
''' </summary>
Module mdlDefinicionesGlobales
    Public Structure RegMatriz
        Dim rm_Descripcion As String
    End Structure

    Public Registro1 As RegMatriz 'REGISTRO PARA LA MATRIZ
    Public t_fpc(150, 150) As String

    Public NoIdFD
    Public NoIdFS
    Public NoIdFD_e
    Public NoIdFS_e

    Public c_pi As Integer
    Public pi_pkt As Integer
    Public ln_pkt As Integer '1 bien, 0 mal
    Public FRdS, CDdVS As Object
    Public FRdS_e
    Public CDdVS_e

    Public lSRV As Integer = 0
    Public lINS As Integer = 0
    Public lPTO As Integer = 0
    Public lBDD As Integer = 0
    Public lTDA As Integer = 0
    Public lFL As Integer = 0

    Public SRV_e As Object = Nothing
    Public INS_e As Object = Nothing
    Public PTO_e As Object = Nothing
    Public BDD_e As Object = Nothing
    Public TDA_e As Object = Nothing
    Public FL_e As Object = Nothing

    ''' <summary>
    ''' Length of a trial (TipoDeLicencia "D", in days) and of a paid licence ("P", in years) that
    ''' CPDEI adds to the start date. No value is given here: this build writes no key file.
    ''' </summary>
    Public DiasDePrueba As Integer
    Public AñosDeUso As Integer
End Module

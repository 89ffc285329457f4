Module mdlDefinicionesGlobales
  Public Const nIsPV As Double = 1234567890123
  ''' <summary>
  ''' Upper bound for both dimensions of t_fpc, so each index runs from 0 to 150.
  ''' </summary>
  Public Const lmET = 150
    Public Const T_ejeX = 50, T_ejeY = 50
  Public Structure RegMatriz
    Dim rm_Descripcion As String
  End Structure
  Public Registro1 As RegMatriz
  ''' <summary>
  ''' Declarations without an As clause are typed Object.
  ''' </summary>
  Public w1, x1, y1, z1
  Public SRV_e, INS_e, PTO_e, BDD_e, TDA_e, FL_e
    Public NoIdFD, NoIdFS, NoIdFD_e, NoIdFS_e
    Public cEaPD, cEaSD
  Public NDP
    Public uDI
  Public SRV, INS, PTO, BDD, TDA, FL
  Public lSRV As Integer, lINS As Integer, lPTO As Integer, lBDD As Integer, lTDA As Integer, lFL As Integer
  ''' <summary>
  ''' Server and database names passed to every save call in frmUsuarios; they stay empty until
  ''' assigned.
  ''' </summary>
  Public pServidor As String = ""
    Public pBaseDeDatos As String = ""
    Public t_fpc(lmET, lmET) As String
    Public c_pi As Integer, pi_pkt As Integer, pf_pkt As Integer, ln_pkt As Integer
    Public FRdS, CDdVS, FRdS_e, CDdVS_e
End Module

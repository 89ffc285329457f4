Module mdlDefinicionesGlobales
    'Programa
    Public Const CeroPesos = "$0.00"
    ''' <summary>
    ''' Sample trace: 1234.5 formats as "1,234.500000"; the trailing zeros are fixed, so six
    ''' decimals always show.
    ''' </summary>
    Public Const MascaraPorcentaje As String = "###,###,###,##0.000000"
    Public Const MascaraCantidad = "###,###,###,##0.000"
    Public Const MascaraCantidad0D = "###,###,###,##0"
    ''' <summary>
    ''' MascaraMoneda and MascaraMonedaCS hold the same pattern, so either gives "$1,234.50" for
    ''' 1234.5.
    ''' </summary>
    Public Const MascaraMoneda = "$###,###,###,##0.00"
    Public Const MascaraMonedaCS = "$###,###,###,##0.00"
    Public Const MascaraMonedaSS = "###,###,###,##0.00"
    ''' <summary>
    ''' The "##" after "0.00" makes the last two decimals optional: 1.5 shows as "1.50", and
    ''' 1.23456 rounds to "1.2346".
    ''' </summary>
    Public Const MascaraMonedaSS4D = "###,###,###,##0.00##"
    Public Const MascaraMonedaSS6D = "###,###,###,##0.00####"
    ''' <summary>
    ''' "HH" in MascaraHoraHMS is the 24-hour clock, so 3 p.m. shows as "15:00:00".
    ''' </summary>
    Public Const MascaraFechaAMD = "yyyy-MM-dd"
    Public Const MascaraFechaDMA = "dd-MM-yyyy"
    Public Const MascaraHoraHMS = "HH:mm:ss"
    ''' <summary>
    ''' Record-state codes are compared as plain integers, so each value must stay distinct from
    ''' the others.
    ''' </summary>
    Public Const EnEspera As Integer = 0
    Public Const BuscandoRegistro As Integer = 1
    Public Const AgregandoRegistro As Integer = 2
    Public Const ModificandoRegistro As Integer = 3
    Public Const BorrandoRegistro As Integer = 4
    Public Const ConsultandoRegistro As Integer = 5
    Public Const CancelandoRegistro As Integer = 9
    ''' <summary>
    ''' One-letter row codes are kept as strings, not characters.
    ''' </summary>
    Public Const dgv_VNDC_C = "C"
    Public Const dgv_VNDC_P = "P"
    Public Const dgv_VNDC_T = "T"


    ''' <summary>
    ''' These colour pairs are mutable fields rather than constants, so any form can change a
    ''' colour at run time and every later reader sees the new one.
    ''' </summary>
    Public VentaNDCCompletaBC As System.Drawing.Color = Color.OrangeRed                'Background Color
    Public VentaNDCCompletaFC As System.Drawing.Color = Color.Black               'Fore Color

    Public VentaNDCParcialBC As System.Drawing.Color = Color.LightSalmon
    Public VentaNDCParcialFC As System.Drawing.Color = Color.Black

    Public VentaNDCTemporalBC As System.Drawing.Color = Color.Green
    Public VentaNDCTemporalFC As System.Drawing.Color = Color.Yellow


    ' Empresa    
    Public oMantClientes As New clsAVI7N.clsMantClientes
    ''' <summary>
    ''' One instance of each helper is created when the module is first used and shared by the
    ''' whole application; EnviarNDCAlServidor replaces oLPDFXML on every call.
    ''' </summary>
    Public oMantCajas As New clsAVI7N.clsMantCajas
    Public oMantOpCaja As New clsAVI7N.clsMantOpCaja
    Public oProcGrales As New clsProcGenerales.clsProcGenerales
    Public oMantNDCC As New clsGARLERA7N.clsMantNDCCliente
    Public oLPDFXML As New clsLevantaPDFXML.clsLevantaNDCPDFyXML

    ''' <summary>
    ''' Zero-based column positions run from 0 to 11, and gp_Columnas is their count (12), so
    ''' adding a column means renumbering and raising the count.
    ''' </summary>
    Public Const gp_IdVentaE = 0
    Public Const gp_IdAbonoE = 1
    Public Const gp_FechaDeCobro = 2
    Public Const gp_TotalACobrar = 3
    Public Const gp_TotalACobrarMN = 4
    Public Const gp_Monto = 5
    Public Const gp_MontoMN = 6
    Public Const gp_FechaPago = 7
    Public Const gp_Pagado = 8
    Public Const gp_PagadoMN = 9
    Public Const gp_Cambio = 10
    Public Const gp_CambioMN = 11
    Public Const gp_Columnas = 12


End Module

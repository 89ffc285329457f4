Option Explicit On
Option Strict On
Module mdlDefinicionesGlobales
    '-------------------- Estados de Modificación
    ' Estados en los que puede estar un rubro o TextBox respecto a las siguientes acciones: ---------------------
    'BuscandoRegistro: Se tipearon caracteres en alguna TextBox para modificar datos.--------------------------
    'AgregandoRegistro: Se modifico texto en alguna TextBox para Archivar en la tabla o vista seleccionada.-----
    '---------------------------------------------------------------------------------------------------------
    ' Mascaras y definiciones que sirven de datos para mascarar, crear buscadores etc.
    Public Const CeroPesos As String = "$0.00"
    ''' <summary>
    ''' The comma and period take the group and decimal separators of the current culture, so output
    ''' changes with regional settings. For example, 1234.5 becomes "1,234.500" under en-US.
    ''' </summary>
    Public Const MascaraCantidad As String = "###,###,###,##0.000"
    ''' <summary>
    ''' The dollar sign is literal text. Under en-US, 1234.5 becomes "$1,234.50" and zero becomes
    ''' "$0.00", matching CeroPesos.
    ''' </summary>
    Public Const MascaraMonedaCS As String = "$###,###,###,##0.00"
    Public Const MascaraMonedaSS As String = "###,###,###,##0.00"
    ''' <summary>
    ''' MM is the month and mm is minutes, so the case must not change.
    ''' </summary>
    Public Const MascaraFechaAMD As String = "yyyy-MM-dd"
    Public Const MascaraHoraHMS As String = "HH:mm:ss"
    Public Const MascaraPuntos As String = "###,###,###,##0.00"
    Public Const MascaraEnteros As String = "###,###,###,##0"

    ''' <summary>
    ''' Zero is the default of an Integer, so a state variable that was never assigned reads as
    ''' EnEspera. Keep the codes distinct.
    ''' </summary>
    Public Const EnEspera As Integer = 0        ' Cuando el cursor entra en la zona gris del control sin hacer cambios: Inicializa la Tabla y buffer de datos
    Public Const BuscandoRegistro As Integer = 1      ' Se tipearon caracteres para modificar datos
    Public Const AgregandoRegistro As Integer = 2      ' Se modifico texto para cancelar o Archivar en la tabla o vista
    Public Const ModificandoRegistro As Integer = 3       ' Se adiciono o modifico un rubro (registro) desde una tabla o vista
    Public Const BorrandoRegistro As Integer = 4       ' Se borra un registro de la tabla seleccionada

End Module

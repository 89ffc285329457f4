' Holds program-wide constants and shared variables in a module, so every member can be reached
' without qualification. The masks are .NET custom format strings for integers, quantities,
' currency and times. The connector fields hold a square string table and package counters, and
' the licence fields keep server, instance, port, database, store and file values with matching
' length counters. The Object fields start as Nothing and are untyped, so reading one before it is
' assigned yields Nothing.
Imports OADB = System.Data.OleDb

Public Module mdlDefinicionesGlobales
    '••••••••••••••••••••••••••••••••••••••••••••••••••••••••••••••
    ' Constantes globales. 
    '••••••••••••••••••••••••••••••••••••••••••••••••••••••••••••••
    Public PrimaryCoordinateX, PrimaryCoordinateY
    ''' <summary>
    ''' VB array bounds are upper bounds, so ProcessTable has 151 rows and 151 columns, indexed 0 to
    ''' 150.
    ''' </summary>
    Public Const MaxMatrixSize As Integer = 150
    Public Const CeroPesos As String = "$0.00"
    ''' <summary>
    ''' In these masks # prints a digit only when significant and 0 always prints one, so 0 gives
    ''' "0" and 1234567 gives "1,234,567".
    ''' </summary>
    Public Const MascaraEnteros As String = "###,###,###,##0"
    Public Const MascaraCantidad As String = "###,###,###,##0.000"
    Public Const MascaraMonedaCS As String = "$###,###,###,##0.00"
    Public Const MascaraMonedaSS As String = "###,###,###,##0.00"
    ''' <summary>
    ''' Two required decimals plus optional places show 1.5 as "1.50" and round 1.23456 to "1.2346".
    ''' </summary>
    Public Const MascaraMonedaSS4D As String = "###,###,###,##0.00##"
    Public Const MascaraMonedaSS6D As String = "###,###,###,##0.00####"
    ''' <summary>
    ''' With only optional decimals, 2.5 gives "2.5" and 2 gives "2".
    ''' </summary>
    Public Const MascaraCantidad3DF As String = "###,###,###,##0.###"
    Public Const MascaraFechaAMD As String = "yyyy-MM-dd"
    ''' <summary>
    ''' Uppercase HH is the 24-hour hour and lowercase mm is minutes, so 1:05 p.m. prints as
    ''' "13:05:00".
    ''' </summary>
    Public Const MascaraHoraHMS As String = "HH:mm:ss"

    '••••••••••••••••••••••••••••••••••••••••••••••••••••••••••••••
    ' Registro global para el programa. 
    '••••••••••••••••••••••••••••••••••••••••••••••••••••••••••••••
    ' Fecha y Hora de las aplicaciones generales. 
    Public FirstReadSetting As Object
    Public ColumnDataValueSetting As Object

    ' Definiciones generales para los conectores.  
    Public ProcessTable(MaxMatrixSize, MaxMatrixSize) As String
    ''' <summary>
    ''' The trailing As Object types every name in the comma list.
    ''' </summary>
    Public UnassignedFdId, UnassignedFsId As Object
    Public UnassignedFdIdExtended, UnassignedFsIdExtended As Object
    Public FirstReadSettingExtended, ColumnDataValueSettingExtended As Object
    Public CurrentPackageIndex As Integer
    Public PackageIndex As Integer
    Public PackageLength As Integer

    ' Definiciones generales para las licencias. 
    Public ServerExtended As Object = Nothing
    Public InstanceExtended As Object = Nothing
    Public PortExtended As Object = Nothing
    Public DatabaseExtended As Object = Nothing
    Public StoreExtended As Object = Nothing
    Public FileExtended As Object = Nothing

    ' Datos generales del Administrador de Licencias. 
    Public NoDataPlaceholder As Object = Nothing
    Public Server As Object = Nothing
    Public Instance As Object = Nothing
    Public Port As Object = Nothing
    Public Database As Object = Nothing
    ''' <summary>
    ''' The length counters start at 0, and nothing here keeps them in step with Server, Instance
    ''' and the other values.
    ''' </summary>
    Public ServerLength As Integer = 0
    Public InstanceLength As Integer = 0
    Public PortLength As Integer = 0
    Public DatabaseLength As Integer = 0
    Public StoreLength As Integer = 0
    Public FileLength As Integer = 0

    '••••••••••••••••••••••••••••••••••••••••••••••••••••••••••••••
    ' Definiciones para los estados financieros. 
    '••••••••••••••••••••••••••••••••••••••••••••••••••••••••••••••
    Public Registro1 As RegMatriz
End Module

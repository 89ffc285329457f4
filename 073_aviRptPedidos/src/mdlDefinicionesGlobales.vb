Module mdlDefinicionesGlobales

    ''' <summary>
    ''' Typed as Object and Nothing until assigned, so users must cast it and test for Nothing
    ''' first.
    ''' </summary>
    Public gSVR As Object = Nothing
    Public gBDD As Object = Nothing
    Public gIDP As Integer = 0

    Public SrvSMTP As String = Nothing
    Public UsrSMTP As String = Nothing
    Public PwdSMTP As String = Nothing
    ''' <summary>
    ''' Held as text, so any numeric use needs a conversion that may fail on empty input.
    ''' </summary>
    Public PtoSMTP As String = Nothing

    Public RRPT As Object = Nothing
    Public ORPT As Long = 0
    Public NCTE As Integer = 0

    Public pRAU As String = ""      '// Ruta Aplicación de Usuario.
    Public pRAF_PDF As String = ""  '// Ruta Archivo PDF
    Public pRAF_XML As String = ""  '// Ruta Archivo XML
    Public pRAF_LOG As String = ""  '// Ruta Log de XML

    ''' <summary>
    ''' Stays Nothing, not an empty array, until loaded, so test it before reading Length.
    ''' </summary>
    Public pBinarioKey() As Byte = Nothing
    Public pBinarioCer() As Byte = Nothing
    Public pNombreKey As String = Nothing
    Public pNombreCer As String = Nothing

End Module

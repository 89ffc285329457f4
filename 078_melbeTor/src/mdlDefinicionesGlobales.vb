Module mdlDefinicionesGlobales

    Public gSVR As Object = Nothing           '# SERVIDOR AL DQUE SE ACCEDE.
    Public gBDD As Object = Nothing           '# NOMBRE DE LA BASE.
    Public gIDC As Integer = Nothing           '# CONSECUATIVO POR INSTANCIA
    ''' <summary>
    ''' These four start as Nothing. They must be assigned before ValidaParametrosSMTP runs, because
    ''' it calls Trim on each.
    ''' </summary>
    Public SrvSMTP As String = Nothing           '# Servidor SMTP
    Public UsrSMTP As String = Nothing           '# Usuario SMTP
    Public PwdSMTP As String = Nothing           '# Password SMTP
    Public PtoSMTP As String = Nothing           '# Puerto SMTP
    '========================================================
    Public RRPT As Object = Nothing           '# REPOSITORIO DE PROCEDOMIENTOS PARA REPORTES
    ''' <summary>
    ''' Assigning Nothing leaves 0, which names the file "Cotizacion_00000000000000.pdf". Format
    ''' pads to 14 digits but never truncates longer keys.
    ''' </summary>
    Public ORPT As Long = Nothing           '# LLAVE DEL PROCEDIMIENTO DEL REPORTE
    '========================================================
    ' Valor del tipo de cambio
    Public NCTE As Integer = Nothing           '# TIPO DE CAMBIO DEL DIA.

    '------ Rutas para facturas
    Public pRAU As String = ""                '# RUTA ABSOLUTA DEL USUARIO
    ''' <summary>
    ''' This must name the folder that already holds the Cotizacion PDF files to be attached.
    ''' </summary>
    Public pRAF_PDF As String = ""           '# RUTA DE ARCHIVOS PDF 
    Public pRAF_XML As String = ""           '# RUTA DE ARCHIVOS XML
    Public pRAF_LOG As String = ""            '# RUTA DE ARCHVIOS DE ENVIO DE CORREO
    Public pBinarioKey() As Byte = Nothing
    Public pBinarioCer() As Byte = Nothing
    Public pNombreKey As String = Nothing
    Public pNombreCer As String = Nothing

End Module

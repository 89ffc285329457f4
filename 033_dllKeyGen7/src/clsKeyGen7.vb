''' <summary>
''' Writes the licence key file avicnfg.cfg for a product number (036 ucConfiguraAcceso calls it
''' for a trial key). THIS BUILD MAKES NO KEY: KeyGen7 writes no file and reports why through
''' MensajeError. The licence check stays in force; a key only comes from the vendor.
''' </summary>
Public Class clsKeyGen7
    Public Property NumeroDeProducto As String = ""
    Public Property NumeroDeDiscoDuro As String = ""
    Public Property TipoDeLicencia As String = ""
    Public Property FechaDeInicio As String = ""
    Public Property Cliente As String = ""
    Public Property Servidor As String = ""
    Public Property Instancia As String = ""
    Public Property Puerto As String = ""
    Public Property BaseDeDatos As String = ""
    Public Property RutaAplicacion As String = ""
    Public Property MensajeError As String = ""

    ''' <summary>
    ''' Makes no key file: it only sets MensajeError with the reason.
    ''' </summary>
    Public Sub KeyGen7()
        MensajeError = "No se generó el archivo llave del producto " & NumeroDeProducto.Trim & ": " &
                       "esta versión no genera llaves; la licencia la otorga el proveedor."
    End Sub
End Class

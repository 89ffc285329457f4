Imports System 
Imports System.Data 
Imports System.Data.SqlClient 
Imports System.Xml 
Imports System.IO 
Imports clsProcGenerales
Imports clsImporteALetra

''' <summary>
''' Groups the invoicing helpers, which share one reporting convention: each returns or leaves a
''' success flag and, on failure, fills the ByRef CodError and MsgError (and, where it is ByRef,
''' CodErr) so the caller can show why issuing stopped.
''' </summary>
Module mdlProcesosGenerales


    ''' <summary>
    ''' Deletes the key, the certificate and the per-folio working files from the utilities folder
    ''' RAU. No error is ever raised to the caller, so it can run after either a successful or an
    ''' aborted invoice.
    ''' </summary>
    Public Sub BorrarArchivosGenerados(ByVal RAU As String, ByVal NombreKey As String, ByVal NombreCer As String, ByVal Folio As Integer, ByVal Serie As String)

        ' Each delete has its own Try so that one failure, such as a locked file or a bad path,
        ' does not keep the remaining files from being removed; File.Delete itself does not throw
        ' when the file is simply absent.
        Try
            System.IO.File.Delete(System.IO.Path.Combine(RAU.Trim, NombreKey.Trim))
        Catch ex2 As System.Exception

        End Try

        Try
            System.IO.File.Delete(System.IO.Path.Combine(RAU.Trim, NombreCer.Trim))
        Catch ex2 As System.Exception

        End Try

        Try
            ' The folio is concatenated as an integer, so Folio 125 gives "factura125.txt", and
            ' the lines below give "sello125.txt", "CodigoQR125.jpg", "CadenaOriginal125.bat" and
            ' "GenSello125.bat".
            System.IO.File.Delete(System.IO.Path.Combine(RAU.Trim, "factura" & Folio & ".txt"))
        Catch ex2 As System.Exception

        End Try

        Try
            System.IO.File.Delete(System.IO.Path.Combine(RAU.Trim, "sello" & Folio & ".txt"))
        Catch ex2 As System.Exception

        End Try

        Try
            System.IO.File.Delete(System.IO.Path.Combine(RAU.Trim, "CodigoQR" & Folio & ".jpg"))
        Catch ex2 As System.Exception

        End Try

        Try
            System.IO.File.Delete(System.IO.Path.Combine(RAU.Trim, "CadenaOriginal" & Folio & ".bat"))
        Catch ex2 As System.Exception

        End Try

        Try
            System.IO.File.Delete(System.IO.Path.Combine(RAU.Trim, "GenSello" & Folio & ".bat"))
        Catch ex2 As System.Exception

        End Try

        Try
            ' The series is trimmed and placed before the folio, so Serie "A " with Folio 125
            ' gives "RCancelacion" & "A" & "125" = "RCancelacionA125.xml".
            System.IO.File.Delete(System.IO.Path.Combine(RAU, "RCancelacion" & Serie.Trim & Folio & ".xml"))
        Catch ex2 As System.Exception

        End Try

    End Sub

    ''' <summary>
    ''' Ensures the utilities, PDF, XML and log folders exist, creating any that are missing, and
    ''' returns False at the first one that cannot be created.
    ''' </summary>
    Public Function CrearCarpetasDeFacturacion(
ByVal RAU As String,
ByVal RAF_PDF As String,
ByVal RAF_XML As String,
ByVal RAF_LOG As String,
ByRef CodError As String,
ByRef MsgError As String,
ByVal CodErr As String) As Boolean
        ' Stays True until a folder fails; every later block checks it, so after the first failure
        ' no further folder is attempted and the reported message names that first folder.
        Dim ErrBandera As Boolean = True

        Try
            ' The string comparison is true for any non-blank path, so a blank setting is silently
            ' skipped rather than treated as an error; a Nothing path throws inside the Try and is
            ' reported as a creation failure.
            If RAU.ToString().Trim() > "" Then
                ' The paths are expected to end with a separator, and the last character is cut
                ' off before checking and creating the folder. For example, "C:\Fact\Util\" has
                ' trimmed length 13, so Mid(…, 1, 12) gives "C:\Fact\Util".
                If Not System.IO.Directory.Exists(Mid(RAU, 1, Len(RAU.Trim()) - 1)) Then
                    System.IO.Directory.CreateDirectory(Mid(RAU, 1, Len(RAU.Trim()) - 1))
                End If
            End If
        Catch ErrGrabaArchivo As Exception
            ' All four folders share the code "ERR.CRT.FLD"; only the message text tells which
            ' folder failed.
            CodError = "ERR.CRT.FLD"
            MsgError = "Error al crear carpeta RAU. " & ErrGrabaArchivo.Message
            CodErr = 1
            ErrBandera = False
        End Try

        ' Reached only if the utilities folder succeeded, which keeps the order RAU, PDF, XML,
        ' LOG.
        If ErrBandera Then
            Try
                If RAF_PDF.ToString().Trim() > "" Then
                    If Not System.IO.Directory.Exists(Mid(RAF_PDF, 1, Len(RAF_PDF.Trim()) - 1)) Then
                        System.IO.Directory.CreateDirectory(Mid(RAF_PDF, 1, Len(RAF_PDF.Trim()) - 1))
                    End If
                End If
            Catch ErrGrabaArchivo As Exception
                CodError = "ERR.CRT.FLD"
                MsgError = "Error al crear carpeta RAF_PDF. " & ErrGrabaArchivo.Message
                CodErr = 2
                ErrBandera = False
            End Try
        End If

        If ErrBandera Then
            Try
                If RAF_XML.ToString().Trim() > "" Then
                    If Not System.IO.Directory.Exists(Mid(RAF_XML, 1, Len(RAF_XML.Trim()) - 1)) Then
                        System.IO.Directory.CreateDirectory(Mid(RAF_XML, 1, Len(RAF_XML.Trim()) - 1))
                    End If
                End If
            Catch ErrGrabaArchivo As Exception
                CodError = "ERR.CRT.FLD"
                MsgError = "Error al crear carpeta RAF_XML. " & ErrGrabaArchivo.Message
                CodErr = 3
                ErrBandera = False
            End Try
        End If


        If ErrBandera Then
            Try
                If RAF_LOG.ToString().Trim() > "" Then
                    If Not System.IO.Directory.Exists(Mid(RAF_LOG, 1, Len(RAF_LOG.Trim()) - 1)) Then
                        System.IO.Directory.CreateDirectory(Mid(RAF_LOG, 1, Len(RAF_LOG.Trim()) - 1))
                    End If
                End If
            Catch ErrGrabaArchivo As Exception
                CodError = "ERR.CRT.FLD"
                MsgError = "Error al crear carpeta RAF_LOG. " & ErrGrabaArchivo.Message
                CodErr = 4
                ErrBandera = False
            End Try
        End If
        ' True only when every non-blank folder already existed or was created.
        Return ErrBandera

    End Function


    ''' <summary>
    ''' Confirms that the two CFDI 4.0 original-string stylesheets are present in the utilities
    ''' folder before any invoice is built.
    ''' </summary>
    Public Function ValidaArchivosCadenaOriginal(ByVal RAU As String, ByRef CodError As String, ByRef MsgError As String, ByRef CodErr As Integer) As Boolean

        Dim ErrBandera As Boolean = True
        ' Path.Combine inserts a separator only when RAU lacks one, so this works whether or not
        ' the configured path ends with a backslash.
        If Not System.IO.File.Exists(System.IO.Path.Combine(RAU, "cadenaoriginal_4_0.xslt")) Then
            CodError = "CO40.XSLT"
            MsgError = "No existe el archivo cadena original xslt correspondiente. PROCESO CANCELADO"
            CodErr = 1
            Return False
        End If

        ' ErrBandera is never changed, so this check always runs when the first file exists; a
        ' missing alternate file returns False with CodErr 2.
        If ErrBandera Then
            If Not System.IO.File.Exists(System.IO.Path.Combine(RAU, "cadenaoriginalG3S_4_0.xslt")) Then
                CodError = "CO40.XSLT"
                MsgError = "No existe el archivo alterno cadena original xslt correspondiente. PROCESO CANCELADO"
                CodErr = 2
                Return False
            End If
        End If

        ' Reached only when both stylesheets exist, so the result here is always True.
        Return ErrBandera

    End Function

    ''' <summary>
    ''' Checks that the issuer's warehouse configuration holds every field needed to sign and store
    ''' an invoice, and reports only the first missing one.
    ''' </summary>
    Public Function ValidaInformacionDeAlmacen(ByVal dsInformacion As System.Data.DataSet,
    ByRef CodError As String,
    ByRef MsgError As String,
    ByRef CodErr As Integer) As Boolean

        Dim existeInformacion As Boolean = True

        ' Only row 0 of the "Almacen" table is read. The table must exist in the DataSet, and
        ' every named column must exist in it, or the lookup throws to the caller, since there is
        ' no Try here.
        If dsInformacion.Tables("Almacen").Rows.Count > 0 Then
            ' A field counts as missing only when it is DBNull; an empty string passes. Because Or
            ' does not short-circuit, both tests always run.
            If IsDBNull(dsInformacion.Tables("Almacen").Rows(0)("Nombre")) Or IsNothing(dsInformacion.Tables("Almacen").Rows(0)("Nombre")) Then
                CodError = "ERR.ALM.NOM"
                MsgError = "No se tiene registrado el NOMBRE del Emisor. Ingrese la informacion correspondiente en la configuracion de Almacen, pestaña CONFIGURACION."
                existeInformacion = False
                CodErr = 1
            End If

            If existeInformacion Then
                If IsDBNull(dsInformacion.Tables("Almacen").Rows(0)("RFC")) Or IsNothing(dsInformacion.Tables("Almacen").Rows(0)("RFC")) Then
                    CodError = "ERR.ALM.RFC"
                    MsgError = "No se tiene registrado el RFC del Emisor. Ingrese la informacion correspondiente en la configuracion de Almacen, pestaña CONFIGURACION."
                    existeInformacion = False
                    CodErr = 2
                End If
            End If

            If existeInformacion Then
                ' Each later check runs only while existeInformacion is still True, so CodErr
                ' follows the order of the checks. For example, if Nombre and RFC are set but
                ' ClaveRegimenFiscal is DBNull, the result is CodError "ERR.ALM.CRF" and CodErr 3,
                ' and nothing after it is examined.
                If IsDBNull(dsInformacion.Tables("Almacen").Rows(0)("ClaveRegimenFiscal")) Or IsNothing(dsInformacion.Tables("Almacen").Rows(0)("ClaveRegimenFiscal")) Then
                    CodError = "ERR.ALM.CRF"
                    MsgError = "No se tiene registrado la CLAVE DE REGIMEN FISCAL del Emisor. Ingrese la informacion correspondiente en la configuracion de Almacen, pestaña SAT."
                    existeInformacion = False
                    CodErr = 3
                End If
            End If

            If existeInformacion Then
                ' This check and the three path checks after it reuse "ERR.ALM.CRF", so only
                ' CodErr (4 to 7) tells them apart.
                If IsDBNull(dsInformacion.Tables("Almacen").Rows(0)("Ruta de utilerias")) Or IsNothing(dsInformacion.Tables("Almacen").Rows(0)("Ruta de utilerias")) Then
                    CodError = "ERR.ALM.CRF"
                    MsgError = "No se tiene registrado la ruta de utilerias para la generacion de facturas. Ingrese la informacion correspondiente en la configuracion de Almacen, pestaña SAT."
                    existeInformacion = False
                    CodErr = 4
                End If
            End If

            If existeInformacion Then
                If IsDBNull(dsInformacion.Tables("Almacen").Rows(0)("Ruta archivo de facturas PDF")) Or IsNothing(dsInformacion.Tables("Almacen").Rows(0)("Ruta archivo de facturas PDF")) Then
                    CodError = "ERR.ALM.CRF"
                    MsgError = "No se tiene registrada la ruta para almacenar las facturas PDF. Ingrese la informacion correspondiente en la configuracion de Almacen, pestaña SAT."
                    existeInformacion = False
                    CodErr = 5
                End If
            End If

            If existeInformacion Then
                If IsDBNull(dsInformacion.Tables("Almacen").Rows(0)("Ruta archivo de facturas XML")) Or IsNothing(dsInformacion.Tables("Almacen").Rows(0)("Ruta archivo de facturas XML")) Then
                    CodError = "ERR.ALM.CRF"
                    MsgError = "No se tiene registrada la ruta para almacenar las facturas XML. Ingrese la informacion correspondiente en la configuracion de Almacen, pestaña SAT."
                    existeInformacion = False
                    CodErr = 6
                End If
            End If

            If existeInformacion Then
                If IsDBNull(dsInformacion.Tables("Almacen").Rows(0)("Ruta archivos log")) Or IsNothing(dsInformacion.Tables("Almacen").Rows(0)("Ruta archivos log")) Then
                    CodError = "ERR.ALM.CRF"
                    MsgError = "No se tiene registrada la ruta para almacenar los archivos de anotaciones LOG. Ingrese la informacion correspondiente en la configuracion de Almacen, pestaña SAT."
                    existeInformacion = False
                    CodErr = 7
                End If
            End If

            If existeInformacion Then
                ' ArchivoKey, ArchivoCer, NombreKey, noCertificado and NombreCer all report
                ' "ERR.ALM.KEY" and are told apart by CodErr 8 to 12.
                If IsDBNull(dsInformacion.Tables("Almacen").Rows(0)("ArchivoKey")) Or IsNothing(dsInformacion.Tables("Almacen").Rows(0)("ArchivoKey")) Then
                    CodError = "ERR.ALM.KEY"
                    MsgError = "No se tiene registrado el archivo para firmar CFDI. Ingrese la informacion correspondiente en la configuracion de Almacen, pestaña SAT."
                    existeInformacion = False
                    CodErr = 8
                End If
            End If

            If existeInformacion Then
                If IsDBNull(dsInformacion.Tables("Almacen").Rows(0)("ArchivoCer")) Or IsNothing(dsInformacion.Tables("Almacen").Rows(0)("ArchivoCer")) Then
                    CodError = "ERR.ALM.KEY"
                    MsgError = "No se tiene registrado el archivo de certificado para emitir CFDI. Ingrese la informacion correspondiente en la configuracion de Almacen, pestaña SAT."
                    existeInformacion = False
                    CodErr = 9
                End If
            End If

            If existeInformacion Then
                If IsDBNull(dsInformacion.Tables("Almacen").Rows(0)("NombreKey")) Or IsNothing(dsInformacion.Tables("Almacen").Rows(0)("NombreKey")) Then
                    CodError = "ERR.ALM.KEY"
                    MsgError = "No se tiene registrado el nombre del archivo key para emitir CFDI. Ingrese la informacion correspondiente en la configuracion de Almacen, pestaña SAT."
                    existeInformacion = False
                    CodErr = 10
                End If
            End If

            If existeInformacion Then
                If IsDBNull(dsInformacion.Tables("Almacen").Rows(0)("noCertificado")) Or IsNothing(dsInformacion.Tables("Almacen").Rows(0)("noCertificado")) Then
                    CodError = "ERR.ALM.KEY"
                    MsgError = "No se tiene registrado el nombre del certificado para emitir CFDI. Ingrese la informacion correspondiente en la configuracion de Almacen, pestaña SAT."
                    existeInformacion = False
                    CodErr = 11
                End If
            End If

            If existeInformacion Then
                If IsDBNull(dsInformacion.Tables("Almacen").Rows(0)("NombreCer")) Or IsNothing(dsInformacion.Tables("Almacen").Rows(0)("NombreCer")) Then
                    CodError = "ERR.ALM.KEY"
                    MsgError = "No se tiene registrado el nombre del archivo Cer para emitir CFDI. Ingrese la informacion correspondiente en la configuracion de Almacen, pestaña SAT."
                    existeInformacion = False
                    CodErr = 12
                End If
            End If
        Else
            ' An empty table gets its own code, 13, distinct from every missing-field case.
            CodError = "ERR.ALMACEN"
            MsgError = "No se ha podido obtener la informacion del Almacen=. Notifique a su administrador de sistema."
            existeInformacion = False
            CodErr = 13
        End If


        Return existeInformacion
    End Function

    ''' <summary>
    ''' Checks that the sale's customer row holds the name, RFC, postal code, country and tax-regime
    ''' key, and stops at the first field that is missing.
    ''' </summary>
    Public Function ValidaInformacionDeCliente(ByVal dsInformacion As System.Data.DataSet,
ByRef CodError As String,
ByRef MsgError As String,
ByRef CodErr As Integer) As Boolean
        Dim existeInformacion As Boolean = True

        ' As with the warehouse check, only row 0 of "Cliente" is used, and a missing table or
        ' column throws to the caller. A field fails only when it is DBNull, so blank text is
        ' accepted.
        If dsInformacion.Tables("Cliente").Rows.Count > 0 Then
            ' The checks run in a fixed order that sets CodErr 1 to 5. For example, a customer
            ' with a name but a DBNull RFC returns "ERR.CLI.RFC" with CodErr 2, and the postal
            ' code is not examined.
            If IsDBNull(dsInformacion.Tables("Cliente").Rows(0)("Nombre")) Or IsNothing(dsInformacion.Tables("Cliente").Rows(0)("Nombre")) Then
                CodError = "ERR.CLI.NOM"
                MsgError = "El Cliente registrado en la venta no cuenta con un nombre. Verifique la informacion en el catálogo de clientes."
                CodErr = 1
                existeInformacion = False
            End If
            If existeInformacion Then
                If IsDBNull(dsInformacion.Tables("Cliente").Rows(0)("RFC")) Or IsNothing(dsInformacion.Tables("Cliente").Rows(0)("RFC")) Then
                    CodError = "ERR.CLI.RFC"
                    MsgError = "El Cliente registrado en la venta no cuenta con un RFC. Verifique la informacion en el catálogo de clientes."
                    CodErr = 2
                    existeInformacion = False
                End If
            End If
            If existeInformacion Then
                If IsDBNull(dsInformacion.Tables("Cliente").Rows(0)("CodigoPostal")) Or IsNothing(dsInformacion.Tables("Cliente").Rows(0)("CodigoPostal")) Then
                    CodError = "ERR.CLI.CP"
                    MsgError = "El Cliente registrado en la venta no cuenta con un CodigoPostal. Verifique la informacion en el catálogo de clientes."
                    CodErr = 3
                    existeInformacion = False
                End If
            End If
            If existeInformacion Then
                If IsDBNull(dsInformacion.Tables("Cliente").Rows(0)("Pais")) Or IsNothing(dsInformacion.Tables("Cliente").Rows(0)("Pais")) Then
                    CodError = "ERR.CLI.PAIS"
                    MsgError = "El Cliente registrado en la venta no cuenta con la seleccion de un País. Verifique la informacion en el catálogo de clientes."
                    CodErr = 4
                    existeInformacion = False
                End If
            End If
            If existeInformacion Then
                If IsDBNull(dsInformacion.Tables("Cliente").Rows(0)("ClaveRegimenFiscal")) Or IsNothing(dsInformacion.Tables("Cliente").Rows(0)("ClaveRegimenFiscal")) Then
                    CodError = "ERR.CLI.CRF"
                    MsgError = "El Cliente registrado en la venta no cuenta con una Clave de Regimen Fiscal. Verifique la informacion en el catálogo de clientes."
                    CodErr = 5
                    existeInformacion = False
                End If
            End If
        Else
            ' No customer row gives CodErr 6, separate from the per-field codes.
            CodError = "ERR.CLIENTE"
            MsgError = "No se ha podido obtener la informacion del Cliente. Verifique su existencia en el catálogo de clientes."
            CodErr = 6
            existeInformacion = False
        End If

        ' True only when a row exists and none of the five fields is DBNull.
        Return existeInformacion

    End Function


End Module

' Saves three groups of warehouse settings (social accounts and password, quotation and costing
' options, invoicing paths and certificate data) by reading this control's fields and handing them
' to oMantAlmacenes, which returns an OleDbDataReader. Each save function starts as True and turns
' False either when the first returned row has Resultado equal to "NOK" or when any exception
' occurs, showing a critical message box in both cases. All of them use pBaseDeDatos, pServidor
' and the warehouse number in tbAlmacen, and each closes its reader in Finally whether the save
' succeeded or not.
Imports norraNix.clsProcGenerales
Imports System.Data.OleDb

Partial Public Class ucAlmacen
    Inherits System.Windows.Forms.UserControl

#Region "Declaraciones"
    ''' <summary>
    ''' Parameterless delegate type; nothing in this file raises or subscribes to it.
    ''' </summary>
    Public Delegate Sub CerrarElControlEventHandler()

#End Region

#Region "FUNCIONES GUARDA DATOS DE TABS"

#Region "Guarda info Parte5"

    ''' <summary>
    ''' Returns True unless the part 5 save reports "NOK" or throws, so callers can check success
    ''' before moving on.
    ''' </summary>
    Private Function RegrabarAlmacenParte5() As Boolean
        Dim oleDReader As OleDbDataReader = Nothing
        ' Assigning the function name sets the default return value; the later branches only ever
        ' lower it to False.
        RegrabarAlmacenParte5 = True
        Dim pAlmacen As Integer = 0
        Dim xContrasena = Nothing
        Dim xFacebook = Nothing
        Dim xSnapchat = Nothing
        Dim xInstagram = Nothing
        Dim xTwitter = Nothing
        Dim xTikTok = Nothing
        Dim xThreads = Nothing
        Dim xYouTube = Nothing

        ' A non-numeric or empty warehouse box leaves pAlmacen at 0 rather than failing here.
        If IsNumeric(tbAlmacen.Text) Then pAlmacen = CInt(tbAlmacen.Text)
        ' Blank or whitespace-only fields stay Nothing, so an empty box is sent as no value
        ' instead of an empty string; for example "  abc " is sent as "abc".
        If tbContraseña.Text.Trim.Length > 0 Then xContrasena = tbContraseña.Text.Trim
        If tbFacebook.Text.Trim.Length > 0 Then xFacebook = tbFacebook.Text.Trim
        If tbInstagram.Text.Trim.Length > 0 Then xInstagram = tbInstagram.Text.Trim
        If tbTwitter.Text.Trim.Length > 0 Then xTwitter = tbTwitter.Text.Trim
        If tbTikTok.Text.Trim.Length > 0 Then xTikTok = tbTikTok.Text.Trim
        If tbSnapchat.Text.Trim.Length > 0 Then xSnapchat = tbSnapchat.Text.Trim
        If tbThreads.Text.Trim.Length > 0 Then xThreads = tbThreads.Text.Trim
        If tbYouTube.Text.Trim.Length > 0 Then xYouTube = tbYouTube.Text.Trim

        Try
            ' Arguments are positional, and here Instagram comes before Snapchat, unlike the
            ' declaration order above, so reordering them would store values in the wrong columns.
            oleDReader = oMantAlmacenes.RegrabarAlmacenParte5(pBaseDeDatos, pServidor, pAlmacen, xContrasena, xFacebook, xInstagram, xTwitter, xTikTok, xSnapchat, xThreads, xYouTube)
            ' An empty result set is not treated as an error and leaves the return value True.
            If oleDReader.HasRows Then
                oleDReader.Read()
                ' Only the first row is inspected; its "Codigo de error" column supplies the text
                ' shown to the user.
                If oleDReader("Resultado") = "NOK" Then
                    MsgBox("Ha ocurrido un error al actualizar los datos del almacen (Parte5). Error:" & oleDReader("Codigo de error"), MsgBoxStyle.Critical, "ERROR AL ACTUALIZAR INFORMACION")
                    RegrabarAlmacenParte5 = False
                End If
            End If
        Catch ex As Exception
            ' Any failure in the call or in reading the row, including a missing column, is
            ' reported with the exception message instead of propagating.
            MsgBox("Ha ocurrido un error al actualizar los datos del almacen (Parte5). Error:" & ex.Message, MsgBoxStyle.Critical, "ERROR AL ACTUALIZAR INFORMACION")
            RegrabarAlmacenParte5 = False
        Finally
            ' Checks for Nothing because the exception may occur before a reader is returned.
            If oleDReader IsNot Nothing Then oleDReader.Close()

        End Try

    End Function

#End Region

#Region "Guarda info Parte8"
    ''' <summary>
    ''' Saves part 8 (quotation validity and inventory costing method) with the same True/False
    ''' contract as the part 5 save.
    ''' </summary>
    Private Function RegrabarAlmacenParte8() As Boolean
        Dim oleDReader As OleDbDataReader = Nothing
        RegrabarAlmacenParte8 = True
        Dim pAlmacen As Integer = 0
        Dim pVigenciaCotizaciones = Nothing
        Dim pMetodoInvestamiento = Nothing
        Dim pPonderadoUltimo = Nothing
        Dim pPonderadoAntepenultimo = Nothing
        Dim pLote = 0
        Dim pNoSerie = 0


        If IsNumeric(tbAlmacen.Text) Then pAlmacen = CInt(tbAlmacen.Text)
        ' A non-numeric value leaves pVigenciaCotizaciones as Nothing, which CInt later turns into
        ' 0; "30" becomes 30.
        If IsNumeric(tbVigenciaCotizaciones.Text) Then pVigenciaCotizaciones = tbVigenciaCotizaciones.Text
        ' The checked radio button is mapped to a code from 1 to 4; if none is checked, the method
        ' stays Nothing.
        If rbtnPromedioPonderado.Checked = True Then
            pMetodoInvestamiento = 1
        ElseIf rbtnPEPS.Checked = True Then
            pMetodoInvestamiento = 2
        ElseIf rbtnUEPS.Checked = True Then
            pMetodoInvestamiento = 3
        ElseIf rbtnUltimoPrecioDeCompra.Checked = True Then
            pMetodoInvestamiento = 4
        End If

        Try
            ' CInt runs inside Try, so a numeric text too large for Integer raises
            ' OverflowException and is reported through the Catch below.
            oleDReader = oMantAlmacenes.RegrabarAlmacenParte8(pBaseDeDatos, pServidor, pAlmacen, CInt(pVigenciaCotizaciones), pMetodoInvestamiento, pPonderadoUltimo, pPonderadoAntepenultimo, pLote, pNoSerie)
            If oleDReader.HasRows Then
                oleDReader.Read()
                If oleDReader("Resultado") = "NOK" Then
                    MsgBox("Ha ocurrido un error al actualizar los datos del almacen (Parte8). Error:" & oleDReader("Codigo de error"), MsgBoxStyle.Critical, "ERROR AL ACTUALIZAR INFORMACION")
                    RegrabarAlmacenParte8 = False
                End If
            End If
        Catch ex As Exception
            MsgBox("Ha ocurrido un error al actualizar los datos del almacen (Parte8). Error:" & ex.Message, MsgBoxStyle.Critical, "ERROR AL ACTUALIZAR INFORMACION")
            RegrabarAlmacenParte8 = False
        Finally
            If oleDReader IsNot Nothing Then oleDReader.Close()

        End Try

    End Function


#End Region

#Region "Guarda info Parte9"
    ''' <summary>
    ''' Saves part 9 (file paths, certificate and key data, tax regime and generic customer) with
    ''' the same True/False contract as the other saves.
    ''' </summary>
    Private Function RegrabarAlmacenParte9() As Boolean
        Dim oleDReader As OleDbDataReader = Nothing
        RegrabarAlmacenParte9 = True
        Dim pAlmacen As Integer = 0

        Dim pPath_Utilerias = Nothing
        Dim pPath_PDF = Nothing
        Dim pPath_XML = Nothing
        Dim pPath_LOGS = Nothing
        Dim pKey_NoCertificado = Nothing
        Dim pRegimenFiscal = Nothing
        Dim pRazonSocial = Nothing
        Dim pClienteGenerico = Nothing
        Dim xNombreArchivoKey = Nothing
        Dim xNombreArchivoCer = Nothing

        If IsNumeric(tbAlmacen.Text) Then pAlmacen = CInt(tbAlmacen.Text)
        If tbRutaUtilerias.Text.Trim.Length > 0 Then pPath_Utilerias = tbRutaUtilerias.Text.Trim
        If tbRutaPDF.Text.Trim.Length > 0 Then pPath_PDF = tbRutaPDF.Text.Trim
        If tbRutaXML.Text.Trim.Length > 0 Then pPath_XML = tbRutaXML.Text.Trim
        If tbRutaLOGS.Text.Trim.Length > 0 Then pPath_LOGS = tbRutaLOGS.Text.Trim
        If tbNombreArchivoKey.Text.Trim.Length > 0 Then xNombreArchivoKey = tbNombreArchivoKey.Text.Trim
        If tbNumeroDeCertificado.Text.Trim.Length > 0 Then pKey_NoCertificado = tbNumeroDeCertificado.Text.Trim
        If tbNombreArchivoCer.Text.Trim.Length > 0 Then xNombreArchivoCer = tbNombreArchivoCer.Text.Trim
        If tbRegimenFiscal.Text.Trim.Length > 0 Then pRegimenFiscal = tbRegimenFiscal.Text.Trim
        If tbRegimenFiscalDescripcion.Text.Trim.Length > 0 Then pRazonSocial = tbRegimenFiscalDescripcion.Text.Trim
        ' Validates the untrimmed text with IsNumeric but sends the trimmed text as a string
        ' rather than a number.
        If IsNumeric(tbClienteGenerico.Text) Then pClienteGenerico = tbClienteGenerico.Text.Trim

        Try
            ' The key and certificate file names are sent together with the binarioKey and
            ' binarioCer fields of this control, so those fields must already hold the matching
            ' file contents when this runs.
            oleDReader = oMantAlmacenes.RegrabarAlmacenParte9(pBaseDeDatos, pServidor, pAlmacen, pPath_Utilerias, pPath_PDF, pPath_XML, pPath_LOGS, xNombreArchivoKey, Me.binarioKey, pKey_NoCertificado, xNombreArchivoCer, Me.binarioCer, pRegimenFiscal, pRazonSocial, pClienteGenerico)
            If oleDReader.HasRows Then
                oleDReader.Read()
                If oleDReader("Resultado") = "NOK" Then
                    MsgBox("Ha ocurrido un error al actualizar los datos del almacen (Parte9). Error:" & oleDReader("Codigo de error"), MsgBoxStyle.Critical, "ERROR AL ACTUALIZAR INFORMACION")
                    RegrabarAlmacenParte9 = False
                End If
            End If
        Catch ex As Exception
            MsgBox("Ha ocurrido un error al actualizar los datos del almacen (Parte9). Error:" & ex.Message, MsgBoxStyle.Critical, "ERROR AL ACTUALIZAR INFORMACION")
            RegrabarAlmacenParte9 = False
        Finally
            If oleDReader IsNot Nothing Then oleDReader.Close()

        End Try


    End Function

#End Region

#End Region

End Class

Option Strict Off
Option Explicit On
Module mdlEncDec
    Dim objStreamWriter As System.IO.StreamWriter
    Dim objStreamReader As System.IO.StreamReader
    Dim wx As clsProcGenerales.clsWinWrapper                          'Se declara una variable de la clase WinWrapper
    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales
    Public Sub PPPVDOP(ByVal RTA As String, ByVal SDD As Object, ByVal NDP As Object, ByVal TDL As Object, ByVal FDI As Object, _
                       ByVal CLI As Object, ByVal SRV As Object, ByVal INS As Object, ByVal PTO As Object, ByVal BDD As Object, ByVal TDA As Object, ByVal FL As Object)

        lSRV = Len(SRV.ToString.Trim)
        lINS = Len(INS.ToString.Trim)
        lPTO = Len(PTO.ToString.Trim)
        lBDD = Len(BDD.ToString.Trim)
        lTDA = Len(TDA.ToString.Trim)
        lFL = Len(FL.ToString.Trim)

        If System.IO.File.Exists(System.IO.Path.Combine(RTA, "avicnfg.cfg")) = True Then

            VD(RTA, NDP)

        Else

            CPDEI(RTA, SDD, NDP, TDL, FDI, _
                  CLI, SRV, INS, PTO, BDD)

        End If

    End Sub
    Public Sub OEIFDD()
        wx = New clsProcGenerales.clsWinWrapper
        NoIdFD = wx.GetInformations(Mid(Environ("HOMEDRIVE"), 1, 2) & "\")

    End Sub
    Public Sub OEIFDP(ByVal NDP As Object)
        'Obtiene el NumeroDeProducto

        Dim nd As String = ""
        Dim nd_enc As String = ""
        NoIdFS = System.DBNull.Value

        nd = NDP

        If Len(Trim(nd)) <> 0 Then

            nd_enc = ConvierteCodigo(nd)


        End If

        NoIdFS = nd_enc

    End Sub
    Public Function ConvierteCodigo(ByVal NumeroDeProducto As String) As String
        'Convierte el NumeroDeProducto del cliente a Encriptado para retornar

        Dim w As Integer

        Dim Retorno As Object = ""

        For w = 1 To Len(NumeroDeProducto.Trim)

            Dim ConvirteMI As Object

            Dim Letra As String = Mid(NumeroDeProducto.Trim, w, 1)


            Select Case Letra

                Case "-"

                    ConvirteMI = 0

                Case "a", "j", "r"

                    ConvirteMI = 1

                Case "b", "k", "s"

                    ConvirteMI = 2

                Case "c", "l", "t"

                    ConvirteMI = 3

                Case "d", "m", "u"

                    ConvirteMI = 4

                Case "e", "n", "v"

                    ConvirteMI = 5

                Case "f", "ñ", "w"

                    ConvirteMI = 6

                Case "g", "o", "x"

                    ConvirteMI = 7

                Case "h", "p", "y"

                    ConvirteMI = 8

                Case "i", "q", "z"

                    ConvirteMI = 9

                Case Else

                    ConvirteMI = Mid(NumeroDeProducto, w, 1)

            End Select

            Retorno = Trim(Retorno) & Trim(ConvirteMI)

        Next

        ConvierteCodigo = Retorno

    End Function
    Public Function NA() As Integer                                 'Esta funcion genera un numero aleatorio  
        'Esta funcion retorna un número aleatorio.

        Randomize()                                ' Genera números aleatorios.
        NA = Int((255 - 3 * Rnd()) + 0)

    End Function
    Public Function EF(ByVal Dato As String) As String              'Esta función hace que todos los datos sean de 2 digitos enrutador
        'Esta función hace que todos los datos sean de 2 digitos enrutador

        If Len(Trim(Dato)) = 1 Then
            EF = "0" & Trim(Dato)
        Else
            EF = Dato
        End If

    End Function
    Public Function HexToDec(ByVal Dato) As Long                    'Esta función convierte los valores  de Hexadecimal a decimal para el entendimiento de las rutinas enrutador
        'Esta función convierte los valores  de Hexadecimal a decimal para el entendimiento de las rutinas

        On Error Resume Next

        HexToDec = Val("&H" & Trim(Dato) & "&")

        On Error GoTo 0

    End Function
    Public Sub LeerArchivoDeTexto(ByVal Ruta As String)
        'Esta Subrutina para leer un archivo de texto enrutador

        Dim Linea As String

        AbrirArchivoDeTextoDeLectura(Ruta)

        Try
            Linea = objStreamReader.ReadLine


            Do While (Not Linea Is Nothing)
                Linea = objStreamReader.ReadLine

            Loop
        Catch Ex As Exception

        End Try

        CerrarArchivoDeTextoDeLectura()

    End Sub
    Public Sub AbrirArchivoDeTextoDeLectura(ByVal Ruta As String)
        'Esta Subrutina abre un Archivo de Texto en Modo de Lectura enrutador

        objStreamReader = New System.IO.StreamReader(Ruta)

    End Sub
    Public Sub AbrirArchivoDeTextoDeEscritura(ByVal Ruta As String)
        'Esta Subrutina abre un Archivo de Texto en Modo de Escritura enrutador

        objStreamWriter = New System.IO.StreamWriter(Ruta)

    End Sub
    Public Sub CerrarArchivoDeTextoDeLectura()
        'Esta Subrutina cierra el Archivo de Texto previamente Leido

        objStreamReader.Close()

    End Sub
    Public Sub CerrarArchivoDeTextoDeEscritura()
        'Esta Subrutina cierra el Archivo de Texto previamente Escrito

        objStreamWriter.Close()

    End Sub
    Public Sub EMDA()

        MsgBox("Envie el archivo llamado avicnfg.cfg el cual se encuentra" _
              & vbCrLf _
              & "ubicado en la siguiente ruta: c:\Archivos de programa\AVI7\avicnfg.cfg" _
              & vbCrLf _
              & "por correo a soporte@empresa.example" _
              & vbCrLf _
              & "o acuda a la siguiente dirección con el archivo mencionado:" _
              & vbCrLf _
              & vbCrLf _
              & "Calle Ejemplo 100" _
              & vbCrLf _
              & "Colonia Centro" _
              & vbCrLf _
              & "Ciudad Ejemplo, Estado Ejemplo; México" _
              & vbCrLf _
              & "C.P. 00000" _
              & vbCrLf _
              & "Telefono: (00-00) 00-00-00-00." _
              , MsgBoxStyle.Exclamation _
              , "ARCHIVO GENERADO CORRECTAMENTE")

    End Sub
    Public Sub VD(ByVal RTA As Object, ByVal NDP As Object)
        'Esta Subrutina lee el archivo de configuración existente y verifica su contenido

        OEIFDP(NDP)

        DPKT(System.IO.Path.Combine(CStr(RTA), "avicnfg.cfg"))

        EEP()                                                      'Extraer el tamaño que existe

        EPU()
        EPD()
        EPD2()
        EPD3()

        QD()                                                       'Quitar la Derecha

    End Sub
    Public Sub DPKT(ByVal Ruta As String)
        'Esta Subrutina solo lee el archivo de texto.

        Dim fil As Integer
        Dim col As Integer
        Dim Valor As String

        ReDim t_fpc(150, 150)

        fil = 0
        col = 0

        AbrirArchivoDeTextoDeLectura(Ruta)                        'Abrir para lectura

        Try

            Dim Linea As String

            Linea = objStreamReader.ReadLine

            Do While (Not Linea Is Nothing)

                Valor = "&H00" & Trim(Linea)
                t_fpc(fil, col) = Valor
                col = col + 1

                If col > 150 Then
                    fil = fil + 1
                    col = 0

                End If

                Linea = objStreamReader.ReadLine

            Loop

        Catch Ex As Exception

        End Try

        CerrarArchivoDeTextoDeLectura()

    End Sub
    Public Sub EEP()
        '*************************************************** Extraer el tamaño que existe **************************************************

        c_pi = HexToDec(Mid(t_fpc(0, 0), 5, 2))            'Columna del Esclavo 1
        lSRV = HexToDec(Mid(t_fpc(0, 0), 7, 2))            'Longitud del enrutador 1
        lINS = HexToDec(Mid(t_fpc(0, 0), 9, 2))            'Longitud del enrutador 2
        lPTO = HexToDec(Mid(t_fpc(0, UBound(t_fpc)), 5, 2))            'Longitud del enrutador 3
        lBDD = HexToDec(Mid(t_fpc(0, UBound(t_fpc)), 7, 2))            'Longitud del enrutador 4
        lTDA = HexToDec(Mid(t_fpc(UBound(t_fpc), 0), 5, 2))            'Longitud del enrutador 5
        lFL = HexToDec(Mid(t_fpc(UBound(t_fpc), 0), 7, 2))             'Longitud del enrutador 6

    End Sub
    Private Sub EPU()
        Dim pi As Integer
        Dim v_SDD As Object = System.DBNull.Value

        '*************************************************** Extraer el SerialNmbr   ****************************************************

        ln_pkt = HexToDec(Mid(t_fpc(0, UBound(t_fpc)), 9, 2))       'Longitud del paquete:: Serial Number { lApm }

        For pi = c_pi To (c_pi + ln_pkt)

            If pi > c_pi Then

                v_SDD = v_SDD & Chr(HexToDec(Mid(t_fpc(c_pi, pi), 5, 2)))

            End If

        Next

        NoIdFD_e = v_SDD

    End Sub
    Private Sub EPD()

        '*************************************************** Extraer la ID Gabrado   ******************************************************
        pi_pkt = c_pi + 1
        ln_pkt = HexToDec(Mid(t_fpc(UBound(t_fpc), 0), 9, 2))         'Longitud del paquete 5

        Dim pi As Integer
        Dim v_SDD As Object = System.DBNull.Value

        For pi = pi_pkt To (c_pi + ln_pkt)

            If pi > c_pi Then

                v_SDD = v_SDD & Chr(HexToDec(Mid(t_fpc(pi_pkt, pi), 5, 2)))

            End If

        Next

        NoIdFS_e = v_SDD

    End Sub
    Private Sub EPD2()

        '*************************************************** Extraer la ID Gabrado   ******************************************************
        pi_pkt = c_pi + 2
        ln_pkt = 8

        Dim pi As Integer
        Dim v_SDD As Object = System.DBNull.Value

        For pi = 1 To ln_pkt
            v_SDD = v_SDD & Chr(HexToDec(Mid(t_fpc(pi_pkt, c_pi + pi), 5, 2)))
        Next

        FRdS_e = v_SDD


    End Sub
    Private Sub EPD3()

        '*************************************************** Extraer la ID Gabrado   ******************************************************
        pi_pkt = c_pi + 3
        ln_pkt = 8

        Dim pi As Integer
        Dim v_SDD As Object = System.DBNull.Value

        For pi = 1 To ln_pkt
            v_SDD = v_SDD & Chr(HexToDec(Mid(t_fpc(pi_pkt, c_pi + pi), 5, 2)))
        Next

        CDdVS_e = v_SDD


    End Sub
    Private Sub DesempaquetaSRV()

        '*************************************************** Extraer el Producto Tipo Numerico submodulo no numerico submodulo   ******************************************************
        pi_pkt = c_pi + 4

        Dim v_x As Object = System.DBNull.Value

        For s = 1 To lSRV

            v_x = v_x & Chr(HexToDec(Mid(t_fpc(pi_pkt, c_pi + s), 5, 2)))    'Longitud del enrutador 1 de t_fpc

        Next

        SRV_e = v_x

    End Sub
    Private Sub DesempaquetaINS()

        '*************************************************** Ubicarse y decodificar la versión que representa describe:     ******************************************************
        pi_pkt = c_pi + 5


        Dim v_x As Object = System.DBNull.Value
        For s = 1 To lINS

            v_x = v_x & Chr(HexToDec(Mid(t_fpc(pi_pkt, c_pi + s), 5, 2)))    'Longitud del enrutador 2 de t_fpc

        Next

        INS_e = v_x

    End Sub
    Private Sub DesempaquetaPTO()

        '*************************************************** Ubicarse y decodificar la versión que representa describe:     ******************************************************
        pi_pkt = c_pi + 6


        Dim v_x As Object = System.DBNull.Value

        For s = 1 To lPTO

            v_x = v_x & Chr(HexToDec(Mid(t_fpc(pi_pkt, c_pi + s), 5, 2)))    'Longitud del enrutador 3 de t_fpc

        Next

        PTO_e = v_x

    End Sub
    Private Sub DesempaquetaBDD()

        '*************************************************** Ubicarse y decodificar la versión que representa describe:     ******************************************************
        pi_pkt = c_pi + 7


        Dim v_x As Object = System.DBNull.Value

        For s = 1 To lBDD

            v_x = v_x & Chr(HexToDec(Mid(t_fpc(pi_pkt, c_pi + s), 5, 2)))    'Longitud del enrutador 4 de t_fpc

        Next

        BDD_e = v_x

    End Sub
    Private Sub DesempaquetaTDA()

        '*************************************************** Ubicarse y decodificar la versión que representa describe:     ******************************************************
        pi_pkt = c_pi + 8


        Dim v_x As Object = System.DBNull.Value

        For s = 1 To lTDA

            v_x = v_x & Chr(HexToDec(Mid(t_fpc(pi_pkt, c_pi + s), 5, 2)))    'Longitud del enrutador 5 de t_fpc

        Next

        TDA_e = v_x

    End Sub
    Private Sub DesempaquetaFL()

        '*************************************************** Ubicarse y decodificar la versión que representa describe:     ******************************************************
        pi_pkt = c_pi + 9


        Dim v_x As Object = System.DBNull.Value

        For s = 1 To lFL

            v_x = v_x & Chr(HexToDec(Mid(t_fpc(pi_pkt, c_pi + s), 5, 2)))    'Longitud del enrutador 6 de t_fpc

        Next

        FL_e = v_x

    End Sub
    Public Sub QD()
        'Compara elementos de identificación para determinar el estatus del producto

        Dim IdFS As String = ""
        Dim IdFD As String = ""
        Dim FechaDeInstalacion As Date = CDate("31/12/1899")
        Dim FechaDeLiberacion As Date = CDate("31/12/1899")
        Dim FechaDeCaducidad As Date = CDate("31/12/1899")
        Dim Cliente As Object = System.DBNull.Value

        Try

            'Desencriptamos la Gaveta del SerialNmbr y la gaveta
            IdFS = NoIdFS_e                    'constante interna, guardada en el archivo de configuración
            IdFD = NoIdFD                      'variable de que se crea en cada equipo instalado

            'Comparacion del IDparaComparaciones para la autenticacion - el gabrado del archivo con el SerialNmbr
            DFZ(IdFS, IdFD)

            If NoIdFD = IdFS Then

                IdFS = NoIdFS_e                    'constante interna, guardada en el archivo de configuración
                IdFD = NoIdFD                      'variable de que se crea en cada equipo instalado

                DFZ(IdFS, IdFD)

                If NoIdFS = IdFS Then

                Else

                    'Usted No Cuenta Con Producto Original 
                    MsgBox(
                "El registro de producto original no se ha encontrado" _
           & vbCrLf _
           & "o esta intentando utilizar una copia pirata, lo cual" _
           & vbCrLf _
           & "es un delito que esta sancionado por la Ley Federal del" _
           & vbCrLf _
           & "derecho de autor." _
           & vbCrLf _
           & vbCrLf _
           & "Si tiene alguna duda o comentario envia un correo a contacto@empresa.example" _
           & vbCrLf _
           & "o dirigete a:" _
           & vbCrLf _
           & "Calle Ejemplo 100" _
           & vbCrLf _
           & "Colonia Centro" _
           & vbCrLf _
           & "Ciudad Ejemplo, Estado Ejemplo; México" _
           & vbCrLf _
           & "C.P. 00000" _
           & vbCrLf _
           & "Telefono: (00-00) 00-00-00-00." _
           , MsgBoxStyle.Critical _
           , "PRODUCTO ORIGINAL NO ENCONTRADO")

                End If

            Else

                'Usted No Cuenta Con Producto Original 
                MsgBox(
                "El registro de producto original no se ha encontrado" _
           & vbCrLf _
           & "o esta intentando utilizar una copia pirata, lo cual" _
           & vbCrLf _
           & "es un delito que esta sancionado por la Ley Federal del" _
           & vbCrLf _
           & "derecho de autor." _
           & vbCrLf _
           & vbCrLf _
           & "Si tiene alguna duda o comentario envia un correo a contacto@empresa.example" _
           & vbCrLf _
           & "o dirigete a:" _
           & vbCrLf _
           & "Calle Ejemplo 100" _
           & vbCrLf _
           & "Colonia Centro" _
           & vbCrLf _
           & "Ciudad Ejemplo, Estado Ejemplo; México" _
           & vbCrLf _
           & "C.P. 00000" _
           & vbCrLf _
           & "Telefono: (00-00) 00-00-00-00." _
           , MsgBoxStyle.Critical _
           , "PRODUCTO ORIGINAL NO ENCONTRADO")

            End If

        Catch ex As Exception

            MsgBox("Se detecto corrupcion en el archivo de configuracion. DPKT-NDP. [" & ex.Message & "]")

        End Try

    End Sub
    Public Sub CPDEI(ByVal RTA As Object, ByVal SDD As Object, ByVal NDP As Object, ByVal TDL As Object, ByVal FDI As Object, _
                    ByVal CLI As Object, ByVal SRV As Object, ByVal INS As Object, ByVal PTO As Object, ByVal BDD As Object)
        'Parámetros: RTA
        '            SDD - SerialNmbr
        '            NDP - Numero_De_Producto
        '            TDL - Tipo_De_Licencia
        '            FDI - Fecha_De_Instalación
        '            CLI - Cliente
        '            SRV - Nombre_Licencia
        '            INS - Instrucción
        '            PTO - Punto
        '            BDD - BaseDeDatos
        'Esta Subrutina Carga por primera vez el archivo con la serie de paquetes

        lSRV = Len(SRV.ToString.Trim)
        lINS = Len(INS.ToString.Trim)
        lPTO = Len(PTO.ToString.Trim)
        lBDD = Len(BDD.ToString.Trim)

        'Generar la fecha de termino para la licencia ya sea demo o para el pago 
        Dim RTA_char As String = ""
        Dim FechaDeTerminoLicencia As Date = CDate(FDI)

        If TDL = "D" Then

            FechaDeTerminoLicencia = DateAdd(DateInterval.Day, DiasDePrueba, FechaDeTerminoLicencia)

        Else

            FechaDeTerminoLicencia = DateAdd(DateInterval.Year, AñosDeUso, FechaDeTerminoLicencia)

        End If

        'Guardar el numero de serie en la constante interna, guardada en el archivo de configuración
        NoIdFD = SDD
        NoIdFS = NDP
        c_pi = 0                              'Inicialización de columna

        DEPAU()                               'Dimension de entrada de la matriz de paquetes

        ADFZ(FechaDeTerminoLicencia, SRV, INS, PTO, BDD)                   'Aplicar la compuerta FXMENSAJE_DFZ para obtener las nuevas Gavetas
 
        AEPDFZ(c_pi)                         'Aplicar el Empaquetado del SDD IdFS

        AESDFZ(c_pi)                         'Aplicar el Empaquetado del SDD IdFD

        AERDFZ(c_pi)                         'Aplicar el Empaquetado del SDD FRdS

        AEVDFZ(c_pi)                         'Aplicar el Empaquetado del SDD CDdVS

        ApicaEmpaquetadoSRV_DFZ(c_pi)                'Aplica el Empaquetado para el SRV    

        ApicaEmpaquetadoINS_DFZ(c_pi)                'Aplica el Empaquetado para el INS  

        ApicaEmpaquetadoPTO_DFZ(c_pi)                'Aplica el Empaquetado para el PTO  

        ApicaEmpaquetadoBDD_DFZ(c_pi)                'Aplica el Empaquetado para el BDD  

        LLM()                                'Llenar los lugares libres de la matriz con datos basura

        'Generar o Regenerar
        RTA_char = RTA

        If TDL = "D" Then

            If System.IO.File.Exists(System.IO.Path.Combine(RTA_char, "avicnfg.cfg")) Then

                Kill(System.IO.Path.Combine(RTA_char, "avicnfg.cfg"))

            End If

            GPKT(System.IO.Path.Combine(RTA_char, "avicnfg.cfg"))

        ElseIf TDL = "P" Then

            If System.IO.File.Exists(System.IO.Path.Combine(RTA_char, "avicnfg.cfg")) Then

                Kill(System.IO.Path.Combine(RTA_char, "avicnfg.cfg"))

            End If

            GPKT(System.IO.Path.Combine(RTA_char, "avicnfg.cfg"))

        End If

        If System.IO.File.Exists(System.IO.Path.Combine(RTA_char, "avicnfg.cfg")) Then

            Dim Ds_ka As New DataSet
            Dim bytesFile() As Byte = Nothing

            Dim enc As New clsProcGenerales.clsEncDec
            Dim ocnR As New clsProcGenerales.clsSyraLor

            Dim CCG3S As String = ocnR.GetCCG3S
            Dim beltavel As String = "G" & ocnR.GetBELTAVEL & "S"

            Dim CCGTest As String = ""
            CCGTest = enc.DCMP(CCG3S)
            enc.DFZ(CCGTest, beltavel)

            Dim cnnOLEDB As String = CCGTest

            Dim oFile As System.IO.FileStream
            oFile = New System.IO.FileStream(System.IO.Path.Combine(RTA_char, "avicnfg.cfg"), IO.FileMode.OpenOrCreate, IO.FileAccess.Read)

            'Initialize byte array with a size of the file 
            ReDim bytesFile(CInt(oFile.Length) - 1)

            'Read file in bytes array 
            oFile.Read(bytesFile, 0, bytesFile.Length)

            'Close the File Stream 
            oFile.Close()

            Try

                Using cnn As New System.Data.OleDb.OleDbConnection(cnnOLEDB)

                    Dim da As New System.Data.OleDb.OleDbDataAdapter
                    Dim cmd As New System.Data.OleDb.OleDbCommand
                    cmd.Connection = cnn
                    cmd.CommandTimeout = 60
                    cmd.CommandType = CommandType.StoredProcedure
                    cmd.CommandText = "sp_CargaArchivoLlaveAVI7"
                    cmd.Parameters.AddWithValue("@NumDeProducto", NDP)
                    cmd.Parameters.AddWithValue("@TipoDeLicencia", TDL)
                    cmd.Parameters.AddWithValue("@ArchivoLlave", bytesFile)

                    da.SelectCommand = cmd
                    da.Fill(Ds_ka, "Llave")

                End Using

                If Ds_ka.Tables("Llave").Rows.Count > 0 Then

                    If Ds_ka.Tables("Llave").Rows(0)("Resultado") = "OK" Then


                    End If

                End If

            Catch ex As Exception

                MsgBox("Ah ocurrido un error al cargar el archivo llave", vbCritical, "ERROR DE CARGA")

            End Try

        End If

    End Sub
    Public Sub DEPAU()
        'Esta subrutina define el tamaño de los paquetes dentro de la matriz t_fpc

        ReDim t_fpc(150, 150)

        Randomize()                                ' Genera números aleatorios.

        Do
            c_pi = Int((146 * Rnd()) + 0)          ' Genera un número entre 0 y 145.

        Loop While c_pi > 135

    End Sub
    Public Sub DFZ(ByRef Arg1 As String, ByRef Arg2 As String)
        'Esta subrutina aplica Xor de un valor con otro ValorDeReferencia

        Dim Xc As Long
        Xc = Len(Arg2)

        For i = 1 To Len(Arg1)

            Dim Arg As Object                                       'Se tiene que definir Arg como Variant para poder utilizar Asc()

            Arg = (Asc(Mid(Arg2, i Mod Xc - Xc * ((i Mod Xc = 0)), 1)))

            Mid(Arg1, i, 1) = Chr(Asc(Mid(Arg1, i, 1)) Xor (Arg))   ' Compuerta logica Xor.

        Next

    End Sub
    Public Sub ADFZ(ByVal FechaDeVencimiento As Date, ByVal SRV As Object, ByVal INS As Object, ByVal PTO As Object, ByVal BDD As Object)

        'Esta Subrutina aplica la compuerta FXMENSAJE_DFZ del Reto Maya Quiché para obtener las nuevas Gavetas

        'Aplica la compuerta de DFZ para obtener las dos Gavetas 
        Dim IdFS As String = NoIdFD
        Dim IdFD As String = NoIdFS

        DFZ(IdFS, IdFD)                               'Aplico una compuerta "Xor" para obtener las dos Gavetas Encr_IdFS

        NoIdFD_e = IdFS                               'Resultado en la constante "IdFD_e" El Gabrado

        IdFS = NoIdFS                                 'Aplico una compuerta "Xor" para obtener las dos Gavetas Encr_IdFD
        IdFD = NoIdFD
        DFZ(IdFS, IdFD)

        NoIdFS_e = IdFS                               'Resultado en la constante "IdFS_e" El SerialNmbr

        FRdS = Format(Now, "yyyyMMdd")             'Constante FRdS  (Fecha Real del Sistema al instalar la DLL)
        IdFS = FRdS                                  'Aplico una compuerta "Xor" para obtener las dos Gavetas Encr_FRdS
        IdFD = NoIdFD
        DFZ(IdFS, IdFD)

        FRdS_e = IdFS                               'Resultado en la constante "FRdS_e" Fecha de Real de Sistema 

        CDdVS = Format(FechaDeVencimiento, "yyyyMMdd")    'Fecha de vencimiento de la dll licencia - FDV   Constante CDdVS  (Fecha de la caducidad del periodo de vigencia denominada Licencia)
        IdFS = CDdVS
        'Aplico una compuerta "Xor" para obtener las dos Gavetas Encr_CDdVS 
        IdFD = NoIdFD
        DFZ(IdFS, IdFD)

        CDdVS_e = IdFS                               'Resultado en la constante "CDdVS_e" Fecha de Caducidad de Vigencia

        ' Dar preparación a los datos generales que participn como variable local

        '------ arcamiento SRV, INS, PTO, BDD de DFZ -------------


        IdFS = SRV
        'Aplico una compuerta "Xor" para obtener las dos Gavetas Encr_SRV
        IdFD = NoIdFD
        DFZ(IdFS, IdFD)

        SRV_e = IdFS

        IdFS = INS

        IdFD = NoIdFD

        DFZ(IdFS, IdFD)

        INS_e = IdFS

        IdFS = PTO

        IdFD = NoIdFD

        DFZ(IdFS, IdFD)

        PTO_e = IdFS

        IdFS = BDD

        IdFD = NoIdFD

        DFZ(IdFS, IdFD)

        BDD_e = IdFS

    End Sub
    Public Sub AEPDFZ(ByVal c_pi As Integer)
        'Esta Subrutina aplica el empaquetado o intercalado solamente del NumeroIdParaCmprcn para su Encriptacon

        Dim n As Integer = 0

        Dim hex_high As String = ""
        Dim hex_low As String = ""
        Dim rand As Object = System.DBNull.Value
        Dim rand2 As Object = System.DBNull.Value

        '********************** Rescatar la Longitud de la ID Desencriptado **********************
        For n = 0 To Len(NoIdFD_e)

            If n > 0 Then

                hex_high = "&H" & "00"                                'Parte superior del Hexadecimal

                hex_low = EF(Hex(Asc(Mid(NoIdFD_e, n, 1))))              'el estandard de la parte inferior del hexadecimal

                rand = CV()
                rand2 = CV()

                t_fpc(c_pi, (c_pi + n)) = hex_high & hex_low & rand & rand2    'conformar el hexadecimal en formato de salida

            ElseIf n = 0 Then

                hex_high = "&H" & "00"                                'Parte superior del Hexadecimal

                hex_low = EF(Hex(42))              'el estandard de la parte inferior del hexadecimal

                rand = CV()
                rand2 = CV()

                t_fpc(c_pi, (c_pi + n)) = hex_high & hex_low & rand & rand2    'conformar el hexadecimal en formato de salida

            End If

        Next

    End Sub
    Public Sub AESDFZ(ByVal c_pi As Integer)
        'Esta Subrutina aplica el empaquetado o intercalado solamente del NumeroDeProducto para su Encriptacón

        Dim n As Integer

        Dim hex_high As String = ""
        Dim hex_low As String = ""
        Dim rand As Object = System.DBNull.Value
        Dim rand2 As Object = System.DBNull.Value

        '********************** Rescatar la Longitud del NumeroDeProducto dada por el usuario **********************
        For n = 0 To Len(NoIdFS_e)

            If n > 0 Then

                hex_high = "&H" & "00"                                'Parte superior del Hexadecimal

                hex_low = EF(Hex(Asc(Mid(NoIdFS_e, n, 1))))              'el estandard de la parte inferior del hexadecimal

                rand = CV()
                rand2 = CV()

                t_fpc(c_pi + 1, (c_pi + n)) = hex_high & hex_low & rand & rand2    'conformar el hexadecimal en formato de salida

            ElseIf n = 0 Then

                hex_high = "&H" & "00"                                'Parte superior del Hexadecimal

                hex_low = EF(Hex(42))              'el estandard de la parte inferior del hexadecimal

                rand = CV()
                rand2 = CV()

                t_fpc(c_pi + 1, (c_pi + n)) = hex_high & hex_low & rand & rand2    'conformar el hexadecimal en formato de salida

            End If

        Next

    End Sub
    Public Sub AERDFZ(ByVal c_pi As Integer)
        'Esta Subrutina aplica el empaquetado o intercalado del dato de FRdS_e para su Encriptacón

        Dim n As Integer

        Dim hex_high As String = ""
        Dim hex_low As String = ""
        Dim rand As Object = System.DBNull.Value
        Dim rand2 As Object = System.DBNull.Value

        '********************** Rescatar la Longitud de la Fecha encriptada **********************
        For n = 0 To Len(FRdS_e)

            If n > 0 Then

                hex_high = "&H" & "00"                                'Parte superior del Hexadecimal

                hex_low = EF(Hex(Asc(Mid(FRdS_e, n, 1))))              'el estandard de la parte inferior del hexadecimal

                rand = CV()
                rand2 = CV()

                t_fpc(c_pi + 2, (c_pi + n)) = hex_high & hex_low & rand & rand2    'conformar el hexadecimal en formato de salida

            ElseIf n = 0 Then

                hex_high = "&H" & "00"                                'Parte superior del Hexadecimal

                hex_low = EF(Hex(42))              'el estandard de la parte inferior del hexadecimal

                rand = CV()
                rand2 = CV()

                t_fpc(c_pi + 2, (c_pi + n)) = hex_high & hex_low & rand & rand2    'conformar el hexadecimal en formato de salida

            End If

        Next

    End Sub
    Public Sub AEVDFZ(ByVal c_pi As Integer)
        'Esta Subrutina aplica el empaquetado o intercalado del dato de CDdVS_e para su Encriptacón

        Dim n As Integer

        Dim hex_high As String = ""
        Dim hex_low As String = ""
        Dim rand As Object = System.DBNull.Value
        Dim rand2 As Object = System.DBNull.Value

        '********************** Rescatar la Longitud de la Fecha encriptada **********************
        For n = 0 To Len(CDdVS_e)

            If n > 0 Then

                hex_high = "&H" & "00"                                'Parte superior del Hexadecimal

                hex_low = EF(Hex(Asc(Mid(CDdVS_e, n, 1))))              'el estandard de la parte inferior del hexadecimal

                rand = CV()
                rand2 = CV()

                t_fpc(c_pi + 3, (c_pi + n)) = hex_high & hex_low & rand & rand2    'conformar el hexadecimal en formato de salida

            ElseIf n = 0 Then

                hex_high = "&H" & "00"                                'Parte superior del Hexadecimal

                hex_low = EF(Hex(42))              'el estandard de la parte inferior del hexadecimal

                rand = CV()
                rand2 = CV()

                t_fpc(c_pi + 3, (c_pi + n)) = hex_high & hex_low & rand & rand2    'conformar el hexadecimal en formato de salida

            End If

        Next

    End Sub
    Public Sub ApicaEmpaquetadoSRV_DFZ(ByVal c_pi As Integer)
        'Esta Subrutina aplica el empaquetado o intercalado solamente del SRV para su Encriptacón

        Dim n As Integer

        Dim hex_high As String = ""
        Dim hex_low As String = ""
        Dim rand As Object = System.DBNull.Value
        Dim rand2 As Object = System.DBNull.Value

        '********************** Rescatar la Longitud del SRV **********************
        For n = 0 To Len(SRV_e)

            If n > 0 Then

                hex_high = "&H" & "00"                                'Parte superior del Hexadecimal

                hex_low = EF(Hex(Asc(Mid(SRV_e, n, 1))))              'el estandard de la parte inferior del hexadecimal

                rand = CV()
                rand2 = CV()

                t_fpc(c_pi + 4, (c_pi + n)) = hex_high & hex_low & rand & rand2    'conformar el hexadecimal en formato de salida

            ElseIf n = 0 Then

                hex_high = "&H" & "00"                                'Parte superior del Hexadecimal

                hex_low = EF(Hex(42))              'el estandard de la parte inferior del hexadecimal

                rand = CV()
                rand2 = CV()

                t_fpc(c_pi + 4, (c_pi + n)) = hex_high & hex_low & rand & rand2    'conformar el hexadecimal en formato de salida

            End If

        Next

    End Sub
    Public Sub ApicaEmpaquetadoINS_DFZ(ByVal c_pi As Integer)
        'Esta Subrutina aplica el empaquetado o intercalado solamente del INS para su Encriptacón

        Dim n As Integer

        Dim hex_high As String = ""
        Dim hex_low As String = ""
        Dim rand As Object = System.DBNull.Value
        Dim rand2 As Object = System.DBNull.Value

        '********************** Rescatar la Longitud del INS **********************
        For n = 0 To Len(INS_e)

            If n > 0 Then

                hex_high = "&H" & "00"                                'Parte superior del Hexadecimal

                hex_low = EF(Hex(Asc(Mid(INS_e, n, 1))))              'el estandard de la parte inferior del hexadecimal

                rand = CV()
                rand2 = CV()

                t_fpc(c_pi + 5, (c_pi + n)) = hex_high & hex_low & rand & rand2    'conformar el hexadecimal en formato de salida

            ElseIf n = 0 Then

                hex_high = "&H" & "00"                                'Parte superior del Hexadecimal

                hex_low = EF(Hex(42))              'el estandard de la parte inferior del hexadecimal

                rand = CV()
                rand2 = CV()

                t_fpc(c_pi + 5, (c_pi + n)) = hex_high & hex_low & rand & rand2    'conformar el hexadecimal en formato de salida

            End If

        Next

    End Sub
    Public Sub ApicaEmpaquetadoPTO_DFZ(ByVal c_pi As Integer)
        'Esta Subrutina aplica el empaquetado o intercalado solamente del PTO para su Encriptacón

        Dim n As Integer

        Dim hex_high As String = ""
        Dim hex_low As String = ""
        Dim rand As Object = System.DBNull.Value
        Dim rand2 As Object = System.DBNull.Value

        '********************** Rescatar la Longitud del PTO **********************
        For n = 0 To Len(PTO_e)

            If n > 0 Then

                hex_high = "&H" & "00"                                'Parte superior del Hexadecimal

                hex_low = EF(Hex(Asc(Mid(PTO_e, n, 1))))              'el estandard de la parte inferior del hexadecimal

                rand = CV()
                rand2 = CV()

                t_fpc(c_pi + 6, (c_pi + n)) = hex_high & hex_low & rand & rand2    'conformar el hexadecimal en formato de salida

            ElseIf n = 0 Then

                hex_high = "&H" & "00"                                'Parte superior del Hexadecimal

                hex_low = EF(Hex(42))              'el estandard de la parte inferior del hexadecimal

                rand = CV()
                rand2 = CV()

                t_fpc(c_pi + 6, (c_pi + n)) = hex_high & hex_low & rand & rand2    'conformar el hexadecimal en formato de salida

            End If

        Next

    End Sub
    Public Sub ApicaEmpaquetadoBDD_DFZ(ByVal c_pi As Integer)
        'Esta Subrutina aplica el empaquetado o intercalado solamente del BDD para su Encriptacón

        Dim n As Integer

        Dim hex_high As String = ""
        Dim hex_low As String = ""
        Dim rand As Object = System.DBNull.Value
        Dim rand2 As Object = System.DBNull.Value

        '********************** Rescatar la Longitud del BDD **********************
        For n = 0 To Len(BDD_e)

            If n > 0 Then

                hex_high = "&H" & "00"                                'Parte superior del Hexadecimal

                hex_low = EF(Hex(Asc(Mid(BDD_e, n, 1))))              'el estandard de la parte inferior del hexadecimal

                rand = CV()
                rand2 = CV()

                t_fpc(c_pi + 7, (c_pi + n)) = hex_high & hex_low & rand & rand2    'conformar el hexadecimal en formato de salida

            ElseIf n = 0 Then

                hex_high = "&H" & "00"                                'Parte superior del Hexadecimal

                hex_low = EF(Hex(42))              'el estandard de la parte inferior del hexadecimal

                rand = CV()
                rand2 = CV()

                t_fpc(c_pi + 7, (c_pi + n)) = hex_high & hex_low & rand & rand2    'conformar el hexadecimal en formato de salida

            End If

        Next

    End Sub
    Public Function CV() As Object
        'Esta Función crea valores para rellenar los espacios vacios de la matriz
        'Cuando se hace el proceso de la creacion de la gaveta de datos y estos falten para facilitar el encripatdo

        Randomize()                                ' Genera números aleatorios.

        CV = EF(Hex((Int((255 * Rnd()) + 0))))                            ' Genera un número entre 0 y 254.

    End Function
    Public Sub LLM()
        'Esta subrutina llena con datos aleatorios los lugares libres dentro de la matriz.

        Dim contraseña As String = ""
        Dim contraseña_a As Object = System.DBNull.Value
        Dim contraseña_b As Object = System.DBNull.Value


        '****************************************************** Encabezado de la matriz *********************************************
        t_fpc(0, 0) = "&H00" & EF(Hex(c_pi)) & EF(Hex(lSRV)) & EF(Hex(lINS))                'Longitud del paquete 0 del commando Coordenador de di  El NumeroEsclavo  Número de protocolo

        t_fpc(0, UBound(t_fpc)) = "&H00" & EF(Hex(lPTO)) & EF(Hex(lBDD)) & EF(Hex(Len(Trim(NoIdFD))))            'Longitud del paquete 1, El Estado del commando Consumo del commando Numero_De_Faltas Numeric Faltantes    


        t_fpc(UBound(t_fpc), 0) = "&H00" & EF(Hex(lTDA)) & EF(Hex(lFL)) & EF(Hex(Len(Trim(NoIdFS))))                'Longitud del paquete 2, Número de secuencia Firmado  Valor_Significativo_Mínimo Numeric Posición_de_Inicio

        t_fpc(UBound(t_fpc), UBound(t_fpc)) = "&H00" & EF(Hex(NA)) & EF(Hex(NA)) & EF(Hex(NA))             'Longitud del paquete 3
        '****************************************************** Llenado de los lugares libres de la matriz *************************************************
        Dim X As Integer
        Dim Y As Integer
        For X = 0 To UBound(t_fpc)

            For Y = 0 To UBound(t_fpc)

                If IsNothing(t_fpc(X, Y)) = True Then      'cuando es nothing por valor nulo

                    contraseña = CV()
                    contraseña_a = CV()
                    contraseña_b = CV()
                    t_fpc(X, Y) = "&H00" & contraseña & contraseña_a & contraseña_b

                End If

            Next

        Next

    End Sub
    Public Sub GPKT(ByVal Ruta As String)
        'Esta Subrutina GENERA el archivo para por PRIMERA VEZ, TODO EL SISTEMA ENCRIPTADO COMPLETO
        'Y CON SU PRIMER PAQUETE ENCRIPTADO

        Dim f As Integer = 0
        Dim c As Integer = 0

        AbrirArchivoDeTextoDeEscritura(Ruta)  'Abrir para Escritura

        For f = 0 To UBound(t_fpc)

            For c = 0 To UBound(t_fpc)

                ARDT(Mid(t_fpc(f, c), 5, 6))    'Escribe en disco, server los datos del comando a VXxmitir

            Next

        Next

        CerrarArchivoDeTextoDeEscritura()  'Cerrar

    End Sub
    Public Sub ARDT(ByVal Texto As String)
        'Esta subrutina escribe un renglón con la información encapsulada de eventos ya sea de encriptación o desencriptación

        Registro1.rm_Descripcion = Trim(Texto)
        objStreamWriter.WriteLine(Registro1.rm_Descripcion)

    End Sub

End Module

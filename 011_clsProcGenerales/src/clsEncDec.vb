Option Explicit On
Imports System.IO
Imports System.Windows.Forms
Public Class clsEncDec
    Dim objStreamWriter As StreamWriter
    Dim objStreamReader As StreamReader
    Dim wx As clsWinWrapper
    Public Function LoadConfiguration() As Integer
        LoadConfiguration = 0
        If File.Exists(Application.StartupPath & "\avicnfg.cfg") Then
            LoadConfiguration = LoadFromConfigFile() '3 revisamos la variable si es 1 entonces no se ha encontrado el archivo de configuracion y genera uno, si es cero pasa a la seccion de alertas y verificaciones
        Else
            '1 Creamos la base que sera el archivo de configuracion
            GenerateConfigFile(Application.StartupPath & "\avicnfg.cfg")
        End If
    End Function
    Public Sub ReadDriveId() ' obtiene el UnassignedFdId, identificador para desencriptar

        wx = New clsWinWrapper()
        UnassignedFdId = wx.GetInformations(Mid(Environ("HOMEDRIVE"), 1, 2) & "\")
    End Sub
    Public Sub ReadProductCode() ' obtiene el UnassignedFsId, identificador para desencriptar

        Dim RegistroValor As Object = Nothing
        Dim TempID As String = ""

        UnassignedFsId = DBNull.Value 'con esto se indica que no esta instalado el producto

        RegistroValor = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\BELTAVEL", "NDP", Nothing)
        If IsNothing(RegistroValor) = False Then
            If Len(Trim(CStr(RegistroValor))) <> 0 Then
                TempID = ConvierteCodigo(CStr(RegistroValor))
            End If
            UnassignedFsId = TempID
        End If
    End Sub
    Public Function ConvierteCodigo(ByVal NumeroDeProducto As String) As String

        Dim I As Integer
        Dim Temp1 As Object = ""
        Dim TempChar As String = ""

        For I = 1 To Len(NumeroDeProducto.Trim)
            TempChar = Mid(NumeroDeProducto.Trim, I, 1)
            Select Case TempChar
                Case "-"
                    Temp1 = Trim(CStr(Temp1)) + Trim(CStr(0))
#Region "letras"
                Case "a", "j", "r"
                    Temp1 = Trim(CStr(Temp1)) + Trim(CStr(1))
                Case "b", "k", "s"
                    Temp1 = Trim(CStr(Temp1)) + Trim(CStr(2))
                Case "c", "l", "t"
                    Temp1 = Trim(CStr(Temp1)) + Trim(CStr(3))
                Case "d", "m", "u"
                    Temp1 = Trim(CStr(Temp1)) + Trim(CStr(4))
                Case "e", "n", "v"
                    Temp1 = Trim(CStr(Temp1)) + Trim(CStr(5))
                Case "f", "ñ", "w"
                    Temp1 = Trim(CStr(Temp1)) + Trim(CStr(6))
                Case "g", "o", "x"
                    Temp1 = Trim(CStr(Temp1)) + Trim(CStr(7))
                Case "h", "p", "y"
                    Temp1 = Trim(CStr(Temp1)) + Trim(CStr(8))
                Case "i", "q", "z"
                    Temp1 = Trim(CStr(Temp1)) + Trim(CStr(9))
#End Region
                Case Else
                    Temp1 = Trim(CStr(Temp1)) + Trim(Mid(NumeroDeProducto, I, 1))
            End Select
        Next

        ConvierteCodigo = CStr(Temp1)

    End Function
    Public Function NextRandomValue() As Integer
        Dim Dato As Integer
        Randomize()
        Dato = CInt(Int((255 - 3 * Rnd()) + 0))
        NextRandomValue = Dato
    End Function
    Public Function PadHexDigits(ByVal Dato As String) As String
        'precondicion recibe cadena de 1 caracter
        If Len(Trim(Dato)) = 1 Then
            PadHexDigits = "0" & Trim(Dato)
        Else
            PadHexDigits = Dato
        End If
    End Function
    Public Function HexToDec(ByVal Dato) As Long
        Dim Valor As Long
        On Error Resume Next
        Valor = CLng(Val("&H" & Trim(Dato) & "&"))
        On Error GoTo 0
        HexToDec = Valor
    End Function
    Public Sub LeerArchivoDeTexto(ByVal Ruta As String)

        Dim Linea As String
        AbrirArchivoDeTextoDeLectura(Ruta)
        Try
            Linea = objStreamReader.ReadLine() 'primer linea del archivo
            While (Not Linea Is Nothing)
                Linea = objStreamReader.ReadLine() 'siguente linea   
            End While
        Catch ex As Exception
            'control de errores
        End Try
        CerrarArchivoDeTextoDeLectura()
    End Sub
    Public Sub AbrirArchivoDeTextoDeLectura(ByVal Ruta As String)
        'Crear una variable StreamReader, para abrir el archivo 
        'de solo lectura. La ruta puede ser relativa o absoluta

        objStreamReader = New StreamReader(Ruta)
    End Sub
    Public Sub AbrirArchivoDeTextoDeEscritura(ByVal Ruta As String)
        'Crear una variable StreamWriter, para abrir el archivo 
        'de solo escritura. La ruta puede ser relativa o absoluta

        objStreamWriter = New StreamWriter(Ruta)
    End Sub
    Public Sub CerrarArchivoDeTextoDeLectura()

        objStreamReader.Close()
    End Sub
    Public Sub CerrarArchivoDeTextoDeEscritura()
        'Cerrar el objeto StreamWriter
        'esto preserva los recursos del sistema
        'y asi otros programas pueden tener acceso
        'al archivo de texto

        objStreamWriter.Close()
    End Sub
    Public Sub EMDA()
        'programa para envio manual del archivo de configuracion avicnfg.cfg
        MsgBox("Envie el archivo llamado avicnfg.cfg el cual se encuentra" & vbCrLf & _
        "ubicado en la siguiente ruta: c:\Archivos de programa\AVI 3\avicnfg.cfg" & vbCrLf & _
        "por correo a soporte@vendor.example" & vbCrLf & _
        "o acuda a la siguiente dirección con el archivo mencionado:" & vbCrLf & vbCrLf & _
        "Calle Ejemplo 100" & vbCrLf & _
        "Colonia Centro" & vbCrLf & _
        "Ciudad Ejemplo; México" & vbCrLf & _
        "C.P. 00000" & vbCrLf & _
        "Telefono: (00-00) 00-00-00-00.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, _
        "ARCHIVO GENERADO CORRECTAMENTE")
    End Sub
    Public Function LoadFromConfigFile() As Integer

        ReadDriveId() '1 Rescata UnassignedFdId
        ReadPacketTable(Application.StartupPath + "\avicnfg.cfg") '2 lee el archivo de configuracion y pasa la informacion a la matriz ProcessTable
        ReadPacketHeaders() '3 rescata la posicion de los paquetes CurrentPackageIndex y sus longitudes
        DesempaquetaDD() '4
        DesempaquetaNP() '5
        DesempaquetaFI() '6
        DesempaquetaFF() '7
        DesempaquetaSRV() '8
        DesempaquetaINS() '9
        DesempaquetaPTO() '10
        DesempaquetaBDD() '11
        LoadFromConfigFile = ValidateLicense() '19

    End Function
    Public Sub ReadPacketTable(ByVal Ruta As String)
        '2 lee el archivo de configuracion y pasa la informacion a la matriz ProcessTable
        '------------------------------------------------------------------------------

        Dim j As String
        Dim i As Integer
        Dim h As Integer
        Dim Linea As String

        ReDim ProcessTable(150, 150)
        i = 0
        h = 0

        AbrirArchivoDeTextoDeLectura(Ruta)

        Try
            Linea = objStreamReader.ReadLine() 'primer linea del archivo
            While (Not Linea Is Nothing)
                j = "&H00" & Trim(Linea)
                ProcessTable(i, h) = j
                h = h + 1
                If (h > 150) Then
                    i = i + 1
                    h = 0
                End If
                Linea = objStreamReader.ReadLine() 'siguente linea   
            End While
        Catch ex As Exception
            'control de errores
        End Try
        CerrarArchivoDeTextoDeLectura()
    End Sub
    Public Sub ReadPacketHeaders()
        '3 rescata la posicion de los paquetes CurrentPackageIndex y sus longitudes
        'obtenemos la posicion del paquete de informacion de la licencia de programas 
        CurrentPackageIndex = CInt(HexToDec(Mid(ProcessTable(0, 0), 5, 2)))

        ServerLength = CInt(HexToDec(Mid(ProcessTable(0, 0), 7, 2))) 'obtenemos la longitud del paquete de informacion de la licencia de estaciones
        InstanceLength = CInt(HexToDec(Mid(ProcessTable(0, 0), 9, 2))) 'obtenemos la longitud del paquete de informacion de la licencia tarjetas de entrada salida digital

        PortLength = CInt(HexToDec(Mid(ProcessTable(0, UBound(ProcessTable)), 5, 2))) 'obtenemos la longitud del paquete de informacion de la licencia de puntos
        DatabaseLength = CInt(HexToDec(Mid(ProcessTable(0, UBound(ProcessTable)), 7, 2))) 'obtenemos la longitud del paquete de informacion de la licencia de la ubicacion de la BDD y clave

        StoreLength = CInt(HexToDec(Mid(ProcessTable(UBound(ProcessTable), 0), 5, 2))) 'obtenemos la longitud del paquete de informacion de la licencia de la tienda
        FileLength = CInt(HexToDec(Mid(ProcessTable(UBound(ProcessTable), 0), 7, 2))) 'obtenemos la longitud del paquete de informacion de la fecha limite

    End Sub
    Private Sub DesempaquetaDD()
        '4 Desempaqueta UnassignedFdIdExtended
        PackageIndex = CurrentPackageIndex
        PackageLength = CInt(HexToDec(Mid(ProcessTable(0, UBound(ProcessTable)), 9, 2)))

        Dim i As Integer
        Dim Placeholder As Object = System.DBNull.Value

        For i = CurrentPackageIndex To CurrentPackageIndex + PackageLength
            If i > CurrentPackageIndex Then
                Placeholder = Placeholder & Chr(CInt(HexToDec(Mid(ProcessTable(PackageIndex, i), 5, 2))))
            End If
        Next

        UnassignedFdIdExtended = Placeholder 'clave de activacion del instalador

    End Sub
    Private Sub DesempaquetaNP()
        '5 Desempaqueta UnassignedFsIdExtended
        PackageIndex = CurrentPackageIndex + 1
        PackageLength = CInt(HexToDec(Mid(ProcessTable(UBound(ProcessTable), 0), 9, 2)))

        Dim i As Integer
        Dim Placeholder As Object = System.DBNull.Value

        For i = CurrentPackageIndex To CurrentPackageIndex + PackageLength
            If i > CurrentPackageIndex Then
                Placeholder = Placeholder & Chr(CInt(HexToDec(Mid(ProcessTable(PackageIndex, i), 5, 2))))
            ElseIf i = CurrentPackageIndex Then

            End If
        Next

        UnassignedFsIdExtended = Placeholder 'clave de activacion del identificador del producto

    End Sub
    Private Sub DesempaquetaFI()
        '6 Desempaqueta FirstReadSettingExtended
        PackageIndex = CurrentPackageIndex + 2
        PackageLength = 8

        Dim i As Integer
        Dim Placeholder As Object = System.DBNull.Value

        For i = CurrentPackageIndex To CurrentPackageIndex + PackageLength
            If i > CurrentPackageIndex Then
                Placeholder = Placeholder & Chr(CInt(HexToDec(Mid(ProcessTable(PackageIndex, i), 5, 2))))
            ElseIf i = CurrentPackageIndex Then

            End If
        Next

        FirstReadSettingExtended = Placeholder 'fecha de instalacion del programa

    End Sub
    Private Sub DesempaquetaFF()
        '7 Desempaqueta ColumnDataValueSettingExtended
        PackageIndex = CurrentPackageIndex + 3
        PackageLength = 8

        Dim i As Integer
        Dim Placeholder As Object = System.DBNull.Value

        For i = CurrentPackageIndex To CurrentPackageIndex + PackageLength
            If i > CurrentPackageIndex Then
                Placeholder = Placeholder & Chr(CInt(HexToDec(Mid(ProcessTable(PackageIndex, i), 5, 2))))
            ElseIf i = CurrentPackageIndex Then

            End If
        Next

        ColumnDataValueSettingExtended = Placeholder 'fecha de verificacion de serial

    End Sub
    Private Sub DesempaquetaSRV()
        '8 Desempaqueta el numero Serial de las estaciones
        PackageIndex = CurrentPackageIndex + 4
        PackageLength = ServerLength

        Dim i As Integer
        Dim Placeholder As Object = System.DBNull.Value

        For i = CurrentPackageIndex To CurrentPackageIndex + PackageLength
            If i > CurrentPackageIndex Then
                Placeholder = Placeholder & Chr(CInt(HexToDec(Mid(ProcessTable(PackageIndex, i), 5, 2))))
            ElseIf i = CurrentPackageIndex Then

            End If
        Next

        ServerExtended = Placeholder 'licencia de estaciones

    End Sub
    Private Sub DesempaquetaINS()
        '9 Desempaqueta el numero de tarjetas de entrada-salida digital
        PackageIndex = CurrentPackageIndex + 5
        PackageLength = InstanceLength

        Dim i As Integer
        Dim Placeholder As Object = System.DBNull.Value


        For i = CurrentPackageIndex To CurrentPackageIndex + PackageLength
            If i > CurrentPackageIndex Then
                Placeholder = Placeholder & Chr(CInt(HexToDec(Mid(ProcessTable(PackageIndex, i), 5, 2))))
            ElseIf i = CurrentPackageIndex Then

            End If
        Next

        InstanceExtended = Placeholder 'licencia de tarjetas de entrada-salida

    End Sub
    Private Sub DesempaquetaPTO()
        '10 Desempaqueta el numero de puntos que puede adquirir el programa
        PackageIndex = CurrentPackageIndex + 6
        PackageLength = PortLength

        Dim i As Integer
        Dim Placeholder As Object = System.DBNull.Value

        For i = CurrentPackageIndex To CurrentPackageIndex + PackageLength
            If i > CurrentPackageIndex Then
                Placeholder = Placeholder & Chr(CInt(HexToDec(Mid(ProcessTable(PackageIndex, i), 5, 2))))
            ElseIf i = CurrentPackageIndex Then

            End If
        Next

        PortExtended = Placeholder 'licencia de puntos

    End Sub
    Private Sub DesempaquetaBDD()
        '11 Desempaqueta la informacion de la bdd
        PackageIndex = CurrentPackageIndex + 7
        PackageLength = DatabaseLength

        Dim i As Integer
        Dim Placeholder As Object = System.DBNull.Value


        For i = CurrentPackageIndex To CurrentPackageIndex + PackageLength
            If i > CurrentPackageIndex Then
                Placeholder = Placeholder & Chr(CInt(HexToDec(Mid(ProcessTable(PackageIndex, i), 5, 2))))
            ElseIf i = CurrentPackageIndex Then

            End If
        Next

        DatabaseExtended = Placeholder 'informacion de ubicacion de la BDD

    End Sub
    Public Function ValidateLicense() As Integer
        'quita desencriptacion
        'retorna 0 todo bien
        'retorna 1 no original
        'retorna 2 archivo de configuracion corrupto 
        'Retorna 3 cuando se cumple el periodo de prueba
        Dim lbPermiso As Boolean = True
        Dim cod_ini As Integer = 0
        Dim CadenaDeTrabajo As String = ""
        Dim CadenaDeTrabajo2 As String = ""
        Dim Razon As String = ""

        Dim FechaDeVigencia1 As Date = CDate("31/12/1899")
        Dim FechaDeVigencia As Date = CDate("31/12/1899")
        Dim FechaSistema As Date = CDate("31/12/1899")
        Dim R_Dif As Object = DBNull.Value
        Dim texto1 As Object
        Dim texto2 As Object

        Try
            CadenaDeTrabajo = CStr(UnassignedFsIdExtended)
            CadenaDeTrabajo2 = CStr(UnassignedFdId)
            texto1 = CadenaDeTrabajo
            texto2 = CadenaDeTrabajo2
            XorStrings(texto1, texto2)
            CadenaDeTrabajo2 = CStr(texto2)
            CadenaDeTrabajo = CStr(texto1)

            UnassignedFsId = CadenaDeTrabajo

            NoDataPlaceholder = CadenaDeTrabajo

        Catch ex As Exception
            MsgBox("Se detecto corrupcion en el archivo de configuracion. DPKT-NDP. [" & ex.Message & "]")
            cod_ini = 2
            lbPermiso = False
        End Try

        If lbPermiso Then
            Try
                CadenaDeTrabajo = CStr(UnassignedFdIdExtended)
                CadenaDeTrabajo2 = CStr(UnassignedFsId)
                texto2 = CadenaDeTrabajo
                texto1 = CadenaDeTrabajo2
                XorStrings(texto2, texto1)
                CadenaDeTrabajo2 = CStr(texto1)
                CadenaDeTrabajo = CStr(texto2)

                If UnassignedFdId.ToString.Trim <> CadenaDeTrabajo.ToString.Trim Then
                    MsgBox("El registro de producto original no se ha encontrado" & vbCrLf & _
                    "o esta intentando utilizar una copia pirata, lo cual" & vbCrLf & _
                    "es un delito que esta sancionado por la Ley Federal del" & vbCrLf & _
                    "derecho de autor." & vbCrLf & vbCrLf & _
                    "Si tiene alguna duda o comentario envia un correo a ventas@vendor.example" & vbCrLf & _
                    "o visite nuestra página: www.vendor.example. " & vbCrLf & _
                    "[123456-" & UnassignedFdId.ToString.Trim & "-543210]" & "[748159-" & CadenaDeTrabajo.ToString.Trim & "-326159]", _
                    MsgBoxStyle.Critical, "PRODUCTO ORIGINAL NO ENCONTRADO")
                    lbPermiso = False
                    cod_ini = 1
                End If
            Catch ex As Exception
                MsgBox("Se detecto corrupcion en el archivo de configuracion. DPKT-DD. [" & ex.Message & "]")
                cod_ini = 2
                lbPermiso = False
            End Try
        End If

        If lbPermiso Then
            Try
                CadenaDeTrabajo = CStr(FirstReadSettingExtended)
                CadenaDeTrabajo2 = CStr(UnassignedFdId)
                texto1 = CadenaDeTrabajo
                texto2 = CadenaDeTrabajo2
                XorStrings(texto1, texto2)
                CadenaDeTrabajo2 = CStr(texto2)
                CadenaDeTrabajo = CStr(texto1)
                FechaDeVigencia1 = CDate(Mid(CadenaDeTrabajo, 1, 4) & "/" & Mid(CadenaDeTrabajo, 5, 2) & "/" & Mid(CadenaDeTrabajo, 7, 2))
            Catch ex As Exception
                MsgBox("Se detecto corrupcion en el archivo de configuracion. DPKT-FR. [" & ex.Message & "]")
                cod_ini = 2
                lbPermiso = False
            End Try
        End If

        If lbPermiso Then
            Try
                CadenaDeTrabajo = CStr(ColumnDataValueSettingExtended)
                CadenaDeTrabajo2 = CStr(UnassignedFdId)
                texto2 = CadenaDeTrabajo
                texto1 = CadenaDeTrabajo2
                XorStrings(texto2, texto1)
                CadenaDeTrabajo2 = CStr(texto1)
                CadenaDeTrabajo = CStr(texto2)
                FechaDeVigencia = CDate(Mid(CadenaDeTrabajo, 1, 4) & "/" & Mid(CadenaDeTrabajo, 5, 2) & "/" & Mid(CadenaDeTrabajo, 7, 2))
            Catch ex As Exception
                MsgBox("Se detecto corrupcion en el archivo de configuracion. DPKT-FV. [" & ex.Message & "]")
                cod_ini = 2
                lbPermiso = False
            End Try
        End If

        If lbPermiso Then
            Try
                CadenaDeTrabajo = CStr(ServerExtended)
                CadenaDeTrabajo2 = CStr(UnassignedFdId)
                texto1 = CadenaDeTrabajo
                texto2 = CadenaDeTrabajo2
                XorStrings(texto1, texto2)
                CadenaDeTrabajo2 = CStr(texto2)
                CadenaDeTrabajo = CStr(texto1)
                Server = CadenaDeTrabajo
            Catch ex As Exception
                MsgBox("Se detecto corrupcion en el archivo de configuracion. DPKT-SVR. [" & ex.Message & "]")
                cod_ini = 2
                lbPermiso = False
            End Try
        End If

        If lbPermiso Then
            Try
                CadenaDeTrabajo = CStr(InstanceExtended)
                CadenaDeTrabajo2 = CStr(UnassignedFdId)
                texto2 = CadenaDeTrabajo
                texto1 = CadenaDeTrabajo2
                XorStrings(texto2, texto1)
                CadenaDeTrabajo2 = CStr(texto1)
                CadenaDeTrabajo = CStr(texto2)
                Instance = CadenaDeTrabajo
            Catch ex As Exception
                MsgBox("Se detecto corrupcion en el archivo de configuracion. DPKT-INS. [" & ex.Message & "]")
                cod_ini = 2
                lbPermiso = False
            End Try
        End If

        If lbPermiso Then
            Try
                CadenaDeTrabajo = CStr(PortExtended)
                CadenaDeTrabajo2 = CStr(UnassignedFdId)
                texto1 = CadenaDeTrabajo
                texto2 = CadenaDeTrabajo2
                XorStrings(texto1, texto2)
                CadenaDeTrabajo2 = CStr(texto2)
                CadenaDeTrabajo = CStr(texto1)
                Port = CadenaDeTrabajo
            Catch ex As Exception
                MsgBox("Se detecto corrupcion en el archivo de configuracion. DPKT-PTO. [" & ex.Message & "]")
                cod_ini = 2
                lbPermiso = False
            End Try
        End If

        If lbPermiso Then
            Try
                CadenaDeTrabajo = CStr(DatabaseExtended)
                CadenaDeTrabajo2 = CStr(UnassignedFdId)
                texto2 = CadenaDeTrabajo
                texto1 = CadenaDeTrabajo2
                XorStrings(texto2, texto1)
                CadenaDeTrabajo2 = CStr(texto1)
                CadenaDeTrabajo = CStr(texto2)
                Database = CadenaDeTrabajo
            Catch ex As Exception
                MsgBox("Se detecto corrupcion en el archivo de configuracion. DPKT-BDD. [" & ex.Message & "]")
                cod_ini = 2
                lbPermiso = False
            End Try
        End If

        If lbPermiso Then 'obtiene la diferencia en dias entre la fecha actual y la fecha de vigencia

            R_Dif = DateDiff(DateInterval.Day, Now, FechaDeVigencia, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
            If R_Dif = 0 Or R_Dif < 0 Then
                Razon = "Su periodo de prueba ha terminado." & vbCrLf & _
                "Solicite su licencia definitiva." & vbCrLf & vbCrLf & _
                "Si tiene alguna duda o comentario envia un correo a ventas@vendor.example" & vbCrLf & _
                "o visite nuestra página: www.vendor.example."
                MsgBox(Razon, MsgBoxStyle.Critical, "PERIODO DE PRUEBA TERMINADO")
                cod_ini = 3
            ElseIf R_Dif <= 30 Then

            End If
        End If

        ValidateLicense = cod_ini

    End Function
    Public Sub GenerateConfigFile(ByVal Ruta As String) 'crear el archivo de verificacion de la informacion de inicio
        'Proceso de verificacion de informacion de inicio

        CurrentPackageIndex = 0

        DEPAU() '1 genera el arreglo vacio ProcessTable y determina la posicion donde se empezara a almacenar la informacion de inicio 
        ReadDriveId() '2 Obtiene la informacion del UnassignedFdId e instalador
        ReadProductCode() '3 obtiene la informacion del UnassignedFsId e instalador
        BuildPacketValues() '4 Desplaza los identificadores para obtener los datos cifrados UnassignedFdIdExtended y UnassignedFsIdExtended
        EncodeDriveIdIntoTable(CurrentPackageIndex) '5 Almacena la informacion de UnassignedFdIdExtended en el archivo de configuracion
        EncodeSerialIntoTable(CurrentPackageIndex) '6 Almacena la informacion de UnassignedFsIdExtended en el archivo de configuracion
        EncodeReleaseDateIntoTable(CurrentPackageIndex) '7 Almacena la informacion de FirstReadSettingExtended en el archivo de configuracion
        EncodeExpiryDateIntoTable(CurrentPackageIndex) '8 Almacena la informacion de ColumnDataValueSettingExtended en el archivo de configuracion
        FillEmptyCells() '9 Llena el resto de la matriz ProcessTable para que no sea doble y falsa
        WritePacketTable(Ruta) '10 graba el documento de configuracion en la ruta que el usuario designo
        EMDA()
        'terminamos el procedimiento
    End Sub
    Public Sub DEPAU() ' determina la posicion donde se empezara a almacenar la informacion de inicio 
        ReDim ProcessTable(150, 150)
        'determina la posicion de inicio en el archivo de configuracion
        'el inicio no sera mayor de 135 por la longitud del paquete de informacion
        Randomize()
        Do
            CurrentPackageIndex = CInt(Int(((146) * Rnd()) + 0))
        Loop While CurrentPackageIndex > 135
    End Sub
    Public Sub XorStrings(ByRef Arg1 As Object, ByRef Arg2 As Object) 'desplaza fragmento z 2 
        Dim i As Integer
        Dim d As Long
        Dim c As Object
        d = Len(Arg2)
        For i = 1 To Len(Arg1) Step 1
            c = Asc(Mid(CStr(Arg2), CInt(i Mod d - d * (i Mod d = 0)), 1))
            Mid(Arg1, i, 1) = Chr(Asc(Mid(Arg1, i, 1)) Xor c)
        Next i
    End Sub
    Public Sub DFZ(ByRef Arg1 As Object, ByRef Arg2 As Object)
        XorStrings(Arg1, Arg2)
    End Sub
    Public Function DCMP(ByVal Dato As Object) As String
        Return New clsProcGenerales().Descomprime(Dato)
    End Function
    Public Sub BuildPacketValues() 'aplica desplazamiento fragmento z
        Dim CadenaDeTrabajo As String
        Dim CadenaDeTrabajo2 As String

        CadenaDeTrabajo = CStr(UnassignedFdId)
        CadenaDeTrabajo2 = CStr(UnassignedFsId)
        XorStrings(CadenaDeTrabajo, CadenaDeTrabajo2)
        UnassignedFdIdExtended = CadenaDeTrabajo

        CadenaDeTrabajo = CStr(UnassignedFsId)
        CadenaDeTrabajo2 = CStr(UnassignedFdId)
        XorStrings(CadenaDeTrabajo, CadenaDeTrabajo2)
        UnassignedFsIdExtended = CadenaDeTrabajo

        FirstReadSetting = Format(Now(), "yyyyMMdd")
        CadenaDeTrabajo = CStr(FirstReadSetting)
        CadenaDeTrabajo2 = CStr(UnassignedFdId)
        XorStrings(CadenaDeTrabajo, CadenaDeTrabajo2)
        FirstReadSettingExtended = CadenaDeTrabajo

        ColumnDataValueSetting = Format(Now(), "yyyyMMdd")
        CadenaDeTrabajo = CStr(ColumnDataValueSetting)
        CadenaDeTrabajo2 = CStr(UnassignedFdId)
        XorStrings(CadenaDeTrabajo, CadenaDeTrabajo2)
        ColumnDataValueSettingExtended = CadenaDeTrabajo
    End Sub
    Public Sub EncodeDriveIdIntoTable(ByVal c_pi As Integer) 'almacena la Informacion de Parte de Datos del Fragmento Z
        'esta procedimiento almacena la informacion de la parte de datos UnassignedFdIdExtended
        'en la matriz ProcessTable y tambien genera los datos estaticos con azar
        Dim i As Integer
        Dim CadenaZ As String = ""
        Dim TempB As String = ""
        Dim TempO As Object = DBNull.Value
        Dim TempO2 As Object = DBNull.Value

        For i = 0 To Len(UnassignedFdIdExtended)

            If i > 0 Then
                CadenaZ = "&H00"
                TempB = PadHexDigits(Hex(Asc(Mid(UnassignedFdIdExtended, i, 1))))
                TempO = RandomHexByte()
                TempO2 = RandomHexByte()
                ProcessTable(c_pi, c_pi + i) = CadenaZ + TempB & TempO & TempO2
            ElseIf i = 0 Then
                CadenaZ = "&H00"
                TempB = PadHexDigits(Hex(42))
                TempO = RandomHexByte()
                TempO2 = RandomHexByte()
                ProcessTable(c_pi, c_pi + i) = CadenaZ + TempB & TempO & TempO2
            End If

        Next
    End Sub
    Public Sub EncodeSerialIntoTable(ByVal c_pi As Integer) 'almacena la Informacion de Estatica del Fragmento Z
        'esta procedimiento almacena la informacion de la parte de datos UnassignedFsIdExtended
        'en la matriz ProcessTable y tambien genera los datos estaticos con azar
        Dim i As Integer
        Dim CadenaZ As String = ""
        Dim TempB As String = ""
        Dim TempO As Object = DBNull.Value
        Dim TempO2 As Object = DBNull.Value

        For i = 0 To Len(UnassignedFsIdExtended)

            If i > 0 Then
                CadenaZ = "&H00"
                TempB = PadHexDigits(Hex(Asc(Mid(UnassignedFsIdExtended, i, 1))))
                TempO = RandomHexByte()
                TempO2 = RandomHexByte()
                ProcessTable(c_pi + 1, c_pi + i) = CadenaZ + TempB & TempO & TempO2
            ElseIf i = 0 Then
                CadenaZ = "&H00"
                TempB = PadHexDigits(Hex(42))
                TempO = RandomHexByte()
                TempO2 = RandomHexByte()
                ProcessTable(c_pi + 1, c_pi + i) = CadenaZ + TempB & TempO & TempO2
            End If

        Next
    End Sub
    Public Sub EncodeReleaseDateIntoTable(ByVal c_pi As Integer) 'almacena la Informacion de Estatica del Fragmento Z
        'esta procedimiento almacena la informacion de la parte de datos FirstReadSettingExtended
        'en la matriz ProcessTable y tambien genera los datos estaticos con azar
        Dim i As Integer
        Dim CadenaZ As String = ""
        Dim TempB As String = ""
        Dim TempO As Object = DBNull.Value
        Dim TempO2 As Object = DBNull.Value

        For i = 0 To Len(FirstReadSettingExtended)

            If i > 0 Then
                CadenaZ = "&H00"
                TempB = PadHexDigits(Hex(Asc(Mid(FirstReadSettingExtended, i, 1))))
                TempO = RandomHexByte()
                TempO2 = RandomHexByte()
                ProcessTable(c_pi + 2, c_pi + i) = CadenaZ + TempB & TempO & TempO2
            ElseIf i = 0 Then
                CadenaZ = "&H00"
                TempB = PadHexDigits(Hex(42))
                TempO = RandomHexByte()
                TempO2 = RandomHexByte()
                ProcessTable(c_pi + 2, c_pi + i) = CadenaZ + TempB & TempO & TempO2
            End If

        Next
    End Sub
    Public Sub EncodeExpiryDateIntoTable(ByVal c_pi As Integer) 'almacena la Informacion de Estatica del Fragmento Z
        'esta procedimiento almacena la informacion de la parte de datos ColumnDataValueSettingExtended
        'en la matriz ProcessTable y tambien genera los datos estaticos con azar
        Dim i As Integer
        Dim CadenaZ As String = ""
        Dim TempB As String = ""
        Dim TempO As Object = DBNull.Value
        Dim TempO2 As Object = DBNull.Value

        For i = 0 To Len(ColumnDataValueSettingExtended)

            If i > 0 Then
                CadenaZ = "&H00"
                TempB = PadHexDigits(Hex(Asc(Mid(ColumnDataValueSettingExtended, i, 1))))
                TempO = RandomHexByte()
                TempO2 = RandomHexByte()
                ProcessTable(c_pi + 3, c_pi + i) = CadenaZ + TempB & TempO & TempO2
            ElseIf i = 0 Then
                CadenaZ = "&H00"
                TempB = PadHexDigits(Hex(42))
                TempO = RandomHexByte()
                TempO2 = RandomHexByte()
                ProcessTable(c_pi + 3, c_pi + i) = CadenaZ + TempB & TempO & TempO2
            End If

        Next
    End Sub
    Public Function RandomHexByte() As Object 'crea valores para llenar la matriz ProcessTable
        'generador de contenido vacio azar para la matriz ProcessTable
        'creada para evitar falsificar el archivo de configuracion
        Dim Dato As Object
        Randomize()
        Dato = PadHexDigits(Hex(Int(((255) * Rnd()) + 0)))
        RandomHexByte = Dato
    End Function
    Public Sub FillEmptyCells()
        'Llena los lugares vacios de la matriz ProcessTable con valores estaticos extraidos del archivo origen
        Dim A As Integer
        Dim Temp1 As String = ""
        Dim TempO As Object = DBNull.Value
        Dim TempO2 As Object = DBNull.Value

        ProcessTable(0, 0) = "&H00" + PadHexDigits(Hex(CurrentPackageIndex)) + PadHexDigits(Hex(CurrentPackageIndex)) + PadHexDigits(Hex(NextRandomValue))
        ProcessTable(0, UBound(ProcessTable)) = "&H00" + PadHexDigits(Hex(CurrentPackageIndex)) + PadHexDigits(Hex(CurrentPackageIndex)) + PadHexDigits(Hex(PrimaryCoordinateX))
        ProcessTable(UBound(ProcessTable), 0) = "&H00" + PadHexDigits(Hex(CurrentPackageIndex)) + PadHexDigits(Hex(CurrentPackageIndex)) + PadHexDigits(Hex(PrimaryCoordinateY))
        ProcessTable(UBound(ProcessTable), UBound(ProcessTable)) = "&H00" + PadHexDigits(Hex(NextRandomValue)) + PadHexDigits(Hex(NextRandomValue)) + PadHexDigits(Hex(NextRandomValue))

        For A = 0 To UBound(ProcessTable)
            Dim B As Integer
            For B = 0 To UBound(ProcessTable)
                If IsNothing(ProcessTable(A, B)) Then
                    Temp1 = CStr(RandomHexByte())
                    TempO = RandomHexByte()
                    TempO2 = RandomHexByte()
                    ProcessTable(A, B) = "&H00" + Temp1 & TempO & TempO2
                End If
            Next
        Next
    End Sub
    Public Sub WritePacketTable(ByVal Ruta As String) ' graba el documento de configuracion en la ruta que el usuario designo
        'esta funcion toma la informacion de la matriz ProcessTable y la graba en un archivo apto para que pueda 
        'ser leido, borrado e incluso transportado para ser instalado manualmente
        'el archivo creado es en modo texto
        Dim i As Integer = 0
        Dim h As Integer = 0

        AbrirArchivoDeTextoDeEscritura(Ruta)

        For i = 0 To UBound(ProcessTable)
            For h = 0 To UBound(ProcessTable)
                ARDT(Mid(ProcessTable(i, h), 5, 6))
            Next
        Next
        CerrarArchivoDeTextoDeEscritura()
    End Sub
    Public Sub ARDT(ByVal Texto As String)
        Registro1.rm_Descripcion = Trim(Texto)
        objStreamWriter.WriteLine(Registro1.rm_Descripcion)
    End Sub
End Class

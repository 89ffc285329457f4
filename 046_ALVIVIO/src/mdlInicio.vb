''' <summary>
''' Routines of the start-up and sign-in that mdiMenuPrincipal and frmLogin call as module
''' routines.
''' </summary>
Module mdlInicio
    ''' <summary>
    ''' "Principal Desenscripta": reads avicnfg.cfg through the key-file reader of 011 (clsEncDec)
    ''' and, when it is valid, leaves its product number, server, instance, port and database in
    ''' NDP, SRV, INS, PTO and BDD. Returns the reader's answer: 0 valid, 1 not original, 2
    ''' corrupt, 3 trial period over.
    ''' </summary>
    Public Function PPPVDOP() As Integer
        Dim Enc_Dec As New clsProcGenerales.clsEncDec
        Dim Resultado As Integer = Enc_Dec.LoadFromConfigFile()
        If Resultado = 0 Then
            NDP = clsProcGenerales.mdlDefinicionesGlobales.UnassignedFsId
            SRV = clsProcGenerales.mdlDefinicionesGlobales.Server
            INS = clsProcGenerales.mdlDefinicionesGlobales.Instance
            PTO = clsProcGenerales.mdlDefinicionesGlobales.Port
            BDD = clsProcGenerales.mdlDefinicionesGlobales.Database
        End If
        Return Resultado
    End Function

    ''' <summary>
    ''' Checks that the configured database (gServer, gBaseDeDatos) answers, reading its users'
    ''' table. 0 when it does; 1, after telling the user, when it does not.
    ''' </summary>
    Public Function VerificaAccesoABaseDeDatos() As Integer
        Dim oAccesoAdatos As New clsAVI7N.clsAccesarBdD
        Try
            Dim Datos As OleDb.OleDbDataReader = oAccesoAdatos.ConsultaGenericaDeInformacion(gBaseDeDatos, gServer, "SELECT COUNT(*) FROM AVI091USU")
            Datos.Close()
            Return 0
        Catch ex As Exception
            MsgBox("No se puede accesar a la base de datos " & gBaseDeDatos & " en " & gServer & "." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ACCESO A LA BASE DE DATOS")
            Return 1
        End Try
    End Function

    ''' <summary>
    ''' Fills the toolbar's exchange-rate list with the rates recorded for FechaDeOperacion, one item
    ''' per currency: the purchase, sale or average rate, whichever the row's flags choose.
    ''' </summary>
    Public Sub LLenarComboMonedasYTDC(ByVal BDD As String, ByVal SVR As String, ByVal FechaDeOperacion As Date, ByRef cmbMoneda As ToolStripComboBox)
        Dim oMantHistMon As New clsALVIVIO.clsMantHistoricoMonedas
        Dim dr As OleDb.OleDbDataReader = Nothing
        Dim DsTDC As New DataSet
        Dim str As String = Nothing

        dr = oMantHistMon.TipoDeCambioPorFecha(BDD, SVR, FechaDeOperacion)
        If dr.HasRows Then
            DsTDC.Tables.Add("TDC")
            DsTDC.Tables("TDC").Load(dr)
        End If
        dr.Close()

        cmbMoneda.Items.Clear()
        If DsTDC.Tables.Contains("TDC") AndAlso DsTDC.Tables("TDC").Rows.Count > 0 Then
            For Each dx As DataRow In DsTDC.Tables("TDC").Rows
                If dx("UsarVC") = True Then
                    str = dx("Moneda") & " (" & Format(CDate(dx("Fecha")), "yyyy-MM-dd") & " " & Format(CDate(dx("Hora")), "HH:mm:ss") & ") " & Format(dx("ValorDeCompra"), MascaraMonedaCS)
                    cmbMoneda.Items.Add(str)
                ElseIf dx("UsarVV") = True Then
                    str = dx("Moneda") & " (" & Format(CDate(dx("Fecha")), "yyyy-MM-dd") & " " & Format(CDate(dx("Hora")), "HH:mm:ss") & ") " & Format(dx("ValorDeVenta"), MascaraMonedaCS)
                    cmbMoneda.Items.Add(str)
                ElseIf dx("UsarVP") = True Then
                    str = dx("Moneda") & " (" & Format(CDate(dx("Fecha")), "yyyy-MM-dd") & " " & Format(CDate(dx("Hora")), "HH:mm:ss") & ") " & Format(dx("ValorPromedio"), MascaraMonedaCS)
                    cmbMoneda.Items.Add(str)
                End If
            Next
        End If
    End Sub

    Public Function HexToDec(ByVal Dato) As Long
        Dim Enc_Dec As New clsProcGenerales.clsEncDec
        Return Enc_Dec.HexToDec(Dato)
    End Function

    ''' <summary>
    ''' The users' password step of 011 clsEncDec.DFZ (applying it twice gives the text back).
    ''' </summary>
    Public Sub DFZ(ByRef Arg1 As String, ByRef Arg2 As String)
        Dim Enc_Dec As New clsProcGenerales.clsEncDec
        Dim Texto As Object = Arg1
        Dim Clave As Object = Arg2
        Enc_Dec.DFZ(Texto, Clave)
        Arg1 = CStr(Texto)
    End Sub

    ''' <summary>
    ''' Writes a password the way frmLogin.Descomprime reads it: each character as two hexadecimal
    ''' digits, so "Ab" becomes "4162".
    ''' </summary>
    Public Function CodificarContraseña(ByVal Contraseña As String) As String
        Dim Resultado As New System.Text.StringBuilder
        For Each Caracter As Char In Contraseña
            Resultado.Append(Right("0" & Hex(Asc(Caracter)), 2))
        Next
        Return Resultado.ToString
    End Function

    ''' <summary>
    ''' Makes the warehouse chosen at sign-in the working one and takes its national currency into
    ''' gMonedaNacional, and its name into gMonedaNacionalNombre.
    ''' </summary>
    Public Sub ObtenerInformacionDelAlmacenSeleccionado(ByVal Almacen As Integer)
        Dim Datos As OleDb.OleDbDataReader = oMantAlmacenes.ConsultaDatosAlmacen(gBaseDeDatos, gServer, Almacen)
        gAlmacen = Almacen
        If Datos.HasRows Then
            Datos.Read()
            gMonedaNacional = Datos("MonedaNacional").ToString.Trim
            gMonedaNacionalNombre = Datos("MonedaNacionalNombre").ToString.Trim
        End If
        Datos.Close()
    End Sub
End Module

''' <summary>
''' Shared helpers for a Windows Forms client. They fill and search data-bound combo boxes, filter
''' keystrokes, format numbers and RFC codes into text controls, and replace nulls and blanks with
''' defaults. They also convert images to and from bytes and write text logs. Most members work
''' late-bound on any object with a Text or BackColor property. The filters return 0 to drop a key,
''' or the key itself to let it through. EjecutarShell runs a hidden process and writes its output
''' through the class's own StreamWriter field, using the open, write and close helpers in that
''' order.
''' </summary>
Public Class clsProcGenerales
    Public Const CeroPesosCS As String = "$0.00"
    Public Const CeroPesosSS As String = "$0.00"
    Public Const MascaraCantidad As String = "###,###,###,##0.000"
    Public Const MascaraMonedaCS As String = "$###,###,###,##0.00"
    Public Const MascaraMonedaSS As String = "###,###,###,##0.00"
    Public Const MascaraFechaAMD As String = "yyyy-MM-dd"
    Public Const MascaraFechaDMA As String = "dd-MM-yyyy"
    Public Const MascaraHoraHMS As String = "HH:mm:ss"
    ''' <summary>
    ''' Delegate that GetThumbnailImage requires, created once in the constructor; it points at
    ''' MycallBack, which returns False, so thumbnail creation is never cancelled.
    ''' </summary>
    Private CallBack As Image.GetThumbnailImageAbort
    ''' <summary>
    ''' Writer shared by EjecutarShell's log writes; the file helpers below take a ByRef parameter
    ''' of the same name, which shadows this field inside them.
    ''' </summary>
    Private objStreamWriter As System.IO.StreamWriter
    Private objStreamReader As System.IO.StreamReader
    ''' <summary>
    ''' Holds the last text written by AgregarRegistroDeTexto.
    ''' </summary>
    Private RegistroTxt As RegMatriz

    Public Sub New()
        MyBase.New()
        CallBack = New Image.GetThumbnailImageAbort(AddressOf MycallBack)
    End Sub
    Public Function MycallBack() As Boolean
        Return False
    End Function
    ''' <summary>
    ''' Binding errors are swallowed, so a bad member name or table leaves the combo as the binding
    ''' left it, with no error reported.
    ''' </summary>
    Public Sub LlenarComboDS(ByRef Combo As ComboBox, ByVal DT As DataTable, ByVal DisplayMember As String, ByVal ValueMember As String)
        Try
            Combo.DataSource = DT
            Combo.DisplayMember = DisplayMember
            Combo.ValueMember = ValueMember
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Items must be DataRowView, as they are after LlenarComboDS binds a DataTable. The NombreItem
    ''' column is compared as a string. When nothing matches, Indice keeps its default 0, so the
    ''' first index is returned.
    ''' </summary>
    Public Function BuscarIndicePorValorEnCombo(ByRef combo As ComboBox, ByVal valor As String, ByVal NombreItem As String) As Integer
        Dim Indice As Integer
        For I As Integer = 0 To combo.Items.Count - 1
            If CType(CType(combo.Items.Item(I), System.Data.DataRowView).Item(NombreItem), String) = valor Then
                Indice = I
                Exit For
            End If
        Next
        Return Indice
    End Function
    ''' <summary>
    ''' Array.IndexOf compares with Equals, so Indice must have the same type as the elements: a
    ''' boxed Integer for a numeric array, a String otherwise. It returns -1 when Arr is Nothing or
    ''' the value is absent.
    ''' </summary>
    Public Function BuscaDescripcionDeCombo(ByVal Arr As Object, ByVal Indice As Object, Optional ByVal ArrayNumerico As Boolean = True) As Integer
        Dim I As Integer = -1
        If ArrayNumerico Then
            If Not IsNothing(Arr) Then
                I = Array.IndexOf(CType(Arr, Integer()), Indice)
            End If
        Else
            If Not IsNothing(Arr) Then
                I = Array.IndexOf(CType(Arr, String()), Indice)
            End If
        End If
        Return I
    End Function
    Public Function BuscaIndexSeleccionadoDeCombo(ByVal Combo As ComboBox) As Integer
        BuscaIndexSeleccionadoDeCombo = Combo.SelectedIndex
    End Function
    ''' <summary>
    ''' Non-numeric input, including Nothing and "", becomes 0 and shows as "$0.00"; 1234.5 shows as
    ''' "$1,234.50".
    ''' </summary>
    Public Sub AplicaFormatoDeMoneda(ByRef Objeto As Object, ByVal Valor As Object)
        Dim strFecha As Decimal = IIf(IsNumeric(Valor), Valor, 0)
        Objeto.text = Format(CDec(strFecha), MascaraMonedaCS)
    End Sub
    ''' <summary>
    ''' Same as AplicaFormatoDeMoneda without the "$"; 1234.5 shows as "1,234.50".
    ''' </summary>
    Public Sub AplicaFormatoDeMonedaSS(ByRef Objeto As Object, ByVal Valor As Object)
        Dim strFecha As Decimal = IIf(IsNumeric(Valor), Valor, 0)
        Objeto.text = Format(CDec(strFecha), MascaraMonedaSS)
    End Sub
    ''' <summary>
    ''' Always keeps two decimals and shows up to four, rounding beyond that; 1.5 shows as "1.50"
    ''' and 1.23456 as "1.2346".
    ''' </summary>
    Public Sub AplicaFormatoDeMonedaSS4D(ByRef Objeto As Object, ByVal Valor As Object)
        Dim strFecha As Decimal = IIf(IsNumeric(Valor), Valor, 0)
        Objeto.text = Format(CDec(strFecha), "###,###,###,##0.00##")
    End Sub
    ''' <summary>
    ''' Up to six decimals; 1.2345678 shows as "1.234568".
    ''' </summary>
    Public Sub AplicaFormatoDeMonedaSS6D(ByRef Objeto As Object, ByVal Valor As Object)
        Dim strFecha As Decimal = IIf(IsNumeric(Valor), Valor, 0)
        Objeto.text = Format(CDec(strFecha), "###,###,###,##0.00####")
    End Sub
    ''' <summary>
    ''' Three fixed decimals; 12 shows as "12.000".
    ''' </summary>
    Public Sub AplicaFormatoDeProducto(ByRef Objeto As Object, ByVal Valor As Object)
        Dim strFecha As Decimal = IIf(IsNumeric(Valor), Valor, 0)
        Objeto.text = Format(CDec(strFecha), MascaraCantidad)
    End Sub
    ''' <summary>
    ''' Reads Valor.Text, strips spaces and hyphens, and writes to Objeto. "ABC123456XYZ" (12 chars)
    ''' gives "ABC-123456-XYZ" and "ABCD123456XYZ" (13 chars) gives "ABCD-123456-XYZ". Any other
    ''' length leaves Objeto's text unchanged.
    ''' </summary>
    Public Sub AplicaFormatoRFC(ByRef Objeto As Object, ByVal Valor As Object)
        Dim TmpRFC As String = Replace(Trim(Valor.Text), "-", "")
        If Len(TmpRFC.Trim) >= 12 And Len(TmpRFC.Trim) <= 13 Then
            If Len(TmpRFC.Trim) = 12 Then
                Objeto.text = Mid(TmpRFC.Trim, 1, 3) & "-" & Mid(TmpRFC.Trim, 4, 6) & "-" & Mid(TmpRFC.Trim, 10, 3)
            Else
                If Len(TmpRFC.Trim) = 13 Then
                    Objeto.text = Mid(TmpRFC.Trim, 1, 4) & "-" & Mid(TmpRFC.Trim, 5, 6) & "-" & Mid(TmpRFC.Trim, 11, 3)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' KeyPress filter: returns 0 to reject the key or the code itself to accept it. Backspace (8)
    ''' and Enter (13) are always accepted by the Select Case that runs after the membership test.
    ''' </summary>
    Public Function SoloNumeros(ByVal Keyascii As Short, Optional ByVal IncluirPuntoDecimal As Boolean = False) As Short
        Dim strKeyAsciiDecimal As String = "1234567890"
        If IncluirPuntoDecimal Then
            strKeyAsciiDecimal += "."
        End If
        If InStr(strKeyAsciiDecimal, Chr(Keyascii)) = 0 Then
            SoloNumeros = 0
        Else
            SoloNumeros = Keyascii
        End If
        Select Case Keyascii
            Case 8
                SoloNumeros = Keyascii
            Case 13
                SoloNumeros = Keyascii
        End Select
    End Function
    ''' <summary>
    ''' Same scheme as SoloNumeros, with the comma as the optional extra character.
    ''' </summary>
    Public Function SoloNumerosYComa(ByVal Keyascii As Short, Optional ByVal IncluirComa As Boolean = False) As Short
        Dim strKeyAsciiDecimal As String = "1234567890"
        If IncluirComa Then
            strKeyAsciiDecimal += ","
        End If
        If InStr(strKeyAsciiDecimal, Chr(Keyascii)) = 0 Then
            SoloNumerosYComa = 0
        Else
            SoloNumerosYComa = Keyascii
        End If
        Select Case Keyascii
            Case 8
                SoloNumerosYComa = Keyascii
            Case 13
                SoloNumerosYComa = Keyascii
        End Select
    End Function
    ''' <summary>
    ''' Accepts unaccented Latin letters plus Ñ and ñ in either case; space, hyphen and underscore
    ''' only when requested; backspace and Enter always.
    ''' </summary>
    Public Function SoloLetras(ByVal Keyascii As Short, Optional ByVal IncluirEspacio As Boolean = False, Optional ByVal IncluirGuion As Boolean = False, Optional ByVal IncluirGuionBajo As Boolean = False) As Short
        Dim strKeyAsciiLetras As String = "AaBbCcDdEeFfGgHhIiJjKkLlMmNnÑñOoPpQqRrSsTtUuVvWwXxYyZz"
        If IncluirEspacio Then
            strKeyAsciiLetras = strKeyAsciiLetras + " "
        End If
        If IncluirGuion Then
            strKeyAsciiLetras = strKeyAsciiLetras + "-"
        End If
        If IncluirGuionBajo Then
            strKeyAsciiLetras = strKeyAsciiLetras + "_"
        End If

        If InStr(strKeyAsciiLetras, Chr(Keyascii)) = 0 Then
            SoloLetras = 0
        Else
            SoloLetras = Keyascii
        End If
        Select Case Keyascii
            Case 8
                SoloLetras = Keyascii
            Case 13
                SoloLetras = Keyascii
        End Select
    End Function
    ''' <summary>
    ''' Union of SoloLetras and SoloNumeros, with four optional extra characters.
    ''' </summary>
    Public Function SoloLetrasYNumeros(ByVal Keyascii As Short, Optional ByVal IncluirEspacio As Boolean = False, Optional ByVal IncluirGuion As Boolean = False, Optional ByVal IncluirGuionBajo As Boolean = False, Optional ByVal IncluirPuntoDecimal As Boolean = False) As Short
        Dim sAux As String = "AaBbCcDdEeFfGgHhIiJjKkLlMmNnÑñOoPpQqRrSsTtUuVvWwXxYyZz1234567890"
        If IncluirEspacio Then
            sAux = sAux + " "
        End If
        If IncluirGuion Then
            sAux = sAux + "-"
        End If
        If IncluirGuionBajo Then
            sAux = sAux + "_"
        End If
        If IncluirPuntoDecimal Then
            sAux = sAux + "."
        End If
        If InStr(sAux, Chr(Keyascii)) = 0 Then
            SoloLetrasYNumeros = 0
        Else
            SoloLetrasYNumeros = Keyascii
        End If
        Select Case Keyascii
            Case 8
                SoloLetrasYNumeros = Keyascii
            Case 13
                SoloLetrasYNumeros = Keyascii
        End Select
    End Function
    ''' <summary>
    ''' Digits, plus an optional hyphen.
    ''' </summary>
    Public Function SoloTelefonos(ByVal Keyascii As Short, Optional ByVal IncluirGuionMedio As Boolean = False) As Short
        Dim strKeyAsciiNumTel As String = "1234567890"
        If IncluirGuionMedio Then
            strKeyAsciiNumTel += "-"
        End If
        If InStr(strKeyAsciiNumTel, Chr(Keyascii)) = 0 Then
            SoloTelefonos = 0
        Else
            SoloTelefonos = Keyascii
        End If
        Select Case Keyascii
            Case 8
                SoloTelefonos = Keyascii
            Case 13
                SoloTelefonos = Keyascii
        End Select
    End Function
    ''' <summary>
    ''' Only uppercase letters, Ñ, digits and "&amp;" pass, so lowercase keystrokes return 0 unless
    ''' the caller converts them first.
    ''' </summary>
    Public Function LetrasYNumerosRFC(ByVal Keyascii As Short, Optional ByVal IncluirEspacio As Boolean = False, Optional ByVal IncluirGuion As Boolean = False, Optional ByVal IncluirGuionBajo As Boolean = False) As Short
        Dim strKeyAsciiLetras As String = "ABCDEFGHIJKLMNÑOPQRSTUVWXYZ1234567890&"
        If IncluirEspacio Then
            strKeyAsciiLetras = strKeyAsciiLetras + " "
        End If
        If IncluirGuion Then
            strKeyAsciiLetras = strKeyAsciiLetras + "-"
        End If
        If IncluirGuionBajo Then
            strKeyAsciiLetras = strKeyAsciiLetras + "_"
        End If

        If InStr(strKeyAsciiLetras, Chr(Keyascii)) = 0 Then
            LetrasYNumerosRFC = 0
        Else
            LetrasYNumerosRFC = Keyascii
        End If
        Select Case Keyascii
            Case 8
                LetrasYNumerosRFC = Keyascii
            Case 13
                LetrasYNumerosRFC = Keyascii
        End Select
    End Function
    ''' <summary>
    ''' Late-bound: BackColor is set first and SelectAll runs afterwards. If setting the color
    ''' throws, SelectAll is skipped and the error is swallowed.
    ''' </summary>
    Public Sub PintaFondoDelObjeto(ByRef Objeto As Object, ByVal ColorDeFondo As Object, Optional ByVal TecladoEnPantalla As Boolean = False)
        Try
            Objeto.BackColor = ColorDeFondo
            Objeto.selectall()
        Catch ex As Exception

        End Try

    End Sub
    Public Sub PintaFondoDelObjetoCombo(ByRef Combo As ComboBox, ByVal ColorDeFondo As Object)
        Combo.BackColor = ColorDeFondo
    End Sub
    Public Sub SeleccionaElTexto(ByRef Objeto As System.Windows.Forms.TextBox)
        Objeto.SelectAll()
    End Sub
    ''' <summary>
    ''' Late-bound overload for any control with Text. Empty or non-numeric text is replaced by
    ''' "0.00" and selected; numeric text is left untouched.
    ''' </summary>
    Public Sub ValidaQueElTextoNoQuedeVacio(ByRef Cantidad As Object)
        If Not IsNumeric(Cantidad.text) Then
            Cantidad.Text = Format(0, "##0.00")
            Try
                Cantidad.SelectAll()
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Typed overload, chosen when a TextBox is passed; same "0.00" rule, without the Try.
    ''' </summary>
    Public Sub ValidaQueElTextoNoQuedeVacio(ByRef Texto As System.Windows.Forms.TextBox)
        Dim d As Decimal = 0
        If Not IsNumeric(Texto.Text) Then
            Texto.Text = Format(d, "##0.00")
            Texto.SelectAll()
        End If
    End Sub
    ''' <summary>
    ''' Nothing, DBNull and all-blank strings become 0, or DBNull.Value when RetornarNulos is True.
    ''' Any other value comes back as it was, not converted to a number.
    ''' </summary>
    Public Function ValidaNulosCampoN(ByVal Valor As Object, Optional ByVal RetornarNulos As Boolean = False) As Object
        Dim nuevo_valor As Object = ""
        If IsDBNull(Valor) Or IsNothing(Valor) Then
            If RetornarNulos Then
                nuevo_valor = DBNull.Value
            Else
                nuevo_valor = 0
            End If
        Else
            If Len(Valor.ToString.Trim) = 0 Then
                If RetornarNulos Then
                    nuevo_valor = DBNull.Value
                Else
                    nuevo_valor = 0
                End If
            Else
                nuevo_valor = Valor
            End If
        End If
        Return nuevo_valor
    End Function
    ''' <summary>
    ''' Text counterpart of ValidaNulosCampoN: the default is "" instead of 0.
    ''' </summary>
    Public Function ValidaNulosCampoA(ByVal Valor As Object, Optional ByVal RetornarNulos As Boolean = False) As Object
        Dim nuevo_valor As Object = ""
        If IsDBNull(Valor) Or IsNothing(Valor) Then
            If RetornarNulos Then
                nuevo_valor = DBNull.Value
            Else
                nuevo_valor = ""
            End If
        Else
            If Len(Valor.ToString.Trim) = 0 Then
                If RetornarNulos Then
                    nuevo_valor = DBNull.Value
                Else
                    nuevo_valor = ""
                End If
            Else
                nuevo_valor = Valor
            End If
        End If
        Return nuevo_valor
    End Function
    ''' <summary>
    ''' A date column: Null and DBNull become "" (DBNull.Value when RetornarNulos is True); any other value
    ''' is returned as it came (085 ucCapturarInventario).
    ''' </summary>
    Public Function ValidaNulosCampoDate(ByVal Valor As Object, Optional ByVal RetornarNulos As Boolean = False) As Object
        If IsDBNull(Valor) Or IsNothing(Valor) Then
            If RetornarNulos Then Return DBNull.Value
            Return ""
        End If
        Return Valor
    End Function
    ''' <summary>
    ''' Empty or non-numeric strings give 0; numeric ones are parsed by CDbl under the current
    ''' culture.
    ''' </summary>
    Public Function ConvierteADouble(ByVal Numero As String) As Double
        Dim retorno As Double = 0

        If IsNumeric(Numero) Then
            retorno = CDbl(Numero)
        Else
            retorno = 0
        End If

        Return retorno
    End Function
    ''' <summary>
    ''' Invalid image data is swallowed and returns Nothing. The MemoryStream is left open, as a
    ''' Bitmap built from a stream needs it for its lifetime.
    ''' </summary>
    Public Function Bytes2Image(ByVal bytes() As Byte) As Image
        If bytes Is Nothing Then
            Return Nothing
        End If
        Dim objMemoryStream As New System.IO.MemoryStream(bytes)
        Dim rImagen As Bitmap = Nothing
        Try
            rImagen = New Bitmap(objMemoryStream)
        Catch ex As Exception
        End Try
        Return rImagen
    End Function
    ''' <summary>
    ''' Returns Object: the BMP bytes of a copy of the picture, or DBNull.Value when there is no
    ''' image or encoding fails, so the result can go straight into a nullable field. The output is
    ''' BMP whatever the source format.
    ''' </summary>
    Public Function Image2Bytes(ByVal PB As PictureBox)
        Dim strm As New System.IO.MemoryStream
        If Not IsNothing(PB.Image) Then
            Try
                Dim Img As New Bitmap(PB.Image)
                Img.Save(strm, System.Drawing.Imaging.ImageFormat.Bmp)
                Image2Bytes = strm.ToArray
                Img.Dispose()
                strm.Close()
            Catch ex As Exception
                Image2Bytes = DBNull.Value
            End Try
        Else
            Image2Bytes = DBNull.Value
        End If
    End Function
    ''' <summary>
    ''' Scales to fit Ancho x Alto with the aspect ratio kept. For an 800x600 file in a 400x400 box
    ''' the ratios are 0.5 and 0.667, the smaller 0.5 wins, and the result is 400x300. An image
    ''' already smaller in both dimensions keeps factor 1.
    ''' </summary>
    Public Function CargarImagen(ByVal sPath As String, ByVal Ancho As Integer, ByVal Alto As Integer) As Image
        Try
            Using Img1 As Image = Image.FromFile(sPath.ToString)

            Dim RelAnchoFin1 As Double = Ancho / Img1.Width
            Dim RelAltoFin As Double = Alto / Img1.Height

            Dim RelFinal As Double = 0
            If RelAltoFin >= RelAnchoFin1 Then
                RelFinal = RelAnchoFin1
            Else
                RelFinal = RelAltoFin
            End If
            If Img1.Width < Ancho And Img1.Height < Alto Then
                RelFinal = 1
            End If

            ' The thumbnail is a new image, so it stays valid after Using disposes Img1. The
            ' Double sizes are converted to Integer when passed.
            Return Img1.GetThumbnailImage(Img1.Width * RelFinal, Img1.Height * RelFinal, CallBack, IntPtr.Zero)
            End Using
        Catch oom As OutOfMemoryException
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' ByRef so the caller's variable receives the new reader; the caller must close it with
    ''' CerrarArchivoDeTextoLectura.
    ''' </summary>
    Public Sub AbrirArchivoDeTextoLectura(ByRef objStreamReader As System.IO.StreamReader, ByVal Ruta As String)
        objStreamReader = New System.IO.StreamReader(Ruta)
    End Sub
    ''' <summary>
    ''' StreamWriter(path) creates the file or overwrites an existing one.
    ''' </summary>
    Public Sub AbrirArchivoDeTextoEscritura(ByRef objStreamWriter As System.IO.StreamWriter, ByVal Ruta As String)
        objStreamWriter = New System.IO.StreamWriter(Ruta)
    End Sub
    Public Sub EscribirLineaDeTexto(ByRef objStreamWriter As System.IO.StreamWriter, ByVal Texto As String)
        objStreamWriter.WriteLine(Texto)
    End Sub
    ''' <summary>
    ''' Writes the trimmed text and keeps it in RegistroTxt.
    ''' </summary>
    Public Sub AgregarRegistroDeTexto(ByRef objStreamWriter As System.IO.StreamWriter, ByVal Texto As String)
        RegistroTxt.rm_Descripcion = Trim(Texto)
        objStreamWriter.WriteLine(RegistroTxt.rm_Descripcion)
    End Sub
    Public Sub CerrarArchivoDeTextoLectura(ByRef objStreamReader As System.IO.StreamReader)
        objStreamReader.Close()
    End Sub
    Public Sub CerrarArchivoDeTextoEscritura(ByRef objStreamWriter As System.IO.StreamWriter)
        objStreamWriter.Close()
    End Sub
    Public Function QuitarSaltos(ByVal Texto As String) As String
        ' Removes every LF and CR, joining lines with no separator.
        QuitarSaltos = Replace(Replace(Texto, Chr(10), ""), Chr(13), "")
    End Function
    Public Function EjecutarShell(ByVal Archivo As String, Optional ByVal Argumentos As String = "", Optional ByVal RutaArchivoUtilerias As String = "") As Integer
        Dim intReturnStatus As Integer = 0
        Dim strStdOut As String
        Dim strStdErr As String
        ' Archivo and Argumentos go directly to ProcessStartInfo. With UseShellExecute False the
        ' file must be an executable, and output can only be redirected in that mode.
        Dim startInfo As ProcessStartInfo = New ProcessStartInfo(Archivo, Argumentos)
        Dim programProcess As New Process
        ' An empty log folder defaults to the application folder, ending in "\" so that the log
        ' name can be appended.
        If RutaArchivoUtilerias = "" Then
            RutaArchivoUtilerias = Application.StartupPath & "\"
        End If
        With startInfo
            .UseShellExecute = False
            .CreateNoWindow = True
            .RedirectStandardOutput = True
            .RedirectStandardError = True
        End With
        programProcess.StartInfo = startInfo
        programProcess.Start()
        Dim stdOut As System.IO.StreamReader = programProcess.StandardOutput
        Dim stdErr As System.IO.StreamReader = programProcess.StandardError
        ' Standard error is drained asynchronously while standard output is read to the end. This
        ' keeps a full error pipe from stalling the child while this thread waits on its output.
        Dim tareaErr As System.Threading.Tasks.Task(Of String) = stdErr.ReadToEndAsync()
        strStdOut = stdOut.ReadToEnd
        strStdErr = tareaErr.Result
        programProcess.Close()
        If Len(strStdOut.Trim) > 0 Then
            ' The trimmed arguments, with characters not allowed in a file name replaced by "_",
            ' become part of the file name; for example, "abc" gives
            ' "logShellOutabc". A log is written only when the stream has non-blank text, and an
            ' existing file is overwritten.
            AbrirArchivoDeTextoEscritura(objStreamWriter, RutaArchivoUtilerias & "logShellOut" & NombreArchivoValido(Argumentos.Trim))
            EscribirLineaDeTexto(objStreamWriter, strStdOut)
            CerrarArchivoDeTextoEscritura(objStreamWriter)
        End If
        ' Same rule for standard error, written to "logShellErr" plus the cleaned arguments.
        If Len(strStdErr.Trim) > 0 Then
            AbrirArchivoDeTextoEscritura(objStreamWriter, RutaArchivoUtilerias & "logShellErr" & NombreArchivoValido(Argumentos.Trim))
            EscribirLineaDeTexto(objStreamWriter, strStdErr)
            CerrarArchivoDeTextoEscritura(objStreamWriter)
        End If
        Return intReturnStatus
    End Function
    ''' <summary>
    ''' Every character not allowed in a file name becomes "_"; for example, "c:\x" gives "c__x".
    ''' </summary>
    Private Function NombreArchivoValido(ByVal Texto As String) As String
        For Each c As Char In System.IO.Path.GetInvalidFileNameChars()
            Texto = Texto.Replace(c, "_"c)
        Next
        Return Texto
    End Function
    ''' <summary>
    ''' Markup over cost, rounded to two decimals: cost 80 and price 100 give 125.00 - 100 = 25.
    ''' Zero or negative cost returns 0.
    ''' </summary>
    Public Function CalcularPorcentajeDeUtilidad(ByVal CostoUnitario As Decimal, ByVal PrecioDeVenta As Decimal) As Decimal
        Dim Porcentaje As Decimal = 0
        If CostoUnitario > 0 Then
            Porcentaje = Math.Round((PrecioDeVenta * 100) / CostoUnitario, 2)
            Porcentaje -= 100
        End If
        Return Porcentaje
    End Function
    ''' <summary>
    ''' Same formula without rounding or a guard, so PrecioBase must not be zero: Decimal division
    ''' by zero throws.
    ''' </summary>
    Private Function CalcularDiferenciaEnRelacionAListaBase(ByVal PrecioBase As Decimal, ByVal PrecioDeVenta As Decimal) As Decimal
        Dim Porcentaje As Decimal = ((PrecioDeVenta * 100) / PrecioBase) - 100
        Return Porcentaje
    End Function
    ''' <summary>
    ''' Cube root computed in Double and converted back to Decimal, so 27 gives about 3. Zero or
    ''' negative volumes return 0.
    ''' </summary>
    Public Function CalcularRaiz3(ByVal Volumen As Decimal) As Decimal
        Dim Resultado As Decimal = 0
        If Volumen > 0 Then
            Resultado = CDec((Volumen) ^ (1 / 3))
        End If
        Return Resultado
    End Function
    ''' <summary>
    ''' Repeats the letter NDC times: NDC 3 and TDC "A" give "AAA". Any TDC other than "A", "X" or
    ''' "N", or NDC of 0 or less, gives "".
    ''' </summary>
    Public Function ArmaNivel(ByVal NDC As Integer, ByVal TDC As String) As String
        Dim Nivel As String = ""
        If NDC > 0 Then
            Select Case TDC
                Case "A"
                    Nivel = New String("A"c, NDC)
                Case "X"
                    Nivel = New String("X"c, NDC)
                Case "N"
                    Nivel = New String("N"c, NDC)
            End Select
        End If
        Return Nivel
    End Function
    ''' <summary>
    ''' Removes LF, CR and tab; any error is swallowed and returns "".
    ''' </summary>
    Public Function QuitarSaltosYTabuladores(ByVal Texto As String) As String
        Dim txt_li As String = ""
        Try
            txt_li &= Replace(Replace(Replace(Texto, Chr(10), ""), Chr(13), ""), Chr(9), "")
        Catch ex As Exception
        End Try
        Return txt_li
    End Function
    ''' <summary>
    ''' Reads the input two characters at a time, passes each pair to clsEncDec.HexToDec, and
    ''' appends Chr of the result. An odd-length input leaves a single last character for HexToDec.
    ''' </summary>
    Public Function Descomprime(ByVal UsuarioRegistrado)
        Dim nchar As Integer, str As New clsEncDec
        Descomprime = ""
        For nchar = 1 To Len(UsuarioRegistrado) Step 2
            Descomprime = Descomprime & Chr(str.HexToDec(Mid(UsuarioRegistrado, nchar, 2)))
        Next
    End Function
    Public Structure RegMatriz
        Dim rm_Descripcion As String
    End Structure
End Class

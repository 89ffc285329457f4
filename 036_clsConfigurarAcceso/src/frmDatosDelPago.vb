' A payment-proof form: the user picks a payment method and a bank, types an operation number and
' a sequence number, then chooses an image of the receipt. On load both combos are filled from
' stored procedures and everything starts cleared, with the send button disabled. Text edits
' re-check whether all four inputs are filled, which is what enables sending. Sending runs
' SubirImagenDePago, whose stages run in order and each only if the previous one succeeded: copy,
' FTP upload, local cleanup, then a database update. The True/False result ends up in tbProcesoOK
' for the caller to read.
Imports clsProcGenerales
Imports System.Data
Imports System.Data.OleDb

Partial Public Class frmDatosDelPago
    Private ArrFDP(), ArrInstituciones() As Integer
    ''' <summary>
    ''' The form is hidden and closed (Mono re-enables the owner windows of a modal dialog only when
    ''' it closes); closed from ShowDialog it is not disposed, so its controls, including tbProcesoOK
    ''' ("1" on success, "0" on failure), can still be read until the form is disposed.
    ''' </summary>
    Private Sub btnEnviarComprobante_Click(sender As System.Object, e As System.EventArgs) Handles btnEnviarComprobante.Click
        Me.Cursor = Cursors.WaitCursor
        If SubirImagenDePago() Then
            tbProcesoOK.Text = 1 'Exito
        Else
            tbProcesoOK.Text = 0 'Fallo
        End If
        Me.Hide()
        Me.Close()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Paired with the LostFocus handler below, the operation-number box gets a yellow background
    ''' while it has focus and white once it loses it.
    ''' </summary>
    Private Sub txtNumeroDeOperacion_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbNumeroDeOperacion.GotFocus
        oProcGenerales.PintaFondoDelObjeto((sender), Color.Yellow)
    End Sub

    ''' <summary>
    ''' The combos are filled first, then their selection is reset to -1, so the form opens with
    ''' nothing chosen even when rows were loaded.
    ''' </summary>
    Private Sub frmDatosDelPago_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        LlenarComboFormasDePago()
        LlenarComboInstituciones()
        cboFormaDePago.SelectedIndex = -1
        cboInstitucion.SelectedIndex = -1
        tbNumeroDeOperacion.Text = ""
        tbConsecutivo.Text = ""
        btnEnviarComprobante.Enabled = False
    End Sub

    Private Sub txtNumeroDeOperacion_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbNumeroDeOperacion.LostFocus
        oProcGenerales.PintaFondoDelObjeto((sender), Color.White)
    End Sub

    ''' <summary>
    ''' Only edits to these two text boxes re-run the enable check; the combo values are read at
    ''' that moment.
    ''' </summary>
    Private Sub CamposAlfanumericos_TextChanged(sender As System.Object, e As System.EventArgs) Handles tbNumeroDeOperacion.TextChanged, tbConsecutivo.TextChanged
        HabilitarBotonEnviarComprobante()
    End Sub

    ''' <summary>
    ''' The display and value column names must match what sp_ObtenerFormasDePago returns. If the
    ''' procedure returns no rows the combo stays empty. On any exception a message box is shown and
    ''' the combo is left as it was. The Using block closes the connection even when an exception is
    ''' thrown.
    ''' </summary>
    Private Sub LlenarComboFormasDePago()
        Try
            Dim Comando As System.Data.OleDb.OleDbCommand
            Dim DT As System.Data.DataTable
            Dim Reader As System.Data.OleDb.OleDbDataReader
            Dim DS As System.Data.DataSet
            Using CN As System.Data.OleDb.OleDbConnection = New OleDbConnection(CC)
                Comando = New System.Data.OleDb.OleDbCommand()
                Comando.Connection = CN
                Comando.CommandType = CommandType.StoredProcedure
                Comando.CommandText = "sp_ObtenerFormasDePago"
                CN.Open()
                Reader = Comando.ExecuteReader
                If Reader.HasRows Then
                    DS = New DataSet
                    DS.Tables.Add("FDP")
                    DS.Tables("FDP").Load(Reader)
                    If DS.Tables("FDP").Rows.Count > 0 Then
                        oProcGenerales.LlenarComboDS(cboFormaDePago, DS.Tables("FDP"), "Descripcion", "FormaDePago")
                    End If
                End If
                Reader.Close()
                CN.Close()
            End Using
        Catch ex As Exception
            MsgBox("Ha ocurrido un error en el proceso de registro de licencia definitiva.", MsgBoxStyle.Exclamation, "LICENCIA DEFINITIVA")
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as LlenarComboFormasDePago, but with sp_ObtenerInstitucionFinanciera and the
    ''' Nombre/Institucion columns for the bank combo.
    ''' </summary>
    Private Sub LlenarComboInstituciones()
        Try
            Dim Comando As System.Data.OleDb.OleDbCommand
            Dim DT As System.Data.DataTable
            Dim Reader As System.Data.OleDb.OleDbDataReader
            Dim DS As System.Data.DataSet
            Using CN As System.Data.OleDb.OleDbConnection = New OleDbConnection(CC)
                Comando = New System.Data.OleDb.OleDbCommand()
                Comando.Connection = CN
                Comando.CommandType = CommandType.StoredProcedure
                Comando.CommandText = "sp_ObtenerInstitucionFinanciera"
                CN.Open()
                Reader = Comando.ExecuteReader
                If Reader.HasRows Then
                    DS = New DataSet
                    DS.Tables.Add("Bancos")
                    DS.Tables("Bancos").Load(Reader)
                    If DS.Tables("Bancos").Rows.Count > 0 Then
                        oProcGenerales.LlenarComboDS(cboInstitucion, DS.Tables("Bancos"), "Nombre", "Institucion")
                    End If
                End If
                Reader.Close()
                CN.Close()
            End Using
        Catch ex As Exception
            MsgBox("Ha ocurrido un error en el proceso de registro de licencia definitiva.", MsgBoxStyle.Exclamation, "LICENCIA DEFINITIVA")
        End Try
    End Sub

    ''' <summary>
    ''' All four values are trimmed, so whitespace-only input keeps the button disabled. VB's And
    ''' evaluates every operand; none of them has side effects.
    ''' </summary>
    Private Sub HabilitarBotonEnviarComprobante()
        If Len(cboFormaDePago.Text.Trim) > 0 And Len(cboInstitucion.Text.Trim) > 0 And Len(tbConsecutivo.Text.Trim) > 0 And Len(tbNumeroDeOperacion.Text.Trim) > 0 Then
            btnEnviarComprobante.Enabled = True
        Else
            btnEnviarComprobante.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Returns False when the file dialog is cancelled. It also returns False if any stage fails,
    ''' after showing that stage's message. The stages share the return variable as their success
    ''' flag.
    ''' </summary>
    Private Function SubirImagenDePago() As Boolean
        SubirImagenDePago = False
        Dim rutadelArchivo As String = ""
        Dim NombreDelArchivo As String = ""
        Dim RutaCompleta As String = ""
        ofd.FileName = ""
        ofd.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        ofd.Filter = "Archivos de imagen (*.jpg;*.png)|*.jpg;*.png|Todos los archivos (*.*)|*.*"
        ' Any result other than Cancel counts as a chosen file.
        If ofd.ShowDialog <> System.Windows.Forms.DialogResult.Cancel Then
            NombreDelArchivo = (tbNumeroDeProducto.Text.Trim + "-" + ofd.SafeFileName)
            rutadelArchivo = ofd.FileName
            ' Removing the bare file name from the full path leaves the folder with its trailing
            ' separator. For example, with C:\Docs\recibo.jpg and product ABC1 this gives
            ' NombreDelArchivo "ABC1-recibo.jpg" and RutaCompleta "C:\Docs\ABC1-recibo.jpg".
            RutaCompleta = Replace(ofd.FileName, ofd.SafeFileName, "", , , CompareMethod.Binary) + NombreDelArchivo
            Try
                ' The renamed copy sits in the same folder as the original; an existing file with
                ' that name is overwritten.
                System.IO.File.Copy(rutadelArchivo, RutaCompleta, True)
                SubirImagenDePago = True
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Error al copiar")
                SubirImagenDePago = False
            End Try
            If SubirImagenDePago Then
                Try
                    ' The upload uses the renamed copy, so the server file carries the
                    ' product-number prefix.
                    Dim ftpRequest As System.Net.FtpWebRequest = System.Net.WebRequest.Create("ftp://comprobantes.example/" + NombreDelArchivo.Trim)
                    ftpRequest.Method = System.Net.WebRequestMethods.Ftp.UploadFile
                    ftpRequest.Credentials = New System.Net.NetworkCredential("USUARIO_FTP", "CONTRASENA_FTP")
                    ' The whole image is read into memory and written to the request stream in one
                    ' call.
                    Dim loadfile() As Byte = IO.File.ReadAllBytes(RutaCompleta)
                    Dim filestream As System.IO.Stream = ftpRequest.GetRequestStream()
                    filestream.Write(loadfile, 0, loadfile.Length)
                    filestream.Close()
                    ' GetResponse finishes the transfer; its status text is shown to the user.
                    Dim response As System.Net.FtpWebResponse = ftpRequest.GetResponse()
                    MsgBox("Carga de archivo completa. " & response.StatusDescription)
                    response.Close()
                    filestream.Close()
                    filestream.Dispose()
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Error al subir la imagen")
                    SubirImagenDePago = False
                End Try
                If SubirImagenDePago Then
                    MsgBox("Su comprobante de pago ha sido enviado correctamente." + Chr(13) + Chr(10) +
                           "En un momento personal de Soluciones Ejemplo revisara su documento y liberara la licencia correspondiente." + Chr(13) + Chr(10) +
                           "Si tiene alguna duda o comentario visite la pagina www.comprobantes.example y comuniquese a los telefonos ahi señalados" + Chr(13) + Chr(10) +
                           "o envie un correo a la siguiente direccion: ventas@comprobantes.example", MsgBoxStyle.Information, "COMPROBANTE ENVIADO")
                Else
                    MsgBox("Ha ocurrido un error al enviar el comprobante de pago" + Chr(13) + Chr(10) +
                           "Visite la pagina www.comprobantes.example y comuniquese a los telefonos ahi señalados" + Chr(13) + Chr(10) +
                           "o envie un correo a la siguiente direccion: ventas@comprobantes.example", MsgBoxStyle.Information, "COMPROBANTE NO ENVIADO")
                End If
            End If
            ' Removes the local renamed copy only after a successful upload. A failed delete is
            ' ignored and leaves the result True.
            If SubirImagenDePago Then
                Try
                    System.IO.File.Delete(RutaCompleta)
                    SubirImagenDePago = True
                Catch ex As Exception
                End Try
            End If
        End If
        ' Runs only after the upload succeeded, so the receipt is already on the server when the
        ' payment data is recorded. A failure here turns the overall result False even though the
        ' file was sent.
        If SubirImagenDePago Then
            Try
                Dim DS As New DataSet
                Dim Reader As OleDbDataReader
                Using CN As OleDbConnection = New OleDbConnection(CC)
                    Dim Comando As New OleDbCommand
                    Comando.Connection = CN
                    Comando.CommandTimeout = 60
                    Comando.CommandType = CommandType.StoredProcedure
                    Comando.CommandText = "sp_ActualizaInformacionDelCDPAVI7"
                    Comando.Parameters.AddWithValue("@Serie", tbNumeroDeProducto.Text.Trim)
                    ' SelectedValue supplies the ids bound from the FormaDePago and Institucion
                    ' columns when the combos were filled.
                    Comando.Parameters.AddWithValue("@FormaDePago", cboFormaDePago.SelectedValue)
                    Comando.Parameters.AddWithValue("@Institucion", cboInstitucion.SelectedValue)
                    Comando.Parameters.AddWithValue("@Operacion", tbNumeroDeOperacion.Text.Trim)
                    Comando.Parameters.AddWithValue("@Consecutivo", tbConsecutivo.Text.Trim)
                    CN.Open()
                    Reader = Comando.ExecuteReader
                    ' Only the first row's Resultado column is checked, and "OK" means success.
                    ' When the procedure returns no rows, the True from the earlier stages stands.
                    If Reader.HasRows Then
                        Reader.Read()
                        If Reader.Item("Resultado") = "OK" Then
                            SubirImagenDePago = True
                        Else
                            MsgBox("Ha ocurrido un error al actualizar el comprobante de pago.", MsgBoxStyle.Exclamation, "ERROR EN ACTUALIZACION DE COMPROBANTE DE PAGO")
                            SubirImagenDePago = False
                        End If
                    End If
                    Reader.Close()
                    CN.Close()
                End Using
            Catch ex As Exception
                MsgBox("Ha ocurrido un error al actualiza el comprobante de pago. " + ex.Message, MsgBoxStyle.Exclamation, "ERROR EN ACTUALIZACION DE COMPROBANTE DE PAGO")
                SubirImagenDePago = False
            End Try
        End If
    End Function

End Class

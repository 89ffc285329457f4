Imports System.Data.OleDb

''' <summary>
''' The saving, deleting and SAT-tab loading of the warehouse editor, called by btnAceptarClick and
''' MoverDatosRSAlFormulario and declared in no piece of the first commit: written from those
''' callers, the RegrabarAlmacenParte5/8/9 beside them and 042's clsMantAlmacenes.
''' </summary>
Partial Public Class ucAlmacen

    ''' <summary>
    ''' Registers a new warehouse (sp_GrabarAlmacen gives it the next number when the box holds 0),
    ''' then saves all its data. Returns the warehouse's number, or 0 after showing the error.
    ''' </summary>
    Private Function GrabarRegistro() As Integer
        GrabarRegistro = 0
        Try
            Dim rs As OleDbDataReader = oMantAlmacenes.GrabarAlmacen(pBaseDeDatos, pServidor, CInt(Val(tbAlmacen.Text)), pNombreDeUsuario, Now)
            If Not ResultadoDeGrabacion(rs, "Alta", tbAlmacen) Then Exit Function
        Catch ex As Exception
            MsgBox("Ha ocurrido un error al grabar el almacen. Error:" & ex.Message, MsgBoxStyle.Critical, "ERROR AL GRABAR INFORMACION")
            Exit Function
        End Try
        pAlmacen = CInt(tbAlmacen.Text)
        If ActualizarInformacionDelAlmacen() Then
            GrabarRegistro = CInt(tbAlmacen.Text)
            MsgBox("El almacen ha sido grabado con el numero " & tbAlmacen.Text, MsgBoxStyle.Information, "ALMACEN GRABADO")
        End If
    End Function

    ''' <summary>
    ''' Saves every tab of the warehouse in tbAlmacen, part by part (sp_GrabarAlmacenParte1 to 5, 8
    ''' and 9); stops at the first part that fails, after its message.
    ''' </summary>
    Private Function ActualizarInformacionDelAlmacen() As Boolean
        Dim lAlmacen As Integer = CInt(Val(tbAlmacen.Text))
        Dim lExpedidor As Object = DBNull.Value
        If rbtnExpedidor.Checked AndAlso IsNumeric(tbAlmacenExpedidor.Text) Then lExpedidor = CInt(tbAlmacenExpedidor.Text)
        Try
            If Not ResultadoDeGrabacion(oMantAlmacenes.RegrabarAlmacenParte1(pBaseDeDatos, pServidor, lAlmacen, oProcGenerales.Image2Bytes(pbLogotipo),
                    tbRFC.Text.Trim, tbRegimenDeCapital.Text.Trim, tbNombre.Text.Trim, tbCalle.Text.Trim, tbNoExterior.Text.Trim, tbNoInterior.Text.Trim,
                    tbColonia.Text.Trim, tbLocalidad.Text.Trim, tbReferencia.Text.Trim, cmbMunicipios.SelectedValue, cmbEstados.SelectedValue, cmbPaises.SelectedValue,
                    tbCodigoPostal.Text.Trim, tbTelefono.Text.Trim, tbMovil.Text.Trim, tbFax.Text.Trim, tbPrefijo.Text.Trim, tbObservaciones.Text.Trim,
                    tbContacto.Text.Trim, tbPaginaWeb.Text.Trim, tbEMail1.Text.Trim, tbEMail2.Text.Trim, True, rbtnEmisor.Checked, rbtnExpedidor.Checked, lExpedidor,
                    dtpFechaDeInicio.Value.Date, CStr(pNombreDeUsuario), Now), "Parte1") Then Return False
            If Not ResultadoDeGrabacion(oMantAlmacenes.RegrabarAlmacenParte2(pBaseDeDatos, pServidor, lAlmacen, Val(tbConsecutivoCotizaciones.Text),
                    Val(tbConsecutivoVentas.Text), Val(tbConsecutivoPedidos.Text), Val(tbDevolucionesProveedor.Text), Val(tbConsecutivoTraspasos.Text),
                    Val(tbConsecutivoFacturas.Text), tbSerieFacturas.Text.Trim, Val(tbConsecutivoNDC.Text), tbSerieNDC.Text.Trim, Val(tbConsecutivoCDP.Text),
                    tbSerieCDP.Text.Trim, Val(tbConsecutivoTraslados.Text), tbSerieTraslados.Text.Trim, Val(tbConsecutivoRetenciones.Text),
                    tbSerieRetenciones.Text.Trim), "Parte2") Then Return False
            If Not ResultadoDeGrabacion(oMantAlmacenes.RegrabarAlmacenParte3(pBaseDeDatos, pServidor, lAlmacen, Val(tbUsuariosAdministracion.Text),
                    Val(tbUsuariosCajas.Text), chkManejarSistemaDePuntos.Checked, Val(tbPesosNivelPrimario.Text), Val(tbPuntosNivelPrimario.Text),
                    Val(tbPesosNivelSecundario.Text), Val(tbPuntosNivelSecundario.Text), chkRequiereAutorizacionParaModificacionDePrecio.Checked,
                    Val(tbGrupoQueAutorizaModificacionDePrecio.Text), cmbMonedaNacional.SelectedValue, cmbMonedaNacional.Text,
                    cmbImpuestoZona.SelectedValue, cmbLDPAsignada.SelectedValue), "Parte3") Then Return False
            If Not ResultadoDeGrabacion(oMantAlmacenes.RegrabarAlmacenParte4(pBaseDeDatos, pServidor, lAlmacen, chkAplSobreOtrasPromociones.Checked,
                    chkAplTeniendoAdeudo.Checked, chkDctoModEnLaVenta.Checked), "Parte4") Then Return False
        Catch ex As Exception
            MsgBox("Ha ocurrido un error al actualizar los datos del almacen. Error:" & ex.Message, MsgBoxStyle.Critical, "ERROR AL ACTUALIZAR INFORMACION")
            Return False
        End Try
        Return RegrabarAlmacenParte5() AndAlso RegrabarAlmacenParte8() AndAlso RegrabarAlmacenParte9()
    End Function

    ''' <summary>
    ''' Reads a save's answer: "NOK" shows its error and gives False; "OK" with an Almacen column
    ''' puts the number in Numero when one is given.
    ''' </summary>
    Private Function ResultadoDeGrabacion(ByVal rs As OleDbDataReader, ByVal Parte As String, Optional ByVal Numero As TextBox = Nothing) As Boolean
        ResultadoDeGrabacion = True
        If rs.HasRows Then
            rs.Read()
            If rs("Resultado") = "NOK" Then
                MsgBox("Ha ocurrido un error al actualizar los datos del almacen (" & Parte & "). Error:" & rs("Codigo de error"), MsgBoxStyle.Critical, "ERROR AL ACTUALIZAR INFORMACION")
                ResultadoDeGrabacion = False
            ElseIf Numero IsNot Nothing Then
                Numero.Text = rs("Almacen").ToString
            End If
        End If
        rs.Close()
    End Function

    ''' <summary>Deletes the warehouse shown (sp_BorrarAlmacen); Aceptar in delete mode confirms it.</summary>
    Private Function BorrarRegistro() As Boolean
        Try
            oMantAlmacenes.BorrarDatosAlmacen(pBaseDeDatos, pServidor, CInt(tbAlmacen.Text))
            MsgBox("El almacen " & tbAlmacen.Text & " ha sido borrado", MsgBoxStyle.Information, "ALMACEN BORRADO")
            Return True
        Catch ex As Exception
            MsgBox("Ha ocurrido un error al borrar el almacen. Error:" & ex.Message, MsgBoxStyle.Critical, "ERROR AL BORRAR INFORMACION")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Fills the SAT tab: whether the warehouse issues or expedites invoices, the paths, key and
    ''' certificate, the fiscal regime and the generic customer with its name and RFC.
    ''' </summary>
    Private Sub MoverDatosRSAlFormularioSAT(ByVal rsData As OleDbDataReader)
        rbtnExpedidor.Checked = CBool(rsData("Expedidor"))
        rbtnEmisor.Checked = Not rbtnExpedidor.Checked
        tbAlmacenExpedidor.Text = rsData("AlmacenExpedidor").ToString.Trim
        tbRutaUtilerias.Text = rsData("RutaDeUtilerias").ToString.Trim
        tbRutaPDF.Text = rsData("RutaDePDF").ToString.Trim
        tbRutaXML.Text = rsData("RutaDeXML").ToString.Trim
        tbRutaLOGS.Text = rsData("RutaDeLOGS").ToString.Trim
        tbNombreArchivoKey.Text = rsData("NombreKey").ToString.Trim
        binarioKey = IIf(IsDBNull(rsData("ArchivoKey")), Nothing, rsData("ArchivoKey"))
        tbArchivoKey.Text = IIf(binarioKey Is Nothing, "", Convert.ToString(binarioKey))
        tbNumeroDeCertificado.Text = rsData("NoCertificado").ToString.Trim
        tbNombreArchivoCer.Text = rsData("NombreCer").ToString.Trim
        binarioCer = IIf(IsDBNull(rsData("ArchivoCer")), Nothing, rsData("ArchivoCer"))
        tbArchivoCer.Text = IIf(binarioCer Is Nothing, "", Convert.ToString(binarioCer))
        tbRegimenFiscal.Text = rsData("ClaveRegimenFiscal").ToString.Trim
        tbRegimenFiscalDescripcion.Text = rsData("RegimenFiscal").ToString.Trim
        tbClienteGenerico.Text = rsData("ClienteGenerico").ToString.Trim
        If IsNumeric(tbClienteGenerico.Text) Then
            BuscarInformacionClienteGenerico(pBaseDeDatos, pServidor, CInt(tbClienteGenerico.Text), tbClienteGenericoNombre.Text, tbRFCCteGenerico.Text)
        End If
    End Sub
End Class

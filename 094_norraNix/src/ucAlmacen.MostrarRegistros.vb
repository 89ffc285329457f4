' Copies one record of the store (almacén) from an open OleDbDataReader into the control's fields.
' Four procedures each fill one group of fields: general and address data, document counters and
' series letters, configuration, and miscellaneous settings. Each reads columns by name from the
' current row, so the caller must already have moved the reader onto a row with Read before
' calling any of them. They share the control's widgets and the oProcGenerales helper, which finds
' combo indexes by value and turns stored bytes into the logo image. Null columns become empty
' text, zero or an unselected combo, so a sparse row still loads without stopping.
Imports System.Data.OleDb

Partial Public Class ucAlmacen
    Inherits UserControl

#Region "FUNCIONES PARA MOSTRAR REGISTROS"
    ''' <summary>
    ''' Fills the general data tab. A DBNull column's ToString gives an empty string, so a null text
    ''' field ends up as "" after Trim.
    ''' </summary>
    Private Sub MoverDatosRSAlFormularioGenerales(ByVal rsData As OleDbDataReader)
        tbRFC.Text = IIf(IsDBNull(rsData("RFC").ToString.Trim), "", rsData("RFC").ToString.Trim)
        ' Runs once the RFC text is in place and before the remaining fields are loaded.
        VerificaTipoDePersonaSAT()
        tbRegimenDeCapital.Text = IIf(IsDBNull(rsData("RegimenDeCapital").ToString.Trim), "", rsData("RegimenDeCapital").ToString.Trim)
        tbCalle.Text = IIf(IsDBNull(rsData("Calle").ToString.Trim), "", rsData("Calle").ToString.Trim)
        tbNoExterior.Text = IIf(IsDBNull(rsData("noExterior").ToString.Trim), "", rsData("noExterior").ToString.Trim)
        tbNoInterior.Text = IIf(IsDBNull(rsData("noInterior").ToString.Trim), "", rsData("noInterior").ToString.Trim)
        tbColonia.Text = IIf(IsDBNull(rsData("Colonia").ToString.Trim), "", rsData("Colonia").ToString.Trim)
        tbLocalidad.Text = IIf(IsDBNull(rsData("Localidad").ToString.Trim), "", rsData("Localidad").ToString.Trim)
        tbReferencia.Text = IIf(IsDBNull(rsData("Referencia").ToString.Trim), "", rsData("Referencia").ToString.Trim)

        ' Each combo lookup has its own Try, so a value that is not in the list leaves only that
        ' combo unselected (index -1), and the later lookups still run.
        Try
            cmbPaises.SelectedIndex = oProcGenerales.BuscarIndicePorValorEnCombo(cmbPaises, rsData("Pais").ToString().Trim(), "Pais")
        Catch ex As Exception
            cmbPaises.SelectedIndex = -1
        End Try

        Try
            cmbEstados.SelectedIndex = oProcGenerales.BuscarIndicePorValorEnCombo(cmbEstados, rsData("Estado").ToString().Trim(), "Estado")
        Catch ex As Exception
            cmbEstados.SelectedIndex = -1
        End Try

        Try
            cmbMunicipios.SelectedIndex = oProcGenerales.BuscarIndicePorValorEnCombo(cmbMunicipios, rsData("Municipio").ToString().Trim(), "Municipio")
        Catch ex As Exception
            cmbMunicipios.SelectedIndex = -1
        End Try

        tbCodigoPostal.Text = IIf(IsDBNull(rsData("Codigo postal").ToString.Trim), "", rsData("Codigo postal").ToString.Trim)
        tbTelefono.Text = IIf(IsDBNull(rsData("Telefono uno").ToString.Trim), "", rsData("Telefono uno").ToString.Trim)
        tbMovil.Text = IIf(IsDBNull(rsData("Telefono dos").ToString.Trim), "", rsData("Telefono dos").ToString.Trim)
        tbFax.Text = IIf(IsDBNull(rsData("Fax").ToString.Trim), "", rsData("Fax").ToString.Trim)
        tbPrefijo.Text = IIf(IsDBNull(rsData("Prefijo").ToString.Trim), "", rsData("Prefijo").ToString.Trim)
        tbObservaciones.Text = IIf(IsDBNull(rsData("Observaciones").ToString.Trim), "", rsData("Observaciones").ToString.Trim)
        tbContacto.Text = IIf(IsDBNull(rsData("Responsable").ToString.Trim), "", rsData("Responsable").ToString.Trim)
        tbPaginaWeb.Text = IIf(IsDBNull(rsData("Pagina web").ToString.Trim), "", rsData("Pagina web").ToString.Trim)
        tbEMail1.Text = IIf(IsDBNull(rsData("e-mail1").ToString.Trim), "", rsData("e-mail1").ToString.Trim)
        tbEMail2.Text = IIf(IsDBNull(rsData("e-mail2").ToString.Trim), "", rsData("e-mail2").ToString.Trim)
        Try
            ' The Value setter converts the trimmed string to a date. An empty or unparseable
            ' value throws, and the Catch falls back to today's date.
            dtpFechaDeInicio.Value = IIf(IsDBNull(rsData("Fecha de inicio").ToString.Trim), "", rsData("Fecha de inicio").ToString.Trim)
        Catch ex As Exception
            dtpFechaDeInicio.Value = Now.Date
        End Try
        '------------
        pbLogotipo.Image = Nothing
        ' The old logo is cleared first so a record without one shows no image. Bytes2Image is
        ' reached only for a non-null column, because IIf would evaluate both branches if the
        ' check were left to it.
        If IsDBNull(rsData("Logotipo")) = False Then
            pbLogotipo.Image = IIf(IsDBNull(rsData("Logotipo")), Nothing, oProcGenerales.Bytes2Image(rsData("Logotipo")))
        Else
            pbLogotipo.Image = Nothing
        End If

        ' The assigned list name is shown as text. Then every entry in the checked list whose text
        ' contains "Lista: [name]" is ticked; for example, the name MAYOREO ticks an entry that
        ' includes "Lista: [MAYOREO]". This loop only sets ticks and never clears them, and an
        ' empty name skips it.
        tbListaSeleccionada.Text = IIf(IsDBNull(rsData("Lista de precios asignada")), "", rsData("Lista de precios asignada").ToString.Trim)
        If Len(rsData("Lista de precios asignada").ToString.Trim) <> 0 Then
            For i = 0 To clbListaDePrecios.Items.Count - 1
                If InStr(clbListaDePrecios.Items(i).ToString, "Lista: [" & rsData("Lista de precios asignada").ToString.Trim & "]") > 0 Then
                    clbListaDePrecios.SetItemChecked(i, True)
                End If
            Next
        End If
    End Sub 'MOSTRAMOS DATOS GENERALES

    ''' <summary>
    ''' Fills the counters tab. Null counters show 0 and null series letters show "", so each
    ''' document type shows either a number or a blank series.
    ''' </summary>
    Private Sub MoverDatosRSAlFormularioConsecutivos(ByVal rsData As OleDbDataReader)
        tbConsecutivoCotizaciones.Text = IIf(IsDBNull(rsData("Consecutivo de cotizaciones")), 0, rsData("Consecutivo de cotizaciones").ToString.Trim)
        tbConsecutivoVentas.Text = IIf(IsDBNull(rsData("Consecutivo de ventas")), 0, rsData("Consecutivo de ventas").ToString.Trim)
        tbConsecutivoPedidos.Text = IIf(IsDBNull(rsData("Consecutivo de pedidos")), 0, rsData("Consecutivo de pedidos").ToString.Trim)
        tbDevolucionesProveedor.Text = IIf(IsDBNull(rsData("Consecutivo de devoluciones a proveedor")), 0, rsData("Consecutivo de devoluciones a proveedor").ToString.Trim)
        tbConsecutivoTraspasos.Text = IIf(IsDBNull(rsData("Consecutivo de traspasos")), 0, rsData("Consecutivo de traspasos").ToString.Trim)
        'FACTURAS
        tbConsecutivoFacturas.Text = IIf(IsDBNull(rsData("Consecutivo de facturas")), 0, rsData("Consecutivo de facturas").ToString.Trim)
        tbSerieFacturas.Text = IIf(IsDBNull(rsData("Letra de facturas")), "", rsData("Letra de facturas").ToString.Trim)
        '-------
        'NOTA DE CREDITO
        tbConsecutivoNDC.Text = IIf(IsDBNull(rsData("Consecutivo de notas de credito")), 0, rsData("Consecutivo de notas de credito").ToString.Trim)
        tbSerieNDC.Text = IIf(IsDBNull(rsData("Letra de notas de credito")), "", rsData("Letra de notas de credito").ToString.Trim)
        'COMPLEMENTO DE PAGO
        tbConsecutivoCDP.Text = IIf(IsDBNull(rsData("Consecutivo de complementos de pago")), 0, rsData("Consecutivo de complementos de pago").ToString.Trim)
        tbSerieCDP.Text = IIf(IsDBNull(rsData("Letra de complementos de pago")), "", rsData("Letra de complementos de pago").ToString.Trim)
        'CARTA PORTES
        tbConsecutivoTraslados.Text = IIf(IsDBNull(rsData("Consecutivo de Traslados")), 0, rsData("Consecutivo de Traslados").ToString.Trim)
        tbSerieTraslados.Text = IIf(IsDBNull(rsData("Letra de Traslados")), "", rsData("Letra de Traslados").ToString.Trim)
        tbConsecutivoRetenciones.Text = IIf(IsDBNull(rsData("Consecutivo de Retenciones")), 0, rsData("Consecutivo de Retenciones").ToString.Trim)
        tbSerieRetenciones.Text = IIf(IsDBNull(rsData("Letra de Retenciones")), "", rsData("Letra de Retenciones").ToString.Trim)
    End Sub 'MOVEMOS LOS DATOS DEL RECORDSET AL FORMULARIO


    ''' <summary>
    ''' Fills the configuration tab. The user-group fields fall back to "" when null.
    ''' </summary>
    Private Sub MoverDatosRSAlFormularioConfiguracion(ByVal rsData As OleDbDataReader)
        '------------
        tbUsuariosAdministracion.Text = IIf(IsDBNull(rsData("Grupo de usuarios de administracion")), "", rsData("Grupo de usuarios de administracion").ToString.Trim)
        tbUsuariosCajas.Text = IIf(IsDBNull(rsData("Grupo de usuarios de cajas")), "", rsData("Grupo de usuarios de cajas").ToString.Trim)
        ' The column value itself is the IIf condition, so a true value checks the box and false
        ' clears it.
        chkRequiereAutorizacionParaModificacionDePrecio.CheckState = IIf(rsData("Requiere autorizacion para modificacion de precio"), CheckState.Checked, CheckState.Unchecked)
        tbGrupoQueAutorizaModificacionDePrecio.Text = IIf(IsDBNull(rsData("Grupo que autoriza modificacion de precio")), "", rsData("Grupo que autoriza modificacion de precio").ToString.Trim)
        ' The three discount flags start False, and TryParse sets them to False again when the
        ' column text is not "True" or "False". The master per-client discount box is checked when
        ' at least one flag is true. For example, d1=False, d2=True, d3=False checks the master
        ' box and only the "applies with debt" box.
        Dim d1 As Boolean = False
        Dim d2 As Boolean = False
        Dim d3 As Boolean = False
        Boolean.TryParse(rsData("Descuento aplica sobre otras promociones"), d1)
        Boolean.TryParse(rsData("Descuento aplica teniendo adeudo"), d2)
        Boolean.TryParse(rsData("Descuento modificable en la venta"), d3)
        If d1 = False And d2 = False And d3 = False Then
            chkDctoPorCliente.CheckState = CheckState.Unchecked
            chkAplSobreOtrasPromociones.CheckState = CheckState.Unchecked
            chkAplTeniendoAdeudo.CheckState = CheckState.Unchecked
            chkDctoModEnLaVenta.CheckState = CheckState.Unchecked
        Else
            chkDctoPorCliente.CheckState = CheckState.Checked
            chkAplSobreOtrasPromociones.CheckState = IIf(d1, CheckState.Checked, CheckState.Unchecked)
            chkAplTeniendoAdeudo.CheckState = IIf(d2, CheckState.Checked, CheckState.Unchecked)
            chkDctoModEnLaVenta.CheckState = IIf(d3, CheckState.Checked, CheckState.Unchecked)
        End If

        ' Currency, zone tax and price list combos are looked up only when their column has text.
        ' Otherwise, or when the lookup throws, the combo is left with no selection.
        If rsData("MonedaNacional").ToString.Trim.Length > 0 Then
            Try
                cmbMonedaNacional.SelectedIndex = oProcGenerales.BuscarIndicePorValorEnCombo(cmbMonedaNacional, rsData("MonedaNacional").ToString.Trim, "Moneda")
            Catch ex As Exception
                cmbMonedaNacional.SelectedIndex = -1
            End Try
        Else
            cmbMonedaNacional.SelectedIndex = -1
        End If
        If rsData("IVADeLaZona").ToString.Trim.Length > 0 Then
            Try
                cmbImpuestoZona.SelectedIndex = oProcGenerales.BuscarIndicePorValorEnCombo(cmbImpuestoZona, rsData("IVADeLaZona").ToString.Trim, "Porcentaje")
            Catch ex As Exception
                cmbImpuestoZona.SelectedIndex = -1
            End Try
        Else
            cmbImpuestoZona.SelectedIndex = -1
        End If
        ' The invoice version is shown as stored, with no default.
        tbVersionFactura.Text = rsData("VersionFactura").ToString.Trim
        ' This list name is the same column used for the general tab's checked list. Here it
        ' selects the single matching entry in the combo by its "Lista" value.
        If rsData("Lista de precios asignada").ToString.Trim.Length > 0 Then
            Try
                cmbLDPAsignada.SelectedIndex = oProcGenerales.BuscarIndicePorValorEnCombo(cmbLDPAsignada, rsData("Lista de precios asignada").ToString.Trim, "Lista")
            Catch ex As Exception
                cmbLDPAsignada.SelectedIndex = -1
            End Try
        Else
            cmbLDPAsignada.SelectedIndex = -1
        End If

        '---
        CargarCuentasFinancieras()
        '---
    End Sub 'MOVEMOS LOS DATOS DEL RECORDSET AL FORMULARIO

    ''' <summary>
    ''' Fills the miscellaneous tab.
    ''' </summary>
    Private Sub MoverDatosRSAlFormularioVarios(ByVal rsData As OleDbDataReader)
        '------------
        tbVigenciaCotizaciones.Text = IIf(rsData("Vigencia de cotizaciones en dias") = 0, 7, rsData("Vigencia de cotizaciones en dias").ToString.Trim)
        ' The same stored password goes into both the password box and the confirmation box, so
        ' the two match when the record is first shown.
        tbContraseña.Text = IIf(IsDBNull(rsData("Contraseña para borrado en caja")), "", rsData("Contraseña para borrado en caja").ToString.Trim)
        tbVerificaContraseña.Text = IIf(IsDBNull(rsData("Contraseña para borrado en caja")), "", rsData("Contraseña para borrado en caja").ToString.Trim)

        'REDES SOCIALES
        tbFacebook.Text = IIf(IsDBNull(rsData("Facebook")), "", rsData("Facebook").ToString.Trim)
        tbInstagram.Text = IIf(IsDBNull(rsData("Instagram")), "", rsData("Instagram").ToString.Trim)
        tbTwitter.Text = IIf(IsDBNull(rsData("Twitter")), "", rsData("Twitter").ToString.Trim)
        tbTikTok.Text = IIf(IsDBNull(rsData("TikTok")), "", rsData("TikTok").ToString.Trim)
        tbSnapchat.Text = IIf(IsDBNull(rsData("Snapchat")), "", rsData("Snapchat").ToString.Trim)
        tbThreads.Text = IIf(IsDBNull(rsData("Threads")), "", rsData("Threads").ToString.Trim)
        tbYouTube.Text = IIf(IsDBNull(rsData("Youtube")), "", rsData("Youtube").ToString.Trim)
        ' Codes 1 to 4 choose weighted average, FIFO (PEPS), LIFO (UEPS) or last purchase price.
        ' Any other value leaves the radio buttons as they were.
        Select Case rsData("Metodo de inventario")
            Case 1
                rbtnPromedioPonderado.Checked = True
            Case 2
                rbtnPEPS.Checked = True
            Case 3
                rbtnUEPS.Checked = True
            Case 4
                rbtnUltimoPrecioDeCompra.Checked = True
        End Select
    End Sub 'MOVEMOS LOS DATOS DEL RECORDSET AL FORMULARIO


#End Region

End Class

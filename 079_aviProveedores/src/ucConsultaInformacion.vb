''' <summary>
''' Shows one supplier's record in the read-only text boxes. Setting Proveedor to a positive number
''' clears the boxes and queries clsMantProveedores with the stored database, server and supplier
''' number. It then copies the first row of the "Proveedor" table into the boxes. The query runs
''' inside the Proveedor setter, so Servidor and BaseDeDatos must be set before it; if they are not,
''' the query receives the empty strings they start with.
''' </summary>
Public Class ucConsultaInformacion

    ''' <summary>
    ''' Zero means no supplier is loaded; only a value above zero triggers a load.
    ''' </summary>
    Private pProveedor As Integer = 0
    Private pServidor As String = ""
    Private pBaseDeDatos As String = ""

    ''' <summary>
    ''' Created once with the control and reused for every load.
    ''' </summary>
    Dim oMantProveedores As New clsAVI7N.clsMantProveedores

    ''' <summary>
    ''' Every assignment of a positive value reloads from the database, even when the same number is
    ''' set again.
    ''' </summary>
    Public WriteOnly Property Proveedor() As Integer
        Set(ByVal vProveedor As Integer)
            pProveedor = vProveedor

            ' A zero or negative value is stored but leaves the boxes showing whatever they held
            ' before.
            If pProveedor > 0 Then
                MoverDatosRsAFormulario()
            End If

        End Set
    End Property
    ''' <summary>
    ''' Only stored; changing it does not reload, so the new server is used the next time Proveedor
    ''' is set.
    ''' </summary>
    Public WriteOnly Property Servidor() As String
        Set(ByVal vServidor As String)
            pServidor = vServidor
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal vBaseDeDatos As String)
            pBaseDeDatos = vBaseDeDatos
        End Set
    End Property

    ''' <summary>
    ''' Clears first, then fills from the query result, so fields the query leaves blank never keep
    ''' text from the previously shown supplier.
    ''' </summary>
    Private Sub MoverDatosRsAFormulario()

        Dim myDataSet As DataSet = Nothing

        ' If the query returns no rows, the boxes keep these blank defaults instead of the
        ' previous supplier's data.
        ControlesInicioOperacion()

        myDataSet = oMantProveedores.DSInformacionGeneralproveedor(pBaseDeDatos, pServidor, pProveedor)
        ' Only row 0 is read; any further rows are ignored.
        If myDataSet.Tables("Proveedor").Rows.Count > 0 Then
            ' Assigned through implicit conversion without trimming, unlike the fields below.
            tbProveedor.Text = myDataSet.Tables("Proveedor").Rows(0).Item("Proveedor")
            ' Each field is trimmed and a zero-length result becomes "", so a DBNull or all-blank
            ' column shows empty; for example "  ACME  " shows as "ACME".
            tbRFC.Text = IIf(Len(myDataSet.Tables("Proveedor").Rows(0).Item("RFC").ToString.Trim) = 0, "", myDataSet.Tables("Proveedor").Rows(0).Item("RFC").ToString.Trim)
            tbNombre.Text = IIf(Len(myDataSet.Tables("Proveedor").Rows(0).Item("Nombre").ToString.Trim) = 0, "", myDataSet.Tables("Proveedor").Rows(0).Item("Nombre").ToString.Trim)
            tbCalle.Text = IIf(Len(myDataSet.Tables("Proveedor").Rows(0).Item("Calle").ToString.Trim) = 0, "", myDataSet.Tables("Proveedor").Rows(0).Item("Calle").ToString.Trim)
            tbNoExterior.Text = IIf(Len(myDataSet.Tables("Proveedor").Rows(0).Item("NoExterior").ToString.Trim) = 0, "", myDataSet.Tables("Proveedor").Rows(0).Item("NoExterior").ToString.Trim)
            tbNoInterior.Text = IIf(Len(myDataSet.Tables("Proveedor").Rows(0).Item("NoInterior").ToString.Trim) = 0, "", myDataSet.Tables("Proveedor").Rows(0).Item("NoInterior").ToString.Trim)
            tbColonia.Text = IIf(Len(myDataSet.Tables("Proveedor").Rows(0).Item("Colonia").ToString.Trim) = 0, "", myDataSet.Tables("Proveedor").Rows(0).Item("Colonia").ToString.Trim)
            tbLocalidad.Text = IIf(Len(myDataSet.Tables("Proveedor").Rows(0).Item("Localidad").ToString.Trim) = 0, "", myDataSet.Tables("Proveedor").Rows(0).Item("Localidad").ToString.Trim)
            tbReferencia.Text = IIf(Len(myDataSet.Tables("Proveedor").Rows(0).Item("Referencia").ToString.Trim) = 0, "", myDataSet.Tables("Proveedor").Rows(0).Item("Referencia").ToString.Trim)
            tbMunicipio.Text = IIf(Len(myDataSet.Tables("Proveedor").Rows(0).Item("NombreMunicipio").ToString.Trim) = 0, "", myDataSet.Tables("Proveedor").Rows(0).Item("NombreMunicipio").ToString.Trim)
            tbEstado.Text = IIf(Len(myDataSet.Tables("Proveedor").Rows(0).Item("NombreEstado").ToString.Trim) = 0, "", myDataSet.Tables("Proveedor").Rows(0).Item("NombreEstado").ToString.Trim)
            tbPais.Text = IIf(Len(myDataSet.Tables("Proveedor").Rows(0).Item("NombrePais").ToString.Trim) = 0, "", myDataSet.Tables("Proveedor").Rows(0).Item("NombrePais").ToString.Trim)
            ' DataTable column lookup falls back to a case-insensitive match, so "Codigo Postal"
            ' and "Codigo postal" reach the same column; a blank value shows "" here rather than
            ' the "00000" set during clearing.
            tbCodigoPostal.Text = IIf(Len(myDataSet.Tables("Proveedor").Rows(0).Item("Codigo Postal").ToString.Trim) = 0, "", myDataSet.Tables("Proveedor").Rows(0).Item("Codigo postal").ToString.Trim)
            tbTelefono.Text = IIf(Len(myDataSet.Tables("Proveedor").Rows(0).Item("Telefono1").ToString.Trim) = 0, "", myDataSet.Tables("Proveedor").Rows(0).Item("Telefono1").ToString.Trim)
            tbCelular.Text = IIf(Len(myDataSet.Tables("Proveedor").Rows(0).Item("Movil").ToString.Trim) = 0, "", myDataSet.Tables("Proveedor").Rows(0).Item("Movil").ToString.Trim)
            tbEMail1.Text = IIf(Len(myDataSet.Tables("Proveedor").Rows(0).Item("eMail1").ToString.Trim) = 0, "", myDataSet.Tables("Proveedor").Rows(0).Item("eMail1").ToString.Trim)
            tbEMail2.Text = IIf(Len(myDataSet.Tables("Proveedor").Rows(0).Item("eMail2").ToString.Trim) = 0, "", myDataSet.Tables("Proveedor").Rows(0).Item("eMail2").ToString.Trim)
            tbClaveRegimenFiscal.Text = IIf(Len(myDataSet.Tables("Proveedor").Rows(0).Item("RegimenFiscal").ToString.Trim) = 0, "", myDataSet.Tables("Proveedor").Rows(0).Item("RegimenFiscal").ToString.Trim)
            tbRegimenFiscal.Text = IIf(Len(myDataSet.Tables("Proveedor").Rows(0).Item("RegimenFiscalDescripcion").ToString.Trim) = 0, "", myDataSet.Tables("Proveedor").Rows(0).Item("RegimenFiscalDescripcion").ToString.Trim)

        End If

    End Sub

    ''' <summary>
    ''' Puts every box back to its starting state: the supplier box gets 0, shown as "0", and the
    ''' postal code gets "00000", the same text the designer gives it.
    ''' </summary>
    Private Sub ControlesInicioOperacion()

        tbProveedor.Text = 0
        tbRFC.Text = ""
        tbNombre.Text = ""
        tbCalle.Text = ""
        tbNoExterior.Text = ""
        tbNoInterior.Text = ""
        tbColonia.Text = ""
        tbLocalidad.Text = ""
        tbReferencia.Text = ""
        tbMunicipio.Text = ""
        tbEstado.Text = ""
        tbPais.Text = ""
        tbCodigoPostal.Text = "00000"
        tbTelefono.Text = ""
        tbCelular.Text = ""
        tbEMail1.Text = ""
        tbEMail2.Text = ""
        tbClaveRegimenFiscal.Text = ""
        tbRegimenFiscal.Text = ""

    End Sub

End Class

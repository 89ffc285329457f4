' A customer information panel that loads one customer's record and shows it in text boxes. The
' host sets Servidor, BaseDeDatos and FechaDeOperacion, then sets Cliente. A positive Cliente
' clears the controls, asks clsMantClientes for a DataSet, and copies the first row of its tables
' into the boxes with currency or number formats. The order of assignment matters: the Cliente
' setter reads the other three fields as they are at that moment, and later changes to them do not
' reload.
#Region "Option"
Option Explicit On
#End Region
Public Class ucConsultaInformacion
#Region "Variables"
    ''' <summary>
    ''' Nothing is a Date's default value, so if Cliente is set before this field, the query gets
    ''' the minimum date.
    ''' </summary>
    Private pFechaDeOperacion As Date = Nothing
    ''' <summary>
    ''' Only a positive value triggers a load.
    ''' </summary>
    Private pCliente As Integer = 0
    Private pServidor As String = ""
    Private pBaseDeDatos As String = ""
    ''' <summary>
    ''' One instance is reused for every load this control makes.
    ''' </summary>
    Dim oMantClientes As New clsAVI7N.clsMantClientes
#End Region

#Region "Properties"
    ''' <summary>
    ''' Only stored here; it takes effect the next time Cliente is set to a positive value.
    ''' </summary>
    Public WriteOnly Property FechaDeOperacion() As Date
        Set(ByVal value As Date)
            pFechaDeOperacion = value
        End Set
    End Property

    ''' <summary>
    ''' Setting zero or a negative number stores it without clearing the controls, so the previous
    ''' customer's data stays on screen. Setting the same positive number again runs the query
    ''' again.
    ''' </summary>
    Public WriteOnly Property Cliente() As Integer
        Set(ByVal value As Integer)
            pCliente = value
            If pCliente > 0 Then
                'Mover datos del RS al formulario 
                MoverDatosRsAFormulario(pFechaDeOperacion)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Read only when Cliente triggers a load, so set it before Cliente.
    ''' </summary>
    Public WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            pServidor = value
        End Set
    End Property

    ''' <summary>
    ''' Read only when Cliente triggers a load, like Servidor.
    ''' </summary>
    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            pBaseDeDatos = value
        End Set
    End Property

#End Region

#Region "Rutinas y funciones"


    ''' <summary>
    ''' Receives the date as an argument, but takes the database, server and customer number from
    ''' the fields.
    ''' </summary>
    Private Sub MoverDatosRsAFormulario(ByVal FechaDeOperacion As Date)
        Dim DSetDatosCliente As DataSet = Nothing
        ' Clearing first means that when the query returns no Cliente row, the boxes show the
        ' defaults and not the previous customer's data.
        ControlesInicioOperacion()
        ' The returned DataSet must hold tables named "Cliente" and "Disponible". Only the first row
        ' of each is read.
        DSetDatosCliente = oMantClientes.DSInformacionGeneralCliente(pBaseDeDatos, pServidor, pCliente, FechaDeOperacion)
        'Mover datos del RS al formulario 
        If DSetDatosCliente.Tables("Cliente").Rows.Count > 0 Then
            tbCliente.Text = CStr(DSetDatosCliente.Tables("Cliente").Rows(0).Item("Cliente"))
            ' The trimmed column text is used. A DBNull column gives an empty string through
            ' ToString, so it ends up blank. Both IIf branches are evaluated either way.
            tbRFC.Text = IIf(Len(DSetDatosCliente.Tables("Cliente").Rows(0).Item("RFC").ToString.Trim) = 0, "", DSetDatosCliente.Tables("Cliente").Rows(0).Item("RFC").ToString.Trim)
            ' For example, 12345.5 shows as "$12,345.50", and 0 shows as "$0.00".
            tbLimiteDeCredito.Text = Format(DSetDatosCliente.Tables("Cliente").Rows(0).Item("Limite de credito"), "$###,###,###,##0.00")
            'Traer el saldo
            If DSetDatosCliente.Tables("Disponible").Rows.Count > 0 Then
                ' Disponible is the credit limit minus what the customer owes. For example, a limit
                ' of 10000 with 2500 owed shows "$7,500.00".
                tbDisponible.Text = Format(DSetDatosCliente.Tables("Disponible").Rows(0).Item("Disponible"), "$###,###,###,##0.00")
            Else
                ' With no Disponible row this shows $0.00, not the full credit limit.
                tbDisponible.Text = "$0.00"
            End If
            ' The format keeps at least two decimals and up to six. For example, 1234.5 shows as
            ' "1,234.50", and 2.1234567 shows as "2.123457".
            tbPuntosAcumulados.Text = Format(DSetDatosCliente.Tables("Cliente").Rows(0).Item("Puntos acumulados"), "###,###,###,##0.00####")
            tbNombre.Text = IIf(Len(DSetDatosCliente.Tables("Cliente").Rows(0).Item("Nombre").ToString.Trim) = 0, "", DSetDatosCliente.Tables("Cliente").Rows(0).Item("Nombre").ToString.Trim)
            ' Assigned without the IIf pattern, which gives the same result as the lines around
            ' it.
            tbEmpresa.Text = DSetDatosCliente.Tables("Cliente").Rows(0).Item("NombreEmpresa").ToString.Trim
            tbCalle.Text = IIf(Len(DSetDatosCliente.Tables("Cliente").Rows(0).Item("Calle").ToString.Trim) = 0, "", DSetDatosCliente.Tables("Cliente").Rows(0).Item("Calle").ToString.Trim)
            tbNoExterior.Text = IIf(Len(DSetDatosCliente.Tables("Cliente").Rows(0).Item("NoExterior").ToString.Trim) = 0, "", DSetDatosCliente.Tables("Cliente").Rows(0).Item("NoExterior").ToString.Trim)
            tbNoInterior.Text = IIf(Len(DSetDatosCliente.Tables("Cliente").Rows(0).Item("NoInterior").ToString.Trim) = 0, "", DSetDatosCliente.Tables("Cliente").Rows(0).Item("NoInterior").ToString.Trim)
            tbColonia.Text = IIf(Len(DSetDatosCliente.Tables("Cliente").Rows(0).Item("NombreColonia").ToString.Trim) = 0, "", DSetDatosCliente.Tables("Cliente").Rows(0).Item("NombreColonia").ToString.Trim)
            tbLocalidad.Text = IIf(Len(DSetDatosCliente.Tables("Cliente").Rows(0).Item("NombreLocalidad").ToString.Trim) = 0, "", DSetDatosCliente.Tables("Cliente").Rows(0).Item("NombreLocalidad").ToString.Trim)
            tbReferencia.Text = IIf(Len(DSetDatosCliente.Tables("Cliente").Rows(0).Item("Referencia").ToString.Trim) = 0, "", DSetDatosCliente.Tables("Cliente").Rows(0).Item("Referencia").ToString.Trim)
            tbMunicipio.Text = IIf(Len(DSetDatosCliente.Tables("Cliente").Rows(0).Item("NombreMunicipio").ToString.Trim) = 0, "", DSetDatosCliente.Tables("Cliente").Rows(0).Item("NombreMunicipio").ToString.Trim)
            tbEstado.Text = IIf(Len(DSetDatosCliente.Tables("Cliente").Rows(0).Item("NombreEstado").ToString.Trim) = 0, "", DSetDatosCliente.Tables("Cliente").Rows(0).Item("NombreEstado").ToString.Trim)
            tbPais.Text = IIf(Len(DSetDatosCliente.Tables("Cliente").Rows(0).Item("NombrePais").ToString.Trim) = 0, "", DSetDatosCliente.Tables("Cliente").Rows(0).Item("NombrePais").ToString.Trim)
            tbCodigoPostal.Text = IIf(Len(DSetDatosCliente.Tables("Cliente").Rows(0).Item("CodigoPostal").ToString.Trim) = 0, "", DSetDatosCliente.Tables("Cliente").Rows(0).Item("CodigoPostal").ToString.Trim)
            tbTelefono.Text = IIf(Len(DSetDatosCliente.Tables("Cliente").Rows(0).Item("Telefono").ToString.Trim) = 0, "", DSetDatosCliente.Tables("Cliente").Rows(0).Item("Telefono").ToString.Trim)
            tbCelular.Text = IIf(Len(DSetDatosCliente.Tables("Cliente").Rows(0).Item("Movil").ToString.Trim) = 0, "", DSetDatosCliente.Tables("Cliente").Rows(0).Item("Movil").ToString.Trim)
            tbEMail1.Text = IIf(Len(DSetDatosCliente.Tables("Cliente").Rows(0).Item("e-mail1").ToString.Trim) = 0, "", DSetDatosCliente.Tables("Cliente").Rows(0).Item("e-mail1").ToString.Trim)
            tbEMail2.Text = IIf(Len(DSetDatosCliente.Tables("Cliente").Rows(0).Item("e-mail2").ToString.Trim) = 0, "", DSetDatosCliente.Tables("Cliente").Rows(0).Item("e-mail2").ToString.Trim)

            'Mover datos del RS al formulario v7.3.0
            tbClaveRegimenFiscal.Text = IIf(Len(DSetDatosCliente.Tables("Cliente").Rows(0).Item("ClaveRegimenFiscal").ToString.Trim) = 0, "", DSetDatosCliente.Tables("Cliente").Rows(0).Item("ClaveRegimenFiscal").ToString.Trim)
            ' The tax regime key and its description go to separate boxes.
            tbRegimenFiscal.Text = IIf(Len(DSetDatosCliente.Tables("Cliente").Rows(0).Item("RegimenFiscalDescripcion").ToString.Trim) = 0, "", DSetDatosCliente.Tables("Cliente").Rows(0).Item("RegimenFiscalDescripcion").ToString.Trim)
        End If
    End Sub
    ''' <summary>
    ''' These defaults use the same format strings as the load, so an empty panel looks like a
    ''' customer with zero amounts.
    ''' </summary>
    Private Sub ControlesInicioOperacion()
        '***************************************************************
        ' Limpiar los controles
        '***************************************************************
        tbCliente.Text = 0
        tbRFC.Text = ""
        ' Both currency boxes start as "$0.00". tbDisponible is overwritten during a load whether
        ' or not a Disponible row exists.
        tbLimiteDeCredito.Text = (Format(0, "$###,###,###,##0.00"))
        tbDisponible.Text = (Format(0, "$###,###,###,##0.00"))
        ' Zero with this format gives "0.00".
        tbPuntosAcumulados.Text = (Format(0, "###,###,###,##0.00####"))
        tbNombre.Text = ""
        tbEmpresa.Text = ""
        tbCalle.Text = ""
        tbNoExterior.Text = ""
        tbNoInterior.Text = ""
        tbColonia.Text = ""
        tbLocalidad.Text = ""
        tbReferencia.Text = ""
        tbMunicipio.Text = ""
        tbEstado.Text = ""
        tbPais.Text = ""
        ' Unlike the other text boxes, the postal code box resets to "00000" instead of blank, and
        ' keeps that value when no Cliente row is found.
        tbCodigoPostal.Text = "00000"
        tbTelefono.Text = ""
        tbCelular.Text = ""
        tbEMail1.Text = ""
        tbEMail2.Text = ""
        tbClaveRegimenFiscal.Text = ""
        tbRegimenFiscal.Text = ""
    End Sub
#End Region

End Class

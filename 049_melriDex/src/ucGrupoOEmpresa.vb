Option Explicit On
Imports System.Data.OleDb
Imports System.ComponentModel
Imports clsProcGenerales
Imports clsAVI7N

''' <summary>
''' User control that searches, adds, edits and deletes a customer group or company. The host sets
''' the write-only properties, calls InicializarControl, and then listens for CerrarElControl. What
''' btnAceptar does depends on pProcesoDeOperacion: look up by number, insert, update or delete.
''' </summary>
Public Class ucGrupoOEmpresa

    ''' <summary>
    ''' Starts True so the country and state SelectedValueChanged handlers do nothing while
    ''' InicializarControl fills the combos in order. It is set to False only after every fill
    ''' succeeds. If a fill throws, it stays True and the combos no longer cascade.
    ''' </summary>
    Private Cargando As Boolean = True
    Private FacturaModoPrueba As Boolean = False
    Private pServidor As String = ""
    Private pBaseDeDatos As String = ""
    Private pDGyCP As DataSet = Nothing
    ''' <summary>
    ''' Current mode, holding one of the mode constants below. InicializarControl switches it to
    ''' EnEspera for a moment, so that btnAceptarClick runs its lookup path, and then puts it back.
    ''' </summary>
    Private pProcesoDeOperacion As Integer = 0
    Private pFechaDeOperacion As Date = Nothing
    Private pCliente As Integer = 0
    Private pNombreCliente As String = Nothing
    Private pNombreDeUsuario As String = ""
    Private RutaArchivoUtilerias As String = Nothing
    Private PersonaFisicaOMoral As String = ""
    ''' <summary>
    ''' Raised after a successful insert, update or delete so the host can close or dispose of this
    ''' control.
    ''' </summary>
    Public Event CerrarElControl()
    ''' <summary>
    ''' The RFC last accepted, either as loaded from the database or as passed by
    ''' btnValidarRFCClick. In edit mode, tbRFC_LostFocus re-validates only when the text differs
    ''' from this value.
    ''' </summary>
    Private RFCAnterior As String = ""

    Private oProcGenerales As New clsProcGenerales.clsProcGenerales

    ''' <summary>
    ''' Operation modes. btnAceptarClick, ControlesAgregaModifica and InicializarControl compare
    ''' pProcesoDeOperacion against these values.
    ''' </summary>
    Private Const EnEspera As Integer = 0
    Private Const BuscandoRegistro As Integer = 1
    Private Const AgregandoRegistro As Integer = 2
    Private Const ModificandoRegistro As Integer = 3
    Private Const BorrandoRegistro As Integer = 4
    Private Const ConsultandoRegistro As Integer = 8

    ''' <summary>
    ''' Results of ValidarFormatoDeRFC. Callers test ranges, not single values: 1 through 5 block
    ''' the RFC and 6 accepts it. Renumbering these breaks those checks.
    ''' </summary>
    Private Const e_Formato As Integer = 1
    Private Const e_MismoSeparador As Integer = 2
    Private Const e_PrimerSeparador As Integer = 3
    Private Const e_SegundoSeparador As Integer = 4
    Private Const e_ClienteRegistrado As Integer = 5
    Private Const e_RegistroOk As Integer = 6

    Private oMantEmpresas As New clsAVI7N.clsMantEmpresas
    Private oMantClientes As New clsAVI7N.clsMantClientes
    Private oMantListasDePrecios As New clsAVI7N.clsMantListasDePrecios
    Private oConsAddendas As New clsGARLERA7N.clsConsAddendaRenmeno
    Private oMantAddendas As New clsAVI7N.clsMantAddendas

    Private Const gc_Registro As Integer = 0
    Private Const gc_Banco As Integer = 1
    Private Const gc_NombreBanco As Integer = 2
    Private Const gc_RFC As Integer = 3
    Private Const gc_Cuenta As Integer = 4
    Private Const gc_Borrar As Integer = 5
    Private Const gc_Columnas As Integer = 6

    ''' <summary>
    ''' Like the other write-only properties, this must be set before InicializarControl, which
    ''' reads the values right away.
    ''' </summary>
    Public WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            pServidor = value
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            pBaseDeDatos = value
        End Set
    End Property

    ''' <summary>
    ''' The DataSet must hold the tables PaisesSAT, EstadosSAT, MunicipiosSAT and LDPB. The combos
    ''' and the price list are filtered and bound from it, not queried from the database.
    ''' </summary>
    Public WriteOnly Property DGyCP() As DataSet
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property

    ''' <summary>
    ''' Set to AgregandoRegistro, ModificandoRegistro, BorrandoRegistro or ConsultandoRegistro before
    ''' InicializarControl to open directly in that mode. Any other value leaves the control in
    ''' search mode.
    ''' </summary>
    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property

    ''' <summary>
    ''' The customer number loaded when the control opens in edit or delete mode.
    ''' </summary>
    Public WriteOnly Property Cliente() As Integer
        Set(ByVal value As Integer)
            pCliente = value
        End Set
    End Property

    Public WriteOnly Property NombreCliente() As String
        Set(ByVal value As String)
            pNombreCliente = value
        End Set
    End Property

    ''' <summary>
    ''' Trimmed and sent as the updating user with every insert and update.
    ''' </summary>
    Public WriteOnly Property NombreDeUsuario() As String
        Set(ByVal value As String)
            pNombreDeUsuario = value
        End Set
    End Property

    ''' <summary>
    ''' Mirrors the check state in the box's own caption. Checked means the record is cancelled, so
    ''' the caption reads Si.
    ''' </summary>
    Private Sub chbRegistroCancelado_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbRegistroCancelado.CheckedChanged
        If sender.checked = True Then
            sender.text = "Si"
        Else
            sender.text = "No"
        End If
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        btnAceptarClick()
    End Sub

    ''' <summary>
    ''' Clears the assigned list and unchecks every item, leaving the customer with no price list.
    ''' </summary>
    Private Sub btnBorraListaAsignada_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorraListaAsignada.Click
        Me.tbListaAsignada.Text = Nothing
        For i = 0 To Me.clbListasDePrecios.Items.Count - 1
            Me.clbListasDePrecios.SetItemChecked(i, False)
        Next
        Me.tbListaAsignada.Text = Nothing
    End Sub

    Private Sub btnValidarRFC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValidarRFC.Click
        btnValidarRFCClick()
    End Sub

    ''' <summary>
    ''' Shared focus handler for the editable text boxes. It highlights the box in yellow and
    ''' selects its contents so typing replaces them. CamposAlfanumericos_LostFocus, or the field's
    ''' own LostFocus handler, paints the background white again.
    ''' </summary>
    Private Sub tbCliente_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbRegimenDeCapital.GotFocus, tbEMail2.GotFocus, tbNombre.GotFocus, tbNoInterior.GotFocus, tbNoExterior.GotFocus, tbListaAsignada.GotFocus, tbCodigoPostal.GotFocus, tbCelular.GotFocus, tbCalle.GotFocus, tbColonia.GotFocus, tbTelefono.GotFocus, tbEMail1.GotFocus, tbLimiteDeCredito.GotFocus, tbRFC.GotFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow)
        sender.selectall()
    End Sub

    ''' <summary>
    ''' Makes the price list act like a single choice. Whenever an item's check changes, in either
    ''' direction, every other item is unchecked and the changed item's Lista value is copied into
    ''' tbListaAsignada.
    ''' </summary>
    Private Sub clbListasDePrecios_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles clbListasDePrecios.ItemCheck
        Dim Registro As Integer = e.Index
        Dim i As Integer = 0

        'Limpiamos el resto de los precios
        For i = 0 To Me.clbListasDePrecios.Items.Count - 1
            If i <> Registro Then
                Me.clbListasDePrecios.SetItemChecked(i, False)
            End If
        Next

        ' SelectedValue follows the selected item, not the checked one, so the changed item is
        ' selected first and its ValueMember can then be read.
        For i = 0 To Me.clbListasDePrecios.Items.Count - 1
            If i = Registro Then
                Me.clbListasDePrecios.SelectedIndex = Registro
                Me.tbListaAsignada.Text = Me.clbListasDePrecios.SelectedValue
            End If
        Next
    End Sub

    ''' <summary>
    ''' Keys that SoloNumeros rejects (returns 0 for) are swallowed, so the postal code accepts only
    ''' what that filter allows.
    ''' </summary>
    Private Sub tbCodigoPostal_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbCodigoPostal.KeyPress
        Dim KeyAscii As Short
        KeyAscii = Asc(e.KeyChar)
        KeyAscii = oProcGenerales.SoloNumeros(KeyAscii, False)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same filter as the postal code, but called with True as the second argument. After this, the
    ''' box is reformatted as money on LostFocus.
    ''' </summary>
    Private Sub tbLimiteDeCredito_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbLimiteDeCredito.KeyPress
        Dim KeyAscii As Short
        KeyAscii = Asc(e.KeyChar)
        KeyAscii = oProcGenerales.SoloNumeros(KeyAscii, True)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter runs the same check as the Validar RFC button. Every other key is upper-cased only for
    ''' the filter test; the designer's CharacterCasing upper-cases the text itself.
    ''' </summary>
    Private Sub tbRFC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbRFC.KeyPress
        Dim KeyAscii As Short
        KeyAscii = Asc(UCase(e.KeyChar))
        If KeyAscii = 13 Then
            btnValidarRFCClick()
        Else
            KeyAscii = oProcGenerales.LetrasYNumerosRFC(KeyAscii, False, True, False)
            If KeyAscii = 0 Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub tbTelefonos_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbTelefono.KeyPress, tbCelular.KeyPress
        Dim KeyAscii As Short
        KeyAscii = Asc(e.KeyChar)
        KeyAscii = oProcGenerales.SoloNumeros(KeyAscii, False)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Restores the white background that the shared GotFocus handler changed.
    ''' </summary>
    Private Sub CamposAlfanumericos_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbRegimenDeCapital.LostFocus, tbEMail2.LostFocus, tbNombre.LostFocus, tbNoInterior.LostFocus, tbNoExterior.LostFocus, tbListaAsignada.LostFocus, tbCodigoPostal.LostFocus, tbCelular.LostFocus, tbCalle.LostFocus, tbColonia.LostFocus, tbTelefono.LostFocus, tbEMail1.LostFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.White)
    End Sub

    ''' <summary>
    ''' Besides restoring the color, it rewrites the text in currency format. GrabarRegistro and
    ''' RegrabarRegistro later read this text back with IsNumeric and CDec.
    ''' </summary>
    Private Sub tbLimiteDeCredito_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLimiteDeCredito.LostFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.White)
        oProcGenerales.AplicaFormatoDeMoneda(sender, sender.text)
    End Sub

    ''' <summary>
    ''' After focus leaves a non-empty RFC, the person-type label is refreshed from the typed text,
    ''' then AplicaFormatoRFC reformats it.
    ''' </summary>
    Private Sub tbRFC_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbRFC.LostFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.White)
        If Len(tbRFC.Text) > 0 Then
            VerificaTipoDePersonaSAT()
            oProcGenerales.AplicaFormatoRFC(sender, sender)
            ' EnEspera + 3 equals ModificandoRegistro. In edit mode the database check runs again
            ' only when the RFC changed from RFCAnterior, so tabbing through an untouched RFC
            ' shows no message.
            If pProcesoDeOperacion = EnEspera + 3 AndAlso tbRFC.Text <> RFCAnterior Then
                btnValidarRFCClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cascade: a new country refills the states. LlenarComboEstado selects the first state, which
    ''' fires the state handler below, which then refills the municipalities.
    ''' </summary>
    Private Sub cmbPais_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPais.SelectedValueChanged
        If Not Cargando Then LlenarComboEstado()
    End Sub

    Private Sub cmbEstado_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbEstado.SelectedValueChanged
        If Not Cargando Then LlenarComboMunicipio()
    End Sub

    ''' <summary>
    ''' Keeps focus in the list and shows a message while more than one item is selected.
    ''' </summary>
    Private Sub clbListasDePrecios_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles clbListasDePrecios.Validating
        If clbListasDePrecios.SelectedItems.Count > 1 Then
            MsgBox("Solo puede asignar una lista de precios al cliente. Verifique.", MsgBoxStyle.Information, "ERROR DE SELECCION")
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Inserts a new record from the form. Blank or whitespace-only fields are sent as Nothing
    ''' instead of empty strings. The function starts at False (0), and btnAceptarClick treats False
    ''' as success and raises CerrarElControl.
    ''' </summary>
    Private Function GrabarRegistro() As Integer
        GrabarRegistro = False
        Dim RsAux As OleDbDataReader = Nothing

        Dim Cliente As Object = Nothing
        Dim RFC As Object = Nothing
        Dim Nombre As Object = Nothing
        Dim RegimenDeCapital As Object = Nothing
        Dim Calle As Object = Nothing
        Dim NoExterior As Object = Nothing
        Dim NoInterior As Object = Nothing
        Dim NombreColonia As Object = Nothing
        Dim Localidad As Object = Nothing
        Dim Referencia As Object = Nothing
        Dim CodigoPostal As Object = Nothing
        Dim Pais As Object = Nothing
        Dim Estado As Object = Nothing
        Dim Municipio As Object = Nothing
        Dim Telefono As Object = Nothing
        Dim Movil As Object = Nothing
        Dim eMail1 As Object = Nothing
        Dim eMail2 As Object = Nothing
        Dim LimiteDeCredito As Decimal = 0.0
        Dim ListasDePrecioAsignada As Object = Nothing
        Dim RegistroCancelado As Boolean = False
        Dim UsarSubfijo As Object = Nothing
        Dim CtasPorCliente As Object = Nothing
        Dim BorrarLineaBlanco As Object = Nothing
        Dim UsuarioBanco As Object = Nothing
        Dim ContrasenaBanco As Object = Nothing
        Dim CiudadCFDI As Object = Nothing

        ' Filled when tbCliente holds a number, but GrabarCliente gets no customer number. The new
        ' number comes back in the reader's Cliente column.
        If IsNumeric(tbCliente.Text) Then
            Cliente = CInt(tbCliente.Text)
        End If
        ' Each text field is passed only when its trimmed text is non-empty. For example, a box
        ' holding only spaces sends Nothing, while its untrimmed text is sent when it has content.
        If Me.tbRFC.Text.Trim.Length > 0 Then
            RFC = Me.tbRFC.Text
        End If
        If Me.tbNombre.Text.Trim.Length > 0 Then
            Nombre = Me.tbNombre.Text
        End If
        If Me.tbRegimenDeCapital.Text.Trim.Length > 0 Then
            RegimenDeCapital = Me.tbRegimenDeCapital.Text
        End If
        If Me.tbCalle.Text.Trim.Length > 0 Then
            Calle = Me.tbCalle.Text
        End If
        If Me.tbNoExterior.Text.Trim.Length > 0 Then
            NoExterior = Me.tbNoExterior.Text
        End If
        If Me.tbNoInterior.Text.Trim.Length > 0 Then
            NoInterior = Me.tbNoInterior.Text
        End If
        If Me.tbColonia.Text.Trim.Length > 0 Then
            NombreColonia = Me.tbColonia.Text
        End If
        If Me.cmbPais.SelectedIndex >= 0 Then
            Pais = Me.cmbPais.SelectedValue
        End If
        If Me.cmbEstado.SelectedIndex >= 0 Then
            Estado = Me.cmbEstado.SelectedValue
        End If
        If Me.cmbMunicipio.SelectedIndex >= 0 Then
            Municipio = Me.cmbMunicipio.SelectedValue
        End If
        If Me.tbCodigoPostal.Text.Trim.Length > 0 Then
            CodigoPostal = Me.tbCodigoPostal.Text
        End If
        If Me.tbTelefono.Text.Trim.Length > 0 Then
            Telefono = Me.tbTelefono.Text
        End If
        If Me.tbCelular.Text.Trim.Length > 0 Then
            Movil = Me.tbCelular.Text
        End If
        If Me.tbEMail1.Text.Trim.Length > 0 Then
            eMail1 = Me.tbEMail1.Text
        End If
        If Me.tbEMail2.Text.Trim.Length > 0 Then
            eMail2 = Me.tbEMail2.Text
        End If
        ' A limit that is not numeric is saved as 0.
        If IsNumeric(Me.tbLimiteDeCredito.Text) Then
            LimiteDeCredito = CDec(Me.tbLimiteDeCredito.Text)
        End If
        ' The price list is sent only when tbListaAsignada holds a number, so a cleared list is
        ' sent as Nothing.
        If IsNumeric(Me.tbListaAsignada.Text) Then
            ListasDePrecioAsignada = Me.tbListaAsignada.Text
        End If
        ' The value sent is the opposite of the check box, True when the record is not cancelled.
        ' This matches MoverDatosRsAFormulario, which reads an Activo column and checks the box
        ' when Activo is false.
        RegistroCancelado = IIf(Me.chbRegistroCancelado.Checked, False, True)

        ' Localidad, Referencia, UsarSubfijo, BorrarLineaBlanco, UsuarioBanco, ContrasenaBanco,
        ' CiudadCFDI and CtasPorCliente are never assigned here, so they are always sent as
        ' Nothing. Now is the update timestamp.
        RsAux = oMantClientes.GrabarCliente(Me.pBaseDeDatos, Me.pServidor, RFC, Nombre, RegimenDeCapital, Calle, NoExterior, NoInterior, NombreColonia, Localidad, Referencia, Municipio, Estado, Pais, CodigoPostal,
                                            Telefono, Movil, eMail1, eMail2, LimiteDeCredito, ListasDePrecioAsignada, RegistroCancelado, UsarSubfijo, BorrarLineaBlanco, UsuarioBanco,
                                            ContrasenaBanco, CiudadCFDI, CtasPorCliente, Me.pNombreDeUsuario.Trim, Now)
        ' A returned row carries the number assigned to the new record. It is shown in tbCliente
        ' and in a message, and the function keeps False.
        If RsAux.HasRows Then
            RsAux.Read()
            tbCliente.Text = RsAux.Item("Cliente")
            MsgBox("El registro se grabo con el numero " & tbCliente.Text, MsgBoxStyle.Information, "REGISTRO GRABADO")
            RsAux.Close()
        Else
            GrabarRegistro = True
            RsAux.Close()
        End If
    End Function

    ''' <summary>
    ''' Updates the record whose number is in tbCliente, gathering fields exactly as GrabarRegistro
    ''' does. When tbCliente is not numeric, Cliente stays 0.
    ''' </summary>
    Private Function RegrabarRegistro() As Integer
        RegrabarRegistro = False
        Dim RsAux As OleDbDataReader = Nothing

        Dim Cliente As Integer = 0
        Dim RFC As Object = Nothing
        Dim Nombre As Object = Nothing
        Dim RegimenDeCapital As Object = Nothing
        Dim Calle As Object = Nothing
        Dim NoExterior As Object = Nothing
        Dim NoInterior As Object = Nothing
        Dim NombreColonia As Object = Nothing
        Dim Localidad As Object = Nothing
        Dim Referencia As Object = Nothing
        Dim CodigoPostal As Object = Nothing
        Dim Pais As Object = Nothing
        Dim Estado As Object = Nothing
        Dim Municipio As Object = Nothing
        Dim Telefono As Object = Nothing
        Dim Movil As Object = Nothing
        Dim eMail1 As Object = Nothing
        Dim eMail2 As Object = Nothing
        Dim LimiteDeCredito As Decimal = 0.0
        Dim ListasDePrecioAsignada As Object = Nothing
        Dim RegistroCancelado As Boolean = False
        Dim UsarSubfijo As Object = Nothing
        Dim CtasPorCliente As Object = Nothing
        Dim BorrarLineaBlanco As Object = Nothing
        Dim UsuarioBanco As Object = Nothing
        Dim ContrasenaBanco As Object = Nothing
        Dim CiudadCFDI As Object = Nothing

        If IsNumeric(tbCliente.Text) Then
            Cliente = CInt(tbCliente.Text)
        End If
        If Me.tbRFC.Text.Trim.Length > 0 Then
            RFC = Me.tbRFC.Text
        End If
        If Me.tbNombre.Text.Trim.Length > 0 Then
            Nombre = Me.tbNombre.Text
        End If
        If Me.tbRegimenDeCapital.Text.Trim.Length > 0 Then
            RegimenDeCapital = Me.tbRegimenDeCapital.Text
        End If
        If Me.tbCalle.Text.Trim.Length > 0 Then
            Calle = Me.tbCalle.Text
        End If
        If Me.tbNoExterior.Text.Trim.Length > 0 Then
            NoExterior = Me.tbNoExterior.Text
        End If
        If Me.tbNoInterior.Text.Trim.Length > 0 Then
            NoInterior = Me.tbNoInterior.Text
        End If
        If Me.tbColonia.Text.Trim.Length > 0 Then
            NombreColonia = Me.tbColonia.Text
        End If
        If Me.cmbPais.SelectedIndex >= 0 Then
            Pais = Me.cmbPais.SelectedValue
        End If
        If Me.cmbEstado.SelectedIndex >= 0 Then
            Estado = Me.cmbEstado.SelectedValue
        End If
        If Me.cmbMunicipio.SelectedIndex >= 0 Then
            Municipio = Me.cmbMunicipio.SelectedValue
        End If
        If Me.tbCodigoPostal.Text.Trim.Length > 0 Then
            CodigoPostal = Me.tbCodigoPostal.Text
        End If
        If Me.tbTelefono.Text.Trim.Length > 0 Then
            Telefono = Me.tbTelefono.Text
        End If
        If Me.tbCelular.Text.Trim.Length > 0 Then
            Movil = Me.tbCelular.Text
        End If
        If Me.tbEMail1.Text.Trim.Length > 0 Then
            eMail1 = Me.tbEMail1.Text
        End If
        If Me.tbEMail2.Text.Trim.Length > 0 Then
            eMail2 = Me.tbEMail2.Text
        End If
        If IsNumeric(Me.tbLimiteDeCredito.Text) Then
            LimiteDeCredito = CDec(Me.tbLimiteDeCredito.Text)
        End If
        If IsNumeric(Me.tbListaAsignada.Text) Then
            ListasDePrecioAsignada = Me.tbListaAsignada.Text
        End If
        ' Inverted the same way as in GrabarRegistro: True means the record is active.
        RegistroCancelado = IIf(Me.chbRegistroCancelado.Checked, False, True)

        ' Unlike the insert, this passes the customer number so that the existing record is
        ' rewritten.
        RsAux = oMantClientes.RegrabarDatosCliente(Me.pBaseDeDatos, Me.pServidor, Cliente, RFC, Nombre, RegimenDeCapital, Calle, NoExterior, NoInterior,
                                                   NombreColonia, Localidad, Referencia, Municipio, Estado, Pais, CodigoPostal, Telefono, Movil, eMail1, eMail2, LimiteDeCredito,
                                                   ListasDePrecioAsignada, RegistroCancelado, UsarSubfijo, BorrarLineaBlanco, UsuarioBanco, ContrasenaBanco,
                                                   CiudadCFDI, CtasPorCliente, pNombreDeUsuario.Trim, Now)
        If RsAux.HasRows Then
            RsAux.Read()
            ' When the update answers OK, any addendas linked to this customer are deleted next.
            ' The function keeps False either way, so the host is asked to close.
            If RsAux.Item("Resultado") = "OK" Then
                RsAux.Close()
                ' The second call reuses RsAux for a new reader, so the first one is closed before
                ' it.
                RsAux = oMantAddendas.EliminarAddendasPorCliente(pBaseDeDatos, pServidor, Cliente)
                If RsAux.HasRows Then
                    RsAux.Read()
                    If RsAux.Item("Resultado") = "OK" Then

                    End If
                End If
                RsAux.Close()
            Else
                ' Any answer other than OK makes the function return True, which
                ' btnAceptarClick compares with False to decide whether to raise CerrarElControl.
                RegrabarRegistro = True
                RsAux.Close()
            End If
        End If
    End Function

    ''' <summary>
    ''' Checks only hyphen placement and then whether the RFC is already in the database. It does
    ''' not check letters, digits or the lengths of the parts. NumeroDeCliente returns the number of
    ''' the conflicting record.
    ''' </summary>
    Private Function ValidarFormatoDeRFC(ByVal RFC As String, ByRef NumeroDeCliente As Integer) As Integer
        Dim RsAux As OleDbDataReader
        ' Position of the first hyphen and of the last hyphen, both 1-based and 0 when there is
        ' none. For ABCD-123456-XYZ they are 5 and 12, and for ABCD123456-XYZ they are both 11.
        Dim NumeroDeSeparadores1 As Integer = InStr(1, RFC, "-")
        Dim NumeroDeSeparadores2 As Integer = InStrRev(RFC, "-")

        ValidarFormatoDeRFC = 0
        ' No hyphen at all gives e_Formato. When both positions are equal there is exactly one
        ' hyphen, which gives e_MismoSeparador.
        If NumeroDeSeparadores1 = 0 And NumeroDeSeparadores2 = 0 Then
            ValidarFormatoDeRFC = e_Formato
        ElseIf NumeroDeSeparadores1 = NumeroDeSeparadores2 Then
            ValidarFormatoDeRFC = e_MismoSeparador
        ElseIf NumeroDeSeparadores1 = 0 Then
            ValidarFormatoDeRFC = e_PrimerSeparador
        ElseIf NumeroDeSeparadores2 = 0 Then
            ValidarFormatoDeRFC = e_SegundoSeparador

        Else
            ' Two or more hyphens. The RFC is looked up with all hyphens removed, so
            ' ABCD-123456-XYZ is searched as ABCD123456XYZ.
            NumeroDeCliente = 0

            If Len(Trim(RFC)) > 0 Then
                RsAux = oMantClientes.ClientePorRFC(Me.pBaseDeDatos, Me.pServidor, Replace(RFC, "-", ""))
                If RsAux.HasRows Then
                    RsAux.Read()
                    ' When adding, any match is a duplicate. When editing, a match is a duplicate
                    ' only if it belongs to a different customer number. A match on the record
                    ' being edited leaves the result at 0, and that passes.
                    If pProcesoDeOperacion = AgregandoRegistro Then
                        ValidarFormatoDeRFC = e_ClienteRegistrado
                        NumeroDeCliente = RsAux.Item("Cliente")
                    Else
                        If CInt(RsAux.Item("Cliente")) <> CInt(tbCliente.Text) Then
                            ValidarFormatoDeRFC = e_ClienteRegistrado
                            NumeroDeCliente = RsAux.Item("Cliente")
                        End If
                    End If
                Else
                    ' No record has this RFC, so it is free to use.
                    ValidarFormatoDeRFC = e_RegistroOk
                End If
                RsAux.Close()
            End If
        End If
    End Function

    ''' <summary>
    ''' Runs before every insert or update and returns False to stop the save. RFC format errors
    ''' block; a 12-character RFC without capital regime only warns. A missing number in edit mode,
    ''' or a missing name, also blocks.
    ''' </summary>
    Private Function ValidarInformacionIntroducida() As Boolean
        Dim Registro As Boolean = True
        Dim Resultado As Integer
        Dim NumeroCliente As Integer = 0

        If Len(Trim(tbRFC.Text)) > 0 Then
            Resultado = ValidarFormatoDeRFC(tbRFC.Text, NumeroCliente)
            If Resultado = e_Formato Then
                MsgBox("El formato del RFC es XXXX-999999-XXX" & vbCrLf & vbCrLf & "Separado por guiones", MsgBoxStyle.Exclamation, "FORMATO INCORRECTO XXXX-999999-XXX")
            ElseIf Resultado = e_MismoSeparador Then
                MsgBox("Solo existe un separador en el RFC", MsgBoxStyle.Exclamation, "FORMATO INCORRECTO XXXX-999999-XXX")
            ElseIf Resultado = e_PrimerSeparador Then
                MsgBox("Debe existir un guion separador entre las iniciales y la fecha del RFC", MsgBoxStyle.Exclamation, "FORMATO INCORRECTO XXXX-999999-XXX")
            ElseIf Resultado = e_SegundoSeparador Then
                MsgBox("Debe existir un guion separador entre la fecha y la homoclave del RFC", MsgBoxStyle.Exclamation, "FORMATO INCORRECTO XXXX-999999-XXX")
            ElseIf Resultado = e_ClienteRegistrado Then
                If pProcesoDeOperacion = AgregandoRegistro Then
                    MsgBox("El cliente ya se encuentra registrado con el numero: " & NumeroCliente, MsgBoxStyle.Exclamation, "CLIENTE YA REGISTRADO")
                Else
                    ' In edit mode, a different customer holding the same RFC is reset to 0 here,
                    ' so it does not block the save. btnValidarRFCClick still reports it as a
                    ' duplicate.
                    Resultado = 0
                End If
            End If
            ' Results 1 through 5 block the save and send focus back to the RFC. Results 0 and 6
            ' continue with the checks below.
            If Resultado > 0 And Resultado < e_RegistroOk Then
                tbRFC.Focus()
                Registro = False
                Return Registro
            Else
                Registro = True
            End If
        End If
        ' After removing hyphens, 12 characters is the length VerificaTipoDePersonaSAT labels as
        ' PERSONA MORAL. The message only advises and does not change Registro.
        If Len(Replace(tbRFC.Text, "-", "")) = 12 Then
            If Me.tbRegimenDeCapital.Text.Trim.Length = 0 Then
                MsgBox("Esta ingresando un RFC de PERSONA MORAL por lo general llevan especificado un REGIMEN DE CAPITAL [S.A. DE C.V.], [S. DE R.L.], etc. Si no es el caso puede continuar.", MsgBoxStyle.Exclamation, "OBSERVACION EN EL REGIMEN DE CAPITAL")
            End If
        End If
        ' The two checks are ElseIf, so when the customer number is missing in edit mode, the name
        ' is not checked and only one message is shown.
        If pProcesoDeOperacion = ModificandoRegistro AndAlso Len(tbCliente.Text) = 0 Then
            MsgBox("Debe especificar un número de cliente", MsgBoxStyle.Exclamation, "NUMERO DE CLIENTE")
            Registro = False
        ElseIf Len(tbNombre.Text) = 0 Then
            MsgBox("Debe especificar un nombre para el cliente", MsgBoxStyle.Exclamation, "NOMBRE DE CLIENTE")
            Registro = False
        End If
        Return Registro
    End Function

    ''' <summary>
    ''' Handler for the Aceptar button, which dispatches on the current mode. In EnEspera mode it
    ''' searches by number, in add or edit mode it validates and saves, and in delete mode it asks
    ''' for confirmation and deletes.
    ''' </summary>
    Private Sub btnAceptarClick()
        Dim NumeroDeCliente As Integer = 0
        Dim DSDatosGenerales As DataSet = Nothing

        If IsNumeric(tbCliente.Text) Then
            NumeroDeCliente = CInt(tbCliente.Text)
        End If

        ' In search mode a number of 0, or a non-numeric one, is rejected before any query is
        ' made.
        If pProcesoDeOperacion = EnEspera Then
            'Buscamos el registro indicado
            If NumeroDeCliente > 0 Then
                ' The customer row must arrive in a table named Cliente. A missing table and an
                ' empty table both produce the same not-found message.
                DSDatosGenerales = oMantClientes.DSInformacionGeneralCliente(Me.pBaseDeDatos, Me.pServidor, NumeroDeCliente, Me.pFechaDeOperacion)
                If DSDatosGenerales.Tables.Contains("Cliente") Then
                    If DSDatosGenerales.Tables("Cliente").Rows.Count > 0 Then
                        MoverDatosRsAFormulario(DSDatosGenerales)
                        ' After a load, every field and the Aceptar button are disabled. The edit
                        ' and delete paths in InicializarControl re-enable whichever controls they
                        ' need.
                        ControlesEnOperacion()
                    Else
                        MsgBox("El registro no existe.", MsgBoxStyle.Exclamation, "REGISTRO NO ENCONTRADO")
                    End If
                Else
                    MsgBox("El registro no existe.", MsgBoxStyle.Exclamation, "REGISTRO NO ENCONTRADO")
                End If
            Else
                MsgBox("Debe digitar un código de cliente", MsgBoxStyle.Exclamation, "CÓDIGO DE CLIENTE")
            End If
        ElseIf pProcesoDeOperacion = AgregandoRegistro Then
            If ValidarInformacionIntroducida() Then
                ' False (0) means the save went through, which tells the host to close the
                ' control.
                If GrabarRegistro() = False Then
                    RaiseEvent CerrarElControl()
                End If
            End If
        ElseIf pProcesoDeOperacion = ModificandoRegistro Then
            If ValidarInformacionIntroducida() Then
                If RegrabarRegistro() = False Then
                    RaiseEvent CerrarElControl()
                End If
            End If
        ElseIf pProcesoDeOperacion = BorrandoRegistro Then
            btnBorrarClick()
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then deletes the customer in tbCliente. The delete is refused when
    ''' the record is linked to other tables.
    ''' </summary>
    Private Sub btnBorrarClick()
        Dim NumeroDeCliente As Integer = 0
        Dim RsAux As OleDbDataReader = Nothing

        If IsNumeric(tbCliente.Text) Then
            NumeroDeCliente = CInt(tbCliente.Text)
        End If
        ' 36 + 256 is a question icon (32) with Yes and No buttons (4), and No as the default
        ' button (256). Enter therefore does not delete.
        If MsgBox("El registro será eliminado de la base de datos" & vbCrLf & vbCrLf & _
                  "Esto podría llevarse algo de tiempo" & vbCrLf & _
                  "desea continuar con la operación...?", 36 + 256, "BORRAR REGISTRO") = vbYes Then

            ' Sets the mode through the write-only property, which only stores the value.
            ProcesoDeOperacion = BorrandoRegistro
            RsAux = oMantClientes.BorrarCliente(Me.pBaseDeDatos, Me.pServidor, NumeroDeCliente)
            If RsAux.HasRows Then
                RsAux.Read()
                ' NOK means the record is still referenced and is kept. Any other answer counts as
                ' deleted and closes the control. When the reader has no rows, nothing happens.
                If RsAux.Item("Resultado") = "NOK" Then
                    MsgBox("El registro ya tiene relacion con otras tablas." & vbCrLf & _
                           "No se permite borrar el registro para no afectar el historial de movimientos.", 16, "BORRAR REGISTRO")
                Else
                    RaiseEvent CerrarElControl()
                End If
            End If
            RsAux.Close()
        End If

    End Sub

    ''' <summary>
    ''' On-demand RFC check, available only while adding or editing. Every outcome is reported in a
    ''' message, except the edit case where the RFC belongs to the same record.
    ''' </summary>
    Private Sub btnValidarRFCClick()
        Dim Resultado As Integer
        Dim NumeroCliente As Integer = 0

        If pProcesoDeOperacion = AgregandoRegistro Or pProcesoDeOperacion = ModificandoRegistro Then
            If Len(Trim(tbRFC.Text)) > 0 Then
                Resultado = ValidarFormatoDeRFC(tbRFC.Text, NumeroCliente)
                If Resultado = e_Formato Then
                    MsgBox("El formato del RFC es XXXX-999999-XXX" & vbCrLf & vbCrLf & "Separado por guiones", MsgBoxStyle.Exclamation, "FORMATO INCORRECTO XXXX-999999-XXX")
                ElseIf Resultado = e_MismoSeparador Then
                    MsgBox("Solo existe un separador en el RFC", MsgBoxStyle.Exclamation, "FORMATO INCORRECTO XXXX-999999-XXX")
                ElseIf Resultado = e_PrimerSeparador Then
                    MsgBox("Debe existir un guion separador entre las iniciales y la fecha del RFC", MsgBoxStyle.Exclamation, "FORMATO INCORRECTO XXXX-999999-XXX")
                ElseIf Resultado = e_SegundoSeparador Then
                    MsgBox("Debe existir un guion separador entre la fecha y la homoclave del RFC", MsgBoxStyle.Exclamation, "FORMATO INCORRECTO XXXX-999999-XXX")
                ElseIf Resultado = e_ClienteRegistrado Then
                    MsgBox("El cliente ya se encuentra registrado con el numero: " & NumeroCliente, MsgBoxStyle.Exclamation, "CLIENTE YA REGISTRADO")
                ElseIf Resultado = e_RegistroOk Then
                    MsgBox("El cliente no se encuentra registrado. Puede proseguir con su alta", MsgBoxStyle.Exclamation, "CLIENTE NO REGISTRADO")
                End If
                ' Results 1 through 5 keep focus on the RFC. Result 0 (same record in edit mode)
                ' and result 6 (RFC free) are accepted.
                If Resultado >= 1 And Resultado <= e_ClienteRegistrado Then
                    tbRFC.Focus()
                    Exit Sub
                Else
                    ' Storing the accepted RFC means tbRFC_LostFocus will not re-run this check
                    ' until the text changes again.
                    RFCAnterior = tbRFC.Text.Trim
                    tbNombre.Focus()
                    Exit Sub
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enables the editable fields for add or edit mode, while the customer number stays locked.
    ''' The cancelled box can be changed only when editing. In add mode it is forced to not
    ''' cancelled.
    ''' </summary>
    Private Sub ControlesAgregaModifica()
        tbCliente.Enabled = False
        If pProcesoDeOperacion = AgregandoRegistro Then
            chbRegistroCancelado.Checked = False
            chbRegistroCancelado.Enabled = False
        ElseIf pProcesoDeOperacion = ModificandoRegistro Then
            chbRegistroCancelado.Enabled = True
        End If
        tbRFC.Enabled = True
        btnValidarRFC.Enabled = True
        tbNombre.Enabled = True
        tbCalle.Enabled = True
        tbNoExterior.Enabled = True
        tbNoInterior.Enabled = True

        cmbPais.Enabled = True
        If pProcesoDeOperacion = AgregandoRegistro Then
            ' In add mode, setting the country fires the cascade, which refills the states and
            ' municipalities. Both are then set back to their first entries.
            cmbPais.SelectedValue = "MEX"
        End If
        cmbEstado.Enabled = True
        If pProcesoDeOperacion = AgregandoRegistro Then
            cmbEstado.SelectedIndex = 0
        End If
        cmbMunicipio.Enabled = True
        If pProcesoDeOperacion = AgregandoRegistro Then
            cmbMunicipio.SelectedIndex = 0
        End If
        tbColonia.Enabled = True
        tbCodigoPostal.Enabled = True

        tbTelefono.Enabled = True
        tbCelular.Enabled = True
        tbEMail1.Enabled = True
        tbEMail2.Enabled = True
        tbLimiteDeCredito.Enabled = True
        tbListaAsignada.Enabled = True
        clbListasDePrecios.Enabled = True

        btnAceptar.Enabled = True
        btnAceptar.Visible = True
    End Sub

    ''' <summary>
    ''' Delete mode shows the loaded record read-only and leaves only the Aceptar button active,
    ''' which triggers the confirmation.
    ''' </summary>
    Private Sub ControlesBorrar()
        ControlesEnOperacion()
        btnAceptar.Enabled = True
        btnAceptar.Visible = True
    End Sub

    ''' <summary>
    ''' Locks every input and hides the Aceptar button. btnAceptarClick uses this after a successful
    ''' lookup.
    ''' </summary>
    Private Sub ControlesEnOperacion()
        tbCliente.Enabled = False
        chbRegistroCancelado.Enabled = False
        tbRFC.Enabled = False
        btnValidarRFC.Enabled = False
        tbNombre.Enabled = False
        tbCalle.Enabled = False
        tbNoExterior.Enabled = False
        tbNoInterior.Enabled = False
        cmbPais.Enabled = False
        cmbEstado.Enabled = False
        cmbMunicipio.Enabled = False
        tbColonia.Enabled = False
        tbCodigoPostal.Enabled = False
        tbTelefono.Enabled = False
        tbCelular.Enabled = False
        tbEMail1.Enabled = False
        tbEMail2.Enabled = False
        tbLimiteDeCredito.Enabled = False
        tbListaAsignada.Enabled = False
        clbListasDePrecios.Enabled = False

        btnAceptar.Enabled = False
        btnAceptar.Visible = False
    End Sub

    ''' <summary>
    ''' Resets the control to search mode. Only the customer number and the Aceptar button are
    ''' enabled, and every field goes back to its empty default.
    ''' </summary>
    Private Sub ControlesInicioOperacion()
        tbCliente.Enabled = True
        ' The number box starts at 0. btnAceptarClick treats 0 as no number entered and asks the
        ' user to type one.
        tbCliente.Text = 0
        chbRegistroCancelado.Enabled = False
        chbRegistroCancelado.CheckState = CheckState.Unchecked
        tbRFC.Enabled = False
        tbRFC.Text = ""
        btnValidarRFC.Enabled = False
        tbNombre.Enabled = False
        tbNombre.Text = ""
        tbCalle.Enabled = False
        tbCalle.Text = ""
        tbNoExterior.Enabled = False
        tbNoExterior.Text = ""
        tbNoInterior.Enabled = False
        tbNoInterior.Text = ""
        cmbPais.Enabled = False
        cmbEstado.Enabled = False
        cmbMunicipio.Enabled = False
        tbColonia.Text = ""
        tbColonia.Enabled = False
        tbCodigoPostal.Enabled = False
        tbCodigoPostal.Text = "00000"
        tbTelefono.Enabled = False
        tbTelefono.Text = ""
        tbCelular.Enabled = False
        tbCelular.Text = ""
        tbEMail1.Enabled = False
        tbEMail1.Text = ""
        tbEMail2.Enabled = False
        tbEMail2.Text = ""
        tbLimiteDeCredito.Enabled = False
        tbLimiteDeCredito.Text = "0.00"
        tbListaAsignada.Enabled = False
        tbListaAsignada.Text = ""
        clbListasDePrecios.Enabled = False
        ' Rebinding the list clears any checked price list left from a previous record.
        LlenarListasDePrecios()

        tbUsuario.Text = ""
        tbFechaDeActualizacion.Text = ""

        btnAceptar.Enabled = True
        btnAceptar.Visible = True
    End Sub

    ''' <summary>
    ''' Entry point the host calls after setting the properties. It fills the combos and list from
    ''' DGyCP, resets the fields, and then moves into the mode given in ProcesoDeOperacion.
    ''' </summary>
    Public Sub InicializarControl()
        Cargando = True
        Try
            ' The fill order matters: the state filter reads the selected country, and the
            ' municipality filter reads both. With Cargando True, the change handlers do not also
            ' refill them.
            LlenarComboPais()
            LlenarComboEstado()
            LlenarComboMunicipio()
            tbColonia.Text = ""
            LlenarListasDePrecios()
            ControlesInicioOperacion()
            ' Any exception in the fills is shown in a message. In that case Cargando stays True, and
            ' changing the country or state will not cascade.
            Cargando = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")

        End Try

        If pProcesoDeOperacion <> EnEspera Then
            If pProcesoDeOperacion = AgregandoRegistro Then
                ControlesAgregaModifica()
                tbCliente.Text = ""
                tbRFC.Focus()
            ElseIf pProcesoDeOperacion = ModificandoRegistro Then
                ' Edit mode reuses the lookup path. The mode becomes EnEspera so btnAceptarClick
                ' loads and locks the record, then ControlesAgregaModifica unlocks the fields, and
                ' only after that is the real mode restored.
                tbCliente.Text = pCliente
                pProcesoDeOperacion = EnEspera
                btnAceptarClick()
                ControlesAgregaModifica()
                pProcesoDeOperacion = ModificandoRegistro
            ElseIf pProcesoDeOperacion = BorrandoRegistro Then
                ' Delete mode loads the record the same way, but leaves it read-only with only
                ' Aceptar active.
                tbCliente.Text = pCliente
                pProcesoDeOperacion = EnEspera
                btnAceptarClick()
                ControlesBorrar()
                pProcesoDeOperacion = BorrandoRegistro
            ElseIf pProcesoDeOperacion = ConsultandoRegistro Then
                ' View mode loads the record the same way and leaves it locked, with Aceptar hidden.
                tbCliente.Text = pCliente
                pProcesoDeOperacion = EnEspera
                btnAceptarClick()
                pProcesoDeOperacion = ConsultandoRegistro
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the state list for the selected country. Selecting the first state fires
    ''' cmbEstado_SelectedValueChanged, which refills the municipalities when Cargando is False.
    ''' </summary>
    Private Sub LlenarComboEstado()
        Dim PaisSeleccionado As String = cmbPais.SelectedValue
        Dim DtAux As DataTable = Nothing
        ' Clone copies only the column layout, so the filtered rows can be imported into a
        ' separate table and bound without changing EstadosSAT.
        DtAux = pDGyCP.Tables("EstadosSAT").Clone
        For Each dr As DataRow In pDGyCP.Tables("EstadosSAT").Select("Pais='" & PaisSeleccionado & "'")
            DtAux.ImportRow(dr)
        Next
        oProcGenerales.LlenarComboDS(Me.cmbEstado, DtAux, "Nombre", "Estado")
        ' Index 0 can be selected only when the filtered table has at least one row for the
        ' country.
        If DtAux.Rows.Count > 0 Then cmbEstado.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Same method as LlenarComboEstado. Rows are filtered on both country and state, with
    ''' Descripcion shown and Municipio as the value.
    ''' </summary>
    Private Sub LlenarComboMunicipio()
        Dim PaisSeleccionado As String = cmbPais.SelectedValue
        Dim EstadoSeleccionado As String = cmbEstado.SelectedValue
        Dim DtAux As DataTable = Nothing
        DtAux = pDGyCP.Tables("MunicipiosSAT").Clone
        For Each dr As DataRow In pDGyCP.Tables("MunicipiosSAT").Select("Pais='" & PaisSeleccionado & "' and Estado='" & EstadoSeleccionado & "'")
            DtAux.ImportRow(dr)
        Next
        oProcGenerales.LlenarComboDS(Me.cmbMunicipio, DtAux, "Descripcion", "Municipio")
        If DtAux.Rows.Count > 0 Then cmbMunicipio.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Binds every country and then preselects the first row whose Predeterminado is 1. If no row
    ''' has it, the selection stays wherever LlenarComboDS left it.
    ''' </summary>
    Private Sub LlenarComboPais()
        oProcGenerales.LlenarComboDS(Me.cmbPais, pDGyCP.Tables("PaisesSAT"), "Descripcion", "Pais")
        Dim dr() As DataRow
        If pDGyCP.Tables.Contains("PaisesSAT") Then
            dr = pDGyCP.Tables("PaisesSAT").Select("Predeterminado = 1")
            If dr.Length > 0 Then
                cmbPais.SelectedValue = dr(0)("Pais")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Binds the price lists from table LDPB, showing Descripcion and using Lista as the value that
    ''' ends up in tbListaAsignada.
    ''' </summary>
    Private Sub LlenarListasDePrecios()
        ' Items cannot be cleared while a DataSource is set, so the binding is removed first. When
        ' LDPB is missing or empty, the list stays empty.
        Me.clbListasDePrecios.DataSource = Nothing
        Me.clbListasDePrecios.Items.Clear()
        If pDGyCP.Tables.Contains("LDPB") Then
            If pDGyCP.Tables("LDPB").Rows.Count > 0 Then
                Me.clbListasDePrecios.DataSource = pDGyCP.Tables("LDPB")
                Me.clbListasDePrecios.DisplayMember = "Descripcion"
                Me.clbListasDePrecios.ValueMember = "Lista"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the first row of the Cliente table into the controls. Empty database values become
    ''' empty text.
    ''' </summary>
    Private Sub MoverDatosRsAFormulario(ByVal DS As DataSet)
        Dim Fila As DataRow

        Fila = DS.Tables("Cliente").Rows(0)

        ' Activo True leaves the box unchecked (not cancelled), the reverse of the flag that the
        ' save methods send.
        Me.chbRegistroCancelado.CheckState = IIf(Fila.Item("Activo"), CheckState.Unchecked, CheckState.Checked)
        Me.tbRFC.Text = IIf(Len(Fila.Item("RFC").ToString.Trim) = 0, "", Fila.Item("RFC").ToString.Trim)
        VerificaTipoDePersonaSAT()
        ' Stored trimmed, so tbRFC_LostFocus in edit mode re-validates only after the user
        ' actually changes the RFC.
        RFCAnterior = IIf(Len(Fila.Item("RFC").ToString.Trim) = 0, "", Fila.Item("RFC").ToString.Trim)
        Me.tbNombre.Text = IIf(Len(Fila.Item("Nombre").ToString.Trim) = 0, "", Fila.Item("Nombre").ToString.Trim)
        Me.tbRegimenDeCapital.Text = IIf(Fila.Item("RegimenDeCapital").ToString.Trim.Length = 0, "", Fila.Item("RegimenDeCapital").ToString.Trim)
        Me.tbCalle.Text = IIf(Fila.Item("Calle").ToString.Trim.Length = 0, "", Fila.Item("Calle").ToString.Trim)
        Me.tbNoExterior.Text = IIf(Fila.Item("NoExterior").ToString.Trim.Length = 0, "", Fila.Item("NoExterior").ToString.Trim)
        Me.tbNoInterior.Text = IIf(Fila.Item("NoInterior").ToString.Trim.Length = 0, "", Fila.Item("NoInterior").ToString.Trim)
        Me.tbColonia.Text = IIf(Fila.Item("NombreColonia").ToString.Trim.Length = 0, "", Fila.Item("NombreColonia").ToString.Trim)
        ' Order matters. Setting the country refills the states and selects the first one, so the
        ' state has to be set after that and the municipality last, after the state change refills
        ' it.
        Me.cmbPais.SelectedValue = Fila.Item("Pais")
        Me.cmbEstado.SelectedValue = Fila.Item("Estado")
        Me.cmbMunicipio.SelectedValue = Fila.Item("Municipio")
        Me.tbCodigoPostal.Text = IIf(Fila.Item("CodigoPostal").ToString.Trim.Length = 0, "", Fila.Item("CodigoPostal").ToString.Trim)

        Me.tbTelefono.Text = IIf(Fila.Item("Telefono").ToString.Trim.Length = 0, "", Fila.Item("Telefono").ToString.Trim)
        Me.tbCelular.Text = IIf(Fila.Item("Movil").ToString.Trim.Length = 0, "", Fila.Item("Movil").ToString.Trim)
        Me.tbEMail1.Text = IIf(Fila.Item("e-mail1").ToString.Trim.Length = 0, "", Fila.Item("e-mail1").ToString.Trim)
        Me.tbEMail2.Text = IIf(Fila.Item("e-mail2").ToString.Trim.Length = 0, "", Fila.Item("e-mail2").ToString.Trim)
        ' Formatted with thousands separators. For example, 15000 shows as 15,000.00, and
        ' IsNumeric and CDec read it back on save.
        Me.tbLimiteDeCredito.Text = IIf(Fila.Item("Limite de credito").ToString.Trim.Length = 0, "", Format(Fila.Item("Limite de credito"), "###,###,###,##0.00"))
        Me.tbListaAsignada.Text = IIf(Fila.Item("Lista de precios asignada").ToString.Trim.Length = 0, "", Fila.Item("Lista de precios asignada").ToString.Trim)
        ' Checking the matching item fires clbListasDePrecios_ItemCheck, which unchecks the others
        ' and writes the same Lista value back into tbListaAsignada.
        If IsNumeric(Me.tbListaAsignada.Text) Then
            Me.clbListasDePrecios.SelectedValue = Me.tbListaAsignada.Text
            If Me.clbListasDePrecios.SelectedIndex >= 0 AndAlso Not Me.clbListasDePrecios.GetItemChecked(Me.clbListasDePrecios.SelectedIndex) Then
                Me.clbListasDePrecios.SetItemChecked(clbListasDePrecios.SelectedIndex, True)
            End If
        End If

        Me.tbUsuario.Text = IIf(Fila.Item("Usuario").ToString.Trim.Length = 0, "", Fila.Item("Usuario").ToString.Trim)
        ' Shown as date and time. For example, a stored value becomes 2020-01-31 14:05:09.
        Me.tbFechaDeActualizacion.Text = IIf(Fila.Item("Fecha de actualizacion").ToString.Trim.Length = 0, "", Format(Fila.Item("Fecha de actualizacion"), "yyyy-MM-dd") & " " & Format(Fila.Item("Fecha de actualizacion"), "HH:mm:ss"))

    End Sub

    ''' <summary>
    ''' Sets lblPersonaFM and PersonaFisicaOMoral from the RFC length after removing hyphens. Any
    ''' length other than 12 or 13 leaves the previous label and value unchanged.
    ''' </summary>
    Private Sub VerificaTipoDePersonaSAT()
        Dim RFC As String = ""
        If Me.tbRFC.Text.Trim > "" Then
            ' Only hyphens are removed. ABC-010101-AB1 becomes ABC010101AB1, which has 12
            ' characters.
            RFC = Replace(Me.tbRFC.Text.Trim, "-", "")
            If RFC.Trim.Length = 0 Then
                Me.lblPersonaFM.Text = ""
                Exit Sub
            End If
            ' 12 characters gives M, shown in green as PERSONA MORAL.
            If RFC.Trim.Length = 12 Then
                PersonaFisicaOMoral = "M"
                Me.lblPersonaFM.Text = "PERSONA MORAL"
                Me.lblPersonaFM.ForeColor = Color.Green
                Exit Sub
            End If
            ' 13 characters gives F, shown in blue as PERSONA FISICA. That is the length of the
            ' XXXX-999999-XXX pattern once its hyphens are removed.
            If RFC.Trim.Length = 13 Then
                PersonaFisicaOMoral = "F"
                Me.lblPersonaFM.Text = "PERSONA FISICA"
                Me.lblPersonaFM.ForeColor = Color.Blue
                Exit Sub
            End If
        Else
            Me.lblPersonaFM.Text = ""
        End If
    End Sub


End Class

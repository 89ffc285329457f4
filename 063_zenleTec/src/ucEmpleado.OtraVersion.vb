' Lets a host look up, add, modify, consult or delete one employee record, with the integer mode
' in pProcesoDeOperacion deciding what the Aceptar button does. The host sets the write-only
' properties and then calls InicializarControl, which fills the country, state, municipality and
' warehouse combos from the DGyCP catalog DataSet. For modes 3, 8 and 4 it then switches briefly
' to mode 0 so that btnAceptarClick loads the record through MoverDatosRsAFormulario. After that,
' Aceptar validates and saves a new record in mode 2, rewrites it in mode 3, asks before deleting
' in mode 4, and just closes in mode 8. Reads and writes go through OleDbDataReader results from
' clsMantEmpleados and clsMantPlazas. CerrarElControl is raised whenever the host should close the
' control.
Imports System.Data.OleDb
Imports clsProcGenerales.clsProcGenerales
Imports clsGARLERA7N.clsMantEmpleados
Imports clsGARLERA7N.clsMantPlazas
Imports garleraPlazas.garleraCatalogos

Public Class ucEmpleado

    ''' <summary>
    ''' Raised after a successful insert, update or delete, or when Aceptar is pressed in mode 8;
    ''' the control does not close or hide itself.
    ''' </summary>
    Public Event CerrarElControl() 'Cerrar el formulario cuando se completa la operacion

    ''' <summary>
    ''' While True, the country and state SelectedValueChanged handlers return at once, so filling
    ''' the combos does not start the cascading refills; it starts True so events raised before
    ''' InicializarControl are ignored too.
    ''' </summary>
    Dim Cargando As Boolean = True
    Dim FacturaModoPrueba As Boolean = False
    Dim BorraListaAsignada As Boolean = False
    Dim pServidor As String = ""
    Dim pBaseDeDatos As String = ""
    ''' <summary>
    ''' Catalog DataSet read by table name: PaisesSAT, EstadosSAT, MunicipiosSAT and Almacenes. It
    ''' must be assigned before InicializarControl, because the combo fills index these tables
    ''' directly. It is also handed as-is to the bank account and plaza forms.
    ''' </summary>
    Dim pDGyCP As New DataSet
    ''' <summary>
    ''' Mode selector compared against the constants below and the literals 2, 3, 4 and 8
    ''' throughout; 8 is the consult mode, which has no named constant.
    ''' </summary>
    Dim pProcesoDeOperacion As Integer = 0
    Dim pEmpleado As Integer = 0
    Dim pNombreEmpleado As String = Nothing
    Dim pUsuario As String = ""
    Dim RutaArchivoUtilerias As String = Nothing
    Dim PersonaFisicaOMoral As String = ""
    ''' <summary>
    ''' RFC text that last passed btnValidarRFCClick without an error code. In modify mode,
    ''' tbRFC_LostFocus validates again only when the text differs from it. Loading a record does
    ''' not set it, so in mode 3 the first time the RFC box loses focus the text differs and
    ''' validation runs.
    ''' </summary>
    Dim RFCAnterior As String = ""

    ''' <summary>
    ''' Values of pProcesoDeOperacion; InicializarControl uses these names, while most other methods
    ''' compare against the bare numbers.
    ''' </summary>
    Const EnEspera = 0
    Const BuscandoRegistro = 1
    Const AgregandoRegistro = 2
    Const ModificandoRegistro = 3
    Const BorrandoRegistro = 4

    ''' <summary>
    ''' Codes returned by RFC validation and matched by ValidarInformacionIntroducida and
    ''' btnValidarRFCClick; 0 means no problem, and codes 1 through 5 keep the focus on the RFC box.
    ''' </summary>
    Const e_Formato = 1
    Const e_MismoSeparador = 2
    Const e_PrimerSeparador = 3
    Const e_SegundoSeparador = 4
    Const e_ClienteRegistrado = 5
    Const e_RegistroOk = 6

    Private oProcGenerales As New clsProcGenerales.clsProcGenerales
    Private oMantEmpleados As New clsGARLERA7N.clsMantEmpleados
    Private oMantPlazas As New clsGARLERA7N.clsMantPlazas

    ''' <summary>
    ''' Column indexes in dgvCuentasBancarias, used by CargarCuentasFinancieras to place each reader
    ''' field in the row it has just added.
    ''' </summary>
    Const gc_Registro As Integer = 0
    Const gc_Banco As Integer = 1
    Const gc_NombreBanco As Integer = 2
    Const gc_RFC As Integer = 3
    Const gc_Cuenta As Integer = 4

    Const gc_Borrar = 5
    ''' <summary>
    ''' Upper bound used to size the blank row array in CargarCuentasFinancieras; Dim Linea(6) gives
    ''' indexes 0 through 6, seven empty strings.
    ''' </summary>
    Const gc_Columnas As Integer = 6

    ''' <summary>
    ''' All configuration properties are write-only and only store a field; nothing is read or
    ''' refreshed until InicializarControl runs.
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
    Public WriteOnly Property DGyCP() As DataSet 'Catalos de datos generales, codigos postales y Pais
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property
    ''' <summary>
    ''' btnBorrarClick also assigns this property, so the field can change after initialization.
    ''' </summary>
    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property
    ''' <summary>
    ''' Employee number that InicializarControl puts into tbEmpleado for modes 3, 8 and 4 before
    ''' loading the record; mode 2 ignores it.
    ''' </summary>
    Public WriteOnly Property Empleado() As Integer
        Set(ByVal value As Integer)
            pEmpleado = value
        End Set
    End Property
    Public WriteOnly Property NombreEmpleado As String
        Set(ByVal value As String)
            pNombreEmpleado = value
        End Set
    End Property
    Public WriteOnly Property Usuario() As String
        Set(ByVal value As String)
            pUsuario = value
        End Set
    End Property

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        btnAceptarClick()
    End Sub
    Private Sub btnPlaza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlaza.Click
        ClickEnBotonConsultar()
    End Sub
    Private Sub btnAgregarCuentas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregarCuentas.Click
        btnAgregarCuentasClick()
    End Sub
    ''' <summary>
    ''' A checked box shows "Si" and marks the employee as terminated. The date and reason boxes are
    ''' enabled only in modes 2 and 3. Unchecking disables them but keeps their contents, and
    ''' GrabarRegistro and RegrabarRegistro send those contents whenever the reason box has text.
    ''' </summary>
    Private Sub chbBaja_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbBaja.CheckedChanged
        If chbBaja.Checked = True Then
            chbBaja.Text = "Si"
            If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
                dtpFechaBaja.Enabled = True
                tbMotivoBaja.Enabled = True
            End If
        Else
            chbBaja.Text = "No"
            dtpFechaBaja.Enabled = False
            tbMotivoBaja.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Shared GotFocus handler: highlights the box and selects its text so typing replaces it;
    ''' selectall is a late-bound call on the Object sender.
    ''' </summary>
    Private Sub tbEmpleado_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbNombre.GotFocus, tbApPaterno.GotFocus, tbApMaterno.GotFocus, tbCalle.GotFocus, tbNoExterior.GotFocus, tbNoInterior.GotFocus, tbCodigoPostal.GotFocus, tbTelefono.GotFocus, tbCelular.GotFocus, tbEMail1.GotFocus, tbRFC.GotFocus, tbCURP.GotFocus, tbNSS.GotFocus, tbLicencia.GotFocus, tbFactorRH.GotFocus, tbPerfil.GotFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow)
        sender.selectall()
    End Sub
    ''' <summary>
    ''' SoloNumeros returns 0 for a key it rejects, and setting Handled stops that character from
    ''' reaching the box. tbTelefono and tbCelular are also listed in tbTelefonos_KeyPress, so both
    ''' filters run for those two boxes.
    ''' </summary>
    Private Sub CamposNumericos_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbNSS.KeyPress, tbTelefono.KeyPress, tbCelular.KeyPress, tbCodigoPostal.KeyPress, tbCelularNotificar.KeyPress, tbTelefonoNotificar.KeyPress

        Dim keyascii As Short = CShort(Asc(e.KeyChar))
        keyascii = oProcGenerales.SoloNumeros(keyascii, False)
        If keyascii = 0 Then e.Handled = True
    End Sub
    ''' <summary>
    ''' The character is upper-cased only for the check; e.KeyChar is not reassigned, so the box
    ''' receives the key as typed.
    ''' </summary>
    Private Sub tbRFC_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbRFC.KeyPress

        Dim keyascii As Short = CShort(Asc(UCase(e.KeyChar)))
        ' Enter (code 13) runs RFC validation and returns before the character filter, so it is
        ' never rejected here.
        If keyascii = 13 Then
            btnValidarRFCClick()
            Exit Sub
        End If

        keyascii = oProcGenerales.LetrasYNumerosRFC(keyascii, False, True, False)
        If keyascii = 0 Then e.Handled = True

    End Sub
    Private Sub tbTelefonos_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbTelefono.KeyPress, tbCelular.KeyPress

        Dim keyascii As Short = CShort(Asc(e.KeyChar))
        keyascii = oProcGenerales.SoloNumeros(keyascii, False)
        If keyascii = 0 Then e.Handled = True

    End Sub
    ''' <summary>
    ''' Restores the white background set on focus; tbRFC is not in this list because its own
    ''' LostFocus handler also formats and revalidates.
    ''' </summary>
    Private Sub CamposAlfanumericos_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbNombre.LostFocus, tbApPaterno.LostFocus, tbApMaterno.LostFocus, tbCalle.LostFocus, tbNoExterior.LostFocus, tbNoInterior.LostFocus, tbCodigoPostal.LostFocus, tbTelefono.LostFocus, tbCelular.LostFocus, tbEMail1.LostFocus, tbCURP.LostFocus, tbNSS.LostFocus, tbLicencia.LostFocus, tbFactorRH.LostFocus, tbPerfil.LostFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.White)
    End Sub
    ''' <summary>
    ''' Formats a non-empty RFC with AplicaFormatoRFC, passing the box as both arguments. Only in
    ''' modify mode, and only when the formatted text differs from RFCAnterior, does it validate
    ''' again; in add mode validation happens on Enter or at Aceptar.
    ''' </summary>
    Private Sub tbRFC_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbRFC.LostFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.White)
        If Len(tbRFC.Text) > 0 Then
            oProcGenerales.AplicaFormatoRFC(sender, sender)
            If pProcesoDeOperacion = 3 AndAlso tbRFC.Text <> RFCAnterior Then btnValidarRFCClick()
        End If
    End Sub
    ''' <summary>
    ''' Every warehouse change reloads that warehouse's plazas from the database. Unlike the country
    ''' and state handlers, it does not check Cargando.
    ''' </summary>
    Private Sub cmbAlmacen_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAlmacen.SelectedValueChanged

        ' If loading plazas fails, the plaza combo is emptied so no plaza of another almacén
        ' remains.
        Try
            LlenarComboPlazas()
        Catch ex As Exception
            cmbPlaza.DataSource = Nothing
            cmbPlaza.Items.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' A country change refills the states, and LlenarComboEstado's selection of the first state
    ''' then fires the state handler, which refills the municipalities.
    ''' </summary>
    Private Sub cmbPais_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPais.SelectedValueChanged

        If Cargando = True Then Exit Sub 'Esto es para que no se hagan actualizaciones cuando cargue la lista
        LlenarComboEstado()
    End Sub
    ''' <summary>
    ''' Refills the municipalities for the current country and state pair; it is skipped during
    ''' loading like the country handler.
    ''' </summary>
    Private Sub cmbEstado_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbEstado.SelectedValueChanged

        If Cargando = True Then Exit Sub
        LlenarComboMunicipio()
    End Sub

    ''' <summary>
    ''' Builds an insert from the form. Each blank text box stays Nothing rather than an empty
    ''' string, so the database call receives no value for it. noEmp, Sueldo and Estatus are never
    ''' assigned here and go as 0. The number typed in tbEmpleado is not among the arguments; the
    ''' new number comes back in the returned row.
    ''' </summary>
    Private Function GrabarRegistro() As Integer
        Dim Resultado As Integer = 0
        Dim rsRes As OleDbDataReader = Nothing

        Dim Empleado As Integer = 0
        Dim Nombre As Object = Nothing
        Dim ApPaterno As Object = Nothing
        Dim ApMaterno As Object = Nothing
        Dim Calle As Object = Nothing
        Dim NoExterior As Object = Nothing
        Dim NoInterior As Object = Nothing
        Dim Colonia As Object = Nothing
        Dim Pais As Object = Nothing
        Dim Estado As Object = Nothing
        Dim Municipio As Object = Nothing
        Dim CP As Object = Nothing
        Dim Telefono As Object = Nothing
        Dim Celular As Object = Nothing
        Dim email As Object = Nothing
        Dim RFC As Object = Nothing
        Dim CURP As Object = Nothing
        Dim NSS As Object = Nothing
        Dim Licencia As Object = Nothing
        Dim VigenciaLicencia As Object = Nothing
        Dim FactorRh As Object = Nothing
        Dim NotificarA As Object = Nothing
        Dim TelNotificar As Object = Nothing
        Dim CelNotificar As Object = Nothing
        Dim Almacen As Integer = 0
        Dim Plaza As Integer = 0
        Dim noEmp As Integer = 0
        Dim Sueldo As Decimal
        Dim FechaDeIngreso As Object = Nothing
        Dim Estatus As Integer = 0
        Dim Baja As Boolean = True
        Dim FechaBaja As Object = Nothing
        Dim MotivoBaja As Object = Nothing
        Dim Perfil As Object = Nothing
        If IsNumeric(tbEmpleado.Text) Then Empleado = CInt(tbEmpleado.Text)
        If tbNombre.Text.Trim.Length > 0 Then Nombre = tbNombre.Text
        If tbApPaterno.Text.Trim.Length > 0 Then ApPaterno = tbApPaterno.Text
        If tbApMaterno.Text.Trim.Length > 0 Then ApMaterno = tbApMaterno.Text
        If tbCalle.Text.Trim.Length > 0 Then Calle = tbCalle.Text
        If tbNoExterior.Text.Trim.Length > 0 Then NoExterior = tbNoExterior.Text
        If tbNoInterior.Text.Trim.Length > 0 Then NoInterior = tbNoInterior.Text
        If tbColonia.Text.Trim.Length > 0 Then Colonia = tbColonia.Text

        If cmbPais.SelectedIndex >= 0 Then Pais = cmbPais.SelectedValue
        If cmbEstado.SelectedIndex >= 0 Then Estado = cmbEstado.SelectedValue
        If cmbMunicipio.SelectedIndex >= 0 Then Municipio = cmbMunicipio.SelectedValue
        If tbCodigoPostal.Text.Trim.Length > 0 Then CP = tbCodigoPostal.Text
        If tbTelefono.Text.Trim.Length > 0 Then Telefono = tbTelefono.Text
        If tbCelular.Text.Trim.Length > 0 Then Celular = tbCelular.Text
        If tbEMail1.Text.Trim.Length > 0 Then email = tbEMail1.Text
        If tbRFC.Text.Trim.Length > 0 Then RFC = tbRFC.Text
        If tbCURP.Text.Trim.Length > 0 Then CURP = tbCURP.Text
        If tbNSS.Text.Trim.Length > 0 Then NSS = tbNSS.Text
        ' The licence expiry is sent only together with a licence number; with an empty licence
        ' box it stays Nothing, whatever date the picker shows.
        If tbLicencia.Text.Trim.Length > 0 Then
            Licencia = tbLicencia.Text
            VigenciaLicencia = dtpVigenciaLicencia.Value
        End If
        If tbFactorRH.Text.Trim.Length > 0 Then FactorRh = tbFactorRH.Text

        If tbNotificarA.Text.Trim.Length > 0 Then NotificarA = tbNotificarA.Text
        If tbTelefonoNotificar.Text.Trim.Length > 0 Then TelNotificar = tbTelefonoNotificar.Text
        If tbCelularNotificar.Text.Trim.Length > 0 Then CelNotificar = tbCelularNotificar.Text

        If cmbAlmacen.SelectedIndex >= 0 Then Almacen = cmbAlmacen.SelectedValue
        If cmbPlaza.SelectedIndex >= 0 Then Plaza = cmbPlaza.SelectedValue
        ' A DateTimePicker always holds a value, so the hire date is never sent as Nothing.
        FechaDeIngreso = dtpFechaIngreso.Value

        ' The flag sent is the opposite of the checkbox: checked (terminated) sends False and
        ' unchecked sends True. This matches MoverDatosRsAFormulario, which checks the box when
        ' Activo is False.
        If chbBaja.Checked = True Then
            Baja = False
        Else
            Baja = True
        End If
        ' Termination date and reason are sent whenever the reason box has text, regardless of
        ' chbBaja; an empty reason sends both as Nothing.
        If tbMotivoBaja.Text.Trim.Length > 0 Then
            FechaBaja = dtpFechaBaja.Value
            MotivoBaja = tbMotivoBaja.Text
        End If
        If tbPerfil.Text.Trim.Length > 0 Then Perfil = tbPerfil.Text

        rsRes = oMantEmpleados.GrabarEmpleado(pBaseDeDatos, pServidor, Nombre, ApPaterno, ApMaterno, Calle,
                        NoExterior, NoInterior, Pais, Estado, Municipio, Colonia, CP,
                        Telefono, Celular, email, RFC, CURP, NSS, Licencia, VigenciaLicencia, FactorRh, NotificarA,
                        TelNotificar, CelNotificar, Almacen, Plaza, noEmp, Sueldo, FechaDeIngreso, Estatus,
                        Baja, FechaBaja, MotivoBaja, Perfil)
        ' A returned row with a positive Empleado value leaves Resultado at 0, which makes
        ' btnAceptarClick close the control, and the value is shown in tbEmpleado.
        If rsRes.HasRows Then
            rsRes.Read()
            ' When the Empleado column is not numeric, neither message appears and Resultado stays
            ' 0, so btnAceptarClick still closes the control.
            If IsNumeric(rsRes.Item("Empleado")) Then
                If rsRes.Item("Empleado") > 0 Then
                    tbEmpleado.Text = rsRes.Item("Empleado")
                    MsgBox("El registro se grabo con el numero " & tbEmpleado.Text, MsgBoxStyle.Information, "REGISTRO GRABADO")
                Else
                    MsgBox("Error al registrar empleado " & tbEmpleado.Text, MsgBoxStyle.Information, "REGISTRO NO GRABADO")
                    Resultado = -1
                End If
            End If
            rsRes.Close()
        Else '!rsRes.HasRows
            MsgBox("Error al registrar empleado " & tbEmpleado.Text, MsgBoxStyle.Information, "REGISTRO NO GRABADO")
            Resultado = -1
            rsRes.Close()
        End If

        Return Resultado
    End Function
    ''' <summary>
    ''' Collects the fields exactly as GrabarRegistro does, but passes the number from tbEmpleado so
    ''' the existing row is rewritten. Perfil is trimmed here, while GrabarRegistro sends it
    ''' untrimmed.
    ''' </summary>
    Private Function RegrabarRegistro() As Integer
        Dim Resultado As Integer = 0
        Dim rsRes As OleDbDataReader = Nothing

        Dim Empleado As Integer = 0
        Dim Nombre As Object = Nothing
        Dim ApPaterno As Object = Nothing
        Dim ApMaterno As Object = Nothing
        Dim Calle As Object = Nothing
        Dim NoExterior As Object = Nothing
        Dim NoInterior As Object = Nothing
        Dim Colonia As Object = Nothing
        Dim Pais As Object = Nothing
        Dim Estado As Object = Nothing
        Dim Municipio As Object = Nothing
        Dim CP As Object = Nothing
        Dim Telefono As Object = Nothing
        Dim Celular As Object = Nothing
        Dim email As Object = Nothing
        Dim RFC As Object = Nothing
        Dim CURP As Object = Nothing
        Dim NSS As Object = Nothing
        Dim Licencia As Object = Nothing
        Dim VigenciaLicencia As Object = Nothing
        Dim FactorRh As Object = Nothing
        Dim NotificarA As Object = Nothing
        Dim TelNotificar As Object = Nothing
        Dim CelNotificar As Object = Nothing
        Dim Almacen As Integer = 0
        Dim Plaza As Integer = 0
        Dim noEmp As Integer = 0
        Dim Sueldo As Decimal
        Dim FechaDeIngreso As Object = Nothing
        Dim Estatus As Integer = 0
        Dim Baja As Boolean = True
        Dim FechaBaja As Object = Nothing
        Dim MotivoBaja As Object = Nothing
        Dim Perfil As Object = Nothing

        ' A non-numeric tbEmpleado leaves Empleado at 0. ValidarInformacionIntroducida only checks
        ' that the box is not empty in mode 3.
        If IsNumeric(tbEmpleado.Text) Then Empleado = CInt(tbEmpleado.Text)
        If tbNombre.Text.Trim.Length > 0 Then Nombre = tbNombre.Text
        If tbApPaterno.Text.Trim.Length > 0 Then ApPaterno = tbApPaterno.Text
        If tbApMaterno.Text.Trim.Length > 0 Then ApMaterno = tbApMaterno.Text
        If tbCalle.Text.Trim.Length > 0 Then Calle = tbCalle.Text
        If tbNoExterior.Text.Trim.Length > 0 Then NoExterior = tbNoExterior.Text
        If tbNoInterior.Text.Trim.Length > 0 Then NoInterior = tbNoInterior.Text
        If tbColonia.Text.Trim.Length > 0 Then Colonia = tbColonia.Text

        If cmbPais.SelectedIndex >= 0 Then Pais = cmbPais.SelectedValue
        If cmbEstado.SelectedIndex >= 0 Then Estado = cmbEstado.SelectedValue
        If cmbMunicipio.SelectedIndex >= 0 Then Municipio = cmbMunicipio.SelectedValue
        If tbCodigoPostal.Text.Trim.Length > 0 Then CP = tbCodigoPostal.Text
        If tbTelefono.Text.Trim.Length > 0 Then Telefono = tbTelefono.Text
        If tbCelular.Text.Trim.Length > 0 Then Celular = tbCelular.Text
        If tbEMail1.Text.Trim.Length > 0 Then email = tbEMail1.Text
        If tbRFC.Text.Trim.Length > 0 Then RFC = tbRFC.Text
        If tbCURP.Text.Trim.Length > 0 Then CURP = tbCURP.Text
        If tbNSS.Text.Trim.Length > 0 Then NSS = tbNSS.Text
        If tbLicencia.Text.Trim.Length > 0 Then
            Licencia = tbLicencia.Text
            VigenciaLicencia = dtpVigenciaLicencia.Value
        End If
        If tbFactorRH.Text.Trim.Length > 0 Then FactorRh = tbFactorRH.Text

        If tbNotificarA.Text.Trim.Length > 0 Then NotificarA = tbNotificarA.Text
        If tbTelefonoNotificar.Text.Trim.Length > 0 Then TelNotificar = tbTelefonoNotificar.Text
        If tbCelularNotificar.Text.Trim.Length > 0 Then CelNotificar = tbCelularNotificar.Text

        If cmbAlmacen.SelectedIndex >= 0 Then Almacen = cmbAlmacen.SelectedValue
        If cmbPlaza.SelectedIndex >= 0 Then Plaza = cmbPlaza.SelectedValue
        FechaDeIngreso = dtpFechaIngreso.Value
        If chbBaja.Checked = True Then
            Baja = False
        Else
            Baja = True
        End If
        If tbMotivoBaja.Text.Trim.Length > 0 Then
            FechaBaja = dtpFechaBaja.Value
            MotivoBaja = tbMotivoBaja.Text
        End If
        If tbPerfil.Text.Trim.Length > 0 Then Perfil = tbPerfil.Text.Trim()

        rsRes = oMantEmpleados.RegrabarDatosEmpleado(pBaseDeDatos, pServidor, Empleado, Nombre, ApPaterno, ApMaterno, Calle,
                                                     NoExterior, NoInterior, Pais, Estado, Municipio, Colonia, CP,
                                                     Telefono, Celular, email, RFC, CURP, NSS,
                                                     Licencia, VigenciaLicencia, FactorRh, NotificarA, TelNotificar,
                                                     CelNotificar, Almacen, Plaza,
                                                     noEmp, Sueldo, FechaDeIngreso, Estatus, Baja, FechaBaja, MotivoBaja, Perfil)
        ' A row holding "OK", or no row at all, returns 0 and lets the control close. Any other
        ' Resultado value shows an error and returns -1, which keeps the control open.
        If rsRes.HasRows Then
            rsRes.Read()
            If rsRes.Item("Resultado") = "OK" Then
                rsRes.Close()
            Else
                MsgBox("Error al registrar empleado " & tbEmpleado.Text, MsgBoxStyle.Information, "REGISTRO NO GRABADO")
                Resultado = -1
                rsRes.Close()
            End If
        End If


        Return Resultado
    End Function
    ''' <summary>
    ''' Checks only the dashes, comparing the position of the first "-" with the last one.
    ''' "ABCD-123456-XYZ" gives 5 and 12 and returns 0. "ABCD-123456XYZ" gives 5 and 5 and returns
    ''' e_MismoSeparador. No dash at all returns e_Formato. Letters, digits and segment lengths are
    ''' not examined, and NumeroDeCliente is left as the caller passed it.
    ''' </summary>
    Private Function ValidarFormatoDeRFC(ByVal RFC As String, ByRef NumeroDeCliente As Integer) As Integer

        Dim ResultadoDeValidacion As Integer = 0
        Dim Separador1 As Integer = 0
        Dim Separador2 As Integer = 0

        Separador1 = InStr(1, RFC, "-")         'El primer separador en donde se encuentra dentro del RFC
        Separador2 = InStrRev(RFC, "-")         'El segundo separador a la derecha (Ultimo)

        If Separador1 = 0 And Separador2 = 0 Then
            ResultadoDeValidacion = e_Formato
        ElseIf Separador1 = Separador2 Then
            ResultadoDeValidacion = e_MismoSeparador
        ElseIf Separador1 = 0 Then
            ResultadoDeValidacion = e_PrimerSeparador
        ElseIf Separador2 = 0 Then
            ResultadoDeValidacion = e_SegundoSeparador
        End If

        Return ResultadoDeValidacion

    End Function
    ''' <summary>
    ''' Returns False and shows a message for the first failing rule. An RFC is checked only when
    ''' the box is not blank. Mode 3 then needs an employee number; otherwise a name is needed. Len
    ''' is applied without trimming, so a name of only spaces passes here, and GrabarRegistro then
    ''' sends Nombre as Nothing because it trims.
    ''' </summary>
    Private Function ValidarInformacionIntroducida() As Boolean

        Dim Resultado As Boolean = True
        Dim Validacion As Integer
        Dim NumeroDeCliente As Integer = 0

        If Len(Trim(tbRFC.Text)) > 0 Then
            Validacion = ValidarFormatoDeRFC(tbRFC.Text, NumeroDeCliente)

            Select Case Validacion
                Case e_Formato
                    MsgBox("El formato del RFC es XXXX-999999-XXX" & vbCrLf & vbCrLf & "Separado por guiones", MsgBoxStyle.Exclamation, "FORMATO INCORRECTO XXXX-999999-XXX")
                Case e_MismoSeparador
                    MsgBox("Solo existe un separador en el RFC", MsgBoxStyle.Exclamation, "FORMATO INCORRECTO XXXX-999999-XXX")
                Case e_PrimerSeparador
                    MsgBox("Debe existir un guion separador entre las iniciales y la fecha del RFC", MsgBoxStyle.Exclamation, "FORMATO INCORRECTO XXXX-999999-XXX")
                Case e_SegundoSeparador
                    MsgBox("Debe existir un guion separador entre la fecha y la homoclave del RFC", MsgBoxStyle.Exclamation, "FORMATO INCORRECTO XXXX-999999-XXX")
                Case e_ClienteRegistrado
                    ' In modify mode a "already registered" result is cleared to 0, so an employee
                    ' can be saved with the RFC already on its own record.
                    If pProcesoDeOperacion = 2 Then
                        MsgBox("El empleado ya se encuentra registrado con el numero: " & NumeroDeCliente, MsgBoxStyle.Exclamation, "EMPLEADO YA REGISTRADO")
                    Else
                        Validacion = 0
                    End If
            End Select

            ' Codes 1 through 5 stop validation with the focus on the RFC box; 0 and e_RegistroOk
            ' (6) let it continue to the remaining checks.
            If Validacion > 0 And Validacion < e_RegistroOk Then
                tbRFC.Focus()
                Resultado = False
                Exit Function
            End If

            Resultado = True
        End If

        If pProcesoDeOperacion = 3 AndAlso Len(tbEmpleado.Text) = 0 Then
            MsgBox("Debe especificar un número de empleado", MsgBoxStyle.Exclamation, "NUMERO DE EMPLEADO")
            Resultado = False
        ElseIf Len(tbNombre.Text) = 0 Then
            MsgBox("Debe especificar un nombre para el empleado", MsgBoxStyle.Exclamation, "NOMBRE DE EMPLEADO")
            Resultado = False
        End If

        Return Resultado

    End Function

    ''' <summary>
    ''' Routes Aceptar by mode. Mode 0 loads the number in tbEmpleado; for example "00045" becomes
    ''' 45 by implicit conversion, and 0 or text gives the "must type a code" message.
    ''' InicializarControl uses this mode 0 branch to load records for modes 3, 8 and 4. Modes 2 and
    ''' 3 close the control only when validation passes and the save returns 0.
    ''' </summary>
    Private Sub btnAceptarClick()
        Dim Resultado As Integer = 0
        Dim NumCuenta As Integer = 0
        Dim Cuenta As DataSet = Nothing

        If IsNumeric(tbEmpleado.Text) Then NumCuenta = tbEmpleado.Text

        If pProcesoDeOperacion = 0 Then
            If NumCuenta > 0 Then
                Cuenta = oMantEmpleados.DSInformacionGeneralEmpleado(pBaseDeDatos, pServidor, NumCuenta, Now)
                ' A missing "Empleado" table and an empty one give the same not-found message. On
                ' success the form is filled and then made read-only by ControlesEnOperacion,
                ' which also hides Aceptar.
                If Cuenta.Tables.Contains("Empleado") Then
                    If Cuenta.Tables("Empleado").Rows.Count > 0 Then
                        MoverDatosRsAFormulario(Cuenta)
                        ControlesEnOperacion()
                    Else
                        MsgBox("El registro no existe.", MsgBoxStyle.Exclamation, "REGISTRO NO ENCONTRADO")
                    End If
                Else
                    MsgBox("El registro no existe.", MsgBoxStyle.Exclamation, "REGISTRO NO ENCONTRADO")
                End If
            Else
                MsgBox("Debe digitar un código de empleado", MsgBoxStyle.Exclamation, "CÓDIGO DE EMPLEADO")
            End If
            Exit Sub
        ElseIf pProcesoDeOperacion = 2 Then 'Agregar registro
            If ValidarInformacionIntroducida() = True Then
                Resultado = GrabarRegistro()
                If Resultado = 0 Then
                    RaiseEvent CerrarElControl()
                End If
            End If
        ElseIf pProcesoDeOperacion = 3 Then ' Modificar registro
            If ValidarInformacionIntroducida() = True Then
                Resultado = RegrabarRegistro()
                If Resultado = 0 Then
                    RaiseEvent CerrarElControl()
                End If
            End If
        ElseIf pProcesoDeOperacion = 8 Then ' Consultar registro
            RaiseEvent CerrarElControl()
        ElseIf pProcesoDeOperacion = 4 Then
            btnBorrarClick()
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Opens the bank-account form modally for the number in tbEmpleado, disposes it, then reloads
    ''' the grid so changes made in the dialog appear. The grid is filled only by this call. The
    ''' button is enabled only by ControlesInicioOperacion, so it is usable in mode 0 until a lookup
    ''' succeeds.
    ''' </summary>
    Private Sub btnAgregarCuentasClick()
        Dim FormaCuentasFinancieras As New frmAgregarCuentasFinancieras
        With FormaCuentasFinancieras
            .Servidor = pServidor
            .BaseDeDatos = pBaseDeDatos
            .DGyCP = pDGyCP
            .Empleado = tbEmpleado.Text
            .ShowDialog(Me)
        End With
        FormaCuentasFinancieras.Dispose()
        CargarCuentasFinancieras()
    End Sub
    ''' <summary>
    ''' Deletes after a Yes/No prompt whose default button is No; Resultado holds the dialog answer
    ''' compared with vbYes. A non-numeric tbEmpleado sends 0.
    ''' </summary>
    Private Sub btnBorrarClick()
        'Agosto-2021
        Dim Resultado As Integer = 0
        Dim NumCuenta As Integer = 0
        Dim Persona As DataSet = Nothing
        Dim rsRes As OleDbDataReader = Nothing

        If IsNumeric(tbEmpleado.Text) Then NumCuenta = tbEmpleado.Text

        Resultado = MsgBox("El registro será eliminado de la base de datos" & vbCrLf & vbCrLf & "Esto podría llevarse algo de tiempo" & vbCrLf & "desea continuar con la operación...?", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "BORRAR REGISTRO")
        If Resultado = vbYes Then
            ProcesoDeOperacion = 4
            rsRes = oMantEmpleados.BorrarEmpleado(pBaseDeDatos, pServidor, NumCuenta)
            ' "NOK" keeps the control open with an explanation. Any other Resultado value closes
            ' it. A reader with no rows shows nothing and leaves the control open; the reader is
            ' closed in every path after a Yes.
            If rsRes.HasRows Then
                rsRes.Read()
                If rsRes.Item("Resultado") = "NOK" Then
                    MsgBox("El registro ya tiene relacion con otras tablas." + vbCrLf + "No se permite borrar el registro para no afectar el historial de movimientos.", MsgBoxStyle.Critical, "BORRAR REGISTRO")
                Else
                    RaiseEvent CerrarElControl()
                End If
            End If
            rsRes.Close()
        End If
    End Sub

    ''' <summary>
    ''' Runs only in add and modify modes with a non-blank RFC. It shows the message for the
    ''' validation code. Codes 1 through 5 keep the focus on the RFC box; any other code records the
    ''' RFC as RFCAnterior and moves on to tbNombre. Code 0 shows no message.
    ''' </summary>
    Private Sub btnValidarRFCClick()

        Dim ResultadoDeValidacion As Integer
        Dim NumeroDeCliente As Integer = 0

        If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
            If Len(Trim(tbRFC.Text)) > 0 Then
                ResultadoDeValidacion = ValidarFormatoDeRFC(tbRFC.Text, NumeroDeCliente)

                Select Case ResultadoDeValidacion
                    Case e_Formato
                        MsgBox("El formato del RFC es XXXX-999999-XXX" & vbCrLf & vbCrLf & "Separado por guiones", MsgBoxStyle.Exclamation, "FORMATO INCORRECTO XXXX-999999-XXX")
                    Case e_MismoSeparador
                        MsgBox("Solo existe un separador en el RFC", MsgBoxStyle.Exclamation, "FORMATO INCORRECTO XXXX-999999-XXX")
                    Case e_PrimerSeparador
                        MsgBox("Debe existir un guion separador entre las iniciales y la fecha del RFC", MsgBoxStyle.Exclamation, "FORMATO INCORRECTO XXXX-999999-XXX")
                    Case e_SegundoSeparador
                        MsgBox("Debe existir un guion separador entre la fecha y la homoclave del RFC", MsgBoxStyle.Exclamation, "FORMATO INCORRECTO XXXX-999999-XXX")
                    Case e_ClienteRegistrado
                        MsgBox("El empleado ya se encuentra registrado con el numero: " & NumeroDeCliente, MsgBoxStyle.Exclamation, "EMPLEADO YA REGISTRADO")
                    Case e_RegistroOk
                        MsgBox("El empleado no se encuentra registrado. Puede proseguir con su alta", MsgBoxStyle.Exclamation, "EMPLEADO NO REGISTRADO")
                End Select

                If ResultadoDeValidacion >= e_Formato And ResultadoDeValidacion <= e_ClienteRegistrado Then
                    tbRFC.Focus()
                    Exit Sub
                Else
                    RFCAnterior = tbRFC.Text.Trim
                    tbNombre.Focus()
                End If

            End If
        End If

    End Sub
    ''' <summary>
    ''' The grid is cleared before the number check, so a blank, non-numeric or zero employee number
    ''' leaves it empty. Each reader row first adds a row of seven blank strings and then fills
    ''' cells by column constant. Indice matches the index of the row just added because the grid
    ''' starts empty.
    ''' </summary>
    Private Sub CargarCuentasFinancieras()

        Dim Empleado As Integer = 0
        Dim rsRes As OleDbDataReader = Nothing
        Dim Linea(gc_Columnas) As String
        Dim Indice As Integer = 0

        If IsNumeric(tbEmpleado.Text) Then
            Empleado = CInt(tbEmpleado.Text.Trim)
        End If

        dgvCuentasBancarias.Rows.Clear()
        If Empleado > 0 Then
            rsRes = oMantEmpleados.ConsultaCuentasFinancieras(pBaseDeDatos, pServidor, Empleado)
            If rsRes.HasRows Then
                Do While rsRes.Read

                    dgvCuentasBancarias.Rows.Add(Linea)
                    dgvCuentasBancarias.Item(gc_Registro, Indice).Value = rsRes.Item("Registro")
                    dgvCuentasBancarias.Item(gc_Banco, Indice).Value = rsRes.Item("Banco")
                    dgvCuentasBancarias.Item(gc_NombreBanco, Indice).Value = rsRes.Item("Nombre")
                    dgvCuentasBancarias.Item(gc_RFC, Indice).Value = rsRes.Item("RFC")
                    dgvCuentasBancarias.Item(gc_Cuenta, Indice).Value = rsRes.Item("Cuenta")
                    ' The delete column is reset to an empty string for every loaded account.
                    dgvCuentasBancarias.Item(gc_Borrar, Indice).Value = ""
                    Indice = Indice + 1
                Loop
            End If
            ' Closed outside the HasRows check, so an empty result is closed too.
            rsRes.Close()
            dgvCuentasBancarias.AutoResizeColumns()
        End If

    End Sub

    ''' <summary>
    ''' Opens the plaza maintenance form read-only (mode 8) for the selected warehouse and plaza.
    ''' Both combos must have a selection, or a message is shown and nothing opens. The embedded
    ''' control is fully configured and InicializarControl is called before ShowDialog, and the form
    ''' is disposed after it closes.
    ''' </summary>
    Private Sub ClickEnBotonConsultar()
        Dim CodigoPlaza As Integer = 0
        Dim DescripcionPlaza As String = Nothing
        Dim Almacen As Integer = 0
        Dim AlmacenDescripcion As String = Nothing

        If cmbAlmacen.SelectedIndex >= 0 Then
            Almacen = cmbAlmacen.SelectedValue
            AlmacenDescripcion = cmbAlmacen.Text.Trim
        Else
            MsgBox("Debe seleccionar un Almacen para consultar la plaza.", MsgBoxStyle.Critical, "ALMACEN")
            Exit Sub
        End If
        If cmbPlaza.SelectedIndex >= 0 Then
            CodigoPlaza = cmbPlaza.SelectedValue
            DescripcionPlaza = cmbPlaza.Text.Trim
        Else
            MsgBox("Debe seleccionar una plaza para consultarla", MsgBoxStyle.Critical, "PLAZA")
            Exit Sub
        End If

        ' A zero or negative code in either combo makes the method end silently, with no message.
        If CodigoPlaza > 0 And Almacen > 0 Then
            Dim FormaMantPlazas As New frmPlaza
            With FormaMantPlazas.UcPlaza1
                .Servidor = pServidor
                .BaseDeDatos = pBaseDeDatos
                .Almacen = Almacen
                .AlmacenNombre = AlmacenDescripcion
                .DGyCP = pDGyCP
                .Usuario = pUsuario
                .Plaza = CodigoPlaza
                .PlazaDescripcion = DescripcionPlaza
                .ProcesoDeOperacion = 8
                .InicializarControl()
            End With
            FormaMantPlazas.WindowState = FormWindowState.Normal
            FormaMantPlazas.StartPosition = FormStartPosition.CenterScreen
            FormaMantPlazas.Tag = Me.Tag
            FormaMantPlazas.ShowDialog(Me)
            FormaMantPlazas.Dispose()
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Opens the fields for editing. In add mode it also forces "not terminated", locks that
    ''' checkbox and preselects country "MEX" with the first state and municipality. Cargando is
    ''' already False here, so setting the country refills states and municipalities before their
    ''' SelectedIndex = 0 lines run. The bank-account button and grid are disabled in both modes.
    ''' </summary>
    Private Sub ControlesAgregaModifica()

        If pProcesoDeOperacion = 2 Then
            chbBaja.Checked = False
            chbBaja.Enabled = False
        ElseIf pProcesoDeOperacion = 3 Then
            chbBaja.Enabled = True
        End If

        tbNombre.Enabled = True
        tbApPaterno.Enabled = True
        tbApMaterno.Enabled = True
        tbCalle.Enabled = True
        tbNoExterior.Enabled = True
        tbNoInterior.Enabled = True
        cmbPais.Enabled = True
        If pProcesoDeOperacion = 2 Then
            cmbPais.SelectedValue = "MEX"
        End If
        cmbEstado.Enabled = True
        If pProcesoDeOperacion = 2 Then
            cmbEstado.SelectedIndex = 0
        End If

        cmbMunicipio.Enabled = True
        If pProcesoDeOperacion = 2 Then
            cmbMunicipio.SelectedIndex = 0
        End If
        tbColonia.Enabled = True
        tbCodigoPostal.Enabled = True
        tbTelefono.Enabled = True
        tbCelular.Enabled = True
        tbEMail1.Enabled = True
        tbRFC.Enabled = True
        tbCURP.Enabled = True
        tbNSS.Enabled = True
        tbLicencia.Enabled = True
        dtpVigenciaLicencia.Enabled = True
        tbFactorRH.Enabled = True
        tbNotificarA.Enabled = True
        tbTelefonoNotificar.Enabled = True
        tbCelularNotificar.Enabled = True

        cmbAlmacen.Enabled = True
        cmbPlaza.Enabled = True
        dtpFechaIngreso.Enabled = True
        tbPerfil.Enabled = True

        btnAgregarCuentas.Enabled = False
        dgvCuentasBancarias.Enabled = False
        btnAceptar.Enabled = True
        btnAceptar.Visible = True

    End Sub
    ''' <summary>
    ''' Same read-only layout as ControlesEnOperacion but with Aceptar shown again, so in modes 4
    ''' and 8 it confirms the delete or closes the view.
    ''' </summary>
    Private Sub ControlesBorrar()

        ControlesEnOperacion()

        btnAceptar.Enabled = True
        btnAceptar.Visible = True

    End Sub
    ''' <summary>
    ''' Makes every field read-only and hides Aceptar. btnAceptarClick calls it after a successful
    ''' lookup, and InicializarControl then overrides it for modes 3, 8 and 4.
    ''' </summary>
    Private Sub ControlesEnOperacion()

        chbBaja.Enabled = False
        tbNombre.Enabled = False
        tbApPaterno.Enabled = False
        tbApMaterno.Enabled = False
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
        tbRFC.Enabled = False
        tbCURP.Enabled = False
        tbNSS.Enabled = False
        tbLicencia.Enabled = False
        dtpVigenciaLicencia.Enabled = False
        tbFactorRH.Enabled = False
        tbNotificarA.Enabled = False
        tbTelefonoNotificar.Enabled = False
        tbCelularNotificar.Enabled = False
        cmbAlmacen.Enabled = False
        cmbPlaza.Enabled = False
        dtpFechaIngreso.Enabled = False
        tbPerfil.Enabled = False

        btnAgregarCuentas.Enabled = False
        dgvCuentasBancarias.Enabled = False
        btnAceptar.Enabled = False
        btnAceptar.Visible = False
    End Sub
    ''' <summary>
    ''' Starting layout set on every initialization: all fields, the bank-account button, the grid
    ''' and Aceptar are enabled, but the termination checkbox stays locked.
    ''' </summary>
    Private Sub ControlesInicioOperacion()

        chbBaja.Enabled = False
        tbNombre.Enabled = True
        tbApPaterno.Enabled = True
        tbApMaterno.Enabled = True
        tbCalle.Enabled = True
        tbNoExterior.Enabled = True
        tbNoInterior.Enabled = True
        cmbPais.Enabled = True
        cmbEstado.Enabled = True
        cmbMunicipio.Enabled = True
        tbColonia.Enabled = True
        tbCodigoPostal.Enabled = True
        tbTelefono.Enabled = True
        tbCelular.Enabled = True
        tbEMail1.Enabled = True
        tbRFC.Enabled = True
        tbCURP.Enabled = True
        tbNSS.Enabled = True
        tbLicencia.Enabled = True
        dtpVigenciaLicencia.Enabled = True
        tbFactorRH.Enabled = True
        tbNotificarA.Enabled = True
        tbTelefonoNotificar.Enabled = True
        tbCelularNotificar.Enabled = True
        cmbAlmacen.Enabled = True
        cmbPlaza.Enabled = True
        dtpFechaIngreso.Enabled = True
        tbPerfil.Enabled = True

        btnAgregarCuentas.Enabled = True
        dgvCuentasBancarias.Enabled = True
        btnAceptar.Enabled = True
        btnAceptar.Visible = True

    End Sub

    ''' <summary>
    ''' Order matters here. Country, then state, then municipality are filled because each filter
    ''' reads the parent combo's SelectedValue, and Cargando is held True so their change handlers
    ''' do not refill in between. For modes 3, 8 and 4 the mode is set to EnEspera so
    ''' btnAceptarClick performs the lookup instead of a save or delete, then restored. For example,
    ''' mode 3 with Empleado 45 puts "45" in tbEmpleado, loads it, enables editing and returns to
    ''' mode 3.
    ''' </summary>
    Public Sub InicializarControl()
        Cargando = True
        LlenarComboPais()
        LlenarComboEstado()
        LlenarComboMunicipio()
        LlenarComboAlmacen()
        ControlesInicioOperacion()
        Cargando = False
        ' Mode 0 stays in the starting layout, waiting for a number to be typed and Aceptar
        ' pressed.
        If pProcesoDeOperacion = EnEspera Then
            Exit Sub
        ElseIf pProcesoDeOperacion = AgregandoRegistro Then 'Agregar registro
            ControlesAgregaModifica()
            tbEmpleado.Text = ""
            tbRFC.Focus()
            Exit Sub
        ElseIf pProcesoDeOperacion = ModificandoRegistro Then  ' Modificar registro
            ' If the lookup finds nothing, the not-found message is shown but the controls and
            ' mode are still set as if it had loaded.
            tbEmpleado.Text = CStr(pEmpleado)
            pProcesoDeOperacion = EnEspera
            btnAceptarClick()
            ControlesAgregaModifica()
            pProcesoDeOperacion = ModificandoRegistro
        ElseIf pProcesoDeOperacion = 8 Then  ' Consultar registro
            tbEmpleado.Text = CStr(pEmpleado)
            pProcesoDeOperacion = EnEspera
            btnAceptarClick()
            ControlesBorrar()
            pProcesoDeOperacion = 8
        ElseIf pProcesoDeOperacion = BorrandoRegistro Then  ' Borrar registro
            tbEmpleado.Text = CStr(pEmpleado)
            pProcesoDeOperacion = EnEspera
            btnAceptarClick()
            ControlesBorrar()
            pProcesoDeOperacion = BorrandoRegistro
        End If

    End Sub
    ''' <summary>
    ''' Clone copies the EstadosSAT columns without rows, and the rows matching the selected country
    ''' are then imported. The combo shows Nombre and returns Estado as its value. Selecting index 0
    ''' fires cmbEstado's handler, which refills municipalities once Cargando is False.
    ''' </summary>
    Private Sub LlenarComboEstado() 'Estado y su abreviado
        Dim Pais As String = cmbPais.SelectedValue
        Dim dtDGyCP As DataTable = Nothing
        dtDGyCP = pDGyCP.Tables("EstadosSAT").Clone
        Dim drDGyCP() As DataRow = pDGyCP.Tables("EstadosSAT").Select("Pais='" & Pais & "'")
        For Each drr As DataRow In drDGyCP
            dtDGyCP.ImportRow(drr)
        Next

        oProcGenerales.LlenarComboDS(cmbEstado, dtDGyCP, "Nombre", "Estado")
        If cmbEstado.Items.Count > 0 Then
            cmbEstado.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as LlenarComboEstado, filtering MunicipiosSAT by both the selected country and
    ''' the selected state, showing Descripcion and returning Municipio.
    ''' </summary>
    Private Sub LlenarComboMunicipio() 'Municipio y id
        Dim Pais As String = cmbPais.SelectedValue
        Dim Estado As String = cmbEstado.SelectedValue
        Dim dtDGyCP As DataTable = Nothing

        dtDGyCP = pDGyCP.Tables("MunicipiosSAT").Clone
        Dim drDGyCP() As DataRow = pDGyCP.Tables("MunicipiosSAT").Select("Pais='" & Pais & "' and Estado='" & Estado & "'")
        For Each drr As DataRow In drDGyCP
            dtDGyCP.ImportRow(drr)
        Next
        oProcGenerales.LlenarComboDS(cmbMunicipio, dtDGyCP, "Descripcion", "Municipio")
        If cmbMunicipio.Items.Count > 0 Then
            cmbMunicipio.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Binds every country, then selects the first row marked Predeterminado = 1. With no such row,
    ''' the selection stays wherever the binding left it. The binding call runs before the Contains
    ''' check.
    ''' </summary>
    Private Sub LlenarComboPais() 'Pais y su abreviado
        oProcGenerales.LlenarComboDS(cmbPais, pDGyCP.Tables("PaisesSAT"), "Descripcion", "Pais")
        If pDGyCP.Tables.Contains("PaisesSAT") Then
            Dim drPaises() As DataRow = pDGyCP.Tables("PaisesSAT").Select("Predeterminado = 1")
            If drPaises.Length > 0 Then
                cmbPais.SelectedValue = drPaises(0).Item("Pais")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Warehouses come from the catalog DataSet, not from the database; the combo shows Nombre and
    ''' returns Almacen.
    ''' </summary>
    Private Sub LlenarComboAlmacen()
        oProcGenerales.LlenarComboDS(cmbAlmacen, pDGyCP.Tables("Almacenes"), "Nombre", "Almacen")
    End Sub
    ''' <summary>
    ''' Queries plazas for the selected warehouse, or for 0 when none is selected. The combo is
    ''' replaced only when rows come back. With an empty result the previous plaza list stays in the
    ''' combo; only an exception empties it, in the caller.
    ''' </summary>
    Private Sub LlenarComboPlazas()
        Dim DSPlazas As New DataSet
        Dim rsRes As OleDbDataReader = Nothing
        Dim Almacen As Integer = 0

        If cmbAlmacen.SelectedIndex >= 0 Then Almacen = cmbAlmacen.SelectedValue
        rsRes = oMantPlazas.PlazasPorDescripcion(pBaseDeDatos, pServidor, Almacen)
        If rsRes.HasRows Then
            DSPlazas.Tables.Add("PLAZAS")
            DSPlazas.Tables("PLAZAS").Load(rsRes)
        End If
        If DSPlazas.Tables.Contains("PLAZAS") Then
            If DSPlazas.Tables("PLAZAS").Rows.Count > 0 Then
                cmbPlaza.DataSource = Nothing
                cmbPlaza.Items.Clear()
                oProcGenerales.LlenarComboDS(cmbPlaza, DSPlazas.Tables("PLAZAS"), "Descripcion", "Plaza")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Copies row 0 of the "Empleado" table into the controls, so the caller must have checked that
    ''' the row exists. Country is set before state and state before municipality because each
    ''' assignment refills the next combo and would otherwise replace a value already set. Almacen
    ''' is set before Plaza for the same reason, since the warehouse handler reloads plazas.
    ''' </summary>
    Private Sub MoverDatosRsAFormulario(ByVal DS As DataSet)

        Dim Registro As DataRow
        Registro = DS.Tables("Empleado").Rows(0)

        ' Activo True leaves the box unchecked and False checks it; the same rule is applied again
        ' further down, where the termination details are also loaded.
        chbBaja.CheckState = CInt(IIf(Registro("Activo"), CheckState.Unchecked, CheckState.Checked))

        tbNombre.Text = IIf(Len(Registro("Nombre").ToString.Trim) = 0, "", Registro("Nombre").ToString.Trim)
        tbApPaterno.Text = IIf(Len(Registro("ApellidoPaterno").ToString.Trim) = 0, "", Registro("ApellidoPaterno").ToString.Trim)
        tbApMaterno.Text = IIf(Len(Registro("ApellidoMaterno").ToString.Trim) = 0, "", Registro("ApellidoMaterno").ToString.Trim)
        tbCalle.Text = IIf(Registro("Calle").ToString.Trim.Length = 0, "", Registro("Calle").ToString.Trim)
        tbNoExterior.Text = IIf(Registro("NoExterior").ToString.Trim.Length = 0, "", Registro("NoExterior").ToString.Trim)
        tbNoInterior.Text = IIf(Registro("NoInterior").ToString.Trim.Length = 0, "", Registro("NoInterior").ToString.Trim)
        cmbPais.SelectedValue = Registro("Pais")
        cmbEstado.SelectedValue = Registro("Estado")
        cmbMunicipio.SelectedValue = Registro("Municipio")
        tbColonia.Text = Registro("Colonia").ToString.Trim
        tbCodigoPostal.Text = IIf(Registro("CodigoPostal").ToString.Trim.Length = 0, "", Registro("CodigoPostal").ToString.Trim)
        tbTelefono.Text = IIf(Registro("Telefono").ToString.Trim.Length = 0, "", Registro("Telefono").ToString.Trim)
        tbCelular.Text = IIf(Registro("Celular").ToString.Trim.Length = 0, "", Registro("Celular").ToString.Trim)
        tbEMail1.Text = IIf(Registro("e-mail").ToString.Trim.Length = 0, "", Registro("e-mail").ToString.Trim)
        tbRFC.Text = IIf(Registro("RFC").ToString.Trim.Length = 0, "", Registro("RFC").ToString.Trim)
        tbCURP.Text = IIf(Len(Registro("CURP").ToString.Trim) = 0, "", Registro("CURP").ToString.Trim)
        tbNSS.Text = IIf(Len(Registro("NSS").ToString.Trim) = 0, "", Registro("NSS").ToString.Trim)
        If Not IsNothing(Registro("Licencia")) Then
            tbLicencia.Text = IIf(Len(Registro("Licencia").ToString.Trim) = 0, "", Registro("Licencia").ToString.Trim)
            ' A null expiry leaves the picker at whatever value it already held.
            If Not IsDBNull(Registro("VigenciaLicencia")) Then
                dtpVigenciaLicencia.Value = CDate(Registro("VigenciaLicencia"))
            End If
        End If
        tbNSS.Text = IIf(Len(Registro("NSS").ToString.Trim) = 0, "", Registro("NSS").ToString.Trim)
        tbFactorRH.Text = IIf(Len(Registro("FRh").ToString.Trim) = 0, "", Registro("FRh").ToString.Trim)
        tbNotificarA.Text = IIf(Len(Registro("NotificarA").ToString.Trim) = 0, "", Registro("NotificarA").ToString.Trim)
        tbTelefonoNotificar.Text = IIf(Len(Registro("TelefonoNotificar").ToString.Trim) = 0, "", Registro("TelefonoNotificar").ToString.Trim)
        tbCelularNotificar.Text = IIf(Len(Registro("CelularNotificar").ToString.Trim) = 0, "", Registro("CelularNotificar").ToString.Trim)
        cmbAlmacen.SelectedValue = Registro("Almacen")
        cmbPlaza.SelectedValue = Registro("Plaza")
        If Not IsDBNull(Registro("FechaIngreso")) Then
            dtpFechaIngreso.Value = CDate(Registro("FechaIngreso"))
        End If
        ' An inactive row is expected to carry FechaBaja and Motivo, since CDate and CStr are
        ' applied to them without a DBNull check.
        If Registro("Activo") = True Then
            chbBaja.Checked = False
        Else
            chbBaja.Checked = True
            dtpFechaBaja.Value = CDate(Registro("FechaBaja"))
            tbMotivoBaja.Text = CStr(Registro("Motivo"))
        End If

        ' A blank Perfil becomes an empty string. It is set last so every other field is already
        ' in place when the method returns to btnAceptarClick.
        tbPerfil.Text = IIf(Len(Registro("Perfil").ToString.Trim) = 0, "", Registro("Perfil").ToString.Trim)


    End Sub
End Class

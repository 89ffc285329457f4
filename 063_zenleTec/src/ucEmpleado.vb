Imports System.Data.OleDb
Imports clsGARLERA7N
Imports garleraPlazas

''' <summary>
''' Lets one employee record be searched, added, edited, viewed or deleted. The host first sets
''' write-only properties (server, database, a lookup DataSet, an employee number and an operation
''' code) and then calls InicializarControl. That call fills the country, state, municipality and
''' warehouse combos. For modify, consult and delete it then sets the code to 0, reuses
''' btnAceptarClick's search branch to load the record, and restores the code. Aceptar then
''' validates and saves, deletes after confirmation or just closes, raising CerrarElControl for the
''' host. The Cargando flag and the order in which combos are set keep the cascading list refills in
''' step.
''' </summary>
Public Class ucEmpleado
    ''' <summary>
    ''' True while InicializarControl fills the combos, so the country and state
    ''' SelectedValueChanged handlers do not cascade refills mid-load. It is cleared before any
    ''' mode-specific work, so later selections, including those made by MoverDatosRsAFormulario, do
    ''' cascade.
    ''' </summary>
    Private Cargando As Boolean = True
    Private FacturaModoPrueba As Boolean = False
    Private BorraListaAsignada As Boolean = False
    ''' <summary>
    ''' Server name handed to every data-layer call and to the account and plaza forms; it must be
    ''' set before InicializarControl.
    ''' </summary>
    Public WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            pServidor = value
        End Set
    End Property
    Private pServidor As String = ""
    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            pBaseDeDatos = value
        End Set
    End Property
    Private pBaseDeDatos As String = ""
    ''' <summary>
    ''' Lookup DataSet the combos are filled from. The shown code reads its PaisesSAT, EstadosSAT,
    ''' MunicipiosSAT and Almacenes tables and passes the whole set on to the account and plaza
    ''' forms.
    ''' </summary>
    Public WriteOnly Property DGyCP() As DataSet
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property
    Private pDGyCP As New DataSet
    ''' <summary>
    ''' Operation code read by InicializarControl and btnAceptarClick: 0 search, 2 add, 3 modify, 4
    ''' delete, 8 consult. btnBorrarClick also sets it to 4 through this property.
    ''' </summary>
    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property
    Private pProcesoDeOperacion As Integer = 0
    ''' <summary>
    ''' Employee number to load in modify, consult or delete mode; InicializarControl copies it into
    ''' tbEmpleado, which the search branch then reads.
    ''' </summary>
    Public WriteOnly Property Empleado() As Integer
        Set(ByVal value As Integer)
            pEmpleado = value
        End Set
    End Property
    Private pEmpleado As Integer = 0
    Public WriteOnly Property NombreEmpleado() As String
        Set(ByVal value As String)
            pNombreEmpleado = value
        End Set
    End Property
    Private pNombreEmpleado As String = Nothing
    ''' <summary>
    ''' User name, forwarded only to the plaza consult form.
    ''' </summary>
    Public WriteOnly Property Usuario() As String
        Set(ByVal value As String)
            pUsuario = value
        End Set
    End Property
    Private pUsuario As String = ""
    Private RutaArchivoUtilerias As String = Nothing
    Private PersonaFisicaOMoral As String = ""
    ''' <summary>
    ''' Last RFC that passed btnValidarRFCClick; in modify mode tbRFC_LostFocus re-checks only when
    ''' the box differs from it. It starts empty, so in modify mode the first exit from a non-empty
    ''' RFC box always runs the check.
    ''' </summary>
    Private RFCAnterior As String = ""
    ''' <summary>
    ''' Raised after a successful insert, update or delete, and when Aceptar is pressed in consult
    ''' mode; closing is left to whoever handles it.
    ''' </summary>
    Public Event CerrarElControl()

    ''' <summary>
    ''' Names for the operation codes; the methods below compare pProcesoDeOperacion with the
    ''' literal numbers, and code 8 (consult) has no name here.
    ''' </summary>
    Private Const EnEspera As Integer = 0
    Private Const BuscandoRegistro As Integer = 1
    Private Const AgregandoRegistro As Integer = 2
    Private Const ModificandoRegistro As Integer = 3
    Private Const BorrandoRegistro As Integer = 4

    ''' <summary>
    ''' Names for the RFC check results 1 to 6 that ValidarInformacionIntroducida and
    ''' btnValidarRFCClick test as literals: format, single separator, missing first or second
    ''' separator, already registered, not registered.
    ''' </summary>
    Private Const e_Formato As Integer = 1
    Private Const e_MismoSeparador As Integer = 2
    Private Const e_PrimerSeparador As Integer = 3
    Private Const e_SegundoSeparador As Integer = 4
    Private Const e_ClienteRegistrado As Integer = 5
    Private Const e_RegistroOk As Integer = 6

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Call btnAceptarClick()
    End Sub

    Private Sub btnPlaza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlaza.Click
        Call ClickEnBotonConsultar()
    End Sub

    Private Sub btnAgregarCuentas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregarCuentas.Click
        Call btnAgregarCuentasClick()
    End Sub
    ''' <summary>
    ''' The Borrar cell of an account deletes it from the employee after confirmation (column 0
    ''' holds its Registro); the row leaves the grid unless the answer is NOK.
    ''' </summary>
    Private Sub dgvCuentasBancarias_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvCuentasBancarias.CellClick
        If e.ColumnIndex = gc_Borrar AndAlso e.RowIndex >= 0 Then
            If MsgBox("La cuenta bancaria: [" & Me.dgvCuentasBancarias.Item(gc_Cuenta, e.RowIndex).Value & "] será eliminada. Desea continuar?", MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, "BORRAR CUENTA") = MsgBoxResult.Ok Then
                Dim RsGeneral As OleDbDataReader = oMantEmpleados.BorrarCuentaFinanciera(pBaseDeDatos, pServidor, CInt(Me.tbEmpleado.Text), CInt(Me.dgvCuentasBancarias.Item(gc_Registro, e.RowIndex).Value))
                If RsGeneral.Read() AndAlso RsGeneral.Item("Resultado") = "NOK" Then
                    MsgBox("Ocurrio un error al borrar la cuenta financiera.", MsgBoxStyle.Critical, "ERROR AL BORRAR CUENTA")
                Else
                    Me.dgvCuentasBancarias.Rows.RemoveAt(e.RowIndex)
                End If
                RsGeneral.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Helpers used throughout: oProcGenerales for combo binding, key filters and field painting,
    ''' oMantEmpleados and oMantPlazas for the employee and plaza database calls.
    ''' </summary>
    Private oProcGenerales As New clsProcGenerales.clsProcGenerales()
    Private oMantEmpleados As New clsALVIVIO.clsMantEmpleados()
    Private oMantPlazas As New clsAVI7N.clsMantPlazas()

    ''' <summary>
    ''' Column indexes of dgvCuentasBancarias. They must follow the order of the Designer's
    ''' Columns.AddRange (Registro, ClaveDeBanco, Banco, RFC, Documento, Borrar), since
    ''' CargarCuentasFinancieras writes cells by index.
    ''' </summary>
    Private Const gc_Registro As Integer = 0
    Private Const gc_Banco As Integer = 1
    Private Const gc_NombreBanco As Integer = 2
    Private Const gc_RFC As Integer = 3
    Private Const gc_Cuenta As Integer = 4
    Private Const gc_Borrar As Integer = 5
    Private Const gc_Columnas As Integer = 6

    ''' <summary>
    ''' Shows guidance on choosing a unique login profile name for tbPerfil.
    ''' </summary>
    Private Sub pbPerfilDeUsuario_Click(sender As Object, e As EventArgs) Handles pbPerfilDeUsuario.Click
        MsgBox("El perfil de usuario es un nombre único para cada persona que ingrese al sistema." & vbCrLf &
               "Algunos de los estandares mas manejados son: " & vbCrLf &
               "    Nombre completo (Sin espacios intermedios)." & vbCrLf &
               "    Inicial del Nombre + Apellido Paterno/Materno." & vbCrLf &
               "    Clave generica: Combinacion de letras y numeros (Sin espacios intermedios).", MsgBoxStyle.Information, "PERFIL DE USUARIO")
    End Sub

    ''' <summary>
    ''' Mirrors the check state as Si/No in the box's own caption. The termination date and reason
    ''' are unlocked only in add or modify mode, but locked again whenever the box is cleared, in
    ''' any mode.
    ''' </summary>
    Private Sub chbBaja_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbBaja.CheckedChanged
        If chbBaja.Checked Then
            chbBaja.Text = "Si"
            If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
                Me.dtpFechaBaja.Enabled = True
                Me.tbMotivoBaja.Enabled = True

            End If
        Else
            chbBaja.Text = "No"
            Me.dtpFechaBaja.Enabled = False
            Me.tbMotivoBaja.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Shared focus highlight for the editable text boxes: paints the background yellow and selects
    ''' the whole text so typing replaces it. selectall is called late-bound on sender, so every
    ''' control in the Handles list must have that method.
    ''' </summary>
    Private Sub tbEmpleado_GotFocus(sender As Object, e As EventArgs) Handles _
        tbNombre.GotFocus,
        tbApPaterno.GotFocus,
        tbApMaterno.GotFocus,
        tbCalle.GotFocus,
        tbNoExterior.GotFocus,
        tbNoInterior.GotFocus,
        tbCodigoPostal.GotFocus,
        tbTelefono.GotFocus,
        tbCelular.GotFocus,
        tbEMail1.GotFocus,
        tbRFC.GotFocus,
        tbCURP.GotFocus,
        tbNSS.GotFocus,
        tbLicencia.GotFocus,
        tbFactorRH.GotFocus,
        tbPerfil.GotFocus
        Call oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow, False)
        sender.selectall()
    End Sub

    ''' <summary>
    ''' Rejects non-digit keys in the postal code, phone, NSS and emergency phone boxes. SoloNumeros
    ''' returns 0 for a key it refuses, and setting Handled stops the TextBox from inserting it.
    ''' </summary>
    Private Sub CamposNumericos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles _
        tbCodigoPostal.KeyPress,
        tbTelefono.KeyPress,
        tbCelular.KeyPress,
        tbNSS.KeyPress,
        tbTelefonoNotificar.KeyPress,
        tbCelularNotificar.KeyPress

        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        KeyAscii = oProcGenerales.SoloNumeros(KeyAscii, False)
        If KeyAscii = 0 Then e.Handled = True

    End Sub

    ''' <summary>
    ''' The key is uppercased before testing, so the RFC filter sees letters in one case.
    ''' </summary>
    Private Sub tbRFC_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbRFC.KeyPress
        Dim KeyAscii As Short = CShort(Asc(UCase(e.KeyChar)))

        ' Enter runs the RFC check instead of being filtered.
        If KeyAscii = 13 Then
            Call btnValidarRFCClick()
            Exit Sub
        End If

        ' LetrasYNumerosRFC returns 0 for characters it does not allow in an RFC; those keys are
        ' swallowed.
        KeyAscii = oProcGenerales.LetrasYNumerosRFC(KeyAscii, False, True, False)
        If KeyAscii = 0 Then e.Handled = True
    End Sub
    ''' <summary>
    ''' tbTelefono and tbCelular are also in CamposNumericos_KeyPress, so both handlers run on each
    ''' key with the same digit filter.
    ''' </summary>
    Private Sub tbTelefonos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles _
        tbTelefono.KeyPress,
        tbCelular.KeyPress

        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        KeyAscii = oProcGenerales.SoloNumeros(KeyAscii, False)
        If KeyAscii = 0 Then e.Handled = True
    End Sub


    ''' <summary>
    ''' Restores the white background set on focus. tbRFC is left out because tbRFC_LostFocus does
    ''' the same and then formats and re-checks the RFC.
    ''' </summary>
    Private Sub CamposAlfanumericos_LostFocus(sender As Object, e As EventArgs) Handles _
        tbNombre.LostFocus,
        tbPerfil.LostFocus,
        tbApPaterno.LostFocus,
    tbApMaterno.LostFocus,
    tbCalle.LostFocus,
    tbNoExterior.LostFocus,
    tbNoInterior.LostFocus,
    tbCodigoPostal.LostFocus,
    tbTelefono.LostFocus,
    tbCelular.LostFocus,
    tbEMail1.LostFocus,
    tbCURP.LostFocus,
    tbNSS.LostFocus,
    tbLicencia.LostFocus,
    tbFactorRH.LostFocus

        Call oProcGenerales.PintaFondoDelObjeto(sender, Color.White, False)

    End Sub
    Private Sub tbRFC_LostFocus(sender As Object, e As EventArgs) Handles tbRFC.LostFocus
        Call oProcGenerales.PintaFondoDelObjeto(sender, Color.White, False)
        If Len(tbRFC.Text) > 0 Then
            ' Formatting runs first, so the comparison below sees whatever AplicaFormatoRFC leaves
            ' in the box.
            oProcGenerales.AplicaFormatoRFC(sender, sender)

            ' Only modify mode re-checks here, and only when the RFC changed since the last
            ' accepted check; add mode checks on Enter and on Aceptar.
            If Me.pProcesoDeOperacion = 3 Then
                If Me.tbRFC.Text <> Me.RFCAnterior Then
                    Call btnValidarRFCClick()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reloads the plaza list for the newly selected warehouse. Unlike the country and state
    ''' handlers it is not gated by Cargando, so a selection change while the combos are being
    ''' filled also reloads plazas; if the reload fails, the plaza combo is emptied so no plaza of
    ''' another warehouse remains.
    ''' </summary>
    Private Sub cmbAlmacen_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbAlmacen.SelectedValueChanged
        Try
            Call LlenarComboPlazas()

        Catch ex As Exception
            Me.cmbPlaza.DataSource = Nothing
            Me.cmbPlaza.Items.Clear()
        End Try

    End Sub

    ''' <summary>
    ''' Refills the states for the chosen country, which selects the first state and so refills
    ''' municipalities too. It is skipped while Cargando is set because InicializarControl fills
    ''' states and municipalities itself.
    ''' </summary>
    Private Sub cmbPais_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbPais.SelectedValueChanged
        If Cargando = True Then

        Else
            Call LlenarComboEstado()
        End If

    End Sub

    ''' <summary>
    ''' Refills municipalities for the chosen country and state; skipped during loading for the same
    ''' reason.
    ''' </summary>
    Private Sub cmbEstado_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbEstado.SelectedValueChanged
        If Cargando = True Then

        Else
            Call LlenarComboMunicipio()
        End If
    End Sub

    ''' <summary>
    ''' Inserts a new employee from the form. Each text field is sent as Nothing when blank or
    ''' whitespace and as its untrimmed text otherwise, and a combo value is sent only when
    ''' something is selected. The data layer answers with a reader whose first row carries
    ''' Resultado and the new Empleado number; btnAceptarClick closes the control only when this
    ''' returns 0.
    ''' </summary>
    Private Function GrabarRegistro() As Integer
        GrabarRegistro = 0

        'Declaración de variables de entrada.
        Dim RsGeneral As OleDbDataReader = Nothing
        Dim Empleado As Integer = 0
        Dim Nombre As Object = Nothing
        Dim ApellidoPaterno As Object = Nothing
        Dim ApellidoMaterno As Object = Nothing
        Dim Calle As Object = Nothing
        Dim NoExterior As Object = Nothing
        Dim NoInterior As Object = Nothing
        Dim Colonia As Object = Nothing
        Dim CodigoPostal As Object = Nothing
        Dim Municipio As Object = Nothing
        Dim Estado As Object = Nothing
        Dim Pais As Object = Nothing
        Dim Telefono As Object = Nothing
        Dim Celular As Object = Nothing
        Dim eMail1 As Object = Nothing
        Dim RFC As Object = Nothing
        Dim CURP As Object = Nothing
        Dim NSS As Object = Nothing
        Dim Licencia As Object = Nothing
        Dim VigenciaLicencia As Object = Nothing
        Dim FRh As Object = Nothing
        Dim NotificarA As Object = Nothing
        Dim TelefonoNotificar As Object = Nothing
        Dim CelularNotificar As Object = Nothing
        Dim Almacen As Integer = 0
        Dim Plaza As Integer = 0
        ' ClavePuesto, Salario and NumeroDeContrato carry the position's TipoEmpleado,
        ' PorcentajeComision and Horario.
        Dim ClavePuesto As Integer = 0
        Dim Salario As Decimal = 0
        Dim FechaIngreso As Object = Nothing
        Dim NumeroDeContrato As Integer = 0
        Dim Activo As Boolean = True
        Dim FechaBaja As Object = Nothing
        Dim MotivoBaja As Object = Nothing
        Dim Perfil As Object = Nothing

        'Conformación de variables de entrada.
        If IsNumeric(Me.tbEmpleado.Text) Then Empleado = Me.tbEmpleado.Text

        If Len(Me.tbNombre.Text.Trim()) > 0 Then
            Nombre = Me.tbNombre.Text
        End If
        If Len(Me.tbApPaterno.Text.Trim()) > 0 Then
            ApellidoPaterno = Me.tbApPaterno.Text
        End If
        If Len(Me.tbApMaterno.Text.Trim()) > 0 Then
            ApellidoMaterno = Me.tbApMaterno.Text
        End If
        If Len(Me.tbCalle.Text.Trim()) > 0 Then
            Calle = Me.tbCalle.Text
        End If
        If Len(Me.tbNoExterior.Text.Trim()) > 0 Then
            NoExterior = Me.tbNoExterior.Text
        End If
        If Len(Me.tbNoInterior.Text.Trim()) > 0 Then
            NoInterior = Me.tbNoInterior.Text
        End If
        If Len(Me.tbColonia.Text.Trim()) > 0 Then
            Colonia = Me.tbColonia.Text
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

        If Len(Me.tbCodigoPostal.Text.Trim()) > 0 Then
            CodigoPostal = Me.tbCodigoPostal.Text
        End If
        If Len(Me.tbTelefono.Text.Trim()) > 0 Then
            Telefono = Me.tbTelefono.Text
        End If
        If Len(Me.tbCelular.Text.Trim()) > 0 Then
            Celular = Me.tbCelular.Text
        End If
        If Len(Me.tbEMail1.Text.Trim()) > 0 Then
            eMail1 = Me.tbEMail1.Text
        End If
        If Len(Me.tbRFC.Text.Trim()) > 0 Then
            RFC = Me.tbRFC.Text
        End If
        If Len(Me.tbCURP.Text.Trim()) > 0 Then
            CURP = Me.tbCURP.Text
        End If
        If Len(Me.tbNSS.Text.Trim()) > 0 Then
            NSS = Me.tbNSS.Text
        End If
        ' The licence validity date is sent only together with a licence number; with no licence
        ' both go as Nothing, whatever the picker shows.
        If Len(Me.tbLicencia.Text.Trim()) > 0 Then
            Licencia = Me.tbLicencia.Text
            VigenciaLicencia = Me.dtpVigenciaLicencia.Value
        End If
        If Len(Me.tbFactorRH.Text.Trim()) > 0 Then
            FRh = Me.tbFactorRH.Text
        End If
        If Len(Me.tbNotificarA.Text.Trim()) > 0 Then
            NotificarA = Me.tbNotificarA.Text
        End If
        If Len(Me.tbTelefonoNotificar.Text.Trim()) > 0 Then
            TelefonoNotificar = Me.tbTelefonoNotificar.Text
        End If
        If Len(Me.tbCelularNotificar.Text.Trim()) > 0 Then
            CelularNotificar = Me.tbCelularNotificar.Text
        End If
        If Me.cmbAlmacen.SelectedIndex >= 0 Then
            Almacen = CInt(Me.cmbAlmacen.SelectedValue)
        End If
        If Me.cmbPlaza.SelectedIndex >= 0 Then
            Plaza = CInt(Me.cmbPlaza.SelectedValue)
            ' The employee takes its position's type, commission and schedule, sent in their places.
            Dim DatosDePlaza As OleDbDataReader = oMantPlazas.DatosPlaza(pBaseDeDatos, pServidor, Almacen, Plaza)
            If DatosDePlaza.Read() Then
                ClavePuesto = DatosDePlaza("TipoEmpleado") : Salario = DatosDePlaza("PorcentajeComision") : NumeroDeContrato = DatosDePlaza("Horario")
            End If
        End If
        ' The hire date is always sent, since a DateTimePicker always holds a value.
        FechaIngreso = Me.dtpFechaIngreso.Value
        ' Activo is the inverse of the termination box: checked means the employee is inactive.
        If Me.chbBaja.Checked = True Then
            Activo = False
        Else
            Activo = True
        End If
        ' Termination date and reason travel together and depend only on the reason text, not on
        ' chbBaja. A typed reason sends the picker's date; an empty reason sends both as Nothing.
        If Len(Me.tbMotivoBaja.Text.Trim()) > 0 Then
            FechaBaja = Me.dtpFechaBaja.Value
            MotivoBaja = Me.tbMotivoBaja.Text
        End If
        If Len(Me.tbPerfil.Text.Trim()) > 0 Then
            Perfil = Me.tbPerfil.Text
        End If
        'Invocación a la rutina de base de datos
        RsGeneral = oMantEmpleados.GrabarEmpleado(pBaseDeDatos, pServidor, Nombre, ApellidoPaterno, ApellidoMaterno,
                                                  Calle, NoExterior, NoInterior, Pais, Estado, Municipio, Colonia,
                                                  CodigoPostal, Telefono, Celular, eMail1,
                                                  RFC, CURP, NSS,
                                                  Licencia, VigenciaLicencia, FRh,
                                                  NotificarA, TelefonoNotificar, CelularNotificar,
                                                  Almacen, Plaza, ClavePuesto, Salario, FechaIngreso, NumeroDeContrato,
                                                  Activo, FechaBaja, MotivoBaja, Perfil)

        'Validación del resultado obtenido.
        If RsGeneral.HasRows = True Then
            RsGeneral.Read()
            If RsGeneral.Item("Resultado") = "OK" Then
                If IsNumeric(RsGeneral.Item("Empleado")) Then
                    ' A positive number from the data layer is the key just assigned; it is shown
                    ' in tbEmpleado so later calls such as CargarCuentasFinancieras can use it.
                    If RsGeneral.Item("Empleado") > 0 Then
                        Me.tbEmpleado.Text = RsGeneral.Item("Empleado")
                        MsgBox("El registro se grabo con el numero " & Me.tbEmpleado.Text, MsgBoxStyle.Information, "REGISTRO GRABADO")
                    Else
                        MsgBox("Error al registrar empleado " & Me.tbEmpleado.Text, MsgBoxStyle.Information, "REGISTRO NO GRABADO")
                        GrabarRegistro = -1
                    End If
                End If
            Else
                MsgBox("Error al registrar empleado " & Me.tbEmpleado.Text, MsgBoxStyle.Information, "REGISTRO NO GRABADO")
                GrabarRegistro = -1
            End If
        Else
            MsgBox("Error al registrar empleado " & Me.tbEmpleado.Text, MsgBoxStyle.Information, "REGISTRO NO GRABADO")
            GrabarRegistro = -1
        End If
        RsGeneral.Close()

    End Function

    ''' <summary>
    ''' Updates the employee in tbEmpleado with the same field rules as GrabarRegistro, plus the
    ''' employee number as key and Perfil sent trimmed. It returns 0 when the first row's Resultado
    ''' is OK or when the reader has no rows. Otherwise it shows an error and returns -1, which
    ''' keeps btnAceptarClick from closing the control.
    ''' </summary>
    Private Function RegrabarRegistro() As Integer

        RegrabarRegistro = 0

        'Declaración de variables de entrada.
        Dim RsGeneral As OleDbDataReader = Nothing
        Dim Empleado As Integer = 0
        Dim Nombre As Object = Nothing
        Dim ApellidoPaterno As Object = Nothing
        Dim ApellidoMaterno As Object = Nothing
        Dim Calle As Object = Nothing
        Dim NoExterior As Object = Nothing
        Dim NoInterior As Object = Nothing
        Dim Colonia As Object = Nothing
        Dim CodigoPostal As Object = Nothing
        Dim Municipio As Object = Nothing
        Dim Estado As Object = Nothing
        Dim Pais As Object = Nothing
        Dim Telefono As Object = Nothing
        Dim Celular As Object = Nothing
        Dim eMail1 As Object = Nothing
        Dim RFC As Object = Nothing
        Dim CURP As Object = Nothing
        Dim NSS As Object = Nothing
        Dim Licencia As Object = Nothing
        Dim VigenciaLicencia As Object = Nothing
        Dim FRh As Object = Nothing
        Dim NotificarA As Object = Nothing
        Dim TelefonoNotificar As Object = Nothing
        Dim CelularNotificar As Object = Nothing
        Dim Almacen As Integer = 0
        Dim Plaza As Integer = 0
        Dim ClavePuesto As Integer = 0
        Dim Salario As Decimal = 0
        Dim FechaIngreso As Object = Nothing
        Dim NumeroDeContrato As Integer = 0
        Dim Activo As Boolean = True
        Dim FechaBaja As Object = Nothing
        Dim MotivoBaja As Object = Nothing
        Dim Perfil As Object = Nothing

        'Conformación de variables de entrada.
        If IsNumeric(Me.tbEmpleado.Text) Then Empleado = Me.tbEmpleado.Text

        If Len(Me.tbNombre.Text.Trim()) > 0 Then
            Nombre = Me.tbNombre.Text
        End If
        If Len(Me.tbApPaterno.Text.Trim()) > 0 Then
            ApellidoPaterno = Me.tbApPaterno.Text
        End If
        If Len(Me.tbApMaterno.Text.Trim()) > 0 Then
            ApellidoMaterno = Me.tbApMaterno.Text
        End If
        If Len(Me.tbCalle.Text.Trim()) > 0 Then
            Calle = Me.tbCalle.Text
        End If
        If Len(Me.tbNoExterior.Text.Trim()) > 0 Then
            NoExterior = Me.tbNoExterior.Text
        End If
        If Len(Me.tbNoInterior.Text.Trim()) > 0 Then
            NoInterior = Me.tbNoInterior.Text
        End If
        If Len(Me.tbColonia.Text.Trim()) > 0 Then
            Colonia = Me.tbColonia.Text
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

        If Len(Me.tbCodigoPostal.Text.Trim()) > 0 Then
            CodigoPostal = Me.tbCodigoPostal.Text
        End If
        If Len(Me.tbTelefono.Text.Trim()) > 0 Then
            Telefono = Me.tbTelefono.Text
        End If
        If Len(Me.tbCelular.Text.Trim()) > 0 Then
            Celular = Me.tbCelular.Text
        End If
        If Len(Me.tbEMail1.Text.Trim()) > 0 Then
            eMail1 = Me.tbEMail1.Text
        End If
        If Len(Me.tbRFC.Text.Trim()) > 0 Then
            RFC = Me.tbRFC.Text
        End If
        If Len(Me.tbCURP.Text.Trim()) > 0 Then
            CURP = Me.tbCURP.Text
        End If
        If Len(Me.tbNSS.Text.Trim()) > 0 Then
            NSS = Me.tbNSS.Text
        End If
        If Len(Me.tbLicencia.Text.Trim()) > 0 Then
            Licencia = Me.tbLicencia.Text
            VigenciaLicencia = Me.dtpVigenciaLicencia.Value
        End If
        If Len(Me.tbFactorRH.Text.Trim()) > 0 Then
            FRh = Me.tbFactorRH.Text
        End If
        If Len(Me.tbNotificarA.Text.Trim()) > 0 Then
            NotificarA = Me.tbNotificarA.Text
        End If
        If Len(Me.tbTelefonoNotificar.Text.Trim()) > 0 Then
            TelefonoNotificar = Me.tbTelefonoNotificar.Text
        End If
        If Len(Me.tbCelularNotificar.Text.Trim()) > 0 Then
            CelularNotificar = Me.tbCelularNotificar.Text
        End If
        If Me.cmbAlmacen.SelectedIndex >= 0 Then
            Almacen = CInt(Me.cmbAlmacen.SelectedValue)
        End If
        If Me.cmbPlaza.SelectedIndex >= 0 Then
            Plaza = CInt(Me.cmbPlaza.SelectedValue)
            ' The employee takes its position's type, commission and schedule, sent in their places.
            Dim DatosDePlaza As OleDbDataReader = oMantPlazas.DatosPlaza(pBaseDeDatos, pServidor, Almacen, Plaza)
            If DatosDePlaza.Read() Then
                ClavePuesto = DatosDePlaza("TipoEmpleado") : Salario = DatosDePlaza("PorcentajeComision") : NumeroDeContrato = DatosDePlaza("Horario")
            End If
        End If
        FechaIngreso = Me.dtpFechaIngreso.Value
        If Me.chbBaja.Checked = True Then
            Activo = False
        Else
            Activo = True
        End If
        If Len(Me.tbMotivoBaja.Text.Trim()) > 0 Then
            FechaBaja = Me.dtpFechaBaja.Value
            MotivoBaja = Me.tbMotivoBaja.Text
        End If
        If Len(Me.tbPerfil.Text.Trim()) > 0 Then
            Perfil = Me.tbPerfil.Text.Trim()
        End If
        'Invocación a la rutina de base de datos

        RsGeneral = oMantEmpleados.RegrabarDatosEmpleado(pBaseDeDatos, pServidor, Empleado, Nombre, ApellidoPaterno, ApellidoMaterno,
                                                         Calle, NoExterior, NoInterior, Pais, Estado, Municipio, Colonia,
                                                         CodigoPostal, Telefono, Celular, eMail1,
                                                         RFC, CURP, NSS,
                                                         Licencia, VigenciaLicencia, FRh,
                                                         NotificarA, TelefonoNotificar, CelularNotificar,
                                                         Almacen, Plaza, ClavePuesto, Salario, FechaIngreso, NumeroDeContrato,
                                                         Activo, FechaBaja, MotivoBaja, Perfil)

        'Validación del resultado obtenido.
        If RsGeneral.HasRows = True Then
            RsGeneral.Read()
            If RsGeneral.Item("Resultado") = "OK" Then
                RsGeneral.Close()
            Else
                MsgBox("Error al registrar empleado " & Me.tbEmpleado.Text, MsgBoxStyle.Information, "REGISTRO NO GRABADO")
                RegrabarRegistro = -1
                RsGeneral.Close()

            End If
        End If

    End Function
    ''' <summary>
    ''' Classifies the RFC layout by hyphen positions: InStr finds the first hyphen and InStrRev the
    ''' last. No hyphen gives 1, exactly one (first and last coincide) gives 2, and two or more give
    ''' 0, which callers accept. For example XXXX-999999-XXX has hyphens at positions 5 and 12 and
    ''' returns 0, XXXX999999XXX returns 1, and XXXX-999999XXX returns 2.
    ''' </summary>
    Private Function ValidarFormatoDeRFC(ByVal RFC As String, ByRef NumeroDeCliente As Integer) As Integer
        Dim RespuestaRFC As Integer = 0

        Dim Pos1 As Integer = InStr(1, RFC, "-")
        Dim PosRev1 As Integer = InStrRev(RFC, "-")

        If Pos1 = 0 And PosRev1 = 0 Then
            RespuestaRFC = 1
        ElseIf Pos1 = PosRev1 Then
            RespuestaRFC = 2
        ElseIf Pos1 = 0 Then
            RespuestaRFC = 3
        ElseIf PosRev1 = 0 Then
            RespuestaRFC = 4
        End If

        ValidarFormatoDeRFC = RespuestaRFC

    End Function

    ''' <summary>
    ''' Checks the form before an insert or update, in this order: RFC layout (only when an RFC was
    ''' typed), employee number in modify mode, name, warehouse and plaza. Each check runs only if
    ''' all earlier ones passed, so the user sees at most one message per attempt. A failed RFC
    ''' check also moves focus back to tbRFC.
    ''' </summary>
    Private Function ValidarInformacionIntroducida() As Boolean

        Dim LaInformacionEsCorrecta As Boolean = True
        Dim RespuestaRFC As Integer
        Dim NumeroDeCliente As Integer = 0

        If Len(Trim(Me.tbRFC.Text)) > 0 Then

            RespuestaRFC = ValidarFormatoDeRFC(Me.tbRFC.Text, NumeroDeCliente)

            If RespuestaRFC = 1 Then
                MsgBox("El formato del RFC es XXXX-999999-XXX" & vbCrLf & vbCrLf &
                       "Separado por guiones", MsgBoxStyle.Exclamation, "FORMATO INCORRECTO XXXX-999999-XXX")
            ElseIf RespuestaRFC = 2 Then
                MsgBox("Solo existe un separador en el RFC", MsgBoxStyle.Exclamation, "FORMATO INCORRECTO XXXX-999999-XXX")
            ElseIf RespuestaRFC = 3 Then
                MsgBox("Debe existir un guion separador entre las iniciales y la fecha del RFC", MsgBoxStyle.Exclamation, "FORMATO INCORRECTO XXXX-999999-XXX")
            ElseIf RespuestaRFC = 4 Then
                MsgBox("Debe existir un guion separador entre la fecha y la homoclave del RFC", MsgBoxStyle.Exclamation, "FORMATO INCORRECTO XXXX-999999-XXX")
            ElseIf RespuestaRFC = 5 Then
                ' Code 5 blocks only an insert; in modify mode it is reset to 0 so the employee's
                ' own registered RFC is accepted.
                If Me.pProcesoDeOperacion = 2 Then
                    MsgBox("El empleado ya se encuentra registrado con el numero: " & NumeroDeCliente, MsgBoxStyle.Exclamation, "EMPLEADO YA REGISTRADO")
                Else
                    RespuestaRFC = 0 ' Para validar desde la aceptacion en modificacion
                End If
            End If

            ' Codes 1 to 5 fail; 0 and 6 pass.
            If RespuestaRFC > 0 And RespuestaRFC < 6 Then
                Me.tbRFC.Focus()
                LaInformacionEsCorrecta = False
            Else
                LaInformacionEsCorrecta = True
            End If
        End If

        If LaInformacionEsCorrecta = True Then
            If Me.pProcesoDeOperacion = 3 Then
                If Len(Me.tbEmpleado.Text) = 0 Then
                    MsgBox("Debe especificar un número de empleado", MsgBoxStyle.Exclamation, "NUMERO DE EMPLEADO")
                    LaInformacionEsCorrecta = False
                End If
            End If
        End If
        If LaInformacionEsCorrecta = True Then
            If Len(Me.tbNombre.Text) = 0 Then
                MsgBox("Debe especificar un nombre para el empleado", MsgBoxStyle.Exclamation, "NOMBRE DE EMPLEADO")
                LaInformacionEsCorrecta = False
            End If
        End If

        If LaInformacionEsCorrecta Then
            'Validando que se seleccione un almacen responsable del empleado
            If Me.cmbAlmacen.SelectedIndex < 0 Then
                MsgBox("Debe seleccionar un almacen responsable", MsgBoxStyle.Exclamation, "ALMACEN")
                LaInformacionEsCorrecta = False
            End If
        End If

        'Validando que se seleccione una plaza a cubrir por el empleado
        If LaInformacionEsCorrecta Then
            If Me.cmbPlaza.SelectedIndex < 0 Then
                MsgBox("Debe seleccionar una plaza a cubrir por el empleado", MsgBoxStyle.Exclamation, "PLAZA")
                LaInformacionEsCorrecta = False
            End If
        End If

        ValidarInformacionIntroducida = LaInformacionEsCorrecta

    End Function
    ''' <summary>
    ''' Carries out the action of the current operation code. InicializarControl also calls it with
    ''' the code temporarily set to 0 to load a record, which is why the search branch locks the
    ''' controls after loading.
    ''' </summary>
    Private Sub btnAceptarClick()
        'Declaración de variables que controlan la ejecución del botón.
        Dim DS As DataSet = Nothing
        Dim Empleado As Integer = 0
        ' A blank or non-numeric tbEmpleado leaves Empleado at 0, which the search branch reports
        ' as a missing code.
        If IsNumeric(Me.tbEmpleado.Text) Then Empleado = Me.tbEmpleado.Text

        'Según el proceso invocado.
        Select Case pProcesoDeOperacion
            Case 0     'Buscar
                If Empleado > 0 Then
                    DS = oMantEmpleados.DSInformacionGeneralEmpleado(pBaseDeDatos, pServidor, Empleado, Now)
                    If DS.Tables.Contains("Empleado") Then
                        If DS.Tables("Empleado").Rows.Count > 0 Then
                            Call Me.MoverDatosRsAFormulario(DS)
                            ' After a search every field is locked and Aceptar is hidden, so the
                            ' loaded record is read-only.
                            Call Me.ControlesEnOperacion()
                        Else
                            MsgBox("El registro no existe.", MsgBoxStyle.Exclamation, "REGISTRO NO ENCONTRADO")
                        End If
                    Else
                        MsgBox("El registro no existe.", MsgBoxStyle.Exclamation, "REGISTRO NO ENCONTRADO")
                    End If
                Else
                    MsgBox("Debe digitar un código de empleado", MsgBoxStyle.Exclamation, "CÓDIGO DE EMPLEADO")
                End If

            Case 2      'Agregar
                If Me.ValidarInformacionIntroducida() Then
                    ' Insert and update close the control only on a 0 result; a failed validation
                    ' leaves the form as it was for correction.
                    If Me.GrabarRegistro() = 0 Then
                        RaiseEvent CerrarElControl()
                    End If
                End If

            Case 3     'Modificar
                If Me.ValidarInformacionIntroducida() Then
                    If Me.RegrabarRegistro() = 0 Then
                        RaiseEvent CerrarElControl()
                    End If
                End If

            Case 8       'Consulta
                RaiseEvent CerrarElControl()

            ' Delete asks for confirmation itself and raises CerrarElControl only on success.
            Case 4   'Borrar
                Call Me.btnBorrarClick()
        End Select


    End Sub
    ''' <summary>
    ''' Opens the bank-account form modally for the employee in tbEmpleado and reloads the grid once
    ''' it closes, so accounts added there appear at once.
    ''' </summary>
    Private Sub btnAgregarCuentasClick()
        With New frmAgregarCuentasFinancieras
            .Servidor = pServidor
            .BaseDeDatos = pBaseDeDatos
            .DGyCP = pDGyCP
            .Empleado = Me.tbEmpleado.Text
            .ShowDialog(Me)
            .Dispose()
        End With
        Call Me.CargarCuentasFinancieras()
    End Sub
    ''' <summary>
    ''' Deletes the employee in tbEmpleado after a Yes/No prompt whose default is No. A NOK answer,
    ''' reported as the record being linked to other tables, keeps the control open. Any other
    ''' Resultado closes it, and a reader with no rows does nothing.
    ''' </summary>
    Private Sub btnBorrarClick()

        Dim Empleado As Integer = 0
        Dim RsGeneral As System.Data.OleDb.OleDbDataReader = Nothing

        If IsNumeric(Me.tbEmpleado.Text) Then Empleado = Me.tbEmpleado.Text

        If CStr(MsgBox("El registro será eliminado de la base de datos" & vbCrLf & vbCrLf &
                       "Esto podría llevarse algo de tiempo" & vbCrLf &
                       "desea continuar con la operación...?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "BORRAR REGISTRO")) = vbYes Then
            Me.ProcesoDeOperacion = 4

            RsGeneral = oMantEmpleados.BorrarEmpleado(pBaseDeDatos, pServidor, Empleado)
            If RsGeneral.HasRows Then
                RsGeneral.Read()
                If RsGeneral.Item("Resultado") = "NOK" Then
                    MsgBox("El registro ya tiene relacion con otras tablas." & vbCrLf &
                           "No se permite borrar el registro para no afectar el historial de movimientos.", MsgBoxStyle.Critical, "BORRAR REGISTRO")
                Else
                    RaiseEvent CerrarElControl()
                End If
            End If
            RsGeneral.Close()
        End If
    End Sub
    ''' <summary>
    ''' RFC check run on Enter in tbRFC and, in modify mode, on leaving it. It does nothing outside
    ''' add and modify or when the box is blank. Codes 1 to 5 send focus back to tbRFC. Any other
    ''' code, including the 0 given by a layout with two hyphens, records the RFC as RFCAnterior and
    ''' moves on to tbNombre.
    ''' </summary>
    Private Sub btnValidarRFCClick()

        Dim RespuestaRFC As Integer
        Dim NumeroDeCliente As Integer = 0

        If Me.pProcesoDeOperacion = 2 Or Me.pProcesoDeOperacion = 3 Then
            If Len(Trim(Me.tbRFC.Text)) > 0 Then
                RespuestaRFC = ValidarFormatoDeRFC(Me.tbRFC.Text, NumeroDeCliente)
                If RespuestaRFC = 1 Then
                    MsgBox("El formato del RFC es XXXX-999999-XXX" & vbCrLf & vbCrLf &
                           "Separado por guiones", MsgBoxStyle.Exclamation, "FORMATO INCORRECTO XXXX-999999-XXX")
                ElseIf RespuestaRFC = 2 Then
                    MsgBox("Solo existe un separador en el RFC", MsgBoxStyle.Exclamation, "FORMATO INCORRECTO XXXX-999999-XXX")
                ElseIf RespuestaRFC = 3 Then
                    MsgBox("Debe existir un guion separador entre las iniciales y la fecha del RFC", MsgBoxStyle.Exclamation, "FORMATO INCORRECTO XXXX-999999-XXX")
                ElseIf RespuestaRFC = 4 Then
                    MsgBox("Debe existir un guion separador entre la fecha y la homoclave del RFC", MsgBoxStyle.Exclamation, "FORMATO INCORRECTO XXXX-999999-XXX")
                ElseIf RespuestaRFC = 5 Then
                    MsgBox("El empleado ya se encuentra registrado con el numero: " & NumeroDeCliente, MsgBoxStyle.Exclamation, "EMPLEADO YA REGISTRADO")
                ElseIf RespuestaRFC = 6 Then
                    MsgBox("El empleado no se encuentra registrado. Puede proseguir con su alta", MsgBoxStyle.Exclamation, "EMPLEADO NO REGISTRADO")
                End If

                If RespuestaRFC >= 1 And RespuestaRFC <= 5 Then
                    Me.tbRFC.Focus()
                Else
                    Me.RFCAnterior = Me.tbRFC.Text.Trim()
                    Me.tbNombre.Focus()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the bank-account grid from the data layer. The grid is cleared first, so the
    ''' counter i always equals the index of the row just added, and its cells are then written by
    ''' the gc_ column constants. With no employee number the grid is left empty.
    ''' </summary>
    Private Sub CargarCuentasFinancieras()

        Dim Empleado As Integer = 0
        Dim RsGeneral As System.Data.OleDb.OleDbDataReader = Nothing
        Dim Renglon() As String = New String(gc_Columnas) {}
        Dim i As Integer = 0


        If IsNumeric(Me.tbEmpleado.Text) Then Empleado = Me.tbEmpleado.Text.Trim()

        ' Limpiando en DG
        Call Me.dgvCuentasBancarias.Rows.Clear()

        If Empleado > 0 Then

            RsGeneral = oMantEmpleados.ConsultaCuentasFinancieras(pBaseDeDatos, pServidor, Empleado)
            If RsGeneral.HasRows Then
                While RsGeneral.Read()
                    Call Me.dgvCuentasBancarias.Rows.Add(Renglon)
                    Me.dgvCuentasBancarias.Item(gc_Registro, i).Value = RsGeneral.Item("Registro")
                    Me.dgvCuentasBancarias.Item(gc_Banco, i).Value = RsGeneral.Item("Banco")
                    Me.dgvCuentasBancarias.Item(gc_NombreBanco, i).Value = RsGeneral.Item("Nombre")
                    Me.dgvCuentasBancarias.Item(gc_RFC, i).Value = RsGeneral.Item("RFC")
                    Me.dgvCuentasBancarias.Item(gc_Cuenta, i).Value = RsGeneral.Item("Cuenta")
                    ' The button column gets an empty caption on each row.
                    Me.dgvCuentasBancarias.Item(gc_Borrar, i).Value = ""
                    i = i + 1
                End While
            End If
            RsGeneral.Close()
            Me.dgvCuentasBancarias.AutoResizeColumns()
        End If

    End Sub
    ''' <summary>
    ''' Opens the plaza form for the selected warehouse and plaza. Both combos must have a
    ''' selection, and each missing one stops with its own message. The form opens only when both
    ''' keys are positive, with its inner control configured for operation code 8 and initialised
    ''' before ShowDialog.
    ''' </summary>
    Private Sub ClickEnBotonConsultar()
        'Declaración de variables.
        Dim Plaza As Integer = 0
        Dim DescripcionDePlaza As String = Nothing
        Dim Almacen As Integer = 0
        Dim NombreAlmacen As String = Nothing

        If Me.cmbAlmacen.SelectedIndex >= 0 Then
            Almacen = Me.cmbAlmacen.SelectedValue
            NombreAlmacen = Me.cmbAlmacen.Text.Trim()
        Else
            MsgBox("Debe seleccionar un Almacen para consultar la plaza.", MsgBoxStyle.Critical, "ALMACEN")
            Exit Sub
        End If

        If Me.cmbPlaza.SelectedIndex >= 0 Then
            Plaza = Me.cmbPlaza.SelectedValue
            DescripcionDePlaza = Me.cmbPlaza.Text.Trim()
        Else
            MsgBox("Debe seleccionar una plaza para consultarla", MsgBoxStyle.Critical, "PLAZA")
            Exit Sub
        End If

        If Plaza > 0 And Almacen > 0 Then
            With New frmPlaza
                With .UcPlaza1
                    .Servidor = pServidor
                    .BaseDeDatos = pBaseDeDatos
                    .Almacen = Almacen
                    .AlmacenNombre = NombreAlmacen           'Se carga el control con los datos.
                    .DGyCP = pDGyCP
                    .Usuario = pUsuario
                    .Plaza = Plaza
                    .PlazaDescripcion = DescripcionDePlaza
                    .ProcesoDeOperacion = 8
                    .InicializarControl()
                End With
                .WindowState = FormWindowState.Normal
                .StartPosition = FormStartPosition.CenterScreen
                .Tag = Me.Tag
                .ShowDialog(Me)
                .Dispose()
            End With


        End If
    End Sub
    ''' <summary>
    ''' Unlocks the editing fields for add or modify. In add mode (code 2) it also clears and locks
    ''' the termination box and preselects the country value MEX and the first state and
    ''' municipality. Since Cargando is already False, each of those selections cascades into the
    ''' next combo's refill. The bank accounts open in modify mode only.
    ''' </summary>
    Private Sub ControlesAgregaModifica()
        If Me.pProcesoDeOperacion = 2 Then
            Me.chbBaja.Checked = False
            Me.chbBaja.Enabled = False
        ElseIf Me.pProcesoDeOperacion = 3 Then
            Me.chbBaja.Enabled = True
        End If
        Me.tbNombre.Enabled = True
        Me.tbApPaterno.Enabled = True
        Me.tbApMaterno.Enabled = True

        'Datos de contacto 
        Me.tbCalle.Enabled = True
        Me.tbNoExterior.Enabled = True
        Me.tbNoInterior.Enabled = True
        Me.cmbPais.Enabled = True
        If Me.pProcesoDeOperacion = 2 Then
            Me.cmbPais.SelectedValue = "MEX"
        End If
        Me.cmbEstado.Enabled = True
        If Me.pProcesoDeOperacion = 2 Then
            Me.cmbEstado.SelectedIndex = 0
        End If
        Me.cmbMunicipio.Enabled = True
        If Me.pProcesoDeOperacion = 2 Then
            Me.cmbMunicipio.SelectedIndex = 0
        End If
        Me.tbColonia.Enabled = True
        Me.tbCodigoPostal.Enabled = True
        Me.tbTelefono.Enabled = True
        Me.tbCelular.Enabled = True
        Me.tbEMail1.Enabled = True

        'Datos fiscales 
        Me.tbRFC.Enabled = True
        Me.tbCURP.Enabled = True
        Me.tbNSS.Enabled = True
        Me.tbLicencia.Enabled = True
        Me.dtpVigenciaLicencia.Enabled = True
        Me.tbFactorRH.Enabled = True
        Me.tbNotificarA.Enabled = True
        Me.tbTelefonoNotificar.Enabled = True
        Me.tbCelularNotificar.Enabled = True

        'Datos de los empleados 
        Me.cmbAlmacen.Enabled = True
        Me.cmbPlaza.Enabled = True
        Me.dtpFechaIngreso.Enabled = True
        Me.tbPerfil.Enabled = True

        'Cuentas financieras
        Me.btnAgregarCuentas.Enabled = (Me.pProcesoDeOperacion = 3)
        Me.dgvCuentasBancarias.Enabled = (Me.pProcesoDeOperacion = 3)

        Me.btnAceptar.Enabled = True
        Me.btnAceptar.Visible = True

    End Sub

    ''' <summary>
    ''' Read-only view used for delete and consult: everything is locked as after a search, but
    ''' Aceptar stays visible so the user can confirm the delete or close.
    ''' </summary>
    Private Sub ControlesBorrar()
        Call Me.ControlesEnOperacion()
        Me.btnAceptar.Enabled = True
        Me.btnAceptar.Visible = True
    End Sub

    ''' <summary>
    ''' Locks every editable field and hides Aceptar; used once a search has loaded a record.
    ''' </summary>
    Private Sub ControlesEnOperacion()
        Me.chbBaja.Enabled = False
        Me.tbNombre.Enabled = False
        Me.tbApPaterno.Enabled = False
        Me.tbApMaterno.Enabled = False

        'Datos de contacto 
        Me.tbCalle.Enabled = False
        Me.tbNoExterior.Enabled = False
        Me.tbNoInterior.Enabled = False
        Me.cmbPais.Enabled = False
        Me.cmbEstado.Enabled = False
        Me.cmbMunicipio.Enabled = False
        Me.tbColonia.Enabled = False
        Me.tbCodigoPostal.Enabled = False
        Me.tbTelefono.Enabled = False
        Me.tbCelular.Enabled = False
        Me.tbEMail1.Enabled = False

        'Datos fiscales 
        Me.tbRFC.Enabled = False
        Me.tbCURP.Enabled = False
        Me.tbNSS.Enabled = False
        Me.tbLicencia.Enabled = False
        Me.dtpVigenciaLicencia.Enabled = False
        Me.tbFactorRH.Enabled = False
        Me.tbNotificarA.Enabled = False
        Me.tbTelefonoNotificar.Enabled = False
        Me.tbCelularNotificar.Enabled = False

        'Datos de los empleados 
        Me.cmbAlmacen.Enabled = False
        Me.cmbPlaza.Enabled = False
        Me.dtpFechaIngreso.Enabled = False
        Me.tbPerfil.Enabled = False

        'Cuentas financieras
        Me.btnAgregarCuentas.Enabled = False
        Me.dgvCuentasBancarias.Enabled = False

        Me.btnAceptar.Enabled = False
        Me.btnAceptar.Visible = False
    End Sub

    ''' <summary>
    ''' Starting state: all fields and the bank-account controls enabled, termination box locked.
    ''' </summary>
    Private Sub ControlesInicioOperacion()
        Me.chbBaja.Enabled = False
        Me.tbNombre.Enabled = True
        Me.tbApPaterno.Enabled = True
        Me.tbApMaterno.Enabled = True

        'Datos de contacto 
        Me.tbCalle.Enabled = True
        Me.tbNoExterior.Enabled = True
        Me.tbNoInterior.Enabled = True
        Me.cmbPais.Enabled = True
        Me.cmbEstado.Enabled = True
        Me.cmbMunicipio.Enabled = True
        Me.tbColonia.Enabled = True
        Me.tbCodigoPostal.Enabled = True
        Me.tbTelefono.Enabled = True
        Me.tbCelular.Enabled = True
        Me.tbEMail1.Enabled = True

        'Datos fiscales 
        Me.tbRFC.Enabled = True
        Me.tbCURP.Enabled = True
        Me.tbNSS.Enabled = True
        Me.tbLicencia.Enabled = True
        Me.dtpVigenciaLicencia.Enabled = True
        Me.tbFactorRH.Enabled = True
        Me.tbNotificarA.Enabled = True
        Me.tbTelefonoNotificar.Enabled = True
        Me.tbCelularNotificar.Enabled = True

        'Datos de los empleados 
        Me.cmbAlmacen.Enabled = True
        Me.cmbPlaza.Enabled = True
        Me.dtpFechaIngreso.Enabled = True
        Me.tbPerfil.Enabled = True

        'Cuentas financieras
        Me.btnAgregarCuentas.Enabled = True
        Me.dgvCuentasBancarias.Enabled = True

        Me.btnAceptar.Enabled = True
        Me.btnAceptar.Visible = True

    End Sub

    ''' <summary>
    ''' Must be called after the host sets the properties. The combos are filled while Cargando is
    ''' set, so the country and state handlers do not refill mid-load; then the mode decides what
    ''' follows.
    ''' </summary>
    Public Sub InicializarControl()

        Cargando = True
        Call Me.LlenarComboPais()
        Call Me.LlenarComboEstado()
        Call Me.LlenarComboMunicipio()
        Call Me.LlenarComboAlmacen()
        Call Me.ControlesInicioOperacion()
        Me.Cargando = False
        ' Search mode needs nothing more: the fields stay as ControlesInicioOperacion left them.
        If pProcesoDeOperacion = 0 Then

        ElseIf pProcesoDeOperacion = 2 Then   'Agregar
            Call Me.ControlesAgregaModifica()
            Me.tbEmpleado.Text = ""
            Me.tbRFC.Focus()

        ElseIf pProcesoDeOperacion = 3 Then  'Modificar
            ' Modify: load through the search branch with the code set to 0, then restore code 3
            ' and unlock for editing (the termination box and the bank accounts too); the add-only
            ' defaults are skipped, so the loaded values stay.
            Me.tbEmpleado.Text = Me.pEmpleado
            Me.pProcesoDeOperacion = 0
            Me.btnAceptarClick()

            pProcesoDeOperacion = 3
            Call Me.ControlesAgregaModifica()

        ElseIf pProcesoDeOperacion = 8 Then
            'Cargando los datos de la seleccion.
            Me.tbEmpleado.Text = Me.pEmpleado
            ' Consult: load the same way, show the record read-only with Aceptar, and restore code
            ' 8 so Aceptar only closes.
            Me.pProcesoDeOperacion = 0
            Me.btnAceptarClick()
            Call Me.ControlesBorrar()
            Me.pProcesoDeOperacion = 8

        ElseIf pProcesoDeOperacion = 4 Then  'Borrar
            ' Delete: load and show read-only, then restore code 4 so Aceptar runs btnBorrarClick.
            Me.tbEmpleado.Text = Me.pEmpleado
            pProcesoDeOperacion = 0
            Call Me.btnAceptarClick()
            Call Me.ControlesBorrar()
            pProcesoDeOperacion = 4
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the state list for the selected country. Clone copies only the columns of
    ''' EstadosSAT, and the matching rows are imported into it, so the combo never binds to the full
    ''' table. With no country selected the filter compares Pais with an empty value. The first
    ''' state is then selected, which refills municipalities when Cargando is False.
    ''' </summary>
    Private Sub LlenarComboEstado()
        Dim Pais As String = Me.cmbPais.SelectedValue
        Dim dTEstado As DataTable = Nothing

        dTEstado = pDGyCP.Tables("EstadosSAT").Clone
        For Each Renglon As DataRow In pDGyCP.Tables("EstadosSAT").Select("Pais='" & Pais & "'")
            dTEstado.ImportRow(Renglon)
        Next
        Call oProcGenerales.LlenarComboDS(Me.cmbEstado, dTEstado, "Nombre", "Estado")
        If cmbEstado.Items.Count > 0 Then
            Me.cmbEstado.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Same approach as LlenarComboEstado, filtering MunicipiosSAT by both the selected country and
    ''' state and showing Descripcion with Municipio as the value.
    ''' </summary>
    Private Sub LlenarComboMunicipio()
        Dim Pais As String = Me.cmbPais.SelectedValue
        Dim Estado As String = Me.cmbEstado.SelectedValue
        Dim dTMunicipio As DataTable = Nothing

        dTMunicipio = pDGyCP.Tables("MunicipiosSAT").Clone
        For Each Renglon As DataRow In pDGyCP.Tables("MunicipiosSAT").Select("Pais='" & Pais & "' and Estado='" & Estado & "'")
            dTMunicipio.ImportRow(Renglon)
        Next
        Call oProcGenerales.LlenarComboDS(Me.cmbMunicipio, dTMunicipio, "Descripcion", "Municipio")
        If cmbMunicipio.Items.Count > 0 Then
            Me.cmbMunicipio.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Binds the country combo and selects the row flagged Predeterminado = 1. If several are
    ''' flagged the first returned wins; if none is, the selection is left as binding set it.
    ''' </summary>
    Private Sub LlenarComboPais()
        Call Me.oProcGenerales.LlenarComboDS(Me.cmbPais, Me.pDGyCP.Tables("PaisesSAT"), "Descripcion", "Pais")
        If Me.pDGyCP.Tables.Contains("PaisesSAT") Then
            Dim R() As DataRow = Me.pDGyCP.Tables("PaisesSAT").Select("Predeterminado = 1")
            If R.Length > 0 Then
                Me.cmbPais.SelectedValue = R(0).Item("Pais")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Binds the warehouse list and loads the plazas of the warehouse it selects (the change of
    ''' selection that binding raises comes before its ValueMember is set).
    ''' </summary>
    Private Sub LlenarComboAlmacen()
        Call Me.oProcGenerales.LlenarComboDS(Me.cmbAlmacen, pDGyCP.Tables.Item("Almacenes"), "Nombre", "Almacen")
        Call Me.LlenarComboPlazas()
    End Sub
    ''' <summary>
    ''' Loads plazas for the selected warehouse, or for warehouse 0 when none is selected, into a
    ''' fresh DataSet. The combo is rebound only when at least one plaza came back; otherwise it
    ''' keeps its previous list.
    ''' </summary>
    Private Sub LlenarComboPlazas()
        Dim DS As New DataSet
        Dim DR As OleDbDataReader = Nothing
        Dim Almacen As Integer = 0

        If Me.cmbAlmacen.SelectedIndex >= 0 Then Almacen = Me.cmbAlmacen.SelectedValue

        DR = Me.oMantPlazas.PlazasPorDescripcion(Me.pBaseDeDatos, Me.pServidor, Almacen)
        If DR.HasRows Then
            DS.Tables.Add("PLAZAS")
            DS.Tables("PLAZAS").Load(DR)
        End If

        If DS.Tables.Contains("PLAZAS") Then
            If DS.Tables("PLAZAS").Rows.Count > 0 Then
                ' DataSource is cleared before Items.Clear because a ComboBox refuses to clear its
                ' items while it is data-bound.
                Me.cmbPlaza.DataSource = Nothing
                Me.cmbPlaza.Items.Clear()
                Call Me.oProcGenerales.LlenarComboDS(Me.cmbPlaza, DS.Tables("PLAZAS"), "Descripcion", "Plaza")
            End If
        End If

    End Sub
    ''' <summary>
    ''' Copies the first row of the Empleado table into the controls, relying on Cargando already
    ''' being False. The combos are set in dependency order: choosing the country refills states,
    ''' choosing the state refills municipalities, and choosing the warehouse refills plazas. Each
    ''' child value must therefore be set after its parent, or the refill would discard it.
    ''' </summary>
    Private Sub MoverDatosRsAFormulario(ByVal DS As DataSet)
        Dim R As DataRow = DS.Tables("Empleado").Rows(0)

        'Cargar la información de la reatización de la consulta obtenida a textbox y demás controles del formulario
        Me.chbBaja.CheckState = IIf(CType(R("Activo"), Boolean) = True, CheckState.Unchecked, CheckState.Checked)
        Me.tbNombre.Text = IIf(Len(R("Nombre").ToString().Trim()) = 0, "", R("Nombre").ToString().Trim())
        Me.tbApPaterno.Text = IIf(Len(R("ApellidoPaterno").ToString().Trim()) = 0, "", R("ApellidoPaterno").ToString().Trim())
        Me.tbApMaterno.Text = IIf(Len(R("ApellidoMaterno").ToString().Trim()) = 0, "", R("ApellidoMaterno").ToString().Trim())
        Me.tbCalle.Text = IIf(R("Calle").ToString.Trim.Length = 0, "", R("Calle").ToString.Trim)
        Me.tbNoExterior.Text = IIf(R("NoExterior").ToString.Trim.Length = 0, "", R("NoExterior").ToString.Trim)
        Me.tbNoInterior.Text = IIf(R("NoInterior").ToString.Trim.Length = 0, "", R("NoInterior").ToString.Trim)
        Me.cmbPais.SelectedValue = R("Pais")
        Me.cmbEstado.SelectedValue = R("Estado")
        Me.cmbMunicipio.SelectedValue = R("Municipio")
        Me.tbColonia.Text = R("Colonia").ToString.Trim
        Me.tbCodigoPostal.Text = IIf(R("CodigoPostal").ToString.Trim.Length = 0, "", R("CodigoPostal").ToString.Trim)
        Me.tbTelefono.Text = IIf(R("Telefono").ToString.Trim.Length = 0, "", R("Telefono").ToString.Trim)
        Me.tbCelular.Text = IIf(R("Celular").ToString.Trim.Length = 0, "", R("Celular").ToString.Trim)
        Me.tbEMail1.Text = IIf(R("e-mail").ToString.Trim.Length = 0, "", R("e-mail").ToString.Trim)
        Me.tbRFC.Text = IIf(R("RFC").ToString.Trim.Length = 0, "", R("RFC").ToString.Trim)
        Me.tbCURP.Text = IIf(Len(R("CURP").ToString().Trim()) = 0, "", R("CURP").ToString().Trim())
        Me.tbNSS.Text = IIf(Len(R("NSS").ToString().Trim()) = 0, "", R("NSS").ToString().Trim())
        If IsNothing(R("Licencia")) = False Then
            Me.tbLicencia.Text = IIf(Len(R("Licencia").ToString().Trim()) = 0, "", R("Licencia").ToString().Trim())
            ' The licence date is set only when present; otherwise the picker keeps whatever date
            ' it already showed.
            If IsDBNull(R("VigenciaLicencia")) = False Then
                Me.dtpVigenciaLicencia.Value = CDate(R("VigenciaLicencia"))
            End If
        End If
        Me.tbNSS.Text = IIf(Len(R("NSS").ToString().Trim()) = 0, "", R("NSS").ToString().Trim())
        Me.tbFactorRH.Text = IIf(Len(R("FRh").ToString().Trim()) = 0, "", R("FRh").ToString().Trim())
        Me.tbNotificarA.Text = IIf(Len(R("NotificarA").ToString().Trim()) = 0, "", R("NotificarA").ToString().Trim())
        Me.tbTelefonoNotificar.Text = IIf(Len(R("TelefonoNotificar").ToString().Trim()) = 0, "", R("TelefonoNotificar").ToString().Trim())
        Me.tbCelularNotificar.Text = IIf(Len(R("CelularNotificar").ToString().Trim()) = 0, "", R("CelularNotificar").ToString().Trim())
        Me.cmbAlmacen.SelectedValue = R("Almacen")
        Me.cmbPlaza.SelectedValue = R("Plaza")
        ' Likewise, a missing hire date leaves the picker's current value in place.
        If IsDBNull(R("FechaIngreso")) = False Then
            dtpFechaIngreso.Value = CDate(R("FechaIngreso"))
        End If
        ' Termination date and reason are read only for an inactive employee; for an active one
        ' they keep their current values.
        If CType(R("Activo"), Boolean) = True Then
            Me.chbBaja.Checked = False
        Else
            Me.chbBaja.Checked = True
            Me.dtpFechaBaja.Value = CDate(R("FechaBaja"))
            Me.tbMotivoBaja.Text = R("Motivo")
        End If
        Me.tbPerfil.Text = IIf(Len(R("Perfil").ToString().Trim()) = 0, "", R("Perfil").ToString().Trim())
        Call Me.CargarCuentasFinancieras()
    End Sub

End Class

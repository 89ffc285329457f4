''' <summary>
''' Edits one job position of one warehouse through the data-access classes, in a mode chosen by
''' ProcesoDeOperacion: 0 loads the record, 2 creates, 3 edits, 8 views and 4 deletes. The host sets
''' the write-only connection, warehouse, user, position and mode properties, then calls
''' InicializarControl, which fills the four lookup combos and, for modes 3, 8 and 4, briefly
''' switches to mode 0 so btnAceptarClick loads the record. Aceptar then validates, saves or deletes
''' by mode and raises CerrarElControl when the host should close the panel. Activities stay in
''' dgvActividades until saved with the position.
''' </summary>
Public Class ucPlaza
    Inherits System.Windows.Forms.UserControl
    ''' <summary>
    ''' Raised after a save, edit or delete has gone through, or when Aceptar is pressed in view
    ''' mode 8; the host decides what closing means.
    ''' </summary>
    Public Event CerrarElControl()

    ''' <summary>
    ''' True while InicializarControl fills the combos, so selection events fired by data binding do
    ''' not reload the schedule list.
    ''' </summary>
    Dim Cargando As Boolean = True

    Dim pServidor As String = ""
    ''' <summary>
    ''' The write-only properties below only store their value and nothing reads them until
    ''' InicializarControl or a button click, so all of them must be set before InicializarControl
    ''' is called.
    ''' </summary>
    Public WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            pServidor = value
        End Set
    End Property

    Dim pBaseDeDatos As String = ""
    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            pBaseDeDatos = value
        End Set
    End Property

    Dim pAlmacen As Integer = 0
    Public WriteOnly Property Almacen() As Integer
        Set(ByVal value As Integer)
            pAlmacen = value
        End Set
    End Property

    ''' <summary>
    ''' Declared without a type, so it holds an Object; InicializarControl trims it through late
    ''' binding, which needs a string to have been assigned first.
    ''' </summary>
    Dim pAlmacenNombre = ""
    Public WriteOnly Property AlmacenNombre() As Object
        Set(ByVal value As Object)
            pAlmacenNombre = value
        End Set
    End Property

    Dim pDGyCP As DataSet = Nothing
    Public WriteOnly Property DGyCP() As DataSet
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property

    ''' <summary>
    ''' Operating mode: 0 load, 2 create, 3 edit, 4 delete, 8 view. InicializarControl and
    ''' btnBorrarClick also change it while they run.
    ''' </summary>
    Dim pProcesoDeOperacion As Integer = 0
    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property

    ''' <summary>
    ''' Assigning Nothing to an Integer gives 0, and btnAceptarClick treats 0 or less as no position
    ''' to load.
    ''' </summary>
    Dim pPlaza As Integer = Nothing
    Public WriteOnly Property Plaza() As Integer
        Set(ByVal value As Integer)
            pPlaza = value
        End Set
    End Property

    Dim pPlazaDescripcion As String = Nothing
    Public WriteOnly Property PlazaDescripcion() As String
        Set(ByVal value As String)
            pPlazaDescripcion = value
        End Set
    End Property

    Dim pUsuario As String = ""
    Public WriteOnly Property Usuario() As String
        Set(ByVal value As String)
            pUsuario = value
        End Set
    End Property

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        btnAceptarClick()

    End Sub

    Private Sub btnAgregar_Click(sender As Object, e As EventArgs) Handles btnAgregar.Click
        btnAgregarActividadesClick()

    End Sub

    Private Sub btnHorario_Click(sender As Object, e As EventArgs) Handles btnHorario.Click

        btnHorarioClick()
    End Sub

    Private Sub tbCampos_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles tbDescripcion.GotFocus, _
            tbSueldo.GotFocus, _
            tbPorcComision.GotFocus

        ' Highlights the field and selects its whole text so typing replaces the value;
        ' CamposAlfanumericos_LostFocus paints it white again.
        oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow, False)
        sender.selectall()
    End Sub

    Private Sub CamposNumericos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
            Handles tbSueldo.KeyPress, _
            tbPorcComision.KeyPress
        ' The key goes to SoloNumeros as a character code; a returned 0 marks it as refused, and
        ' setting Handled keeps it out of the text box.
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        KeyAscii = oProcGenerales.SoloNumeros(KeyAscii, True)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub CamposAlfanumericos_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles tbDescripcion.LostFocus, _
            tbPorcComision.LostFocus, _
            tbSueldo.LostFocus

        oProcGenerales.PintaFondoDelObjeto(sender, Color.White, False)
    End Sub

    Private Sub cmbGrupos_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbGrupos.SelectedValueChanged

    End Sub

    Private Sub cmbTiposEmpleado_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbTiposEmpleado.SelectedValueChanged

    End Sub

    Private Sub cmbNiveles_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbNiveles.SelectedValueChanged

    End Sub

    Private Sub cmbHorarios_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbHorarios.SelectedValueChanged
        ' Reacts only after loading has finished, so the binding done in InicializarControl does
        ' not trigger a second query; afterwards each selection change re-queries and rebinds the
        ' schedule list, keeping the chosen schedule (the rebinding itself does not re-enter).
        If Cargando = False Then
            Dim Horario As Object = cmbHorarios.SelectedValue
            Cargando = True
            LlenarComboHorarios()
            If Horario IsNot Nothing Then cmbHorarios.SelectedValue = Horario
            Cargando = False
        End If


    End Sub

    ''' <summary>
    ''' One data-access instance serves every position and activity call made by this control.
    ''' </summary>
    Private oMantPlazas As New clsAVI7N.clsMantPlazas

    ''' <summary>
    ''' Positions of the activity grid cells as the code indexes them: 0 warehouse, 1 position, 2
    ''' activity id, 3 activity text.
    ''' </summary>
    Private Const ga_Almacen As Integer = 0
    Private Const ga_Plaza As Integer = 1
    Private Const ga_Actividad As Integer = 2
    Private Const ga_Descripcion As Integer = 3
    Private Const ga_Borrar As Integer = 4
    Private Const ga_Columnas As Integer = 5

    ''' <summary>
    ''' Creates the position from the form fields, then saves each grid activity under the key the
    ''' store returns. Blank fields are sent as defaults: Nothing for description, level and code,
    ''' and 0 for group, type, schedule, salary and commission. The return value is set to 0 and not
    ''' changed afterwards, so btnAceptarClick closes the control whenever this returns normally.
    ''' </summary>
    Private Function GrabarRegistro() As Integer
        GrabarRegistro = 0
        Dim RS As OleDb.OleDbDataReader = Nothing

        Dim NombreDeLaPlaza = Nothing
        Dim Grupo As Integer = Nothing
        Dim TipoDeEmpleado As Integer = Nothing
        Dim Nivel = Nothing
        Dim Codigo = Nothing
        Dim PorcentajeDeComision As Decimal = Nothing
        Dim Sueldo As Decimal = Nothing
        Dim FechaDeCreacionDeLaPlaza As Date = Nothing
        Dim Horario As Integer = Nothing

        If tbDescripcion.Text.Trim.Length > 0 Then
            NombreDeLaPlaza = tbDescripcion.Text
        End If

        If cmbGrupos.SelectedIndex >= 0 Then
            Grupo = cmbGrupos.SelectedValue
        End If

        If cmbTiposEmpleado.SelectedIndex >= 0 Then
            TipoDeEmpleado = cmbTiposEmpleado.SelectedValue
        End If

        If cmbNiveles.SelectedIndex >= 0 Then
            Nivel = cmbNiveles.SelectedValue
        End If

        If tbCodigo.Text.Trim.Length > 0 Then
            Codigo = tbCodigo.Text
        End If

        If tbPorcComision.Text.Trim.Length > 0 Then
            ' CDec parses with the current culture, so grouping written by
            ' MoverDatosRsAFormulario, as in 1,234.50, is read back as 1234.5 when it matches that
            ' culture.
            PorcentajeDeComision = CDec(tbPorcComision.Text)
        End If

        If tbSueldo.Text.Trim.Length > 0 Then
            Sueldo = CDec(tbSueldo.Text)
        End If

        ' The picker always holds a value, so a creation date is sent even if the user never
        ' touched it.
        FechaDeCreacionDeLaPlaza = dtpCreacionPlaza.Value

        If cmbHorarios.SelectedIndex >= 0 Then
            Horario = cmbHorarios.SelectedValue
        End If

        RS = _
            oMantPlazas.GrabarPlaza( _
                pBaseDeDatos, _
                pServidor, _
                pAlmacen, _
                NombreDeLaPlaza, _
                Grupo, _
                TipoDeEmpleado, _
                Nivel, _
                Codigo, _
                Sueldo, _
                PorcentajeDeComision, _
                FechaDeCreacionDeLaPlaza, _
                Horario, _
                pUsuario)

        ' The reader's first row carries Resultado; only OK goes on to the activities, and Llave
        ' is the new position key they are filed under.
        If RS.HasRows = True Then

            RS.Read()

            If RS("Resultado") = "OK" Then
                tbPlaza.Text = RS("Llave")
                Dim a As DataGridViewRow
                For Each a In dgvActividades.Rows

                    ' Each row's text from cell 3 is sent with the new key; the other cells are
                    ' not read here. The loop stops at the first activity reported as NOK, leaving
                    ' the ones before it saved.
                    RS = oMantPlazas.GrabarActividad( _
                         pBaseDeDatos, _
                         pServidor, _
                         pAlmacen, _
                         tbPlaza.Text, _
                         a.Cells(3).Value)

                    If RS.HasRows = True Then

                        RS.Read()

                        If RS("Resultado") = "NOK" Then
                            MsgBox("Se ha detectado un error al registrar la activdad para la plaza. " & _
                                   "Notifique a su administrador de sistemas.", vbCritical + vbOKOnly, "ERROR AL REGISTRAR ACTIVIDAD")
                            Exit For
                        End If

                    End If

                Next
                ' Shown even when the activity loop stopped early, since the position itself was
                ' saved.
                MsgBox("El registro se grabo con el numero " & tbPlaza.Text, vbInformation, "REGISTRO GRABADO")
            End If
        Else
            ' With no rows back, the reader is closed and nothing else happens.
            RS.Close()
        End If

    End Function

    ''' <summary>
    ''' Updates the existing position identified by tbPlaza, then rewrites every activity in the
    ''' grid. The key is 0 when tbPlaza is not numeric, and field defaults match GrabarRegistro. The
    ''' return value stays 0 unless the store answers something other than OK, in which case 1 is
    ''' returned and btnAceptarClick leaves the control open.
    ''' </summary>
    Private Function RegrabarRegistro() As Integer

        RegrabarRegistro = 0
        Dim RS As OleDb.OleDbDataReader = Nothing

        Dim Plaza As Integer = 0
        Dim NombreDeLaPlaza = Nothing
        Dim Grupo As Integer = Nothing
        Dim TipoDeEmpleado As Integer = Nothing
        Dim Nivel = Nothing
        Dim Codigo = Nothing
        Dim PorcentajeDeComision As Decimal = Nothing
        Dim Sueldo As Decimal = Nothing
        Dim FechaDeCreacionDeLaPlaza As Date = Nothing
        Dim Horario As Integer = Nothing

        If IsNumeric(tbPlaza.Text) Then
            Plaza = CInt(tbPlaza.Text)
        End If

        If tbDescripcion.Text.Trim.Length > 0 Then
            NombreDeLaPlaza = tbDescripcion.Text
        End If

        If cmbGrupos.SelectedIndex >= 0 Then
            Grupo = cmbGrupos.SelectedValue
        End If

        If cmbTiposEmpleado.SelectedIndex >= 0 Then
            TipoDeEmpleado = cmbTiposEmpleado.SelectedValue
        End If

        If cmbNiveles.SelectedIndex >= 0 Then
            Nivel = cmbNiveles.SelectedValue
        End If

        If tbCodigo.Text.Trim.Length > 0 Then
            Codigo = tbCodigo.Text
        End If

        If tbPorcComision.Text.Trim.Length > 0 Then
            PorcentajeDeComision = CDec(tbPorcComision.Text)
        End If

        If tbSueldo.Text.Trim.Length > 0 Then
            Sueldo = CDec(tbSueldo.Text)
        End If

        FechaDeCreacionDeLaPlaza = dtpCreacionPlaza.Value

        If cmbHorarios.SelectedIndex >= 0 Then
            Horario = cmbHorarios.SelectedValue
        End If


        RS = _
            oMantPlazas.RegrabarPlaza( _
                pBaseDeDatos, _
                pServidor, _
                pAlmacen, _
                Plaza, _
                NombreDeLaPlaza, _
                Grupo, _
                TipoDeEmpleado, _
                Nivel, _
                Codigo, _
                Sueldo, _
                PorcentajeDeComision, _
                FechaDeCreacionDeLaPlaza, _
                Horario, _
                pUsuario)

        If RS.HasRows = True Then

            RS.Read()

            If RS("Resultado") = "OK" Then

                ' Closed before the variable is reused for each activity call's reader.
                RS.Close()

                Dim a As DataGridViewRow
                For Each a In dgvActividades.Rows

                    ' Cell 2 holds the stored activity id, or 0 for rows added through
                    ' btnAgregarActividadesClick since loading, so new and existing activities go
                    ' through the same call, each with its text from cell 3.
                    RS = oMantPlazas.RegrabarActividad( _
                         pBaseDeDatos, _
                         pServidor, _
                         pAlmacen, _
                         tbPlaza.Text, _
                         a.Cells(2).Value, _
                         a.Cells(3).Value)

                    If RS.HasRows = True Then

                        RS.Read()

                        If RS("Resultado") = "NOK" Then
                            MsgBox("Se ha detectado un error al registrar la activdad para la plaza. " & _
                                   "Notifique a su administrador de sistemas.", vbCritical + vbOKOnly, "ERROR AL REGISTRAR ACTIVIDAD")
                            ' Leaving here keeps the return value at 0, so btnAceptarClick still
                            ' raises CerrarElControl after this message.
                            Exit Function
                        End If

                    End If

                Next

            Else
                RegrabarRegistro = 1
                RS.Close()
            End If


        End If


    End Function

    ''' <summary>
    ''' Checks required fields in a fixed order and stops at the first missing one, showing one
    ''' message and returning False: description, group, employee type, level, then schedule. The
    ''' description check counts spaces, since Len is taken on the untrimmed text. Salary and
    ''' commission are not required here; blank values are saved as 0.
    ''' </summary>
    Private Function ValidarInformacionIntroducida() As Boolean

        ValidarInformacionIntroducida = True

        If Len(tbDescripcion.Text) = 0 Then
            MsgBox("Debe especificar una descripcion para la plaza", vbExclamation, "DESCRIPCION")
            ValidarInformacionIntroducida = False
        End If

        If ValidarInformacionIntroducida = True Then
            If cmbGrupos.SelectedIndex < 0 Then
                MsgBox("Debe seleccionar un grupo para la plaza", vbExclamation, "GRUPO")
                ValidarInformacionIntroducida = False
            End If
        End If

        If ValidarInformacionIntroducida = True Then
            If cmbTiposEmpleado.SelectedIndex < 0 Then
                MsgBox("Debe seleccionar un tipo de empleado para la plaza", vbExclamation, "TIPO DE EMPLEADO")
                ValidarInformacionIntroducida = False
            End If
        End If

        If ValidarInformacionIntroducida = True Then
            If cmbNiveles.SelectedIndex < 0 Then
                MsgBox("Debe seleccionar un nivel de empleado para la plaza", vbExclamation, "NIVEL")
                ValidarInformacionIntroducida = False
            End If
        End If

        If IsNumeric(tbSueldo.Text) Then
            Dim Sueldo As Decimal = CDec(tbSueldo.Text)
        End If

        If ValidarInformacionIntroducida = True Then
            If cmbHorarios.SelectedIndex < 0 Then
                MsgBox("Debe seleccionar un horario de empleado para la plaza", vbExclamation, "HORARIO")
                ValidarInformacionIntroducida = False
            End If
        End If

    End Function

    ''' <summary>
    ''' Carries out the current mode. Mode 0 loads position pPlaza into the form and locks the
    ''' inputs; modes 2 and 3 validate, then create or update, closing the control on a 0 result;
    ''' mode 8 just closes; mode 4 asks to delete.
    ''' </summary>
    Private Sub btnAceptarClick()

        Dim DS As New DataSet
        Dim RS As OleDb.OleDbDataReader = Nothing

        If pProcesoDeOperacion = 0 Then

            If pPlaza > 0 Then
                'Vamos a cargar la información.
                RS = oMantPlazas.DatosPlaza(pBaseDeDatos, pServidor, pAlmacen, pPlaza)

                ' The Plaza table is created only when the reader has rows, and activities are
                ' queried only when the position exists; the Contains check below gives the same
                ' message for a missing table and an empty one.
                If RS.HasRows = True Then
                    DS.Tables.Add("Plaza")
                    DS.Tables("Plaza").Load(RS)

                    If DS.Tables("Plaza").Rows.Count > 0 Then
                        RS = oMantPlazas.DatosActividadesPlaza(pBaseDeDatos, pServidor, pAlmacen, pPlaza)
                        If RS.HasRows = True Then
                            DS.Tables.Add("Actividades")
                            DS.Tables("Actividades").Load(RS)
                        End If
                    End If

                End If

                If DS.Tables.Contains("Plaza") Then
                    If DS.Tables("Plaza").Rows.Count > 0 Then
                        MoverDatosRsAFormulario(DS)
                        ' Inputs are locked after a load; InicializarControl enables them again
                        ' afterwards for mode 3.
                        ControlesEnOperacion()
                    Else
                        MsgBox("El registro no existe.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "REGISTRO NO ENCONTRADO")
                    End If
                Else
                    MsgBox("El registro no existe.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "REGISTRO NO ENCONTRADO")
                End If



            Else
                MsgBox("Debe digitar un código de empleado", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "CÓDIGO DE EMPLEADO")
            End If

        ElseIf pProcesoDeOperacion = 2 Then

            If ValidarInformacionIntroducida() = True Then
                If GrabarRegistro() = 0 Then
                    RaiseEvent CerrarElControl()
                End If
            End If

        ElseIf pProcesoDeOperacion = 3 Then

            If ValidarInformacionIntroducida() = True Then
                If RegrabarRegistro() = 0 Then
                    RaiseEvent CerrarElControl()
                End If
            End If

        ElseIf pProcesoDeOperacion = 8 Then
            RaiseEvent CerrarElControl()
        ElseIf pProcesoDeOperacion = 4 Then
            'Borrar
            btnBorrarClick()
        End If

    End Sub

    ''' <summary>
    ''' Asks for one activity text in a modal frmActividad and appends it as a grid row. The text
    ''' box is cleared first, so cancelling or leaving it blank adds nothing. The row gets the
    ''' warehouse, the current tbPlaza text (empty when creating), activity id 0 and the trimmed
    ''' text; it reaches the database only when Aceptar saves the position.
    ''' </summary>
    Private Sub btnAgregarActividadesClick()

        Dim frmA As New frmActividad

        frmA.tbActividad.Text = ""
        frmA.ShowDialog(Me)

        If frmA.tbActividad.Text.Trim.Length > 0 Then
            Dim Actividad As String = frmA.tbActividad.Text.Trim
            Dim a(5) As String
            dgvActividades.Rows.Add(a)

            dgvActividades.Item(0, dgvActividades.Rows.Count - 1).Value = pAlmacen

            dgvActividades.Item(1, dgvActividades.Rows.Count - 1).Value = tbPlaza.Text

            dgvActividades.Item(2, dgvActividades.Rows.Count - 1).Value = 0

            dgvActividades.Item(3, dgvActividades.Rows.Count - 1).Value = Actividad

        End If

    End Sub

    ''' <summary>
    ''' Deletes the position shown in tbPlaza after a Yes/No prompt whose default is No. A NOK
    ''' answer means the store refused because of related records, and the control stays open; any
    ''' other answer raises CerrarElControl. If the store returns no rows, nothing further happens.
    ''' </summary>
    Private Sub btnBorrarClick()

        Dim Plaza As Integer = 0
        Dim RS As OleDb.OleDbDataReader = Nothing

        If IsNumeric(tbPlaza.Text) Then
            Plaza = CInt(tbPlaza.Text)
        End If

        Dim r As String = ""
        r = MsgBox( _
            "El registro será eliminado de la base de datos" & vbCrLf & vbCrLf &
            "Esto podría llevarse algo de tiempo" & vbCrLf &
            "desea continuar con la operación...?", vbQuestion + vbYesNo + vbDefaultButton2, "BORRAR REGISTRO")

        If r = vbYes Then
            ' Goes through the property setter; the mode is already 4 when this runs from
            ' btnAceptarClick.
            ProcesoDeOperacion = 4
            RS = oMantPlazas.BorrarPLaza(pBaseDeDatos, pServidor, pAlmacen, Plaza)
            If RS.HasRows = True Then
                RS.Read()
                If RS("Resultado") = "NOK" Then
                    MsgBox("El registro ya tiene relacion con otras tablas." & vbCrLf &
                           "No se permite borrar el registro para no afectar el historial de movimientos.",
                           vbCritical + vbOKOnly, "BORRAR REGISTRO")
                    Exit Sub
                End If

                RaiseEvent CerrarElControl()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Opens the selected schedule read-only in a modal frmHorario. Its embedded control is set up
    ''' the way this one is, properties first and then InicializarControl, with mode 8 for viewing.
    ''' Without a selection Horario stays 0 and only a message is shown.
    ''' </summary>
    Private Sub btnHorarioClick()

        Dim Horario As Integer = 0
        If cmbHorarios.SelectedIndex >= 0 Then
            Horario = cmbHorarios.SelectedValue
        End If

        If Horario > 0 Then

            Dim oHorarios As New frmHorario
            Dim ucHorario = oHorarios.UcHorario1

            ucHorario.Servidor = pServidor
            ucHorario.BaseDeDatos = pBaseDeDatos
            ucHorario.Usuario = pUsuario
            ucHorario.Registro = Horario
            ucHorario.ProcesoDeOperacion = 8

            oHorarios.UcHorario1.InicializarControl()

            oHorarios.WindowState = FormWindowState.Normal
            oHorarios.Tag = Me.Tag
            oHorarios.ShowDialog(Me)

        Else
            MsgBox("Debe seleccionar un horario para poder consultarlo.", vbCritical + vbOKOnly, "HORARIO")
        End If

    End Sub

    ''' <summary>
    ''' Enables every input for creating or editing; tbPlaza and tbCodigo are not touched and keep
    ''' their read-only setting.
    ''' </summary>
    Private Sub ControlesAgregaModifica()
        tbDescripcion.Enabled = True
        cmbGrupos.Enabled = True
        cmbTiposEmpleado.Enabled = True
        cmbNiveles.Enabled = True
        tbPorcComision.Enabled = True
        tbSueldo.Enabled = True
        dtpCreacionPlaza.Enabled = True
        cmbHorarios.Enabled = True
        btnAgregar.Enabled = True
        dgvActividades.Enabled = True
        btnAceptar.Enabled = True

    End Sub

    ''' <summary>
    ''' Read-only state for modes 8 and 4: inputs stay locked while Aceptar remains usable to close
    ''' or to confirm the delete.
    ''' </summary>
    Private Sub ControlesBorrar()

        ControlesEnOperacion()
        btnAceptar.Enabled = True

    End Sub

    ''' <summary>
    ''' Locks all inputs after a record has been loaded, leaving only Aceptar enabled.
    ''' </summary>
    Private Sub ControlesEnOperacion()

        tbDescripcion.Enabled = False
        cmbGrupos.Enabled = False
        cmbTiposEmpleado.Enabled = False
        cmbNiveles.Enabled = False
        tbPorcComision.Enabled = False
        tbSueldo.Enabled = False
        dtpCreacionPlaza.Enabled = False
        cmbHorarios.Enabled = False
        btnAgregar.Enabled = False
        dgvActividades.Enabled = False
        btnAceptar.Enabled = True

    End Sub

    ''' <summary>
    ''' Same enabled state as ControlesAgregaModifica; as the starting state in InicializarControl
    ''' it leaves mode 0 fully editable until a record is loaded.
    ''' </summary>
    Private Sub ControlesInicioOperacion()

        tbDescripcion.Enabled = True
        cmbGrupos.Enabled = True
        cmbTiposEmpleado.Enabled = True
        cmbNiveles.Enabled = True
        tbPorcComision.Enabled = True
        tbSueldo.Enabled = True
        dtpCreacionPlaza.Enabled = True
        cmbHorarios.Enabled = True
        btnAgregar.Enabled = True
        dgvActividades.Enabled = True
        btnAceptar.Enabled = True

    End Sub

    ''' <summary>
    ''' Entry point the host calls after setting the properties. It fills the combos with Cargando
    ''' raised, then applies the mode. For modes 3, 8 and 4 it copies pPlaza into tbPlaza, switches
    ''' to mode 0 so btnAceptarClick loads the record, sets the control state and restores the mode.
    ''' With mode 3 and Plaza 15, record 15 is loaded, editing is enabled, and the next Aceptar runs
    ''' RegrabarRegistro.
    ''' </summary>
    Public Sub InicializarControl()

        Cargando = True

        tbAlmacen.Text = pAlmacenNombre.trim
        LlenarComboGrupos()
        LlenarComboTipoEmpleado()
        LlenarComboNiveles()
        LlenarComboHorarios()
        ControlesInicioOperacion()

        ' Cleared before the mode handling, so selection changes made while a record is loaded,
        ' such as setting cmbHorarios.SelectedValue, already reach
        ' cmbHorarios_SelectedValueChanged.
        Cargando = False

        If pProcesoDeOperacion = 0 Then
            Exit Sub
        ElseIf pProcesoDeOperacion = 2 Then
            ControlesAgregaModifica()
            tbDescripcion.Select()
            tbDescripcion.Focus()
        ElseIf pProcesoDeOperacion = 3 Then
            tbPlaza.Text = pPlaza
            pProcesoDeOperacion = 0
            btnAceptarClick()
            ControlesAgregaModifica()
            pProcesoDeOperacion = 3
        ElseIf pProcesoDeOperacion = 8 Then
            'Consultar
            tbPlaza.Text = pPlaza
            pProcesoDeOperacion = 0
            btnAceptarClick()
            ControlesBorrar()
            pProcesoDeOperacion = 8
        ElseIf pProcesoDeOperacion = 4 Then
            'Borrar
            tbPlaza.Text = pPlaza
            pProcesoDeOperacion = 0
            btnAceptarClick()
            ControlesBorrar()
            pProcesoDeOperacion = 4
        End If

    End Sub

    ''' <summary>
    ''' Binds the groups table to cmbGrupos, showing Descripcion and returning Grupo as
    ''' SelectedValue. With no rows the combo is left as it was, so without an earlier binding it
    ''' stays empty and validation rejects it. Binding a non-empty table selects its first row, so a
    ''' group is preselected.
    ''' </summary>
    Private Sub LlenarComboGrupos()

        Dim oMantGrupos As New clsALVIVIO.clsMantGrupos
        Dim RS As OleDb.OleDbDataReader = Nothing
        Dim DS As New DataSet

        RS = oMantGrupos.GruposPorDescripcion(pBaseDeDatos, pServidor)

        If RS.HasRows = True Then
            DS.Tables.Add("Grupos")
            DS.Tables("Grupos").Load(RS)

            If DS.Tables.Contains("Grupos") Then
                If DS.Tables("Grupos").Rows.Count > 0 Then
                    cmbGrupos.DataSource = DS.Tables("Grupos")
                    cmbGrupos.DisplayMember = "Descripcion"
                    cmbGrupos.ValueMember = "Grupo"
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Same pattern for employee types, with TipoEmpleado as the value.
    ''' </summary>
    Private Sub LlenarComboTipoEmpleado()

        Dim oMantTiposDeEmpleado As New clsALVIVIO.clsMantTiposDeEmpleado
        Dim RS As OleDb.OleDbDataReader = Nothing
        Dim DS As New DataSet

        RS = oMantTiposDeEmpleado.TiposDeEmpleadoPorDescripcion(pBaseDeDatos, pServidor)

        If RS.HasRows = True Then
            DS.Tables.Add("TDE")
            DS.Tables("TDE").Load(RS)

            If DS.Tables.Contains("TDE") Then
                If DS.Tables("TDE").Rows.Count > 0 Then
                    cmbTiposEmpleado.DataSource = DS.Tables("TDE")
                    cmbTiposEmpleado.DisplayMember = "Descripcion"
                    cmbTiposEmpleado.ValueMember = "TipoEmpleado"
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Same pattern for levels, with Nivel as the value.
    ''' </summary>
    Private Sub LlenarComboNiveles()

        Dim oMantNiveles As New clsGARLERA7N.clsMantNiveles
        Dim RS As OleDb.OleDbDataReader = Nothing
        Dim DS As New DataSet

        RS = oMantNiveles.NivelesPorDescripcion(pBaseDeDatos, pServidor)

        If RS.HasRows = True Then
            DS.Tables.Add("NIV")
            DS.Tables("NIV").Load(RS)

            If DS.Tables.Contains("NIV") Then
                If DS.Tables("NIV").Rows.Count > 0 Then
                    cmbNiveles.DataSource = DS.Tables("NIV")
                    cmbNiveles.DisplayMember = "Descripcion"
                    cmbNiveles.ValueMember = "Nivel"
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Same pattern for schedules, with IdHorarioE as the value; btnHorarioClick treats an id that
    ''' is not above 0 as no selection.
    ''' </summary>
    Private Sub LlenarComboHorarios()

        Dim oMantHorarios As New clsALVIVIO.clsMantHorarios
        Dim RS As OleDb.OleDbDataReader = Nothing
        Dim DS As New DataSet

        RS = oMantHorarios.HorariosPorDescripcion(pBaseDeDatos, pServidor)

        If RS.HasRows = True Then
            DS.Tables.Add("HOR")
            DS.Tables("HOR").Load(RS)

            If DS.Tables.Contains("HOR") Then
                If DS.Tables("HOR").Rows.Count > 0 Then
                    cmbHorarios.DataSource = DS.Tables("HOR")
                    cmbHorarios.DisplayMember = "Descripcion"
                    cmbHorarios.ValueMember = "IdHorarioE"
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Copies the first Plaza row into the fields and rebuilds the activity grid from the
    ''' Actividades table. Combos are positioned by SelectedValue, so the stored group, type, level
    ''' and schedule ids must match the value columns bound by the Llenar methods. Blank amounts
    ''' show as 0.00; others use the pattern ###,###,###,##0.00, so 1234.5 shows as 1,234.50.
    ''' </summary>
    Private Sub MoverDatosRsAFormulario(DS As DataSet)

        Dim r As DataRow
        r = DS.Tables("Plaza").Rows(0)

        tbPlaza.Text = IIf(Len(r("Plaza").ToString.Trim) = 0, "", r("Plaza").ToString.Trim)
        tbDescripcion.Text = IIf(Len(r("Descripcion").ToString.Trim) = 0, "", r("Descripcion").ToString.Trim)

        cmbGrupos.SelectedValue = r("Grupo")
        cmbTiposEmpleado.SelectedValue = r("TipoEmpleado")
        cmbNiveles.SelectedValue = r("Nivel")

        tbCodigo.Text = IIf(r("Codigo").ToString.Trim.Length = 0, "", r("Codigo").ToString.Trim)
        tbPorcComision.Text = IIf(r("PorcentajeComision").ToString.Trim.Length = 0, "0.00", Format(r("PorcentajeComision"), "###,###,###,##0.00"))
        tbSueldo.Text = IIf(r("Sueldo").ToString.Trim.Length = 0, "0.00", Format(r("Sueldo"), "###,###,###,##0.00"))
        dtpCreacionPlaza.Value = CDate(r("FechaCreacion"))
        cmbHorarios.SelectedValue = r("Horario")

        ' Cleared first so a reload does not add duplicate rows; without an Actividades table the
        ' grid stays empty.
        dgvActividades.Rows.Clear()
        Dim d As DataRow
        If DS.Tables.Contains("Actividades") Then
            If DS.Tables("Actividades").Rows.Count > 0 Then
                Dim a(5) As Object

                For Each d In DS.Tables("Actividades").Rows

                    dgvActividades.Rows.Add(a)

                    ' The activity id goes in cell 2 so RegrabarRegistro can send it back together
                    ' with the trimmed text in cell 3.
                    dgvActividades.Item(0, dgvActividades.Rows.Count - 1).Value = d("Almacen")
                    dgvActividades.Item(1, dgvActividades.Rows.Count - 1).Value = d("Plaza")
                    dgvActividades.Item(2, dgvActividades.Rows.Count - 1).Value = d("Actividad")
                    dgvActividades.Item(3, dgvActividades.Rows.Count - 1).Value = d("Descripcion").ToString.Trim

                Next

            End If
        End If

    End Sub

End Class

Imports System.Data.OleDb
''' <summary>
''' User Control para capturar la estructura de la nomenclatura para generar
''' los códigos, dependiendo el SubDepartamento
''' </summary>
Partial Public Class ucCapturarEstructura
    Inherits System.Windows.Forms.UserControl

#Region "PROPIEDADES PRIVADAS DEL USUARIO CONTROL"
#End Region

#Region "VALIDACIÓN DE NIVELES INVOCADOS POR EL NÚMERO DE NIVELES A UTILIZAR"
    ''' <summary>
    ''' Valida que se cumpla con los requisitos para generar los codigos de barras
    ''' </summary>
    ''' <param name="UltimoNivel">
    ''' Nivel en el que se solicito</param>
    ''' <returns>Boleano, Si la validación culminó correctamente retornará TRUE, 
    ''' en caso de existir algún error devolverá FALSE.</returns>
    Private Function ValidarNivel3(ByRef UltimoNivel As Boolean) As Boolean
        'Declaración de Variables
        Dim RegPasaValidacion As Boolean = True

        ' The four checks run in a fixed order, and each later one runs only while
        ' RegPasaValidacion is still True. The user therefore sees at most one message per call,
        ' for the first missing item: type, then count, then description, then table.
        If rbtnAlfabeticoN3.Checked = False And _
           rbtnAlfanumericoN3.Checked = False And _
           rbtnNumericoN3.Checked = False Then
            MsgBox("Debe seleccionar el tipo de caracteres a utilizar en este nivel.", _
                   MsgBoxStyle.Exclamation, "TIPO DE CARACTERES")
            RegPasaValidacion = False

        End If

        If RegPasaValidacion Then
            ' A count of 0 is exactly what LimpiarContenidoTab2 leaves behind, so a level reset by
            ' ProtegerTabsRestantes fails here until a count is entered again.
            If nudCdeCN3.Value = 0 Then
                MsgBox("Debe especificar la cantidad de caracteres a utilizar " & _
                       "en este nivel.", _
                       MsgBoxStyle.Exclamation, _
                       "CANTIDAD DE CARACTERES")
                RegPasaValidacion = False
            End If
        End If

        If RegPasaValidacion Then
            ' Trim before Len makes a description of only spaces count as empty: "   " trims to
            ' length 0 and is rejected.
            If Len(Trim(tbDescripcionN3.Text)) = 0 Then
                MsgBox("Debe mencionar que tipo de informacion maneja este nivel.", _
                       MsgBoxStyle.Exclamation, _
                       "TIPO DE INFORMACION")
                RegPasaValidacion = False
            End If
        End If

        If RegPasaValidacion Then
            ' -1 is the no-selection index that LimpiarContenidoTab2 sets, so a reset level also
            ' stops here if its earlier checks pass.
            If cmbTablaAUtilizarN3.SelectedIndex < 0 Then
                MsgBox("Debe seleccionar la tabla de información que utilizará este nivel.", _
                       MsgBoxStyle.Exclamation, _
                       "TABLA DE INFORMACION")
                RegPasaValidacion = False
            End If
        End If

        ' True only when type, count, description and table all passed.
        Return RegPasaValidacion

    End Function
    ''' <summary>
    ''' Valida que se cumpla con los requisitos para generar los codigos de barras
    ''' </summary>
    ''' <param name="UltimoNivel">
    ''' Nivel en el que se solicito</param>
    ''' <returns>Boleano, Si la validación culminó correctamente retornará TRUE, 
    ''' en caso de existir algún error devolverá FALSE.</returns>
    Private Function ValidarNivel4(ByRef UltimoNivel As Boolean) As Boolean
        'Declaración de Variables
        Dim RegPasaValidacion As Boolean = True

        ' Same order of checks as ValidarNivel3, applied to the level 4 controls, which
        ' LimpiarContenidoTab3 resets.
        If rbtnAlfabeticoN4.Checked = False And _
           rbtnAlfanumericoN4.Checked = False And _
           rbtnNumericoN4.Checked = False Then
            MsgBox("Debe seleccionar el tipo de caracteres a utilizar en este nivel.", _
                   MsgBoxStyle.Exclamation, _
                   "TIPO DE CARACTERES")
            RegPasaValidacion = False
        End If

        If RegPasaValidacion Then
            ' After LimpiarContenidoTab3 the value is 0, so a reset level 4 is rejected here.
            If nudCdeCN4.Value = 0 Then
                MsgBox("Debe especificar la cantidad de caracteres a utilizar " & _
                       "en este nivel.", MsgBoxStyle.Exclamation, _
                       "CANTIDAD DE CARACTERES")
                RegPasaValidacion = False
            End If
        End If

        If RegPasaValidacion Then
            If Len(Trim(tbDescripcionN4.Text)) = 0 Then
                MsgBox("Debe mencionar que tipo de informacion maneja este nivel.", _
                       MsgBoxStyle.Exclamation, _
                       "TIPO DE INFORMACION")
                RegPasaValidacion = False
            End If
        End If

        If RegPasaValidacion Then
            ' Rejected when LimpiarContenidoTab3 left the index at -1 or no table was ever picked.
            If cmbTablaAUtilizarN4.SelectedIndex < 0 Then
                MsgBox("Debe seleccionar la tabla de información que utilizará este nivel.", _
                       MsgBoxStyle.Exclamation, _
                       "TABLA DE INFORMACION")
                RegPasaValidacion = False
            End If
        End If

        Return RegPasaValidacion

    End Function
    ''' <summary>
    ''' Valida que se cumpla con los requisitos para generar los codigos de barras
    ''' </summary>
    ''' <param name="UltimoNivel">
    ''' Nivel en el que se solicito</param>
    ''' <returns>Boleano, Si la validación culminó correctamente retornará TRUE, 
    ''' en caso de existir algún error devolverá FALSE.</returns>
    Private Function ValidarNivel5(ByRef UltimoNivel As Boolean) As Boolean
        'Declaración de Variables
        Dim RegPasaValidacion As Boolean = True

        ' Same checks for the level 5 controls, which LimpiarContenidoTab4 resets.
        If rbtnAlfabeticoN5.Checked = False And _
           rbtnAlfanumericoN5.Checked = False And _
           rbtnNumericoN5.Checked = False Then
            MsgBox("Debe seleccionar el tipo de caracteres a utilizar en este nivel.", _
                   MsgBoxStyle.Exclamation, _
                   "TIPO DE CARACTERES")
            RegPasaValidacion = False
        End If

        If RegPasaValidacion Then
            If nudCdeCN5.Value = 0 Then
                MsgBox("Debe especificar la cantidad de caracteres a utilizar " & _
                       "en este nivel.", _
                       MsgBoxStyle.Exclamation, _
                       "CANTIDAD DE CARACTERES")
                RegPasaValidacion = False
            End If
        End If

        If RegPasaValidacion Then
            If Len(Trim(tbDescripcionN5.Text)) = 0 Then
                MsgBox("Debe mencionar que tipo de informacion maneja este nivel.", _
                       MsgBoxStyle.Exclamation, _
                       "TIPO DE INFORMACION")
                RegPasaValidacion = False
            End If
        End If

        If RegPasaValidacion Then
            ' A reset level 5 has index -1 and is rejected here.
            If cmbTablaAUtilizarN5.SelectedIndex < 0 Then
                MsgBox("Debe seleccionar la tabla de información que utilizará este nivel.", _
                       MsgBoxStyle.Exclamation, _
                       "TABLA DE INFORMACION")
                RegPasaValidacion = False
            End If
        End If

        Return RegPasaValidacion

    End Function
    ''' <summary>
    ''' Valida que se cumpla con los requisitos para generar los codigos de barras
    ''' </summary>
    ''' <param name="UltimoNivel">
    ''' Nivel en el que se solicito</param>
    ''' <returns>Boleano, Si la validación culminó correctamente retornará TRUE, 
    ''' en caso de existir algún error devolverá FALSE.</returns>
    Private Function ValidarNivel6(ByRef UltimoNivel As Boolean) As Boolean
        'Declaración de Variables
        Dim RegPasaValidacion As Boolean = True

        ' Same checks for the level 6 controls, which LimpiarContenidoTab5 resets.
        If rbtnAlfabeticoN6.Checked = False And _
           rbtnAlfanumericoN6.Checked = False And _
           rbtnNumericoN6.Checked = False Then
            MsgBox("Debe seleccionar el tipo de caracteres a utilizar en este nivel.", _
                   MsgBoxStyle.Exclamation, _
                   "TIPO DE CARACTERES")
            RegPasaValidacion = False
        End If

        If RegPasaValidacion Then
            If nudCdeCN6.Value = 0 Then
                MsgBox("Debe especificar la cantidad de caracteres a utilizar " & _
                       "en este nivel.", MsgBoxStyle.Exclamation, "CANTIDAD DE CARACTERES")
                RegPasaValidacion = False
            End If
        End If

        If RegPasaValidacion Then
            If Len(Trim(tbDescripcionN6.Text)) = 0 Then
                MsgBox("Debe mencionar que tipo de informacion maneja este nivel.", _
                       MsgBoxStyle.Exclamation, _
                       "TIPO DE INFORMACION")
                RegPasaValidacion = False
            End If
        End If

        If RegPasaValidacion Then
            ' A reset level 6 has index -1 and is rejected here.
            If cmbTablaAUtilizarN6.SelectedIndex < 0 Then
                MsgBox("Debe seleccionar la tabla de información que utilizará este nivel.", _
                       MsgBoxStyle.Exclamation, _
                       "TABLA DE INFORMACION")
                RegPasaValidacion = False
            End If
        End If

        Return RegPasaValidacion

    End Function

#End Region

#Region "BANDERAS DE OPERACIÓN SOBRE LA DB O LA PANTALLA"
    ''' <summary>
    ''' Realiza alguna operacion en el form dependiendo de la bandera de 
    ''' Operación que se este utilizando 
    ''' </summary>
    Private Sub btnAceptarClick()
        'Declaración de Variables
        Dim rsDatos As OleDbDataReader = Nothing
        Dim dataData As DataSet = Nothing
        Dim Resultado As Integer = 0

        ' Mode 0 is the load path, and InicializarControl also enters it on purpose for modes 3
        ' and 4.
        If pProcesoDeOperacion = 0 Then

            If pRegistro > 0 Then
                rsDatos = oMantHCGDC.DatosEstructuraDeCodigo(pBaseDeDatos, pServidor, pRegistro)
                ' HasRows tells only whether the result has rows; MoverDatosRsAFormulario reads
                ' the first one.
                If rsDatos.HasRows Then
                    MoverDatosRsAFormulario(rsDatos)
                    ' After loading, every input is locked and the accept button hidden. In modes
                    ' 3 and 4, InicializarControl changes that state again right after this
                    ' returns.
                    ControlesEnOperacion()
                Else
                    ' When no row is found, the controls keep whatever they held before.
                    MsgBox("El registro no existe.", MsgBoxStyle.Exclamation, _
                           "REGISTRO NO ENCONTRADO")
                End If
            Else
                MsgBox("Debe digitar un código de cliente", MsgBoxStyle.Exclamation, _
                       "CÓDIGO DE CLIENTE")
            End If

        ElseIf pProcesoDeOperacion = 2 Then

            ' Mode 2 adds a record. ValidarInformacionIntroducida must return True before
            ' GrabarRegistro is called, and only a result of 0 closes the control; any other value
            ' leaves it open so the user can correct and retry.
            If ValidarInformacionIntroducida() Then
                Resultado = GrabarRegistro()
                If Resultado = 0 Then
                    RaiseEvent CerrarElControl()
                End If
            End If

        ElseIf pProcesoDeOperacion = 3 Then

            ' Mode 3 follows the same validate, save and close path as mode 2. The difference is
            ' that InicializarControl loaded the record into the controls first.
            If ValidarInformacionIntroducida() Then
                Resultado = GrabarRegistro()
                If Resultado = 0 Then
                    RaiseEvent CerrarElControl()
                End If
            End If

        ElseIf pProcesoDeOperacion = 4 Then
            ' Mode 4 goes straight to BorrarRegistro without any level validation, since in this
            ' mode the fields are locked and show the loaded record.
            BorrarRegistro()
        End If

    End Sub
    ''' <summary>
    ''' Pone los controles en modo de inserccion o modificación de datos
    ''' </summary>
    Private Sub ControlesAgregaModifica()
        ' Unlocks every level for editing. The table combo boxes and example labels are not
        ' touched here, so they keep their current Enabled state.
        tbUso.Enabled = True
        rbtnAlfabeticoN1.Enabled = True
        rbtnAlfanumericoN1.Enabled = True
        rbtnNumericoN1.Enabled = True
        nudCdeCN1.Enabled = True
        tbDescripcionN1.Enabled = True

        chbUltimoNivelN2.Enabled = True
        rbtnAlfabeticoN2.Enabled = True
        rbtnAlfanumericoN2.Enabled = True
        rbtnNumericoN2.Enabled = True
        nudCdeCN2.Enabled = True
        tbDescripcionN2.Enabled = True

        chbUltimoNivelN3.Enabled = True
        rbtnAlfabeticoN3.Enabled = True
        rbtnAlfanumericoN3.Enabled = True
        rbtnNumericoN3.Enabled = True
        nudCdeCN3.Enabled = True
        tbDescripcionN3.Enabled = True

        chbUltimoNivelN4.Enabled = True
        rbtnAlfabeticoN4.Enabled = True
        rbtnAlfanumericoN4.Enabled = True
        rbtnNumericoN4.Enabled = True
        nudCdeCN4.Enabled = True
        tbDescripcionN4.Enabled = True

        chbUltimoNivelN5.Enabled = True
        rbtnAlfabeticoN5.Enabled = True
        rbtnAlfanumericoN5.Enabled = True
        rbtnNumericoN5.Enabled = True
        nudCdeCN5.Enabled = True
        tbDescripcionN5.Enabled = True

        chbUltimoNivelN6.Enabled = True
        rbtnAlfabeticoN6.Enabled = True
        rbtnAlfanumericoN6.Enabled = True
        rbtnNumericoN6.Enabled = True
        nudCdeCN6.Enabled = True
        tbDescripcionN6.Enabled = True
        ' The button is both enabled and made visible, undoing the hiding done by
        ' ControlesEnOperacion.
        btnAceptar.Enabled = True
        btnAceptar.Visible = True

    End Sub
    ''' <summary>
    ''' Pone los controles en modo de borrar datos
    ''' </summary>
    Private Sub ControlesBorrar()
        ' Locks all fields first through ControlesEnOperacion, then brings back only the accept
        ' button, so in delete mode the user can confirm but not edit. Reversing the two steps
        ' would hide the button again.
        ControlesEnOperacion()
        btnAceptar.Enabled = True
        btnAceptar.Visible = True
    End Sub
    ''' <summary>
    ''' Pone los controles en modo de espera de operación
    ''' </summary>
    Private Sub ControlesEnOperacion()
        ' Exact mirror of ControlesAgregaModifica, used after a load to show the structure
        ' read-only.
        tbUso.Enabled = False
        rbtnAlfabeticoN1.Enabled = False
        rbtnAlfanumericoN1.Enabled = False
        rbtnNumericoN1.Enabled = False
        nudCdeCN1.Enabled = False
        tbDescripcionN1.Enabled = False

        chbUltimoNivelN2.Enabled = False
        rbtnAlfabeticoN2.Enabled = False
        rbtnAlfanumericoN2.Enabled = False
        rbtnNumericoN2.Enabled = False
        nudCdeCN2.Enabled = False
        tbDescripcionN2.Enabled = False

        chbUltimoNivelN3.Enabled = False
        rbtnAlfabeticoN3.Enabled = False
        rbtnAlfanumericoN3.Enabled = False
        rbtnNumericoN3.Enabled = False
        nudCdeCN3.Enabled = False
        tbDescripcionN3.Enabled = False

        chbUltimoNivelN4.Enabled = False
        rbtnAlfabeticoN4.Enabled = False
        rbtnAlfanumericoN4.Enabled = False
        rbtnNumericoN4.Enabled = False
        nudCdeCN4.Enabled = False
        tbDescripcionN4.Enabled = False

        chbUltimoNivelN5.Enabled = False
        rbtnAlfabeticoN5.Enabled = False
        rbtnAlfanumericoN5.Enabled = False
        rbtnNumericoN5.Enabled = False
        nudCdeCN5.Enabled = False
        tbDescripcionN5.Enabled = False

        chbUltimoNivelN6.Enabled = False
        rbtnAlfabeticoN6.Enabled = False
        rbtnAlfanumericoN6.Enabled = False
        rbtnNumericoN6.Enabled = False
        nudCdeCN6.Enabled = False
        tbDescripcionN6.Enabled = False

        ' The button is hidden as well as disabled, so in mode 0 nothing can be triggered from it
        ' until another routine shows it.
        btnAceptar.Enabled = False
        btnAceptar.Visible = False
    End Sub
    ''' <summary>
    ''' Inicializa los controles y la conexion que se necesita abrir
    ''' para el manejo de consultas de la base de datos
    ''' </summary>
    Public Sub InicializarControl()
        Cargando = True

        ' Mode 0 prepares nothing here; loading in that mode happens only when btnAceptarClick is
        ' called.
        If pProcesoDeOperacion = 0 Then

        ElseIf pProcesoDeOperacion = 2 Then

            ' Adding starts with the controls enabled and an empty, focused Uso box. Level fields
            ' keep whatever values they already hold.
            ControlesAgregaModifica()
            tbUso.Text = ""
            tbUso.Select()
            tbUso.Focus()


        ElseIf pProcesoDeOperacion = 3 Then

            ' The mode is switched to 0 so that btnAceptarClick takes its load branch instead of
            ' saving. ControlesAgregaModifica must come after the load, because the load locks the
            ' controls, and the mode is restored last so the next accept saves. For example, with
            ' mode 3 and pRegistro = 7, record 7 is read, shown and unlocked, and the mode is 3
            ' again.
            pProcesoDeOperacion = 0
            btnAceptarClick()
            ControlesAgregaModifica()
            pProcesoDeOperacion = 3

        ElseIf pProcesoDeOperacion = 4 Then

            ' Same sequence for deletion: the record loads under mode 0, then ControlesBorrar
            ' leaves the fields locked with the button visible. Restoring 4 makes the next accept
            ' call BorrarRegistro.
            pProcesoDeOperacion = 0
            btnAceptarClick()
            ControlesBorrar()
            pProcesoDeOperacion = 4

        End If

    End Sub

#End Region

#Region "PROCESO DE DESHABILITAR TABS RESTANTES"
    ''' <summary>
    ''' Enables or disables every tab page after index tb, then resets the level controls on those
    ''' pages. The reset happens whether Habilitar is True or False.
    ''' </summary>
    Private Sub ProtegerTabsRestantes(ByVal tb As Integer, ByVal Habilitar As Boolean)
        'Declaracion de Variables
        Dim NumTab As Integer

        ' The loop runs from tb to Count - 1 but addresses NumTab + 1, so its last pass indexes
        ' one past the final page.
        For NumTab = tb To tcConfiguracion.TabPages.Count - 1
            ' That out-of-range index throws and is absorbed by the empty Catch. For example, with
            ' 6 pages and tb = 2, pages 3, 4 and 5 change and the pass for index 6 is swallowed.
            Try
                tcConfiguracion.TabPages(NumTab + 1).Enabled = Habilitar
            Catch ex As Exception

            End Try
        Next

        ' LimpiarContenidoTabK resets the level K+1 controls, so each case clears every level from
        ' tb + 2 up to 6. For example, tb = 1 clears levels 3 to 6, tb = 4 clears only level 6,
        ' and cases 0 and 5 clear nothing.
        Select Case tb

            Case 0

            Case 1

                LimpiarContenidoTab2()
                LimpiarContenidoTab3()
                LimpiarContenidoTab4()
                LimpiarContenidoTab5()

            Case 2

                LimpiarContenidoTab3()
                LimpiarContenidoTab4()
                LimpiarContenidoTab5()

            Case 3

                LimpiarContenidoTab4()
                LimpiarContenidoTab5()

            Case 4
                LimpiarContenidoTab5()

            Case 5

        End Select

    End Sub
    ''' <summary>
    ''' Limpia el contenido del segundo tab
    ''' </summary>
    Private Sub LimpiarContenidoTab2()
        ' Resets level 3: last-level flag off, no character type, count 0, no table and a blank
        ' example. The description text box is left as it is.
        chbUltimoNivelN3.Checked = False
        rbtnAlfabeticoN3.Checked = False
        rbtnAlfanumericoN3.Checked = False
        rbtnNumericoN3.Checked = False
        ' Assigning 0 requires the NumericUpDown Minimum to be 0 or less, otherwise the control
        ' throws ArgumentOutOfRangeException.
        nudCdeCN3.Value = 0
        cmbTablaAUtilizarN3.SelectedIndex = -1
        lblEjemploRealN3.Text = ""
    End Sub
    ''' <summary>
    ''' Borra el contenido del tercer tab
    ''' </summary>
    Private Sub LimpiarContenidoTab3()
        ' Resets level 4 in the same way, again leaving its description untouched.
        chbUltimoNivelN4.Checked = False
        rbtnAlfabeticoN4.Checked = False
        rbtnAlfanumericoN4.Checked = False
        rbtnNumericoN4.Checked = False
        nudCdeCN4.Value = 0
        cmbTablaAUtilizarN4.SelectedIndex = -1
        lblEjemploRealN4.Text = ""
    End Sub
    ''' <summary>
    ''' Borra el contenido del cuarto tab
    ''' </summary>
    Private Sub LimpiarContenidoTab4()
        ' Resets level 5 in the same way.
        chbUltimoNivelN5.Checked = False
        rbtnAlfabeticoN5.Checked = False
        rbtnAlfanumericoN5.Checked = False
        rbtnNumericoN5.Checked = False
        nudCdeCN5.Value = 0
        cmbTablaAUtilizarN5.SelectedIndex = -1
        lblEjemploRealN5.Text = ""
    End Sub
    ''' <summary>
    ''' Borra el contenido del quinto tab
    ''' </summary>
    Private Sub LimpiarContenidoTab5()
        ' Resets level 6, the last level, in the same way.
        chbUltimoNivelN6.Checked = False
        rbtnAlfabeticoN6.Checked = False
        rbtnAlfanumericoN6.Checked = False
        rbtnNumericoN6.Checked = False
        nudCdeCN6.Value = 0
        cmbTablaAUtilizarN6.SelectedIndex = -1
        lblEjemploRealN6.Text = ""
    End Sub

#End Region

#Region "MOVIENDO DATOS DE LAS TABLAS A LOS CONTROLES DEL FORMULARIO"
    ''' <summary>
    ''' Mueve los datos del recordset a los controles para editar la información
    ''' sobre la que se requiere hacer modificaciones
    ''' </summary>
    ''' <param name="rsData">
    ''' Recordset que contiene la información que será mostrada 
    ''' en los controles para su posterior edición
    ''' </param>
    Private Sub MoverDatosRsAFormulario(ByVal rsData As OleDbDataReader)
        rsData.Read()

        ' Uso is copied only when it is not null; otherwise tbUso keeps its previous text.
        If IsDBNull(rsData.Item("Uso")) = False Then
            tbUso.Text = (rsData.Item("Uso")).ToString.Trim
        End If

        ' The character-type column marks whether a level exists. When it is DBNull the whole
        ' level is skipped and its controls keep their current values.
        If IsDBNull(rsData.Item("TipoDeCaracteresN1")) = False Then
            ' Only "A", "X" (alphanumeric, as GrabarRegistro stores it) and "N" select a radio
            ' button; any other stored value leaves all three as they were.
            Select Case rsData.Item("TipoDeCaracteresN1")
                Case "A"
                    rbtnAlfabeticoN1.Checked = True
                Case "X"
                    rbtnAlfanumericoN1.Checked = True
                Case "N"
                    rbtnNumericoN1.Checked = True
            End Select
            ' CantidadDeCaracteresN1 is not checked for DBNull. It must hold a number within the
            ' NumericUpDown Minimum to Maximum range, or the assignment throws.
            nudCdeCN1.Value = rsData.Item("CantidadDeCaracteresN1")
            ' DBNull.ToString returns an empty string, so a null description becomes "".
            tbDescripcionN1.Text = (rsData.Item("DescripcionN1")).ToString.Trim
        End If

        If IsDBNull(rsData.Item("TipoDeCaracteresN2")) = False Then
            ' UltimoNivelN2 is converted to Boolean without a null check, so it must be filled
            ' whenever TipoDeCaracteresN2 is.
            chbUltimoNivelN2.Checked = rsData.Item("UltimoNivelN2")
            Select Case rsData.Item("TipoDeCaracteresN2")
                Case "A"
                    rbtnAlfabeticoN2.Checked = True
                Case "X"
                    rbtnAlfanumericoN2.Checked = True
                Case "N"
                    rbtnNumericoN2.Checked = True
            End Select
            nudCdeCN2.Value = rsData.Item("CantidadDeCaracteresN2")
            tbDescripcionN2.Text = (rsData.Item("DescripcionN2")).ToString.Trim
        End If

        ' Level 3 follows the same pattern; its table combo box and example label are not set from
        ' the reader.
        If IsDBNull(rsData.Item("TipoDeCaracteresN3")) = False Then
            chbUltimoNivelN3.Checked = rsData.Item("UltimoNivelN3")
            Select Case rsData.Item("TipoDeCaracteresN3")
                Case "A"
                    rbtnAlfabeticoN3.Checked = True
                Case "X"
                    rbtnAlfanumericoN3.Checked = True
                Case "N"
                    rbtnNumericoN3.Checked = True
            End Select
            nudCdeCN3.Value = rsData.Item("CantidadDeCaracteresN3")
            tbDescripcionN3.Text = (rsData.Item("DescripcionN3")).ToString.Trim
        End If

        ' Level 4 follows the same pattern and relies on the same non-null UltimoNivel and count
        ' columns.
        If IsDBNull(rsData.Item("TipoDeCaracteresN4")) = False Then
            chbUltimoNivelN4.Checked = rsData.Item("UltimoNivelN4")
            Select Case rsData.Item("TipoDeCaracteresN4")
                Case "A"
                    rbtnAlfabeticoN4.Checked = True
                Case "X"
                    rbtnAlfanumericoN4.Checked = True
                Case "N"
                    rbtnNumericoN4.Checked = True
            End Select
            nudCdeCN4.Value = rsData.Item("CantidadDeCaracteresN4")
            tbDescripcionN4.Text = (rsData.Item("DescripcionN4")).ToString.Trim
        End If

        ' Level 5 follows the same pattern.
        If IsDBNull(rsData.Item("TipoDeCaracteresN5")) = False Then
            chbUltimoNivelN5.Checked = rsData.Item("UltimoNivelN5")
            Select Case rsData.Item("TipoDeCaracteresN5")
                Case "A"
                    rbtnAlfabeticoN5.Checked = True
                Case "X"
                    rbtnAlfanumericoN5.Checked = True
                Case "N"
                    rbtnNumericoN5.Checked = True
            End Select
            nudCdeCN5.Value = rsData.Item("CantidadDeCaracteresN5")
            tbDescripcionN5.Text = (rsData.Item("DescripcionN5")).ToString.Trim
        End If

        ' Level 6 follows the same pattern; a null type here leaves any level 6 values from
        ' earlier in place.
        If IsDBNull(rsData.Item("TipoDeCaracteresN6")) = False Then
            chbUltimoNivelN6.Checked = rsData.Item("UltimoNivelN6")
            Select Case rsData.Item("TipoDeCaracteresN6")
                Case "A"
                    rbtnAlfabeticoN6.Checked = True
                Case "X"
                    rbtnAlfanumericoN6.Checked = True
                Case "N"
                    rbtnNumericoN6.Checked = True
            End Select
            nudCdeCN6.Value = rsData.Item("CantidadDeCaracteresN6")
            tbDescripcionN6.Text = (rsData.Item("DescripcionN6")).ToString.Trim
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Parameterless signature of the CerrarElControl event, so its handlers receive no sender or
    ''' event data.
    ''' </summary>
    Public Delegate Sub CerrarElControlEventHandler()
    Public Delegate Sub EstructuraSeleccionadaEventHandler()

End Class

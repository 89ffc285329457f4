Partial Public Class ucCapturarEstructura
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Checking level 2 as the last level forces its type to numeric and calls
    ''' ProtegerTabsRestantes with the open tab's index and False. Unchecking passes True instead.
    ''' The caption toggles between "Si" and "No". Levels 3 to 5 below repeat this pattern with
    ''' their own controls.
    ''' </summary>
    Private Sub chbUltimoNivelN2_CheckedChanged(sender As Object, e As EventArgs) Handles chbUltimoNivelN2.CheckedChanged
        If chbUltimoNivelN2.Checked Then
            chbUltimoNivelN2.Text = "Si"
            ' Setting the numeric button raises that level's CheckedChanged handler when its state
            ' changes, which refreshes the sample code for the level.
            rbtnNumericoN2.Checked = True
            ProtegerTabsRestantes(tcConfiguracion.SelectedIndex, False)
        Else
            chbUltimoNivelN2.Text = "No"
            ProtegerTabsRestantes(tcConfiguracion.SelectedIndex, True)
        End If
    End Sub
    Private Sub chbUltimoNivelN3_CheckedChanged(sender As Object, e As EventArgs) Handles chbUltimoNivelN3.CheckedChanged
        If chbUltimoNivelN3.Checked Then
            chbUltimoNivelN3.Text = "Si"
            rbtnNumericoN3.Checked = True
            ProtegerTabsRestantes(tcConfiguracion.SelectedIndex, False)
        Else
            chbUltimoNivelN3.Text = "No"
            ProtegerTabsRestantes(tcConfiguracion.SelectedIndex, True)
        End If
    End Sub
    Private Sub chbUltimoNivelN4_CheckedChanged(sender As Object, e As EventArgs) Handles chbUltimoNivelN4.CheckedChanged
        If chbUltimoNivelN4.Checked Then
            chbUltimoNivelN4.Text = "Si"
            rbtnNumericoN4.Checked = True
            ProtegerTabsRestantes(tcConfiguracion.SelectedIndex, False)
        Else
            chbUltimoNivelN4.Text = "No"
            ProtegerTabsRestantes(tcConfiguracion.SelectedIndex, True)
        End If
    End Sub
    Private Sub chbUltimoNivelN5_CheckedChanged(sender As Object, e As EventArgs) Handles chbUltimoNivelN5.CheckedChanged
        If chbUltimoNivelN5.Checked Then
            chbUltimoNivelN5.Text = "Si"
            rbtnNumericoN5.Checked = True
            ProtegerTabsRestantes(tcConfiguracion.SelectedIndex, False)
        Else
            chbUltimoNivelN5.Text = "No"
            ProtegerTabsRestantes(tcConfiguracion.SelectedIndex, True)
        End If
    End Sub
    ''' <summary>
    ''' Level 6 is the highest of the six levels, so unlike levels 2 to 5 no ProtegerTabsRestantes
    ''' call follows. Only the caption and the numeric type change.
    ''' </summary>
    Private Sub chbUltimoNivelN6_CheckedChanged(sender As Object, e As EventArgs) Handles chbUltimoNivelN6.CheckedChanged
        If chbUltimoNivelN6.Checked Then
            chbUltimoNivelN6.Text = "Si"
            rbtnNumericoN6.Checked = True
        Else
            chbUltimoNivelN6.Text = "No"
        End If
    End Sub
    ''' <summary>
    ''' One handler serves all three type buttons of a level. Switching type raises CheckedChanged
    ''' on both the button being cleared and the one being set, so MuestraEjemplo runs twice per
    ''' switch, and the second call sees the final state. Levels 2 to 6 below follow the same
    ''' pattern.
    ''' </summary>
    Private Sub rbtnAlfabeticoN1_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnAlfanumericoN1.CheckedChanged, rbtnAlfabeticoN1.CheckedChanged, rbtnNumericoN1.CheckedChanged
        MuestraEjemplo(nudCdeCN1, rbtnAlfabeticoN1, rbtnAlfanumericoN1, rbtnNumericoN1, lblEjemploRealN1)
    End Sub
    Private Sub rbtnAlfabeticoN2_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnAlfanumericoN2.CheckedChanged, rbtnAlfabeticoN2.CheckedChanged, rbtnNumericoN2.CheckedChanged
        MuestraEjemplo(nudCdeCN2, rbtnAlfabeticoN2, rbtnAlfanumericoN2, rbtnNumericoN2, lblEjemploRealN2)
    End Sub
    Private Sub rbtnAlfabeticoN3_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnAlfanumericoN3.CheckedChanged, rbtnAlfabeticoN3.CheckedChanged, rbtnNumericoN3.CheckedChanged
        MuestraEjemplo(nudCdeCN3, rbtnAlfabeticoN3, rbtnAlfanumericoN3, rbtnNumericoN3, lblEjemploRealN3)
    End Sub
    Private Sub rbtnAlfabeticoN4_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnAlfanumericoN4.CheckedChanged, rbtnAlfabeticoN4.CheckedChanged, rbtnNumericoN4.CheckedChanged
        MuestraEjemplo(nudCdeCN4, rbtnAlfabeticoN4, rbtnAlfanumericoN4, rbtnNumericoN4, lblEjemploRealN4)
    End Sub
    Private Sub rbtnAlfabeticoN5_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnAlfanumericoN5.CheckedChanged, rbtnAlfabeticoN5.CheckedChanged, rbtnNumericoN5.CheckedChanged
        MuestraEjemplo(nudCdeCN5, rbtnAlfabeticoN5, rbtnAlfanumericoN5, rbtnNumericoN5, lblEjemploRealN5)
    End Sub
    Private Sub rbtnAlfabeticoN6_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnAlfanumericoN6.CheckedChanged, rbtnAlfabeticoN6.CheckedChanged, rbtnNumericoN6.CheckedChanged
        MuestraEjemplo(nudCdeCN6, rbtnAlfabeticoN6, rbtnAlfanumericoN6, rbtnNumericoN6, lblEjemploRealN6)
    End Sub
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        btnAceptarClick()
    End Sub
    ''' <summary>
    ''' Shared by the six description boxes. sender is Object, so backcolor and selectall are
    ''' resolved by late binding at run time. If the call fails, the exception is swallowed and
    ''' focus moves on without the highlight.
    ''' </summary>
    Private Sub CamposDescripcion_GotFocus(sender As Object, e As EventArgs) Handles tbDescripcionN1.GotFocus, tbDescripcionN2.GotFocus, tbDescripcionN3.GotFocus, tbDescripcionN4.GotFocus, tbDescripcionN5.GotFocus, tbDescripcionN6.GotFocus
        Try
            sender.backcolor = Color.Yellow
            sender.selectall()
        Catch ex As Exception
            'No realiza accion alguna
        End Try
    End Sub
    ''' <summary>
    ''' Fills the six table combos from one query, then loads the saved structure pNEstructura into
    ''' the controls. Each block has its own Try, so a failure while loading the tables still lets
    ''' the saved structure be read. Errors in the first block are swallowed without any message;
    ''' an error reading the saved structure is shown to the user.
    ''' </summary>
    Private Sub ucConfiguracion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Rs As OleDb.OleDbDataReader = Nothing

        Try
            Rs = oMantHCGDC.DatosParaGDCDeTablasYUsos(pBaseDeDatos, pServidor)
            ' If the query returns no rows, no Tablas table is created, and the Contains check
            ' below leaves all six combos unbound.
            If Rs.HasRows Then
                dsTablas.Tables.Add("Tablas")
                dsTablas.Tables("Tablas").Load(Rs)

                ' Each level gets its own copy of the table. Six combos bound to one DataTable
                ' would share one position on the form, so choosing a table in one level would
                ' change it in all the others.
                dsTablasN1.Tables.Add(dsTablas.Tables("Tablas").Copy())
                dsTablasN2.Tables.Add(dsTablas.Tables("Tablas").Copy())
                dsTablasN3.Tables.Add(dsTablas.Tables("Tablas").Copy())
                dsTablasN4.Tables.Add(dsTablas.Tables("Tablas").Copy())
                dsTablasN5.Tables.Add(dsTablas.Tables("Tablas").Copy())
                dsTablasN6.Tables.Add(dsTablas.Tables("Tablas").Copy())
            End If

            If dsTablas.Tables.Contains("Tablas") Then
                If dsTablas.Tables("Tablas").Rows.Count > 0 Then
                    ' DisplayMember shows Descripcion while SelectedValue returns the Tabla
                    ' column, which GrabarRegistro sends as the level's table.
                    cmbTablaAUtilizarN1.DataSource = dsTablasN1.Tables("Tablas")
                    cmbTablaAUtilizarN1.DisplayMember = "Descripcion"
                    cmbTablaAUtilizarN1.ValueMember = "Tabla"

                    cmbTablaAUtilizarN2.DataSource = dsTablasN2.Tables("Tablas")
                    cmbTablaAUtilizarN2.DisplayMember = "Descripcion"
                    cmbTablaAUtilizarN2.ValueMember = "Tabla"

                    cmbTablaAUtilizarN3.DataSource = dsTablasN3.Tables("Tablas")
                    cmbTablaAUtilizarN3.DisplayMember = "Descripcion"
                    cmbTablaAUtilizarN3.ValueMember = "Tabla"

                    cmbTablaAUtilizarN4.DataSource = dsTablasN4.Tables("Tablas")
                    cmbTablaAUtilizarN4.DisplayMember = "Descripcion"
                    cmbTablaAUtilizarN4.ValueMember = "Tabla"

                    cmbTablaAUtilizarN5.DataSource = dsTablasN5.Tables("Tablas")
                    cmbTablaAUtilizarN5.DisplayMember = "Descripcion"
                    cmbTablaAUtilizarN5.ValueMember = "Tabla"

                    cmbTablaAUtilizarN6.DataSource = dsTablasN6.Tables("Tablas")
                    cmbTablaAUtilizarN6.DisplayMember = "Descripcion"
                    cmbTablaAUtilizarN6.ValueMember = "Tabla"

                    ' Binding selects the first row by itself. Resetting to -1 leaves every level
                    ' without a table until the user picks one, which is what the SelectedIndex <
                    ' 0 checks in the level validators detect.
                    cmbTablaAUtilizarN1.SelectedIndex = -1
                    cmbTablaAUtilizarN2.SelectedIndex = -1
                    cmbTablaAUtilizarN3.SelectedIndex = -1
                    cmbTablaAUtilizarN4.SelectedIndex = -1
                    cmbTablaAUtilizarN5.SelectedIndex = -1
                    cmbTablaAUtilizarN6.SelectedIndex = -1
                End If
            End If

        Catch ex As Exception
            'No realiza nada
        End Try

        Try
            ' Read only after the combos are bound and cleared. MoverDatosRsAFormulario is called
            ' only when the structure has a stored row, so a new structure keeps the empty
            ' controls.
            Rs = oMantHCGDC.DatosEstructuraDeCodigo(pBaseDeDatos, pServidor, pNEstructura)
            If Rs.HasRows Then
                MoverDatosRsAFormulario(Rs)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR DE LECTURA")
        End Try

    End Sub

    ''' <summary>
    ''' Restores the normal color set aside on focus. A late-binding failure is ignored, as in the
    ''' GotFocus handler.
    ''' </summary>
    Private Sub CamposDescripcion_LostFocus(sender As Object, e As EventArgs) Handles tbDescripcionN1.LostFocus, tbDescripcionN2.LostFocus, tbDescripcionN3.LostFocus, tbDescripcionN4.LostFocus, tbDescripcionN5.LostFocus, tbDescripcionN6.LostFocus
        Try
            sender.backcolor = SystemColors.Control
        Catch ex As Exception
            'No realiza el cambio 
        End Try
    End Sub
    ''' <summary>
    ''' Any sample change rebuilds the whole combined preview. Each lblRN label's Left is the
    ''' previous label's Left plus its Width: with lblRN1 at Left 10 and Width 30, lblRN2 moves to
    ''' 40, and lblRN1 keeps its designer position. The chain must run from 2 to 6, since each step
    ''' reads the position just set.
    ''' </summary>
    Private Sub lblEjemploReal_TextChanged(sender As Object, e As EventArgs) Handles lblEjemploRealN1.TextChanged, lblEjemploRealN2.TextChanged, lblEjemploRealN3.TextChanged, lblEjemploRealN4.TextChanged, lblEjemploRealN5.TextChanged, lblEjemploRealN6.TextChanged
        lblRN1.Text = lblEjemploRealN1.Text
        lblRN2.Text = lblEjemploRealN2.Text
        lblRN3.Text = lblEjemploRealN3.Text
        lblRN4.Text = lblEjemploRealN4.Text
        lblRN5.Text = lblEjemploRealN5.Text
        lblRN6.Text = lblEjemploRealN6.Text

        lblRN2.Left = lblRN1.Left + lblRN1.Width
        lblRN3.Left = lblRN2.Left + lblRN2.Width
        lblRN4.Left = lblRN3.Left + lblRN3.Width
        lblRN5.Left = lblRN4.Left + lblRN4.Width
        lblRN6.Left = lblRN5.Left + lblRN5.Width
    End Sub

    ''' <summary>
    ''' Changing a level's character count redraws that level's sample with its current type
    ''' selection. Levels 2 to 6 below follow the same pattern.
    ''' </summary>
    Private Sub nudCdeCN1_ValueChanged(sender As Object, e As EventArgs) Handles nudCdeCN1.ValueChanged
        MuestraEjemplo(nudCdeCN1, rbtnAlfabeticoN1, rbtnAlfanumericoN1, rbtnNumericoN1, lblEjemploRealN1)
    End Sub
    Private Sub nudCdeCN2_ValueChanged(sender As Object, e As EventArgs) Handles nudCdeCN2.ValueChanged
        MuestraEjemplo(nudCdeCN2, rbtnAlfabeticoN2, rbtnAlfanumericoN2, rbtnNumericoN2, lblEjemploRealN2)
    End Sub
    Private Sub nudCdeCN3_ValueChanged(sender As Object, e As EventArgs) Handles nudCdeCN3.ValueChanged
        MuestraEjemplo(nudCdeCN3, rbtnAlfabeticoN3, rbtnAlfanumericoN3, rbtnNumericoN3, lblEjemploRealN3)
    End Sub
    Private Sub nudCdeCN4_ValueChanged(sender As Object, e As EventArgs) Handles nudCdeCN4.ValueChanged
        MuestraEjemplo(nudCdeCN4, rbtnAlfabeticoN4, rbtnAlfanumericoN4, rbtnNumericoN4, lblEjemploRealN4)
    End Sub
    Private Sub nudCdeCN5_ValueChanged(sender As Object, e As EventArgs) Handles nudCdeCN5.ValueChanged
        MuestraEjemplo(nudCdeCN5, rbtnAlfabeticoN5, rbtnAlfanumericoN5, rbtnNumericoN5, lblEjemploRealN5)
    End Sub
    Private Sub nudCdeCN6_ValueChanged(sender As Object, e As EventArgs) Handles nudCdeCN6.ValueChanged
        MuestraEjemplo(nudCdeCN6, rbtnAlfabeticoN6, rbtnAlfanumericoN6, rbtnNumericoN6, lblEjemploRealN6)
    End Sub

    ''' <summary>
    ''' Deletes the structure pNEstructura through oMantEstructuras and reports the outcome from the
    ''' first row's Resultado column.
    ''' </summary>
    Private Function BorrarRegistro() As Integer
        Dim BorradoOK As Integer = 0
        Dim Rs As OleDb.OleDbDataReader = Nothing

        Rs = oMantEstructuras.BorrarConfiguracionEstructuraDeCodigo(pBaseDeDatos, pServidor, pNEstructura)
        If Rs.HasRows Then
            Rs.Read()
            ' Only the exact text "NOK" counts as failure. Any other value shows the success
            ' message.
            If Rs("Resultado") = "NOK" Then
                MsgBox("Ocurrio un error al borrar la configuracion de estructura de producto local. Notifique a su administrador de sistemas.", vbCritical + vbOKOnly, "ERROR DE BORRADO")
            Else
                MsgBox("Configuracion actualizada.", vbInformation + vbOKOnly, "REGISTRO CORRECTO")
            End If

            ' CerrarElControl is raised after either message, but only when the reader returned a
            ' row. With no rows the control stays open and no message appears.
            RaiseEvent CerrarElControl()
        End If
        Rs.Close()

        Return BorradoOK

    End Function
    ''' <summary>
    ''' Runs its own checks on the last-level boxes, the character counts and level 6. It then
    ''' collects every level's settings and sends them in one call to
    ''' RegistraConfiguracionEstructuraDeCodigo, stamped with pUsuario and the current time. A check
    ''' that fails shows a message and returns before anything is written.
    ''' </summary>
    Private Function GrabarRegistro() As Integer
        Dim RegistroOK As Integer = 0
        Dim Rs As OleDb.OleDbDataReader = Nothing

        ' With no last-level box checked the structure has no end, so saving stops here.
        If chbUltimoNivelN2.Checked = False And chbUltimoNivelN3.Checked = False And
                chbUltimoNivelN4.Checked = False And chbUltimoNivelN5.Checked = False And
                chbUltimoNivelN6.Checked = False Then
            MsgBox("Al menos uno de los niveles (2, 3, 4, 5 o 6) debe tener checado la casilla [Ultimo nivel]. Verifique", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ULTIMO NIVEL NO DEFINIDO")
            Return RegistroOK

        End If

        If nudCdeCN1.Value = 0 And nudCdeCN2.Value = 0 And nudCdeCN3.Value = 0 And
                nudCdeCN4.Value = 0 And nudCdeCN5.Value = 0 And nudCdeCN6.Value = 0 Then
            MsgBox("Debe especificar la cantidad de caracteres por nivel utilizado. Verifique", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "CARACTERES POR NIVEL")
            Return RegistroOK
        End If

        ' When level 6 is the last level, all six levels are in use, so every count must be above
        ' zero. For example, counts 2, 3, 0, 4, 2, 2 stop the save at level 3.
        If chbUltimoNivelN6.Checked Then
            If nudCdeCN1.Value > 0 And nudCdeCN2.Value > 0 And nudCdeCN3.Value > 0 And
                nudCdeCN4.Value > 0 And nudCdeCN5.Value > 0 And nudCdeCN6.Value > 0 Then
                'OK. Todos los niveles tiene especificada la cantidad de caracteres por nivel
            Else
                MsgBox("Los niveles (1, 2, 3, 4, 5 y 6) deben tener especificada la cantidad de caracteres por nivel. Verifique", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "CARACTERES POR NIVEL")
                Return RegistroOK
            End If

        End If

        ' With level 6 as the last level, only level 6's description is checked here.
        If chbUltimoNivelN6.Checked Then
            If tbDescripcionN6.Text.Trim.Length > 0 Then
                'OK
            Else
                MsgBox("Los niveles (1, 2, 3, 4, 5 y 6) deben tener especificada la descripcion del uso de cada nivel. Verifique", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DESCRIPCION POR NIVEL")
                Return RegistroOK
            End If

        End If

        Dim Uso As Object = tbUso.Text.Trim

        ' Type codes are A for alphabetic, X for alphanumeric and N for numeric. If no button is
        ' checked the code stays Nothing and is sent that way. The same mapping repeats for each
        ' level.
        Dim TipoDeCaracterN1 As Object = Nothing
        If rbtnAlfabeticoN1.Checked Then
            TipoDeCaracterN1 = "A"
        ElseIf rbtnAlfanumericoN1.Checked Then
            TipoDeCaracterN1 = "X"
        ElseIf rbtnNumericoN1.Checked Then
            TipoDeCaracterN1 = "N"
        End If
        ' Value is Decimal, and this assignment narrows it to Integer.
        Dim CdeCN1 As Integer = nudCdeCN1.Value
        Dim DescripcionN1 As Object = tbDescripcionN1.Text.Trim
        ' SelectedValue is the Tabla column of the chosen row, or Nothing when the index is -1.
        Dim TablaAUtilizarN1 As Object = cmbTablaAUtilizarN1.SelectedValue

        'DEFINE SI SE SIGUE CON EL SIGUIENTE NIVEL
        Dim UltimoNivelN1 As Boolean = Nothing
        ' Each level's flag is taken from the next level's checkbox, so level 1's flag is level
        ' 2's box. With only level 3 checked, UltimoNivelN2 is True and flags N1, N3, N4 and N5
        ' are False. Level 6 has no flag of its own, and none is sent for it.
        If chbUltimoNivelN2.Checked Then
            UltimoNivelN1 = True
        Else
            UltimoNivelN1 = False
        End If

        Dim TipoDeCaracterN2 As Object = Nothing
        If rbtnAlfabeticoN2.Checked Then
            TipoDeCaracterN2 = "A"
        ElseIf rbtnAlfanumericoN2.Checked Then
            TipoDeCaracterN2 = "X"
        ElseIf rbtnNumericoN2.Checked Then
            TipoDeCaracterN2 = "N"
        End If
        Dim CdeCN2 As Integer = nudCdeCN2.Value
        Dim DescripcionN2 As Object = tbDescripcionN2.Text.Trim
        Dim TablaAUtilizarN2 As Object = cmbTablaAUtilizarN2.SelectedValue

        'DEFINE SI SE SIGUE CON EL SIGUIENTE NIVEL
        Dim UltimoNivelN2 As Boolean = Nothing
        If chbUltimoNivelN3.Checked Then
            UltimoNivelN2 = True
        Else
            UltimoNivelN2 = False
        End If

        Dim TipoDeCaracterN3 As Object = Nothing
        If rbtnAlfabeticoN3.Checked Then
            TipoDeCaracterN3 = "A"
        ElseIf rbtnAlfanumericoN3.Checked Then
            TipoDeCaracterN3 = "X"
        ElseIf rbtnNumericoN3.Checked Then
            TipoDeCaracterN3 = "N"
        End If
        Dim CdeCN3 As Integer = nudCdeCN3.Value
        Dim DescripcionN3 As Object = tbDescripcionN3.Text.Trim
        Dim TablaAUtilizarN3 As Object = cmbTablaAUtilizarN3.SelectedValue

        'DEFINE SI SE SIGUE CON EL SIGUIENTE NIVEL
        Dim UltimoNivelN3 As Boolean = Nothing
        If chbUltimoNivelN4.Checked Then
            UltimoNivelN3 = True
        Else
            UltimoNivelN3 = False
        End If

        Dim TipoDeCaracterN4 As Object = Nothing
        If rbtnAlfabeticoN4.Checked Then
            TipoDeCaracterN4 = "A"
        ElseIf rbtnAlfanumericoN4.Checked Then
            TipoDeCaracterN4 = "X"
        ElseIf rbtnNumericoN4.Checked Then
            TipoDeCaracterN4 = "N"
        End If
        Dim CdeCN4 As Integer = nudCdeCN4.Value
        Dim DescripcionN4 As Object = tbDescripcionN4.Text.Trim
        Dim TablaAUtilizarN4 As Object = cmbTablaAUtilizarN4.SelectedValue

        'DEFINE SI SE SIGUE CON EL SIGUIENTE NIVEL
        Dim UltimoNivelN4 As Boolean = Nothing
        If chbUltimoNivelN5.Checked Then
            UltimoNivelN4 = True
        Else
            UltimoNivelN4 = False
        End If

        Dim TipoDeCaracterN5 As Object = Nothing
        If rbtnAlfabeticoN5.Checked Then
            TipoDeCaracterN5 = "A"
        ElseIf rbtnAlfanumericoN5.Checked Then
            TipoDeCaracterN5 = "X"
        ElseIf rbtnNumericoN5.Checked Then
            TipoDeCaracterN5 = "N"
        End If
        Dim CdeCN5 As Integer = nudCdeCN5.Value
        Dim DescripcionN5 As Object = tbDescripcionN5.Text.Trim
        Dim TablaAUtilizarN5 As Object = cmbTablaAUtilizarN5.SelectedValue

        'DEFINE SI SE SIGUE CON EL SIGUIENTE NIVEL
        Dim UltimoNivelN5 As Boolean = Nothing
        If chbUltimoNivelN6.Checked Then
            UltimoNivelN5 = True
        Else
            UltimoNivelN5 = False
        End If

        Dim TipoDeCaracterN6 As Object = Nothing
        If rbtnAlfabeticoN6.Checked Then
            TipoDeCaracterN6 = "A"
        ElseIf rbtnAlfanumericoN6.Checked Then
            TipoDeCaracterN6 = "X"
        ElseIf rbtnNumericoN6.Checked Then
            TipoDeCaracterN6 = "N"
        End If
        Dim CdeCN6 As Integer = nudCdeCN6.Value
        Dim DescripcionN6 As Object = tbDescripcionN6.Text.Trim
        Dim TablaAUtilizarN6 As Object = cmbTablaAUtilizarN6.SelectedValue

        ' Arguments go in level order: five per level (type, count, description, table and flag)
        ' for levels 1 to 5, and four for level 6. Any change to this call must keep that order.
        Rs = oMantEstructuras.RegistraConfiguracionEstructuraDeCodigo(pBaseDeDatos, pServidor, pNEstructura,
                                                                      Uso,
                                                                      TipoDeCaracterN1, CdeCN1, DescripcionN1,
                                                                      TablaAUtilizarN1, UltimoNivelN1,
                                                                      TipoDeCaracterN2, CdeCN2, DescripcionN2,
                                                                      TablaAUtilizarN2, UltimoNivelN2,
                                                                      TipoDeCaracterN3, CdeCN3, DescripcionN3,
                                                                      TablaAUtilizarN3, UltimoNivelN3,
                                                                      TipoDeCaracterN4, CdeCN4, DescripcionN4,
                                                                      TablaAUtilizarN4, UltimoNivelN4,
                                                                      TipoDeCaracterN5, CdeCN5, DescripcionN5,
                                                                      TablaAUtilizarN5, UltimoNivelN5,
                                                                      TipoDeCaracterN6, CdeCN6, DescripcionN6,
                                                                      TablaAUtilizarN6,
                                                                      pUsuario, Now)

        If Rs.HasRows Then
            Rs.Read()
            ' As in BorrarRegistro, only "NOK" counts as failure. Without rows, no message
            ' appears.
            If Rs("Resultado") = "NOK" Then
                MsgBox("Ocurrio un error al registrar la configuracion de estructura de producto local. Notifique a su administrador de sistemas.", vbCritical + vbOKOnly, "ERROR DE REGISTRO")
            Else
                MsgBox("Configuracion actualizada.", vbInformation + vbOKOnly, "REGISTRO CORRECTO")
            End If
        End If
        Rs.Close()

        Return RegistroOK

    End Function
    ''' <summary>
    ''' Checks the usage text and the last-level boxes, works out which levels are in use, then
    ''' calls the per-level validators in order. Each step runs only while Validacion is still True,
    ''' so the user sees at most one message, for the first problem found.
    ''' </summary>
    Private Function ValidarInformacionIntroducida() As Boolean
        Dim Validacion As Boolean = True

        Dim UltimoNivelN2 As Boolean = False
        Dim UltimoNivelN3 As Boolean = False
        Dim UltimoNivelN4 As Boolean = False
        Dim UltimoNivelN5 As Boolean = False
        Dim UltimoNivelN6 As Boolean = False

        ' Len(Trim(...)) treats a blank usage, or one made only of spaces, as missing.
        If Len(Trim(tbUso.Text)) = 0 Then
            MsgBox("Debe especificar el uso que se le dará a esta estructura.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "USO DE ESTRUCTURA")
            Validacion = False
        End If

        If Validacion Then
            If chbUltimoNivelN2.Checked = False And
                    chbUltimoNivelN3.Checked = False And chbUltimoNivelN4.Checked = False And
                    chbUltimoNivelN5.Checked = False And chbUltimoNivelN6.Checked = False Then
                MsgBox("Al menos uno de los niveles (2, 3, 4, 5 o 6) debe tener checado la casilla [Ultimo nivel]. Verifique", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ULTIMO NIVEL NO DEFINIDO")
                Validacion = False
            Else
                ' The flags start from the checkboxes. Then the lowest checked level also marks
                ' every level above it. If both 3 and 5 are checked, the ElseIf chain stops at 3
                ' and sets 4, 5 and 6.
                UltimoNivelN2 = chbUltimoNivelN2.Checked
                UltimoNivelN3 = chbUltimoNivelN3.Checked
                UltimoNivelN4 = chbUltimoNivelN4.Checked
                UltimoNivelN5 = chbUltimoNivelN5.Checked
                UltimoNivelN6 = chbUltimoNivelN6.Checked

                If UltimoNivelN2 Then
                    UltimoNivelN3 = True
                    UltimoNivelN4 = True
                    UltimoNivelN5 = True
                    UltimoNivelN6 = True
                ElseIf UltimoNivelN3 Then
                    UltimoNivelN4 = True
                    UltimoNivelN5 = True
                    UltimoNivelN6 = True
                ElseIf UltimoNivelN4 Then
                    UltimoNivelN5 = True
                    UltimoNivelN6 = True
                ElseIf UltimoNivelN5 Then
                    UltimoNivelN6 = True
                End If
            End If
        End If

        ' Levels 1 and 2 are always validated once the earlier checks pass.
        If Validacion Then Validacion = ValidarNivel1()
        If Validacion Then Validacion = ValidarNivel2(UltimoNivelN2)
        ' The validators for levels 3 to 6 run only while the flag of the level below is False,
        ' that is, up to and including the lowest checked box. With only level 4 checked, flags 4
        ' to 6 are True, so levels 1 to 4 are validated and levels 5 and 6 are skipped.
        If Not UltimoNivelN2 Then If Validacion Then Validacion = ValidarNivel3(UltimoNivelN3)
        If Not UltimoNivelN3 Then If Validacion Then Validacion = ValidarNivel4(UltimoNivelN4)
        If Not UltimoNivelN4 Then If Validacion Then Validacion = ValidarNivel5(UltimoNivelN5)
        If Not UltimoNivelN5 Then If Validacion Then Validacion = ValidarNivel6(UltimoNivelN6)

        Return Validacion
    End Function
    ''' <summary>
    ''' Checks type, count, description and table for level 1, each only if the previous check
    ''' passed, so one message names the first missing item.
    ''' </summary>
    Private Function ValidarNivel1() As Boolean
        Dim Validacion As Boolean = True

        If Not rbtnAlfabeticoN1.Checked And Not rbtnAlfanumericoN1.Checked _
                And Not rbtnNumericoN1.Checked Then
            MsgBox("Debe seleccionar el tipo de caracteres a utilizar en este nivel.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "TIPO DE CARACTERES")
            Validacion = False
        End If

        If Validacion Then
            If nudCdeCN1.Value = 0 Then
                MsgBox("Debe especificar la cantidad de caracteres a utilizar en este nivel.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "CANTIDAD DE CARACTERES")
                Validacion = False
            End If
        End If

        If Validacion Then
            If Len(Trim(tbDescripcionN1.Text)) = 0 Then
                MsgBox("Debe mencionar que tipo de informacion maneja este nivel.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "TIPO DE INFORMACION")
                Validacion = False
            End If
        End If

        If Validacion Then
            ' An index below zero means no table was chosen. The load routine resets every combo
            ' to -1, so this check fails until the user picks a table.
            If cmbTablaAUtilizarN1.SelectedIndex < 0 Then
                MsgBox("Debe seleccionar la tabla de información que utilizará este nivel.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "TABLA DE INFORMACION")
                Validacion = False
            End If
        End If

        Return Validacion

    End Function
    ''' <summary>
    ''' Makes the same four checks, in the same order as ValidarNivel1, on level 2's controls.
    ''' </summary>
    Private Function ValidarNivel2(ByRef UltimoNivel As Boolean) As Boolean
        Dim Validacion As Boolean = True

        If Not rbtnAlfabeticoN2.Checked And Not rbtnAlfanumericoN2.Checked _
            And Not rbtnNumericoN2.Checked Then
            MsgBox("Debe seleccionar el tipo de caracteres a utilizar en este nivel.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "TIPO DE CARACTERES")
            Validacion = False
        End If

        If Validacion Then
            If nudCdeCN2.Value = 0 Then
                MsgBox("Debe especificar la cantidad de caracteres a utilizar en este nivel.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "CANTIDAD DE CARACTERES")
                Validacion = False
            End If
        End If

        If Validacion Then
            If Len(Trim(tbDescripcionN2.Text)) = 0 Then
                MsgBox("Debe mencionar que tipo de informacion maneja este nivel.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "TIPO DE INFORMACION")
                Validacion = False
            End If
        End If

        If Validacion Then
            If cmbTablaAUtilizarN2.SelectedIndex < 0 Then
                MsgBox("Debe seleccionar la tabla de información que utilizará este nivel.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "TABLA DE INFORMACION")
                Validacion = False
            End If
        End If

        Return Validacion

    End Function

End Class

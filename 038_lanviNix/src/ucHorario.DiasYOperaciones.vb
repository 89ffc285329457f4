Option Strict Off
Option Explicit On

Imports clsAVI7N.DAO
Imports System.Data.SqlClient

Partial Public Class ucHorario
    Inherits UserControl


#Region "SUCESOS SELECCION DE DIAS"
    ''' <summary>
    ''' Copies one base day's 36 schedule values onto every day whose copy checkbox is ticked, then
    ''' marks each destination day as checked in clbSemana. The base day comes from the radio
    ''' buttons. Destinations are found by matching each checkbox's Tag to the loop counter.
    ''' </summary>
    Private Sub btnProcesar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnProcesar.Click
        Dim DiaBase As Integer = -1
        Dim DiaADestino As Integer = -1

        ' Nothing is copied unless exactly one base day radio button is on. Without this guard
        ' DiaBase would stay -1 and CopiarHorarios would index row -1 of the array.
        If rbtnLunes.Checked = False And rbtnMartes.Checked = False And rbtnMiercoles.Checked = False And
           rbtnJueves.Checked = False And rbtnViernes.Checked = False And rbtnSabado.Checked = False And
           rbtnDomingo.Checked = False Then
            MsgBox("Debe seleccionar un dia para copiar horarios", MsgBoxStyle.Exclamation, "SELECCIONE DIA BASE")
            Exit Sub
        End If
        ' Day numbers 0 to 6 run Monday to Sunday. The same numbers are the rows of
        ' ArrHorarioSemanal and the item indexes of clbSemana, so all three must keep this order.
        If rbtnLunes.Checked Then
            DiaBase = 0
        ElseIf rbtnMartes.Checked Then
            DiaBase = 1
        ElseIf rbtnMiercoles.Checked Then
            DiaBase = 2
        ElseIf rbtnJueves.Checked Then
            DiaBase = 3
        ElseIf rbtnViernes.Checked Then
            DiaBase = 4
        ElseIf rbtnSabado.Checked Then
            DiaBase = 5
        ElseIf rbtnDomingo.Checked Then
            DiaBase = 6
        End If


        ' Each pass compares the counter's text with the checkboxes' Tag values, and the first
        ' match decides which checkbox is tested. The destination day comes from which checkbox
        ' matched, not from i. A checkbox whose Tag is none of "0" to "6" is never reached, and
        ' ticking it copies nothing.
        For i = 0 To 6

            If i.ToString = chbCALunes.Tag Then
                If chbCALunes.Checked Then
                    DiaADestino = 0
                    'Igualar los dias
                    CopiarHorarios(DiaBase, DiaADestino)
                    ' When the destination item was unchecked, SetItemChecked raises
                    ' clbSemana_ItemCheck. In modes 2 and 3 that shows the "establish schedules"
                    ' prompt, zeroes the editors and makes this destination the pDiaEnProceso. The
                    ' copied row in the array is kept.
                    clbSemana.SetItemChecked(DiaADestino, True)
                End If

            ElseIf i.ToString = chbCAMartes.Tag Then
                If chbCAMartes.Checked Then
                    DiaADestino = 1
                    'Igualar los dias
                    CopiarHorarios(DiaBase, DiaADestino)
                    clbSemana.SetItemChecked(DiaADestino, True)
                End If
            ElseIf i.ToString = chbCAMiercoles.Tag Then
                If chbCAMiercoles.Checked Then
                    DiaADestino = 2
                    'Igualar los dias
                    CopiarHorarios(DiaBase, DiaADestino)
                    clbSemana.SetItemChecked(DiaADestino, True)
                End If
            ElseIf i.ToString = chbCAJueves.Tag Then
                If chbCAJueves.Checked Then
                    DiaADestino = 3
                    'Igualar los dias
                    CopiarHorarios(DiaBase, DiaADestino)
                    clbSemana.SetItemChecked(DiaADestino, True)
                End If
            ElseIf i.ToString = chbCAViernes.Tag Then
                If chbCAViernes.Checked Then
                    DiaADestino = 4
                    'Igualar los dias
                    CopiarHorarios(DiaBase, DiaADestino)
                    clbSemana.SetItemChecked(DiaADestino, True)
                End If
            ElseIf i.ToString = chbCASabado.Tag Then
                If chbCASabado.Checked Then
                    DiaADestino = 5
                    'Igualar los dias
                    CopiarHorarios(DiaBase, DiaADestino)
                    clbSemana.SetItemChecked(DiaADestino, True)
                End If
            ElseIf i.ToString = chbCADomingo.Tag Then
                If chbCADomingo.Checked Then
                    DiaADestino = 6
                    'Igualar los dias
                    CopiarHorarios(DiaBase, DiaADestino)
                    clbSemana.SetItemChecked(DiaADestino, True)
                End If
            End If

        Next
        ' This message appears even when no copy checkbox was ticked and nothing was copied. If
        ' the base day is also ticked as a destination, its row is copied onto itself unchanged.
        MsgBox("Proceso terminado", MsgBoxStyle.Information, "TERMINADO")
    End Sub

    ''' <summary>
    ''' Overwrites all 36 slots of the destination row with the source row. Each slot is a single
    ''' value, so later edits to one day do not reach the other. The on-screen editors and the
    ''' clbSemana checks are left as they are, which is why btnProcesar_Click marks the checks
    ''' itself.
    ''' </summary>
    Private Sub CopiarHorarios(DiaOrigen As Integer, DiaDestino As Integer)

        ArrHorarioSemanal(DiaDestino, 0) = ArrHorarioSemanal(DiaOrigen, 0)
        ArrHorarioSemanal(DiaDestino, 1) = ArrHorarioSemanal(DiaOrigen, 1)
        ArrHorarioSemanal(DiaDestino, 2) = ArrHorarioSemanal(DiaOrigen, 2)
        ArrHorarioSemanal(DiaDestino, 3) = ArrHorarioSemanal(DiaOrigen, 3)
        ArrHorarioSemanal(DiaDestino, 4) = ArrHorarioSemanal(DiaOrigen, 4)
        ArrHorarioSemanal(DiaDestino, 5) = ArrHorarioSemanal(DiaOrigen, 5)
        ArrHorarioSemanal(DiaDestino, 6) = ArrHorarioSemanal(DiaOrigen, 6)
        ArrHorarioSemanal(DiaDestino, 7) = ArrHorarioSemanal(DiaOrigen, 7)
        ArrHorarioSemanal(DiaDestino, 8) = ArrHorarioSemanal(DiaOrigen, 8)
        ArrHorarioSemanal(DiaDestino, 9) = ArrHorarioSemanal(DiaOrigen, 9)
        ArrHorarioSemanal(DiaDestino, 10) = ArrHorarioSemanal(DiaOrigen, 10)
        ArrHorarioSemanal(DiaDestino, 11) = ArrHorarioSemanal(DiaOrigen, 11)
        ArrHorarioSemanal(DiaDestino, 12) = ArrHorarioSemanal(DiaOrigen, 12)
        ArrHorarioSemanal(DiaDestino, 13) = ArrHorarioSemanal(DiaOrigen, 13)
        ArrHorarioSemanal(DiaDestino, 14) = ArrHorarioSemanal(DiaOrigen, 14)
        ArrHorarioSemanal(DiaDestino, 15) = ArrHorarioSemanal(DiaOrigen, 15)
        ArrHorarioSemanal(DiaDestino, 16) = ArrHorarioSemanal(DiaOrigen, 16)
        ArrHorarioSemanal(DiaDestino, 17) = ArrHorarioSemanal(DiaOrigen, 17)
        ArrHorarioSemanal(DiaDestino, 18) = ArrHorarioSemanal(DiaOrigen, 18)
        ArrHorarioSemanal(DiaDestino, 19) = ArrHorarioSemanal(DiaOrigen, 19)
        ArrHorarioSemanal(DiaDestino, 20) = ArrHorarioSemanal(DiaOrigen, 20)
        ArrHorarioSemanal(DiaDestino, 21) = ArrHorarioSemanal(DiaOrigen, 21)
        ArrHorarioSemanal(DiaDestino, 22) = ArrHorarioSemanal(DiaOrigen, 22)
        ArrHorarioSemanal(DiaDestino, 23) = ArrHorarioSemanal(DiaOrigen, 23)
        ArrHorarioSemanal(DiaDestino, 24) = ArrHorarioSemanal(DiaOrigen, 24)
        ArrHorarioSemanal(DiaDestino, 25) = ArrHorarioSemanal(DiaOrigen, 25)
        ArrHorarioSemanal(DiaDestino, 26) = ArrHorarioSemanal(DiaOrigen, 26)
        ArrHorarioSemanal(DiaDestino, 27) = ArrHorarioSemanal(DiaOrigen, 27)
        ArrHorarioSemanal(DiaDestino, 28) = ArrHorarioSemanal(DiaOrigen, 28)
        ArrHorarioSemanal(DiaDestino, 29) = ArrHorarioSemanal(DiaOrigen, 29)
        ArrHorarioSemanal(DiaDestino, 30) = ArrHorarioSemanal(DiaOrigen, 30)
        ArrHorarioSemanal(DiaDestino, 31) = ArrHorarioSemanal(DiaOrigen, 31)
        ArrHorarioSemanal(DiaDestino, 32) = ArrHorarioSemanal(DiaOrigen, 32)
        ArrHorarioSemanal(DiaDestino, 33) = ArrHorarioSemanal(DiaOrigen, 33)
        ArrHorarioSemanal(DiaDestino, 34) = ArrHorarioSemanal(DiaOrigen, 34)
        ArrHorarioSemanal(DiaDestino, 35) = ArrHorarioSemanal(DiaOrigen, 35)

    End Sub
#End Region

#Region "SUCESOS"
    ''' <summary>
    ''' Paints the focused box yellow, and tbDescripcion_LostFocus puts the system control colour
    ''' back.
    ''' </summary>
    Private Sub tbDescripcion_GotFocus(sender As Object, e As EventArgs) Handles tbDescripcion.GotFocus
        oProcGrales.PintaFondoDelObjeto(sender, Color.Yellow, False)
    End Sub

    Private Sub tbNumero_GotFocus(sender As Object, e As EventArgs) Handles tbIdHorarioE.GotFocus
        oProcGrales.PintaFondoDelObjeto(sender, Color.Yellow, False)
    End Sub

    ''' <summary>
    ''' Ties the day checklist to the schedule array. In modes 2 and 3, checking a day starts
    ''' editing that day and unchecking may clear it. In modes 8 and 4 every change is undone, so
    ''' the list is read-only. In any other mode, changes pass through untouched.
    ''' </summary>
    Private Sub clbSemana_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles clbSemana.ItemCheck
        Dim DiaSeleccionado As Integer = -1
        If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
            ' Checking a day zeroes the editors, but the day's row in ArrHorarioSemanal keeps its
            ' values until btnGuardarClick writes the editors back into it.
            If e.NewValue = CheckState.Checked Then
                'Si estaban marcados no los toma en cuenta
                If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
                    MsgBox("Especifique los horarios correspondientes y de CLICK en el botón [GUARDAR]", vbInformation, "ESTABLEZCA HORARIOS")
                    InicializarNUDS()
                    ' pDiaEnProceso is the only place btnGuardarClick looks for its target row.
                    ' Selecting a different day afterwards shows that day's values and makes it the
                    ' day saved.
                    pDiaEnProceso = e.Index
                    gbHorario.Enabled = True
                End If
            Else
                'Pregunta si se desea quitar el check y evitar que se inicialicen los horarios
                If VerificarValoresNUDS() Then
                    ' The confirmation appears only when VerificarValoresNUDS returns True.
                    ' Otherwise the uncheck goes ahead and the day's row is left as it is.
                    If MsgBox("Los valores especificados en los horarios se borraran al desmarcar la casilla. Desea desmarcar?",
                          MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then

                        DiaSeleccionado = Integer.Parse(e.Index)
                        ' Confirming zeroes all 36 slots of that day's row, so the day's schedule
                        ' is lost from memory and cannot be restored by checking the day again.
                        BorrarValoresDelDia(DiaSeleccionado)
                    Else
                        ' Answering No puts back the current state, so the uncheck is cancelled.
                        e.NewValue = e.CurrentValue
                    End If
                End If
            End If
        ElseIf pProcesoDeOperacion = 8 Or pProcesoDeOperacion = 4 Then
            ' Delete mode (4) and view mode (8) show a loaded record, so any attempt to toggle a
            ' day is reversed here.
            e.NewValue = e.CurrentValue
        End If
    End Sub


    ''' <summary>
    ''' Enter submits the id through btnAceptarClick, with the same effect as the accept action for
    ''' the current mode. Every other key is filtered through SoloNumeros.
    ''' </summary>
    Private Sub tbNumero_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles tbIdHorarioE.KeyPress
        Dim KeyAscii As Short = Asc(UCase(e.KeyChar))
        If KeyAscii = 13 Then '#### TECLA ENTER ####'
            btnAceptarClick()
            Exit Sub
        End If
        ' A return of 0 from SoloNumeros marks the key as rejected, and setting e.Handled stops
        ' the character from reaching the box.
        KeyAscii = oProcGrales.SoloNumeros(KeyAscii, True)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub tbNumero_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles tbIdHorarioE.KeyDown
        Dim Tecla As Integer

        Tecla = e.KeyCode
    End Sub

    Private Sub tbDescripcion_LostFocus(sender As Object, e As EventArgs) Handles tbDescripcion.LostFocus
        oProcGrales.PintaFondoDelObjeto(sender, SystemColors.Control, False)
    End Sub

    Private Sub tbNumero_LostFocus(sender As Object, e As EventArgs) Handles tbIdHorarioE.LostFocus
        oProcGrales.ValidaQueElTextoNoQuedeVacio(sender)
    End Sub

    ''' <summary>
    ''' Clicking a day shows that day's stored row in the editors. SelectedIndex is -1 when no item
    ''' is selected, and that case is skipped because -1 is not a valid row.
    ''' </summary>
    Private Sub clbSemana_SelectedIndexChanged(sender As Object, e As EventArgs) Handles clbSemana.SelectedIndexChanged
        Dim Indice As Integer = clbSemana.SelectedIndex
        If Indice = -1 Then
            Exit Sub
        Else
            ' Selection displays the day's values and makes it the day Guardar writes. Unsaved
            ' changes in the editors are overwritten without a prompt.
            MoverArrayANuds(Indice)
            pDiaEnProceso = Indice
        End If
    End Sub
#End Region 'SUCESOS

#Region "BOTONES DE OPERACION"
    ''' <summary>
    ''' Runs the accept action for the current pProcesoDeOperacion. Mode 0 looks up a record by the
    ''' id in tbIdHorarioE. Mode 2 validates and inserts, mode 3 validates and updates, mode 8 just
    ''' closes, and mode 4 deletes. When a save returns a value greater than 0 the control raises
    ''' CerrarElControl. Otherwise it stays open for correction.
    ''' </summary>
    Private Sub btnAceptarClick()
        If pProcesoDeOperacion = 0 Then
            ' An id of 0, which ControlesInicioOperacion puts in the box, is treated as no id
            ' entered.
            If Val(tbIdHorarioE.Text) > 0 Then
                ' The reader returned by DatosHorario is copied into a DataSet table named
                ' "Horarios". MoverDatosRsAFormulario then works from that table rather than from
                ' the live reader.
                rsHorario = oMantHorarios.DatosHorario(pBaseDeDatos, pServidor, tbIdHorarioE.Text)
                If rsHorario.HasRows Then
                    Dim ds As New DataSet
                    ds.Tables.Add("Horarios")
                    '##########################SE LLENA EL DATASET CON LOS ROWS DEL DATAREADER##############
                    ds.Tables("Horarios").Load(rsHorario)
                    If ds.Tables.Contains("Horarios") AndAlso ds.Tables("Horarios").Rows.Count > 0 Then
                        MoverDatosRsAFormulario(ds)
                        ' After a successful load the id, description, schedule group and copy
                        ' panel are all disabled. InicializarControl re-enables what it needs for
                        ' modes 3, 8 and 4.
                        ControlesEnOperacion()
                    End If
                Else
                    MsgBox("El registro no existe.", vbExclamation, "REGISTRO NO ENCONTRADO")
                    tbIdHorarioE.Focus()
                    Exit Sub
                End If
            Else
                MsgBox("Debe digitar un código de documento", vbExclamation, "CÓDIGO DE DOCUMENTO")
                tbIdHorarioE.Focus()
                Exit Sub
            End If
        ElseIf pProcesoDeOperacion = 2 Then
            If ValidarInformacionIntroducida() Then
                If GrabarRegistro() > 0 Then
                    RaiseEvent CerrarElControl()
                    Exit Sub
                End If
            End If
        ElseIf pProcesoDeOperacion = 3 Then
            If ValidarInformacionIntroducida() Then
                ' Both GrabarRegistro and RegrabarRegistro report success with a result greater
                ' than 0. A zero or negative result leaves the control open with the user's data
                ' intact.
                Dim lSalidaFuncion As Long = RegrabarRegistro()
                If lSalidaFuncion > 0 Then
                    RaiseEvent CerrarElControl()
                    Exit Sub
                End If
            End If

        ElseIf pProcesoDeOperacion = 8 Then
            RaiseEvent CerrarElControl()
        ElseIf pProcesoDeOperacion = 4 Then
            btnBorrarClick()
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation and then deletes the loaded schedule through BorrarHorarioE. The
    ''' message shown depends on the returned code. Answering No changes nothing.
    ''' </summary>
    Private Sub btnBorrarClick()
        Dim BorrarRegistro As String
        Dim llSalidaFuncion As Long
        BorrarRegistro = MsgBox("El registro será eliminado de la base de datos" & vbNewLine &
                                vbNewLine & "Esto podría llevarse algo de tiempo" & vbNewLine &
                                "desea continuar con la operación...?", MsgBoxStyle.Question +
                                MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "BORRAR REGISTRO")

        If CStr(BorrarRegistro) = MsgBoxResult.Yes Then
            ProcesoDeOperacion = 4
            llSalidaFuncion = BorrarHorarioE()
            ' For this code the user is told the record is still referenced by related tables. The
            ' controls are locked and the mode drops to 0, so a later accept does a lookup instead
            ' of another delete.
            If (llSalidaFuncion = -2147217900) Then
                MsgBox("El registro tiene relacion con otras tablas." & vbNewLine & "Debe borrar primero los registros relacionados", MsgBoxStyle.Critical, "BORRAR REGISTRO")
                ControlesEnOperacion()
                ProcesoDeOperacion = 0
            Else
                ' Only a result of exactly 0 counts as a successful delete and closes the control.
                ' Any other value shows the general error and leaves the mode at 4.
                If llSalidaFuncion = 0 Then
                    MsgBox("El registro ha sido borrado", MsgBoxStyle.Information, "REGISTRO BORRADO")
                    RaiseEvent CerrarElControl()
                Else
                    MsgBox("Ha ocurrido un error al borrar el registro. Notifique al administrador del sistema.", MsgBoxStyle.Critical, "BORRAR REGISTRO")
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Writes the current editor values into row pDiaEnProceso of ArrHorarioSemanal. This only
    ''' updates memory; the database is written later by GrabarRegistro or RegrabarRegistro.
    ''' </summary>
    Private Sub btnGuardarClick()
        Dim Dia As Integer = -1

        Dia = pDiaEnProceso
        ' Only the hour parts of the three entry and exit pairs are tested. For example, entry
        ' 00:30 and exit 00:45 with every other hour at 0 is rejected. Entry 08:00 with all else 0
        ' passes, even with no exit time.
        If nudHHIngreso1.Value = 0 And nudHHSalida1.Value = 0 And
        nudHHIngreso2.Value = 0 And nudHHSalida2.Value = 0 And
        nudHHIngresoE.Value = 0 And nudHHSalidaE.Value = 0 Then
            MsgBox("Parece que no ha especificado horarios para cubrir el dia. Verifique.", MsgBoxStyle.Critical, "HORARIOS DE TRABAJO")
            Exit Sub
        End If

        ' Slot layout: 0 to 11 hold the first shift, 12 to 23 the second and 24 to 35 the extra
        ' shift. Each block has six hour-and-minute pairs, in the order entry, exit, meal start,
        ' meal end, rest start, rest end. For example, the second shift's meal start minutes are
        ' in slot 12 + 5 = 17.
        ArrHorarioSemanal(Dia, 0) = Convert.ToInt32(nudHHIngreso1.Value) 'Primer entrada 
        ArrHorarioSemanal(Dia, 1) = Convert.ToInt32(nudMMIngreso1.Value)
        ArrHorarioSemanal(Dia, 2) = Convert.ToInt32(nudHHSalida1.Value) 'Primer salida 
        ArrHorarioSemanal(Dia, 3) = Convert.ToInt32(nudMMSalida1.Value)
        ArrHorarioSemanal(Dia, 4) = Convert.ToInt32(nudHHAlimentosI1.Value)
        ArrHorarioSemanal(Dia, 5) = Convert.ToInt32(nudMMAlimentosI1.Value)
        ArrHorarioSemanal(Dia, 6) = Convert.ToInt32(nudHHAlimentosF1.Value)
        ArrHorarioSemanal(Dia, 7) = Convert.ToInt32(nudMMAlimentosF1.Value)
        ArrHorarioSemanal(Dia, 8) = Convert.ToInt32(nudHHDescansoI1.Value)
        ArrHorarioSemanal(Dia, 9) = Convert.ToInt32(nudMMDescansoI1.Value)
        ArrHorarioSemanal(Dia, 10) = Convert.ToInt32(nudHHDescansoF1.Value)
        ArrHorarioSemanal(Dia, 11) = Convert.ToInt32(nudMMDescansoF1.Value)

        'Segunda entrada 
        ArrHorarioSemanal(Dia, 12) = Convert.ToInt32(nudHHIngreso2.Value)
        ArrHorarioSemanal(Dia, 13) = Convert.ToInt32(nudMMIngreso2.Value)
        ArrHorarioSemanal(Dia, 14) = Convert.ToInt32(nudHHSalida2.Value)
        ArrHorarioSemanal(Dia, 15) = Convert.ToInt32(nudMMSalida2.Value)
        ArrHorarioSemanal(Dia, 16) = Convert.ToInt32(nudHHAlimentosI2.Value)
        ArrHorarioSemanal(Dia, 17) = Convert.ToInt32(nudMMAlimentosI2.Value)
        ArrHorarioSemanal(Dia, 18) = Convert.ToInt32(nudHHAlimentosF2.Value)
        ArrHorarioSemanal(Dia, 19) = Convert.ToInt32(nudMMAlimentosF2.Value)
        ArrHorarioSemanal(Dia, 20) = Convert.ToInt32(nudHHDescansoI2.Value)
        ArrHorarioSemanal(Dia, 21) = Convert.ToInt32(nudMMDescansoI2.Value)
        ArrHorarioSemanal(Dia, 22) = Convert.ToInt32(nudHHDescansoF2.Value)
        ArrHorarioSemanal(Dia, 23) = Convert.ToInt32(nudMMDescansoF2.Value)
        ' Extras
        ArrHorarioSemanal(Dia, 24) = Convert.ToInt32(nudHHIngresoE.Value)
        ArrHorarioSemanal(Dia, 25) = Convert.ToInt32(nudMMIngresoE.Value)
        ArrHorarioSemanal(Dia, 26) = Convert.ToInt32(nudHHSalidaE.Value)
        ArrHorarioSemanal(Dia, 27) = Convert.ToInt32(nudMMSalidaE.Value)
        ArrHorarioSemanal(Dia, 28) = Convert.ToInt32(nudHHAlimentosEI.Value)
        ArrHorarioSemanal(Dia, 29) = Convert.ToInt32(nudMMAlimentosEI.Value)
        ArrHorarioSemanal(Dia, 30) = Convert.ToInt32(nudHHAlimentosEF.Value)
        ArrHorarioSemanal(Dia, 31) = Convert.ToInt32(nudMMAlimentosEF.Value)
        ArrHorarioSemanal(Dia, 32) = Convert.ToInt32(nudHHDescansoEI.Value)
        ArrHorarioSemanal(Dia, 33) = Convert.ToInt32(nudMMDescansoEI.Value)
        ArrHorarioSemanal(Dia, 34) = Convert.ToInt32(nudHHDescansoEF.Value)
        ArrHorarioSemanal(Dia, 35) = Convert.ToInt32(nudMMDescansoEF.Value)
        MsgBox("Valores guardados", MsgBoxStyle.Information, "HORARIOS DEL DIA GUARDADOS")

    End Sub

    ''' <summary>
    ''' Zeroes all 36 slots of one day. Day must be 0 to 6, or the array access fails.
    ''' </summary>
    Private Sub BorrarValoresDelDia(Dia As Integer)
        Dim j As Integer = 0
        For j = 0 To 35
            ArrHorarioSemanal(Dia, j) = 0
        Next
    End Sub

    ''' <summary>
    ''' Unlocks the description, the schedule editors and the copy panel for adding or modifying.
    ''' tbIdHorarioE is left as it was, so the id cannot be retyped while editing.
    ''' </summary>
    Private Sub ControlesAgregaModifica()
        tbDescripcion.Enabled = True
        gbHorario.Enabled = True
        pnlCopiar.Enabled = True
    End Sub

    'Habilita y deshabilita controles
    Private Sub ControlesBorrar()
        tbIdHorarioE.Enabled = False
        tbDescripcion.Enabled = False
        gbHorario.Enabled = False
        pnlCopiar.Enabled = False
    End Sub

    'Habilita y deshabilita controles
    Private Sub ControlesEnOperacion()
        tbIdHorarioE.Enabled = False
        tbDescripcion.Enabled = False
        gbHorario.Enabled = False
        pnlCopiar.Enabled = False
    End Sub

    ''' <summary>
    ''' Resets the id box to 0, clears the description and zeroes the editors. ArrHorarioSemanal is
    ''' not touched, so rows from an earlier record stay until they are overwritten.
    ''' </summary>
    Private Sub ControlesInicioOperacion()
        tbIdHorarioE.Text = 0 'Borra todos los controles
        tbDescripcion.Enabled = False
        tbDescripcion.Text = ""
        InicializarNUDS()
    End Sub

    ''' <summary>
    ''' Sets all 36 editors to 0 in the same order as the array slots. Only the screen changes; no
    ''' row of ArrHorarioSemanal is altered.
    ''' </summary>
    Private Sub InicializarNUDS()
        nudHHIngreso1.Value = 0
        nudMMIngreso1.Value = 0
        nudHHSalida1.Value = 0
        nudMMSalida1.Value = 0
        nudHHAlimentosI1.Value = 0
        nudMMAlimentosI1.Value = 0
        nudHHAlimentosF1.Value = 0
        nudMMAlimentosF1.Value = 0
        nudHHDescansoI1.Value = 0
        nudMMDescansoI1.Value = 0
        nudHHDescansoF1.Value = 0
        nudMMDescansoF1.Value = 0

        nudHHIngreso2.Value = 0
        nudMMIngreso2.Value = 0
        nudHHSalida2.Value = 0
        nudMMSalida2.Value = 0
        nudHHAlimentosI2.Value = 0
        nudMMAlimentosI2.Value = 0
        nudHHAlimentosF2.Value = 0
        nudMMAlimentosF2.Value = 0
        nudHHDescansoI2.Value = 0
        nudMMDescansoI2.Value = 0
        nudHHDescansoF2.Value = 0
        nudMMDescansoF2.Value = 0

        nudHHIngresoE.Value = 0
        nudMMIngresoE.Value = 0
        nudHHSalidaE.Value = 0
        nudMMSalidaE.Value = 0
        nudHHAlimentosEI.Value = 0
        nudMMAlimentosEI.Value = 0
        nudHHAlimentosEF.Value = 0
        nudMMAlimentosEF.Value = 0
        nudHHDescansoEI.Value = 0
        nudMMDescansoEI.Value = 0
        nudHHDescansoEF.Value = 0
        nudMMDescansoEF.Value = 0
    End Sub

    ''' <summary>
    ''' Prepares the control for the mode in pProcesoDeOperacion and must run after that mode and
    ''' pRegistro are set. Mode 2 starts a blank record. Modes 3, 8 and 4 load pRegistro first.
    ''' </summary>
    Public Sub InicializarControl()
        ControlesInicioOperacion()
        If pProcesoDeOperacion = 0 Then
            Exit Sub
        ElseIf pProcesoDeOperacion = 2 Then
            ControlesAgregaModifica()
            tbIdHorarioE.Text = 0
            tbDescripcion.Focus()
        ElseIf pProcesoDeOperacion = 3 Then
            tbIdHorarioE.Text = pRegistro
            ' The mode is switched to 0 so that btnAceptarClick takes its lookup branch and loads
            ' pRegistro. If the mode were restored before this call, the accept would save, close
            ' or delete instead of loading.
            pProcesoDeOperacion = 0
            btnAceptarClick()
            ' btnAceptarClick has just disabled everything, so editing controls are re-enabled
            ' here. The mode is restored to 3 only afterwards.
            ControlesAgregaModifica()
            pProcesoDeOperacion = 3
        ElseIf pProcesoDeOperacion = 8 Then
            tbIdHorarioE.Text = pRegistro
            pProcesoDeOperacion = 0
            btnAceptarClick()
            ' View and delete modes keep everything locked after loading. clbSemana_ItemCheck also
            ' reverses check changes in these modes.
            ControlesBorrar()
            pProcesoDeOperacion = 8
        ElseIf pProcesoDeOperacion = 4 Then
            tbIdHorarioE.Text = pRegistro
            pProcesoDeOperacion = 0
            btnAceptarClick()
            ControlesBorrar()
            pProcesoDeOperacion = 4
        End If
    End Sub

    ''' <summary>
    ''' Loads one day's row into the 36 editors, using the slot layout shown in btnGuardarClick.
    ''' Setting a NumericUpDown Value outside its Minimum to Maximum range raises an exception, so
    ''' every stored value must fit its editor's range.
    ''' </summary>
    Private Sub MoverArrayANuds(Dia As Integer)
        nudHHIngreso1.Value = ArrHorarioSemanal(Dia, 0) 'Primer entrada 
        nudMMIngreso1.Value = ArrHorarioSemanal(Dia, 1)
        nudHHSalida1.Value = ArrHorarioSemanal(Dia, 2) 'Primer salida 
        nudMMSalida1.Value = ArrHorarioSemanal(Dia, 3)
        nudHHAlimentosI1.Value = ArrHorarioSemanal(Dia, 4) 'Alimentos 
        nudMMAlimentosI1.Value = ArrHorarioSemanal(Dia, 5)
        nudHHAlimentosF1.Value = ArrHorarioSemanal(Dia, 6)
        nudMMAlimentosF1.Value = ArrHorarioSemanal(Dia, 7)
        nudHHDescansoI1.Value = ArrHorarioSemanal(Dia, 8) 'Descanso 
        nudMMDescansoI1.Value = ArrHorarioSemanal(Dia, 9)
        nudHHDescansoF1.Value = ArrHorarioSemanal(Dia, 10)
        nudMMDescansoF1.Value = ArrHorarioSemanal(Dia, 11)

        'Segunda entrada 
        nudHHIngreso2.Value = ArrHorarioSemanal(Dia, 12)  'Segunda Entrada 
        nudMMIngreso2.Value = ArrHorarioSemanal(Dia, 13)
        nudHHSalida2.Value = ArrHorarioSemanal(Dia, 14)
        nudMMSalida2.Value = ArrHorarioSemanal(Dia, 15)
        nudHHAlimentosI2.Value = ArrHorarioSemanal(Dia, 16)    'Alimentos
        nudMMAlimentosI2.Value = ArrHorarioSemanal(Dia, 17)
        nudHHAlimentosF2.Value = ArrHorarioSemanal(Dia, 18)
        nudMMAlimentosF2.Value = ArrHorarioSemanal(Dia, 19)
        nudHHDescansoI2.Value = ArrHorarioSemanal(Dia, 20)    'Descanso
        nudMMDescansoI2.Value = ArrHorarioSemanal(Dia, 21)
        nudHHDescansoF2.Value = ArrHorarioSemanal(Dia, 22)
        nudMMDescansoF2.Value = ArrHorarioSemanal(Dia, 23)

        ' Extras
        nudHHIngresoE.Value = ArrHorarioSemanal(Dia, 24)    'Entrada Extra
        nudMMIngresoE.Value = ArrHorarioSemanal(Dia, 25)
        nudHHSalidaE.Value = ArrHorarioSemanal(Dia, 26)      'Salida Extra
        nudMMSalidaE.Value = ArrHorarioSemanal(Dia, 27)
        nudHHAlimentosEI.Value = ArrHorarioSemanal(Dia, 28)    'Alimentos
        nudMMAlimentosEI.Value = ArrHorarioSemanal(Dia, 29)
        nudHHAlimentosEF.Value = ArrHorarioSemanal(Dia, 30)    'Alimentos
        nudMMAlimentosEF.Value = ArrHorarioSemanal(Dia, 31)
        nudHHDescansoEI.Value = ArrHorarioSemanal(Dia, 32)    'Descanso
        nudMMDescansoEI.Value = ArrHorarioSemanal(Dia, 33)
        nudHHDescansoEF.Value = ArrHorarioSemanal(Dia, 34)    'Descanso
        nudMMDescansoEF.Value = ArrHorarioSemanal(Dia, 35)

    End Sub
#End Region 'BOTONES DE OPERACION

End Class

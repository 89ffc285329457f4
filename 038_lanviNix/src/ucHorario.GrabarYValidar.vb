Imports System.Data.OleDb
Imports clsAVI7N

Partial Public Class ucHorario
    Inherits System.Windows.Forms.UserControl

    Public Delegate Sub CerrarElControlEventHandler()

#Region "Metodos Privados:"

    ''' <summary>
    ''' Fills the screen from a loaded schedule, one row per weekday with Dia from 1 to 7. Dia picks
    ''' both the checklist item and the row of ArrHorarioSemanal at index Dia - 1. Cargando stays
    ''' True from before the loop until the last step. An exception in between leaves it True.
    ''' </summary>
    Private Sub MoverDatosRsAFormulario(DS As DataSet)
        Dim oDR As DataRow

        ' The description comes from the first row only. An empty Horarios table makes Rows(0)
        ' throw before anything else is touched.
        oDR = DS.Tables("Horarios").Rows(0)

        Me.tbDescripcion.Text = oDR("Descripcion").ToString.Trim

        Cargando = True

        For Each oDr1 As DataRow In DS.Tables("Horarios").Rows
            ' A day gets checked when any of its three entry hours (shift 1, shift 2 or extra) is
            ' above zero. For example, Dia 5 with HHIngreso1 = 0 and HHIngreso2 = 14 checks item
            ' 4. Checks are only ever set here, never cleared, so items already checked stay
            ' checked. A Dia outside 1 to 7 matches no case.
            Select Case oDr1("Dia")
                Case 1
                    If (oDr1("HHIngreso1") > 0 Or oDr1("HHIngreso2") > 0 Or oDr1("HHIngresoE") > 0) Then clbSemana.SetItemChecked(0, True)
                Case 2
                    If (oDr1("HHIngreso1") > 0 Or oDr1("HHIngreso2") > 0 Or oDr1("HHIngresoE") > 0) Then clbSemana.SetItemChecked(1, True)
                Case 3
                    If (oDr1("HHIngreso1") > 0 Or oDr1("HHIngreso2") > 0 Or oDr1("HHIngresoE") > 0) Then clbSemana.SetItemChecked(2, True)
                Case 4
                    If (oDr1("HHIngreso1") > 0 Or oDr1("HHIngreso2") > 0 Or oDr1("HHIngresoE") > 0) Then clbSemana.SetItemChecked(3, True)
                Case 5
                    If (oDr1("HHIngreso1") > 0 Or oDr1("HHIngreso2") > 0 Or oDr1("HHIngresoE") > 0) Then clbSemana.SetItemChecked(4, True)
                Case 6
                    If (oDr1("HHIngreso1") > 0 Or oDr1("HHIngreso2") > 0 Or oDr1("HHIngresoE") > 0) Then clbSemana.SetItemChecked(5, True)
                Case 7
                    If (oDr1("HHIngreso1") > 0 Or oDr1("HHIngreso2") > 0 Or oDr1("HHIngresoE") > 0) Then clbSemana.SetItemChecked(6, True)
            End Select

            ' Every row is copied into the array whether or not its day was checked. There are 36
            ' columns: 0-11 hold shift 1, 12-23 hold shift 2 and 24-35 hold the extra shift. Each
            ' block runs entry, exit, meal start, meal end, break start and break end, with the
            ' hour before the minute. For example, Dia 3 with HHIngreso2 lands in (2, 12). A Dia
            ' outside 1 to 7 throws here.
            ArrHorarioSemanal(oDr1("Dia") - 1, 0) = oDr1("HHIngreso1")
            ArrHorarioSemanal(oDr1("Dia") - 1, 1) = oDr1("MMIngreso1")
            ArrHorarioSemanal(oDr1("Dia") - 1, 2) = oDr1("HHSalida1")
            ArrHorarioSemanal(oDr1("Dia") - 1, 3) = oDr1("MMSalida1")
            ArrHorarioSemanal(oDr1("Dia") - 1, 4) = oDr1("HHAlimentosI1")
            ArrHorarioSemanal(oDr1("Dia") - 1, 5) = oDr1("MMAlimentosI1")
            ArrHorarioSemanal(oDr1("Dia") - 1, 6) = oDr1("HHAlimentosF1")
            ArrHorarioSemanal(oDr1("Dia") - 1, 7) = oDr1("MMAlimentosF1")
            ArrHorarioSemanal(oDr1("Dia") - 1, 8) = oDr1("HHDescansoI1")
            ArrHorarioSemanal(oDr1("Dia") - 1, 9) = oDr1("MMDescansoI1")
            ArrHorarioSemanal(oDr1("Dia") - 1, 10) = oDr1("HHDescansoF1")
            ArrHorarioSemanal(oDr1("Dia") - 1, 11) = oDr1("MMDescansoF1")
            ArrHorarioSemanal(oDr1("Dia") - 1, 12) = oDr1("HHIngreso2")
            ArrHorarioSemanal(oDr1("Dia") - 1, 13) = oDr1("MMIngreso2")
            ArrHorarioSemanal(oDr1("Dia") - 1, 14) = oDr1("HHSalida2")
            ArrHorarioSemanal(oDr1("Dia") - 1, 15) = oDr1("MMSalida2")
            ArrHorarioSemanal(oDr1("Dia") - 1, 16) = oDr1("HHAlimentosI2")
            ArrHorarioSemanal(oDr1("Dia") - 1, 17) = oDr1("MMAlimentosI2")
            ArrHorarioSemanal(oDr1("Dia") - 1, 18) = oDr1("HHAlimentosF2")
            ArrHorarioSemanal(oDr1("Dia") - 1, 19) = oDr1("MMAlimentosF2")
            ArrHorarioSemanal(oDr1("Dia") - 1, 20) = oDr1("HHDescansoI2")
            ArrHorarioSemanal(oDr1("Dia") - 1, 21) = oDr1("MMDescansoI2")
            ArrHorarioSemanal(oDr1("Dia") - 1, 22) = oDr1("HHDescansoF2")
            ArrHorarioSemanal(oDr1("Dia") - 1, 23) = oDr1("MMDescansoF2")
            ArrHorarioSemanal(oDr1("Dia") - 1, 24) = oDr1("HHIngresoE")
            ArrHorarioSemanal(oDr1("Dia") - 1, 25) = oDr1("MMIngresoE")
            ArrHorarioSemanal(oDr1("Dia") - 1, 26) = oDr1("HHSalidaE")
            ArrHorarioSemanal(oDr1("Dia") - 1, 27) = oDr1("MMSalidaE")
            ArrHorarioSemanal(oDr1("Dia") - 1, 28) = oDr1("HHAlimentosEI")
            ArrHorarioSemanal(oDr1("Dia") - 1, 29) = oDr1("MMAlimentosEI")
            ArrHorarioSemanal(oDr1("Dia") - 1, 30) = oDr1("HHAlimentosEF")
            ArrHorarioSemanal(oDr1("Dia") - 1, 31) = oDr1("MMAlimentosEF")
            ArrHorarioSemanal(oDr1("Dia") - 1, 32) = oDr1("HHDescansoEI")
            ArrHorarioSemanal(oDr1("Dia") - 1, 33) = oDr1("MMDescansoEI")
            ArrHorarioSemanal(oDr1("Dia") - 1, 34) = oDr1("HHDescansoEF")
            ArrHorarioSemanal(oDr1("Dia") - 1, 35) = oDr1("MMDescansoEF")

        Next

        ' The first day is shown and is the one Guardar writes back (array row 0).
        MoverArrayANuds(0)

        pDiaEnProceso = 0

        Cargando = False
    End Sub

    ''' <summary>
    ''' Returns 0 when the data layer answers "OK" and 1 on any other answer or an empty reader.
    ''' This is the reverse of RegrabarRegistro, where 1 means success. CInt throws if tbIdHorarioE
    ''' does not hold a number.
    ''' </summary>
    Private Function BorrarHorarioE() As Integer
        Dim Resultado As Integer = 0
        Dim oDR As OleDb.OleDbDataReader = Nothing

        oDR = oMantHorarios.BorrarHorarioE(pBaseDeDatos, pServidor, CInt(tbIdHorarioE.Text))

        If oDR.HasRows Then
            oDR.Read()
            ' Only the first row's Resultado column is read. Any other text, including a different
            ' letter case, counts as failure.
            If oDR("Resultado") = "OK" Then
                Resultado = 0
            Else
                Resultado = 1
            End If
        Else
            Resultado = 1
        End If

        oDR.Close()
        Return Resultado
    End Function

    ''' <summary>
    ''' Saves a new schedule in two steps. The header, with the trimmed description, comes first and
    ''' yields the new id. Then one detail record is written per weekday, numbered 1 to 7 and all
    ''' tied to that id. Returns the new id, or 0 when the header was not accepted, in which case no
    ''' detail is written.
    ''' </summary>
    Private Function GrabarRegistro() As Integer
        Dim Resultado As Integer = 0
        Dim oDR As OleDb.OleDbDataReader = Nothing

        oDR = oMantHorarios.GrabarHorarioE(pBaseDeDatos, pServidor, Me.tbDescripcion.Text.Trim)

        If oDR.HasRows Then
            oDR.Read()
            If oDR("Resultado") = "OK" Then
                ' The id from the header reply becomes both the key for every detail record and
                ' the return value. That makes it nonzero exactly when the header was saved.
                Resultado = oDR("IdHorarioE")
                Dim DetallesOK As Boolean = True
                oDR.Close()

                '   ahora grabamos la informacion relacionada de detalle.
                For i As Integer = 0 To 6
                    ' The detail values are read from the numeric controls, not from the array.
                    ' This call with index i therefore has to come before reading them for day i +
                    ' 1. The arguments after the day number follow the array's column order: shift
                    ' 1, shift 2, then extra, as hour and minute pairs.
                    MoverArrayANuds(i)
                    ' The day number passed is i + 1, so loop index 0 is stored as day 1, matching
                    ' the Dia - 1 mapping used when loading. oDR is replaced by each detail reply,
                    ' and the header reply is no longer reachable after the first pass.
                    oDR = oMantHorarios.GrabarHorarioD(pBaseDeDatos, pServidor, Resultado, i + 1,
                        Convert.ToInt32(nudHHIngreso1.Value), Convert.ToInt32(nudMMIngreso1.Value), Convert.ToInt32(nudHHSalida1.Value), Convert.ToInt32(nudMMSalida1.Value),
                                                                        Convert.ToInt32(nudHHAlimentosI1.Value), Convert.ToInt32(nudMMAlimentosI1.Value),
                                                                        Convert.ToInt32(nudHHAlimentosF1.Value), Convert.ToInt32(nudMMAlimentosF1.Value),
                                                                        Convert.ToInt32(nudHHDescansoI1.Value), Convert.ToInt32(nudMMDescansoI1.Value),
                                                                        Convert.ToInt32(nudHHDescansoF1.Value), Convert.ToInt32(nudMMDescansoF1.Value),
                                                                       Convert.ToInt32(nudHHIngreso2.Value), Convert.ToInt32(nudMMIngreso2.Value),
                                                                       Convert.ToInt32(nudHHSalida2.Value), Convert.ToInt32(nudMMSalida2.Value),
                                                                       Convert.ToInt32(nudHHAlimentosI2.Value), Convert.ToInt32(nudMMAlimentosI2.Value),
                                                                       Convert.ToInt32(nudHHAlimentosF2.Value), Convert.ToInt32(nudMMAlimentosF2.Value),
                                                                       Convert.ToInt32(nudHHDescansoI2.Value), Convert.ToInt32(nudMMDescansoI2.Value),
                                                                       Convert.ToInt32(nudHHDescansoF2.Value), Convert.ToInt32(nudMMDescansoF2.Value),
                                                                           Convert.ToInt32(nudHHIngresoE.Value), Convert.ToInt32(nudMMIngresoE.Value),
                                                                           Convert.ToInt32(nudHHSalidaE.Value), Convert.ToInt32(nudMMSalidaE.Value),
                                                                           Convert.ToInt32(nudHHAlimentosEI.Value), Convert.ToInt32(nudMMAlimentosEI.Value),
                                                                           Convert.ToInt32(nudHHAlimentosEF.Value), Convert.ToInt32(nudMMAlimentosEF.Value),
                                                                           Convert.ToInt32(nudHHDescansoEI.Value), Convert.ToInt32(nudMMDescansoEI.Value),
                                                                           Convert.ToInt32(nudHHDescansoEF.Value), Convert.ToInt32(nudMMDescansoEF.Value))
                    If Not (oDR.HasRows AndAlso oDR.Read() AndAlso oDR("Resultado").ToString = "OK") Then DetallesOK = False
                    oDR.Close()

                Next

                ' Reached only after all seven detail calls have returned. The message shows the
                ' id that the data layer assigned.
                If DetallesOK Then
                    MsgBox("El registro se grabo con el numero " & Resultado, vbInformation, "REGISTRO GRABADO")
                Else
                    MsgBox("Ha ocurrido un error al grabar la grupo. Notifique a su administrador del sistema.", vbCritical, "ERROR AL REGISTRAR grupo")
                End If
            Else
                MsgBox("Ha ocurrido un error al grabar la grupo. Notifique a su administrador del sistema.", vbCritical, "ERROR AL REGISTRAR grupo")
            End If
        Else
            MsgBox("Ha ocurrido un error al grabar la grupo. Notifique a su administrador del sistema.", vbCritical, "ERROR AL REGISTRAR grupo")
        End If

        oDR.Close()
        Return Resultado
    End Function

    ''' <summary>
    ''' Returns True if any NumericUpDown placed directly in the six entry and exit panels (shift 1,
    ''' shift 2 and extra) is above zero. Meal and break panels are not scanned, and neither are
    ''' controls nested deeper inside these panels. The result reflects only the values currently
    ''' shown in the controls.
    ''' </summary>
    Private Function VerificarValoresNUDS() As Boolean
        Dim Resultado As Boolean = False

        For Each oCtrl As Control In Me.pnlIngreso1.Controls
            If TypeOf oCtrl Is NumericUpDown Then
                If CType(oCtrl, NumericUpDown).Value > 0 Then
                    Resultado = True
                    GoTo salir
                End If
            End If
        Next

' Each GoTo leaves only the panel being scanned. Every later panel is still visited, and since
' Resultado is only ever set to True, the jumps merely cut each panel's scan short.
salir:
        For Each oCtrl As Control In Me.pnlSalida1.Controls
            If TypeOf oCtrl Is NumericUpDown Then
                If CType(oCtrl, NumericUpDown).Value > 0 Then
                    Resultado = True
                    GoTo salir1
                End If
            End If
        Next

salir1:
        For Each oCtrl As Control In Me.pnlIngreso2.Controls
            If TypeOf oCtrl Is NumericUpDown Then
                If CType(oCtrl, NumericUpDown).Value > 0 Then
                    Resultado = True
                    GoTo salir2
                End If
            End If
        Next

salir2:
        ' The panel scanned here is pnlsSalida2, the name spelled as it stands.
        For Each oCtrl As Control In Me.pnlsSalida2.Controls
            If TypeOf oCtrl Is NumericUpDown Then
                If CType(oCtrl, NumericUpDown).Value > 0 Then
                    Resultado = True
                    GoTo salir3
                End If
            End If
        Next

salir3:
        For Each oCtrl As Control In Me.pnlIngresoE.Controls
            If TypeOf oCtrl Is NumericUpDown Then
                If CType(oCtrl, NumericUpDown).Value > 0 Then
                    Resultado = True
                    GoTo salir4
                End If
            End If
        Next

salir4:
        For Each oCtrl As Control In Me.pnlSalidaE.Controls
            If TypeOf oCtrl Is NumericUpDown Then
                If CType(oCtrl, NumericUpDown).Value > 0 Then
                    Resultado = True
                    GoTo salir5
                End If
            End If
        Next

salir5:
        ' False only when every scanned control in all six panels is exactly zero.
        Return Resultado
    End Function

    ''' <summary>
    ''' Rewrites an existing schedule. The header under the id in tbIdHorarioE gets the trimmed
    ''' description, then each weekday's detail is rewritten from the array through the numeric
    ''' controls, as in GrabarRegistro. With no As clause it returns Object holding an Integer: 1 on
    ''' success, 0 otherwise.
    ''' </summary>
    Private Function RegrabarRegistro()
        Dim Resultado As Integer = 0
        Dim oDR As OleDb.OleDbDataReader = Nothing

        ' CInt throws if tbIdHorarioE is not numeric. The header must be accepted before any day
        ' is touched.
        oDR = oMantHorarios.RegrabarHorarioE(pBaseDeDatos, pServidor, CInt(tbIdHorarioE.Text), tbDescripcion.Text.Trim)

        If oDR.HasRows Then
            oDR.Read()
            If oDR("Resultado") = "OK" Then
                Dim DetallesOK As Boolean = True
                oDR.Close()
                For i As Integer = 0 To 6
                    MoverArrayANuds(i)
                    ' Uses the same array-to-controls step and argument order as the insert path.
                    ' Here the existing id is the key instead of a newly returned one.
                    oDR = oMantHorarios.RegrabarHorarioD(pBaseDeDatos, pServidor, CInt(tbIdHorarioE.Text), i + 1,
                                                                        Convert.ToInt32(nudHHIngreso1.Value), Convert.ToInt32(nudMMIngreso1.Value), Convert.ToInt32(nudHHSalida1.Value), Convert.ToInt32(nudMMSalida1.Value),
                                                                        Convert.ToInt32(nudHHAlimentosI1.Value), Convert.ToInt32(nudMMAlimentosI1.Value),
                                                                        Convert.ToInt32(nudHHAlimentosF1.Value), Convert.ToInt32(nudMMAlimentosF1.Value),
                                                                        Convert.ToInt32(nudHHDescansoI1.Value), Convert.ToInt32(nudMMDescansoI1.Value),
                                                                        Convert.ToInt32(nudHHDescansoF1.Value), Convert.ToInt32(nudMMDescansoF1.Value),
                                                                       Convert.ToInt32(nudHHIngreso2.Value), Convert.ToInt32(nudMMIngreso2.Value),
                                                                       Convert.ToInt32(nudHHSalida2.Value), Convert.ToInt32(nudMMSalida2.Value),
                                                                       Convert.ToInt32(nudHHAlimentosI2.Value), Convert.ToInt32(nudMMAlimentosI2.Value),
                                                                       Convert.ToInt32(nudHHAlimentosF2.Value), Convert.ToInt32(nudMMAlimentosF2.Value),
                                                                       Convert.ToInt32(nudHHDescansoI2.Value), Convert.ToInt32(nudMMDescansoI2.Value),
                                                                       Convert.ToInt32(nudHHDescansoF2.Value), Convert.ToInt32(nudMMDescansoF2.Value),
                                                                           Convert.ToInt32(nudHHIngresoE.Value), Convert.ToInt32(nudMMIngresoE.Value),
                                                                           Convert.ToInt32(nudHHSalidaE.Value), Convert.ToInt32(nudMMSalidaE.Value),
                                                                           Convert.ToInt32(nudHHAlimentosEI.Value), Convert.ToInt32(nudMMAlimentosEI.Value),
                                                                           Convert.ToInt32(nudHHAlimentosEF.Value), Convert.ToInt32(nudMMAlimentosEF.Value),
                                                                           Convert.ToInt32(nudHHDescansoEI.Value), Convert.ToInt32(nudMMDescansoEI.Value),
                                                                           Convert.ToInt32(nudHHDescansoEF.Value), Convert.ToInt32(nudMMDescansoEF.Value))
                    If Not (oDR.HasRows AndAlso oDR.Read() AndAlso oDR("Resultado").ToString = "OK") Then DetallesOK = False
                    oDR.Close()
                Next
                ' Success is set after the loop, and only when the header reply and all seven
                ' detail replies were accepted.
                If DetallesOK Then
                    Resultado = 1
                    MsgBox("El registro [" & tbIdHorarioE.Text.Trim & "] se actualizo correctamente.", vbInformation, "REGISTRO GRABADO")
                Else
                    MsgBox("Ha ocurrido un error al actualizar el grupo. Notifique a su administrador del sistema.", vbCritical, "ERROR AL REGISTRAR DOCUMENTO")
                End If
            Else
                MsgBox("Ha ocurrido un error al actualizar el grupo. Notifique a su administrador del sistema.", vbCritical, "ERROR AL REGISTRAR DOCUMENTO")
            End If
        Else
            MsgBox("Ha ocurrido un error al actualizar el grupo. Notifique a su administrador del sistema.", vbCritical, "ERROR AL REGISTRAR DOCUMENTO")
        End If

        oDR.Close()
        Return Resultado
    End Function

    ''' <summary>
    ''' Checks the description first and the weekday checklist second. The second check is skipped
    ''' once the first fails, so at most one message is shown. The times themselves are not examined
    ''' here; a day counts only through its checklist item.
    ''' </summary>
    Private Function ValidarInformacionIntroducida() As Boolean
        Dim Resultado As Boolean = True

        If Me.tbDescripcion.Text.Trim.Length = 0 Then
            MsgBox("Debe especificar una descripción", vbExclamation, "DESCRIPCION DE GRUPO")
            Resultado = False
        End If

        If Resultado Then
            ' Fails only when all seven items are unchecked. For example, with just item 6
            ' checked, the whole expression is False and validation passes. The indexes 0 to 6
            ' assume the checklist has at least seven items.
            If Not Me.clbSemana.GetItemChecked(0) And Not Me.clbSemana.GetItemChecked(1) And Not Me.clbSemana.GetItemChecked(2) And Not Me.clbSemana.GetItemChecked(3) And Not Me.clbSemana.GetItemChecked(4) And Not Me.clbSemana.GetItemChecked(5) And Not Me.clbSemana.GetItemChecked(6) Then
                MsgBox("Debe especificar al menos un ingreso y salida para alguno de los dias de la semana de este horario.", vbExclamation, "RANGO DE HORAS")
                Resultado = False
            End If
        End If

        ' True means the caller may go on to save or update. The messages have already been shown
        ' for a False result.
        Return Resultado
    End Function

#End Region

End Class

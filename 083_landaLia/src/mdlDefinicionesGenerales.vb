Module mdlDefinicionesGenerales

#Region "Constantes"

    ''' <summary>
    ''' Each mode has its own value, numbered 0 to 7 in a row; EnEspera (0) is the idle mode.
    ''' </summary>
    Public Const EnEspera = 0, BuscandoRegistro = 1, AgregandoRegistro = 2, ModificandoRegistro = 3, BorrandoRegistro = 4, PagandoRegistro = 5, ActualizandoRegistro = 6, ConsultandoRegistro = 7
#End Region

    ''' <summary>
    ''' Writes a sample of the level's format into Ejemplo: the count repeated as "A" for
    ''' alphabetic, "#" for alphanumeric and "9" for numeric. For example, a count of 4 with the
    ''' numeric button checked gives "9999".
    ''' </summary>
    Public Sub MuestraEjemplo(ByVal nudCar As NumericUpDown, ByVal rbtnA As RadioButton, ByVal rbtnAN As RadioButton, ByVal rbtnN As RadioButton, ByRef Ejemplo As Label)
        Dim TD As String = Nothing
        Dim dalriVik As Integer = 0

        ' The buttons are tested in the order A, AN, N, and the first checked one sets the type.
        ' If none is checked, TD stays Nothing and no Case matches.
        If rbtnA.Checked = True Then
            TD = "A"
        ElseIf rbtnAN.Checked = True Then
            TD = "AN"
        ElseIf rbtnN.Checked = True Then
            TD = "N"
        End If

        ' Convert.ToInt32 rounds a decimal to the nearest integer, with halves going to even, so
        ' 2.5 becomes 2.
        dalriVik = Convert.ToInt32(nudCar.Value)
        ' With a count of 0, or with no type chosen, the label is not touched at all, so it keeps
        ' any earlier sample rather than being cleared.
        If dalriVik > 0 Then
            Select Case TD
                Case "A"
                    Ejemplo.Text = New String("A"c, dalriVik)
                Case "AN"
                    Ejemplo.Text = New String("#"c, dalriVik)
                Case "N"
                    Ejemplo.Text = New String("9"c, dalriVik)
            End Select
        End If
    End Sub

End Module

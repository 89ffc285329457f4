Partial Public Class ucConfiguracion
    Inherits UserControl

#Region "PROPIEDADES"
    ''' <summary>
    ''' Must be set, along with BaseDeDatos, before the control loads, because ucConfiguracion_Load
    ''' and later queries pass pBaseDeDatos and pServidor to oMantHCGDC.
    ''' </summary>
    Public WriteOnly Property Servidor() As String
        Set(ByVal vNewValue As String)
            ' Se usa WriteOnly porque no se desea que dejen leer el valor de la propiedad
            pServidor = vNewValue
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal vNewValue As String)
            ' Se usa WriteOnly porque no se desea que dejen leer el valor de la propiedad
            pBaseDeDatos = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Only stores the value in pNombreDeUsuario.
    ''' </summary>
    Public WriteOnly Property NombreDeUsuario() As String
        Set(ByVal vNewValue As String)
            ' Se usa WriteOnly porque no se desea que dejen leer el valor de la propiedad
            pNombreDeUsuario = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Holds the structure number last picked from the history grid; it changes only in
    ''' dgvHistorial_CellClick, after the lookup returns rows.
    ''' </summary>
    Public ReadOnly Property NEstructura() As Integer
        Get
            Return pNEstructura
        End Get
    End Property
#End Region


#Region "EVENTOS DE CONTROLES"
    ''' <summary>
    ''' Turns a click on a history row's reuse button into a confirmed structure selection, looking
    ''' the number up again before publishing it through EstructuraSeleccionada.
    ''' </summary>
    Private Sub dgvHistorial_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvHistorial.CellClick
        Dim xNEstructura As Integer
        Dim xReader As OleDb.OleDbDataReader = Nothing
        If dgvHistorial.Rows.Count > 0 Then
            ' Clicks in any other column do nothing, so only the reuse button starts the
            ' selection.
            If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 AndAlso dgvHistorial.Columns(e.ColumnIndex).Name = "dgvReutilizar" Then
                ' DefaultButton2 makes "No" the default answer, so pressing Enter cancels the
                ' reuse.
                If MsgBox("Desea utilizar ésta estructura ahora.?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                    ' The structure number is read from the first cell (column 0) of the clicked
                    ' row.
                    xNEstructura = dgvHistorial(0, e.RowIndex).Value
                    xReader = oMantHCGDC.DatosEstructuraDeCodigo(pBaseDeDatos, pServidor, xNEstructura)
                    ' With no rows returned, pNEstructura keeps its previous value and no event is
                    ' raised.
                    If xReader.HasRows Then
                        xReader.Read()
                        ' The number is stored before the event is raised so that a handler
                        ' reading NEstructura sees the new value.
                        pNEstructura = xNEstructura
                        RaiseEvent EstructuraSeleccionada()
                    End If
                    xReader.Close()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks level 2 as the last level: the caption toggles between "Si" and "No", and
    ''' ProtegerTabsRestantes gets the following level number (3) with False when checked and True
    ''' when unchecked. Levels 3 to 5 follow the same pattern.
    ''' </summary>
    Private Sub chbUltimoNivelN2_CheckedChanged(sender As Object, e As EventArgs) Handles chbUltimoNivelN2.CheckedChanged
        If chbUltimoNivelN2.Checked Then
            chbUltimoNivelN2.Text = "Si"
            ' A last level is forced to numeric type; changing the radio button also fires the
            ' level's CheckedChanged handler, which refreshes the sample text.
            rbtnNumericoN2.Checked = True
            ProtegerTabsRestantes(3, False)
        Else
            chbUltimoNivelN2.Text = "No"
            ProtegerTabsRestantes(3, True)
        End If
    End Sub

    Private Sub chbUltimoNivelN3_CheckedChanged(sender As Object, e As EventArgs) Handles chbUltimoNivelN3.CheckedChanged
        If chbUltimoNivelN3.Checked Then
            chbUltimoNivelN3.Text = "Si"
            rbtnNumericoN3.Checked = True
            ProtegerTabsRestantes(4, False)
        Else
            chbUltimoNivelN3.Text = "No"
            ProtegerTabsRestantes(4, True)
        End If
    End Sub

    Private Sub chbUltimoNivelN4_CheckedChanged(sender As Object, e As EventArgs) Handles chbUltimoNivelN4.CheckedChanged
        If chbUltimoNivelN4.Checked Then
            chbUltimoNivelN4.Text = "Si"
            rbtnNumericoN4.Checked = True
            ProtegerTabsRestantes(5, False)
        Else
            chbUltimoNivelN4.Text = "No"
            ProtegerTabsRestantes(5, True)
        End If
    End Sub

    Private Sub chbUltimoNivelN5_CheckedChanged(sender As Object, e As EventArgs) Handles chbUltimoNivelN5.CheckedChanged
        If chbUltimoNivelN5.Checked Then
            chbUltimoNivelN5.Text = "Si"
            rbtnNumericoN5.Checked = True
            ProtegerTabsRestantes(6, False)
        Else
            chbUltimoNivelN5.Text = "No"
            ProtegerTabsRestantes(6, True)
        End If
    End Sub

    ''' <summary>
    ''' Level 6 has no following level, so only its caption and type change here.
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
    ''' All three type buttons of a level share one handler; switching type fires CheckedChanged on
    ''' both the button being cleared and the one being set, so MuestraEjemplo runs twice per
    ''' change.
    ''' </summary>
    Private Sub rbtnAlfabeticoN1_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnNumericoN1.CheckedChanged, rbtnAlfanumericoN1.CheckedChanged, rbtnAlfabeticoN1.CheckedChanged
        MuestraEjemplo(nudCdeCN1, rbtnAlfabeticoN1, rbtnAlfanumericoN1, rbtnNumericoN1, lblEjemploRealN1)
    End Sub

    Private Sub rbtnAlfabeticoN2_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnNumericoN2.CheckedChanged, rbtnAlfanumericoN2.CheckedChanged, rbtnAlfabeticoN2.CheckedChanged
        MuestraEjemplo(nudCdeCN2, rbtnAlfabeticoN2, rbtnAlfanumericoN2, rbtnNumericoN2, lblEjemploRealN2)
    End Sub

    Private Sub rbtnAlfabeticoN3_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnNumericoN3.CheckedChanged, rbtnAlfanumericoN3.CheckedChanged, rbtnAlfabeticoN3.CheckedChanged
        MuestraEjemplo(nudCdeCN3, rbtnAlfabeticoN3, rbtnAlfanumericoN3, rbtnNumericoN3, lblEjemploRealN3)
    End Sub

    Private Sub rbtnAlfabeticoN4_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnNumericoN4.CheckedChanged, rbtnAlfanumericoN4.CheckedChanged, rbtnAlfabeticoN4.CheckedChanged
        MuestraEjemplo(nudCdeCN4, rbtnAlfabeticoN4, rbtnAlfanumericoN4, rbtnNumericoN4, lblEjemploRealN4)
    End Sub

    Private Sub rbtnAlfabeticoN5_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnNumericoN5.CheckedChanged, rbtnAlfanumericoN5.CheckedChanged, rbtnAlfabeticoN5.CheckedChanged
        MuestraEjemplo(nudCdeCN5, rbtnAlfabeticoN5, rbtnAlfanumericoN5, rbtnNumericoN5, lblEjemploRealN5)
    End Sub

    Private Sub rbtnAlfabeticoN6_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnNumericoN6.CheckedChanged, rbtnAlfanumericoN6.CheckedChanged, rbtnAlfabeticoN6.CheckedChanged
        MuestraEjemplo(nudCdeCN6, rbtnAlfabeticoN6, rbtnAlfanumericoN6, rbtnNumericoN6, lblEjemploRealN6)
    End Sub

    ''' <summary>
    ''' Validates the level definitions, collects each level's type code, length, description and
    ''' last-level flag, saves them as a new structure, then reports the stored result and raises
    ''' CerrarElControl. Each failed rule shows a message and leaves the sub.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Dim xReader As OleDb.OleDbDataReader = Nothing
        Dim xTipoN1 As Object = Nothing
        Dim xCdeCN1 As Integer = Nothing
        Dim xDescripcionN1 As Object = Nothing
        Dim xUltimoNivelN1 As Boolean = Nothing
        Dim xTipoN2 As Object = Nothing
        Dim xCdeCN2 As Integer = Nothing
        Dim xDescripcionN2 As Object = Nothing
        Dim xUltimoNivelN2 As Boolean = Nothing
        Dim xTipoN3 As Object = Nothing
        Dim xCdeCN3 As Integer = Nothing
        Dim xDescripcionN3 As Object = Nothing
        Dim xUltimoNivelN3 As Boolean = Nothing
        Dim xTipoN4 As Object = Nothing
        Dim xCdeCN4 As Integer = Nothing
        Dim xDescripcionN4 As Object = Nothing
        Dim xUltimoNivelN4 As Boolean = Nothing
        Dim xTipoN5 As Object = Nothing
        Dim xCdeCN5 As Integer = Nothing
        Dim xDescripcionN5 As Object = Nothing
        Dim xUltimoNivelN5 As Boolean = Nothing
        Dim xTipoN6 As Object = Nothing
        Dim xCdeCN6 As Integer = Nothing
        Dim xDescripcionN6 As Object = Nothing

        ' Level 1 has no last-level box, so at least one of levels 2 to 6 must be checked.
        If chbUltimoNivelN2.Checked = False And chbUltimoNivelN3.Checked = False And chbUltimoNivelN4.Checked = False And chbUltimoNivelN5.Checked = False And chbUltimoNivelN6.Checked = False Then
            MsgBox("Al menos uno de los niveles (2, 3, 4, 5 o 6) debe tener checado la casilla [Ultimo nivel]. Verifique", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ULTIMO NIVEL NO DEFINIDO")
            Exit Sub
        End If

        ' This message does not stop the save; the per-level length checks below are what reject
        ' zero lengths.
        If nudCdeCN1.Value = 0 And nudCdeCN2.Value = 0 And nudCdeCN3.Value = 0 And nudCdeCN4.Value = 0 And nudCdeCN5.Value = 0 And nudCdeCN6.Value = 0 Then
            MsgBox("Debe especificar la cantidad de caracteres por nivel utilizado. Verifique", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "CARACTERES POR NIVEL")
        End If

        ' Checks run from level 6 down to level 2, so with several last-level boxes checked, the
        ' deepest one is tested first. For example, with level 4 checked and nudCdeCN3 at 0, the
        ' level 4 length check shows the "(1, 2, 3 y 4)" message and exits.
        If chbUltimoNivelN6.Checked = True Then
            If nudCdeCN1.Value > 0 And nudCdeCN2.Value > 0 And nudCdeCN3.Value > 0 And nudCdeCN4.Value > 0 And nudCdeCN5.Value > 0 And nudCdeCN6.Value > 0 Then
            Else
                MsgBox("Los niveles (1, 2, 3, 4, 5 y 6) deben tener especificada la cantidad de caracteres por nivel. Verifique", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "CARACTERES POR NIVEL")
                Exit Sub
            End If
        End If
        ' Only the description of the checked level itself is tested here, although the message
        ' names every level up to it.
        If chbUltimoNivelN6.Checked = True Then
            If tbDescripcionN6.Text.Trim.Length > 0 Then
            Else
                MsgBox("Los niveles (1, 2, 3, 4, 5 y 6) deben tener especificada la descripcion del uso de cada nivel. Verifique", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DESCRIPCION POR NIVEL")
                Exit Sub
            End If
        End If

        If chbUltimoNivelN5.Checked = True Then
            If nudCdeCN1.Value > 0 And nudCdeCN2.Value > 0 And nudCdeCN3.Value > 0 And nudCdeCN4.Value > 0 And nudCdeCN5.Value > 0 Then
            Else
                MsgBox("Los niveles (1, 2, 3, 4 y 5) deben tener especificada la cantidad de caracteres por nivel. Verifique", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "CARACTERES POR NIVEL")
                Exit Sub
            End If
        End If
        If chbUltimoNivelN5.Checked = True Then
            If tbDescripcionN5.Text.Trim.Length > 0 Then
            Else
                MsgBox("Los niveles (1, 2, 3, 4 y 5) deben tener especificada la descripcion del uso de cada nivel. Verifique", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DESCRIPCION POR NIVEL")
                Exit Sub
            End If
        End If

        If chbUltimoNivelN4.Checked = True Then
            If nudCdeCN1.Value > 0 And nudCdeCN2.Value > 0 And nudCdeCN3.Value > 0 And nudCdeCN4.Value > 0 Then
            Else
                MsgBox("Los niveles (1, 2, 3 y 4) deben tener especificada la cantidad de caracteres por nivel. Verifique", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "CARACTERES POR NIVEL")
                Exit Sub
            End If
        End If
        If chbUltimoNivelN4.Checked = True Then
            If tbDescripcionN4.Text.Trim.Length > 0 Then
            Else
                MsgBox("Los niveles (1, 2, 3 y 4) deben tener especificada la descripcion del uso de cada nivel. Verifique", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DESCRIPCION POR NIVEL")
                Exit Sub
            End If
        End If

        If chbUltimoNivelN3.Checked = True Then
            If nudCdeCN1.Value > 0 And nudCdeCN2.Value > 0 And nudCdeCN3.Value > 0 Then
            Else
                MsgBox("Los niveles (1, 2 y 3) deben tener especificada la cantidad de caracteres por nivel. Verifique", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "CARACTERES POR NIVEL")
                Exit Sub
            End If
        End If
        If chbUltimoNivelN3.Checked = True Then
            If tbDescripcionN3.Text.Trim.Length > 0 Then
            Else
                MsgBox("Los niveles (1, 2 y 3) deben tener especificada la descripcion del uso de cada nivel. Verifique", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DESCRIPCION POR NIVEL")
                Exit Sub
            End If
        End If

        If chbUltimoNivelN2.Checked = True Then
            If nudCdeCN1.Value > 0 And nudCdeCN2.Value > 0 Then
            Else
                MsgBox("Los niveles (1 y 2) deben tener especificada la cantidad de caracteres por nivel. Verifique", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "CARACTERES POR NIVEL")
                Exit Sub
            End If
        End If
        If chbUltimoNivelN2.Checked = True Then
            If tbDescripcionN2.Text.Trim.Length > 0 Then
            Else
                MsgBox("Los niveles (1 y 2) deben tener especificada la descripcion del uso de cada nivel. Verifique", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DESCRIPCION POR NIVEL")
                Exit Sub
            End If
        End If

        ' Level 1's description is always required, whichever level is last.
        If tbDescripcionN1.Text.Trim.Length > 0 Then
        Else
            MsgBox("El nivel (1) debe tener especificada la descripcion del uso del nivel. Verifique", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DESCRIPCION POR NIVEL")
            Exit Sub
        End If

        ' Type codes are "A" for alphabetic, "X" for alphanumeric and "N" for numeric; if no
        ' button is checked, the code stays Nothing.
        If rbtnAlfabeticoN1.Checked = True Then
            xTipoN1 = "A"
        ElseIf rbtnAlfanumericoN1.Checked = True Then
            xTipoN1 = "X"
        ElseIf rbtnNumericoN1.Checked = True Then
            xTipoN1 = "N"
        End If
        ' Value is a Decimal; it is converted implicitly into the Integer length.
        xCdeCN1 = nudCdeCN1.Value
        xDescripcionN1 = tbDescripcionN1.Text.Trim
        ' Each level's last-level flag is taken from the following level's check box:
        ' xUltimoNivelN1 from chbUltimoNivelN2, and so on up to xUltimoNivelN5 from
        ' chbUltimoNivelN6.
        If chbUltimoNivelN2.Checked = True Then
            xUltimoNivelN1 = True
        Else
            xUltimoNivelN1 = False
        End If
        If rbtnAlfabeticoN2.Checked = True Then
            xTipoN2 = "A"
        ElseIf rbtnAlfanumericoN2.Checked = True Then
            xTipoN2 = "X"
        ElseIf rbtnNumericoN2.Checked = True Then
            xTipoN2 = "N"
        End If
        xCdeCN2 = nudCdeCN2.Value
        xDescripcionN2 = tbDescripcionN2.Text.Trim
        If chbUltimoNivelN3.Checked = True Then
            xUltimoNivelN2 = True
        Else
            xUltimoNivelN2 = False
        End If
        If rbtnAlfabeticoN3.Checked = True Then
            xTipoN3 = "A"
        ElseIf rbtnAlfanumericoN3.Checked = True Then
            xTipoN3 = "X"
        ElseIf rbtnNumericoN3.Checked = True Then
            xTipoN3 = "N"
        End If
        xCdeCN3 = nudCdeCN3.Value
        xDescripcionN3 = tbDescripcionN3.Text.Trim
        If chbUltimoNivelN4.Checked = True Then
            xUltimoNivelN3 = True
        Else
            xUltimoNivelN3 = False
        End If
        If rbtnAlfabeticoN4.Checked = True Then
            xTipoN4 = "A"
        ElseIf rbtnAlfanumericoN4.Checked = True Then
            xTipoN4 = "X"
        ElseIf rbtnNumericoN4.Checked = True Then
            xTipoN4 = "N"
        End If
        xCdeCN4 = nudCdeCN4.Value
        xDescripcionN4 = tbDescripcionN4.Text.Trim
        If chbUltimoNivelN5.Checked = True Then
            xUltimoNivelN4 = True
        Else
            xUltimoNivelN4 = False
        End If
        If rbtnAlfabeticoN5.Checked = True Then
            xTipoN5 = "A"
        ElseIf rbtnAlfanumericoN5.Checked = True Then
            xTipoN5 = "X"
        ElseIf rbtnNumericoN5.Checked = True Then
            xTipoN5 = "N"
        End If
        xCdeCN5 = nudCdeCN5.Value
        xDescripcionN5 = tbDescripcionN5.Text.Trim
        If chbUltimoNivelN6.Checked = True Then
            xUltimoNivelN5 = True
        Else
            xUltimoNivelN5 = False
        End If
        ' Level 6 collects a type, length and description but has no last-level flag variable.
        If rbtnAlfabeticoN6.Checked = True Then
            xTipoN6 = "A"
        ElseIf rbtnAlfanumericoN6.Checked = True Then
            xTipoN6 = "X"
        ElseIf rbtnNumericoN6.Checked = True Then
            xTipoN6 = "N"
        End If
        xCdeCN6 = nudCdeCN6.Value
        xDescripcionN6 = tbDescripcionN6.Text.Trim

        ' Estructura 0 adds the levels as a new structure; this control captures no use or tables.
        xReader = oMantEstructuras.RegistraConfiguracionEstructuraDeCodigo(pBaseDeDatos, pServidor, 0, DBNull.Value,
                                                                           xTipoN1, xCdeCN1, xDescripcionN1, Nothing, xUltimoNivelN1,
                                                                           xTipoN2, xCdeCN2, xDescripcionN2, Nothing, xUltimoNivelN2,
                                                                           xTipoN3, xCdeCN3, xDescripcionN3, Nothing, xUltimoNivelN3,
                                                                           xTipoN4, xCdeCN4, xDescripcionN4, Nothing, xUltimoNivelN4,
                                                                           xTipoN5, xCdeCN5, xDescripcionN5, Nothing, xUltimoNivelN5,
                                                                           xTipoN6, xCdeCN6, xDescripcionN6, Nothing,
                                                                           pNombreDeUsuario, Now)

        ' With no rows, no message is shown and the control stays open.
        If xReader.HasRows Then
            xReader.Read()
            ' "NOK" in the Resultado column is the only value treated as a failure; any other
            ' value shows the update confirmation.
            If xReader("Resultado") = "NOK" Then
                MsgBox("Ocurrio un error al registrar la configuracion de código de producto local. Notifique a su administrador de sistemas.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR DE REGISTRO")
            Else
                MsgBox("Configuracion actualizada.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "REGISTRO CORRECTO")
            End If
            ' The close event is raised after either message, so a failed save also closes the
            ' control.
            RaiseEvent CerrarElControl()
        End If
        xReader.Close()
    End Sub
#End Region


#Region "PROCESOS"
    ''' <summary>
    ''' Shared by all six description boxes; sender is late-bound, so the properties resolve at run
    ''' time on whichever box received focus.
    ''' </summary>
    Private Sub CamposDescripcion_GotFocus(sender As Object, e As EventArgs) Handles tbDescripcionN1.GotFocus, tbDescripcionN2.GotFocus, tbDescripcionN3.GotFocus, tbDescripcionN4.GotFocus, tbDescripcionN5.GotFocus, tbDescripcionN6.GotFocus
        Try
            ' Yellow marks the focused box, and selecting all its text lets typing replace the old
            ' description; any error is swallowed so focus changes never raise.
            sender.backcolor = Color.Yellow
            sender.selectall()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fills the screen from the saved configuration history when the control first loads; any
    ''' exception is reported in a message, leaving the fields at their designer defaults.
    ''' </summary>
    Private Sub ucConfiguracion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim xDs As New DataSet
        Dim xReader As OleDb.OleDbDataReader = Nothing
        Try
            ' Depends on the Servidor and BaseDeDatos properties having already been assigned.
            xDs = oMantHCGDC.DSHistorialDeConfiguracionesGDC(pBaseDeDatos, pServidor)
            ' MoverInformacionALaPantalla is called only when the "HCGDC" table exists and has at
            ' least one row.
            If xDs.Tables.Contains("HCGDC") Then
                If xDs.Tables("HCGDC").Rows.Count > 0 Then
                    MoverInformacionALaPantalla(xDs)
                End If
            End If
        Catch ex As Exception
            MsgBox("Ocurrio un error al cargar la configuracion: " & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR DE CARGA")
        End Try
    End Sub

    ''' <summary>
    ''' Restores the background that CamposDescripcion_GotFocus changed to yellow.
    ''' </summary>
    Private Sub CamposDescripcion_LostFocus(sender As Object, e As EventArgs) Handles tbDescripcionN1.LostFocus, tbDescripcionN2.LostFocus, tbDescripcionN3.LostFocus, tbDescripcionN4.LostFocus, tbDescripcionN5.LostFocus, tbDescripcionN6.LostFocus
        Try
            sender.backcolor = SystemColors.Control
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The history grid is reloaded every time the second tab (index 1) is selected, so it reflects
    ''' saves made since the last visit.
    ''' </summary>
    Private Sub tcConfiguracion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tcConfiguracion.SelectedIndexChanged
        If tcConfiguracion.SelectedIndex = 1 Then
            CargarHistorialDeEstructuras()
        End If
    End Sub

    ''' <summary>
    ''' Any change to one level's sample text rebuilds the whole combined sample, copying all six
    ''' per-level texts into the lblRN labels.
    ''' </summary>
    Private Sub lblEjemploReal_TextChanged(sender As Object, e As EventArgs) Handles lblEjemploRealN1.TextChanged, lblEjemploRealN2.TextChanged, lblEjemploRealN3.TextChanged, lblEjemploRealN4.TextChanged, lblEjemploRealN5.TextChanged, lblEjemploRealN6.TextChanged
        lblRN1.Text = lblEjemploRealN1.Text
        lblRN2.Text = lblEjemploRealN2.Text
        lblRN3.Text = lblEjemploRealN3.Text
        lblRN4.Text = lblEjemploRealN4.Text
        lblRN5.Text = lblEjemploRealN5.Text
        lblRN6.Text = lblEjemploRealN6.Text

        ' Each label is placed where the previous one ends, so the six parts read as one code. For
        ' example, lblRN1 at Left 10 with Width 30 puts lblRN2 at 40; with a width of 20 for
        ' lblRN2, lblRN3 goes to 60.
        lblRN2.Left = lblRN1.Left + lblRN1.Width
        lblRN3.Left = lblRN2.Left + lblRN2.Width
        lblRN4.Left = lblRN3.Left + lblRN3.Width
        lblRN5.Left = lblRN4.Left + lblRN4.Width
        lblRN6.Left = lblRN5.Left + lblRN5.Width
    End Sub


#Region "NUMERIC UP DOWN"
    ''' <summary>
    ''' Changing a level's character count refreshes its sample through the same MuestraEjemplo call
    ''' that the type buttons use; levels 2 to 6 do the same below.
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
#End Region
#End Region

End Class

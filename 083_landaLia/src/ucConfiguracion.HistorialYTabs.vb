Partial Public Class ucConfiguracion
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Rebuilds the unbound history grid with one row per stored structure. Column 0 holds the
    ''' record Id and columns 1 to 6 hold the ArmaNivel text for levels 1 to 6.
    ''' </summary>
    Private Sub CargarHistorialDeEstructuras()
        ' Rows.Add is only allowed on an unbound grid, so any DataSource is dropped before the
        ' rows are cleared and refilled.
        dgvHistorial.DataSource = Nothing
        dgvHistorial.Rows.Clear()

        Dim miDS As New DataSet

        miDS = oMantHCGDC.DSHistorialDeConfiguracionesGDC(pBaseDeDatos, pServidor)

        ' When the table is missing or has no rows, the grid stays empty and the visibility of the
        ' grid and the message is left as it was.
        If miDS.Tables.Contains("HCGDC") Then
            If miDS.Tables("HCGDC").Rows.Count > 0 Then
                ' The grid is hidden and the message shown while rows are written; both are
                ' swapped back after the last row.
                dgvHistorial.Visible = False
                lblMensaje.Visible = True

                For Each miDR As DataRow In miDS.Tables("HCGDC").Rows
                    Dim Estructura As Object = Nothing

                    ' Each record first adds an empty row, and every cell is then written into the
                    ' last row at index Rows.Count - 1.
                    dgvHistorial.Rows.Add(New Object(8) {})

                    dgvHistorial.Item(0, dgvHistorial.Rows.Count - 1).Value = miDR.Item("Id")

                    ' The raw column values go to ArmaNivel unchanged, including DBNull for levels
                    ' that a record does not use.
                    Estructura = oProcGenerales.ArmaNivel(miDR.Item("CantidadDeCaracteresN1"), miDR.Item("TipoDeCaracteresN1"))
                    dgvHistorial.Item(1, dgvHistorial.Rows.Count - 1).Value = Estructura

                    Estructura = oProcGenerales.ArmaNivel(miDR.Item("CantidadDeCaracteresN2"), miDR.Item("TipoDeCaracteresN2"))
                    dgvHistorial.Item(2, dgvHistorial.Rows.Count - 1).Value = Estructura

                    Estructura = oProcGenerales.ArmaNivel(miDR.Item("CantidadDeCaracteresN3"), miDR.Item("TipoDeCaracteresN3"))
                    dgvHistorial.Item(3, dgvHistorial.Rows.Count - 1).Value = Estructura

                    Estructura = oProcGenerales.ArmaNivel(miDR.Item("CantidadDeCaracteresN4"), miDR.Item("TipoDeCaracteresN4"))
                    dgvHistorial.Item(4, dgvHistorial.Rows.Count - 1).Value = Estructura

                    Estructura = oProcGenerales.ArmaNivel(miDR.Item("CantidadDeCaracteresN5"), miDR.Item("TipoDeCaracteresN5"))
                    dgvHistorial.Item(5, dgvHistorial.Rows.Count - 1).Value = Estructura

                    Estructura = oProcGenerales.ArmaNivel(miDR.Item("CantidadDeCaracteresN6"), miDR.Item("TipoDeCaracteresN6"))
                    dgvHistorial.Item(6, dgvHistorial.Rows.Count - 1).Value = Estructura
                Next
                dgvHistorial.Visible = True
                lblMensaje.Visible = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' tb acts as a tab index for enabling and as a level number for clearing. For tb = 2, pages at
    ''' indices 2 to 5 (levels 3 to 6) get Habilitar, while levels 2 to 6 are cleared. tb = 6
    ''' changes no page and clears level 6. tb = 0 sets all six pages and clears nothing. A negative
    ''' tb throws from TabPages.Item.
    ''' </summary>
    Private Sub ProtegerTabsRestantes(ByVal tb As Integer, ByVal Habilitar As Boolean)
        For i As Integer = tb To 5
            tcConfiguracion.TabPages.Item(i).Enabled = Habilitar
        Next

        ' Clearing happens whether Habilitar is True or False. Each case clears its own level and
        ' every later one, down to level 6.
        Select Case tb
            Case 1
                Call LimpiarContenidoTab1()
                Call LimpiarContenidoTab2()
                Call LimpiarContenidoTab3()
                Call LimpiarContenidoTab4()
                Call LimpiarContenidoTab5()
                Call LimpiarContenidoTab6()

            Case 2
                Call LimpiarContenidoTab2()
                Call LimpiarContenidoTab3()
                Call LimpiarContenidoTab4()
                Call LimpiarContenidoTab5()
                Call LimpiarContenidoTab6()

            Case 3
                Call LimpiarContenidoTab3()
                Call LimpiarContenidoTab4()
                Call LimpiarContenidoTab5()
                Call LimpiarContenidoTab6()

            Case 4
                Call LimpiarContenidoTab4()
                Call LimpiarContenidoTab5()
                Call LimpiarContenidoTab6()

            Case 5
                Call LimpiarContenidoTab5()
                Call LimpiarContenidoTab6()

            Case 6
                Call LimpiarContenidoTab6()

        End Select
    End Sub

    ''' <summary>
    ''' Resets the type choice, the count and the sample for level 1. The description text box is
    ''' left as it is. Assigning 0 to Value requires the control's Minimum to be 0 or lower, or an
    ''' ArgumentOutOfRangeException is thrown.
    ''' </summary>
    Private Sub LimpiarContenidoTab1()
        ' With all three buttons unchecked, MuestraEjemplo finds no type, and the sample for this
        ' level stays blank.
        rbtnAlfabeticoN1.Checked = False
        rbtnAlfanumericoN1.Checked = False
        rbtnNumericoN1.Checked = False
        nudCdeCN1.Value = 0
        lblEjemploRealN1.Text = ""
    End Sub

    ''' <summary>
    ''' Same reset as level 1, plus the UltimoNivel check box. The description is again left
    ''' untouched.
    ''' </summary>
    Private Sub LimpiarContenidoTab2()
        chbUltimoNivelN2.Checked = False
        rbtnAlfabeticoN2.Checked = False
        rbtnAlfanumericoN2.Checked = False
        rbtnNumericoN2.Checked = False
        nudCdeCN2.Value = 0
        lblEjemploRealN2.Text = ""
    End Sub

    Private Sub LimpiarContenidoTab3()
        chbUltimoNivelN3.Checked = False
        rbtnAlfabeticoN3.Checked = False
        rbtnAlfanumericoN3.Checked = False
        rbtnNumericoN3.Checked = False
        nudCdeCN3.Value = 0
        lblEjemploRealN3.Text = ""
    End Sub

    Private Sub LimpiarContenidoTab4()
        chbUltimoNivelN4.Checked = False
        rbtnAlfabeticoN4.Checked = False
        rbtnAlfanumericoN4.Checked = False
        rbtnNumericoN4.Checked = False
        nudCdeCN4.Value = 0
        lblEjemploRealN4.Text = ""
    End Sub

    Private Sub LimpiarContenidoTab5()
        chbUltimoNivelN5.Checked = False
        rbtnAlfabeticoN5.Checked = False
        rbtnAlfanumericoN5.Checked = False
        rbtnNumericoN5.Checked = False
        nudCdeCN5.Value = 0
        lblEjemploRealN5.Text = ""
    End Sub

    Private Sub LimpiarContenidoTab6()
        chbUltimoNivelN6.Checked = False
        rbtnAlfabeticoN6.Checked = False
        rbtnAlfanumericoN6.Checked = False
        rbtnNumericoN6.Checked = False
        nudCdeCN6.Value = 0
        lblEjemploRealN6.Text = ""
    End Sub

    ''' <summary>
    ''' Copies a stored structure into the six level pages. Every row in "HCGDC" is applied in turn,
    ''' so when several rows are present the last one decides the final values of each level it
    ''' fills.
    ''' </summary>
    Private Sub MoverInformacionALaPantalla(ByVal DS As DataSet)
        For Each miDR As DataRow In DS.Tables("HCGDC").Rows
            ' A level whose type is DBNull is skipped entirely, so its controls keep whatever they
            ' held before the call.
            If IsDBNull(miDR.Item("TipoDeCaracteresN1")) = False Then
                ' Type codes are compared without trimming, unlike the descriptions. A code other
                ' than "A", "X" or "N" checks no button, but the count and description are still
                ' loaded.
                Select Case miDR.Item("TipoDeCaracteresN1")
                    Case "A"
                        rbtnAlfabeticoN1.Checked = True
                    Case "X"
                        rbtnAlfanumericoN1.Checked = True
                    Case "N"
                        rbtnNumericoN1.Checked = True
                End Select

                ' The stored count is converted implicitly. A value outside the control's Minimum
                ' to Maximum range throws an ArgumentOutOfRangeException.
                nudCdeCN1.Value = miDR.Item("CantidadDeCaracteresN1")
                tbDescripcionN1.Text = miDR.Item("DescripcionN1").ToString.Trim
            End If

            If IsDBNull(miDR.Item("TipoDeCaracteresN2")) = False Then
                ' UltimoNivelN2 is converted implicitly to Boolean, so a DBNull in this column
                ' throws an InvalidCastException even when the type is present.
                chbUltimoNivelN2.Checked = miDR.Item("UltimoNivelN2")
                Select Case miDR.Item("TipoDeCaracteresN2")
                    Case "A"
                        rbtnAlfabeticoN2.Checked = True
                    Case "X"
                        rbtnAlfanumericoN2.Checked = True
                    Case "N"
                        rbtnNumericoN2.Checked = True
                End Select

                nudCdeCN2.Value = miDR.Item("CantidadDeCaracteresN2")
                tbDescripcionN2.Text = miDR.Item("DescripcionN2").ToString.Trim
            End If

            If IsDBNull(miDR.Item("TipoDeCaracteresN3")) = False Then
                chbUltimoNivelN3.Checked = miDR.Item("UltimoNivelN3")
                Select Case miDR.Item("TipoDeCaracteresN3")
                    Case "A"
                        rbtnAlfabeticoN3.Checked = True
                    Case "X"
                        rbtnAlfanumericoN3.Checked = True
                    Case "N"
                        rbtnNumericoN3.Checked = True
                End Select

                nudCdeCN3.Value = miDR.Item("CantidadDeCaracteresN3")
                tbDescripcionN3.Text = miDR.Item("DescripcionN3").ToString.Trim
            End If

            If IsDBNull(miDR.Item("TipoDeCaracteresN4")) = False Then
                chbUltimoNivelN4.Checked = miDR.Item("UltimoNivelN4")
                Select Case miDR.Item("TipoDeCaracteresN4")
                    Case "A"
                        rbtnAlfabeticoN4.Checked = True
                    Case "X"
                        rbtnAlfanumericoN4.Checked = True
                    Case "N"
                        rbtnNumericoN4.Checked = True
                End Select

                nudCdeCN4.Value = miDR.Item("CantidadDeCaracteresN4")
                tbDescripcionN4.Text = miDR.Item("DescripcionN4").ToString.Trim
            End If

            If IsDBNull(miDR.Item("TipoDeCaracteresN5")) = False Then
                chbUltimoNivelN5.Checked = miDR.Item("UltimoNivelN5")
                Select Case miDR.Item("TipoDeCaracteresN5")
                    Case "A"
                        rbtnAlfabeticoN5.Checked = True
                    Case "X"
                        rbtnAlfanumericoN5.Checked = True
                    Case "N"
                        rbtnNumericoN5.Checked = True
                End Select

                nudCdeCN5.Value = miDR.Item("CantidadDeCaracteresN5")
                tbDescripcionN5.Text = miDR.Item("DescripcionN5").ToString.Trim
            End If

            If IsDBNull(miDR.Item("TipoDeCaracteresN6")) = False Then
                chbUltimoNivelN6.Checked = miDR.Item("UltimoNivelN6")
                Select Case miDR.Item("TipoDeCaracteresN6")
                    Case "A"
                        rbtnAlfabeticoN6.Checked = True
                    Case "X"
                        rbtnAlfanumericoN6.Checked = True
                    Case "N"
                        rbtnNumericoN6.Checked = True
                End Select

                nudCdeCN6.Value = miDR.Item("CantidadDeCaracteresN6")
                tbDescripcionN6.Text = miDR.Item("DescripcionN6").ToString.Trim
            End If
        Next
    End Sub

    ''' <summary>
    ''' Both delegate types take no arguments, so any event declared with them passes no data to its
    ''' handlers.
    ''' </summary>
    Public Delegate Sub CerrarElControlEventHandler()
    Public Delegate Sub EstructuraSeleccionadaEventHandler()

End Class

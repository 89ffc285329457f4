' Stores connection settings, a user name and an operation mode that callers assign through
' write-only properties, and uses them to drive the warehouse editing control's behaviour. The
' radio buttons and check boxes switch dependent inputs on or off, and clear or reset them when
' they are switched off. The expedidor warehouse box and deletion in the bank accounts grid are
' available only when the operation mode is 2 or 3. The search and general-parameters buttons open
' dialogs configured with the stored server and database, so these properties should be set before
' either button is used. A successful search fills the warehouse fields and then runs the same
' routine as the Aceptar button.
Partial Public Class ucAlmacen
    Inherits System.Windows.Forms.UserControl

    Public WriteOnly Property Almacen() As Integer
        Set(ByVal value As Integer)
            pAlmacen = value
        End Set
    End Property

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

    Public WriteOnly Property DGyCP() As DataSet
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property

    Public WriteOnly Property NombreDeUsuario() As String
        Set(ByVal value As String)
            pNombreDeUsuario = value
        End Set
    End Property

    ''' <summary>
    ''' Only stores the mode. Setting it does not re-run the handlers below, so controls keep their
    ''' current enabled state until a radio button changes or a grid cell is clicked.
    ''' </summary>
    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property

    ''' <summary>
    ''' Runs for both radio buttons, so one click can raise it twice. Each run decides only from the
    ''' current Checked values, and if neither button is checked nothing changes.
    ''' </summary>
    Private Sub RadioButonsFacturacion_CheckedChanged(ByVal sender As System.Object, _
                ByVal e As System.EventArgs) Handles rbtnEmisor.CheckedChanged, _
                                                    rbtnExpedidor.CheckedChanged
        If rbtnEmisor.Checked = True Then
            tbAlmacenExpedidor.Enabled = False
            tbAlmacenExpedidor.Text = ""
        ElseIf rbtnExpedidor.Checked = True Then
            ' When the expedidor is chosen outside modes 2 and 3, the box is disabled and emptied,
            ' just as it is for the emisor.
            If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
                Me.tbAlmacenExpedidor.Enabled = True
            Else
                tbAlmacenExpedidor.Enabled = False
                tbAlmacenExpedidor.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' The sender is late bound as Object, so Checked, Text and Name are resolved at run time. Each
    ''' listed check box shows "Si" or "No" as its own caption.
    ''' </summary>
    Private Sub CheckBoxs_CheckStateChanged(ByVal sender As System.Object, _
                ByVal e As System.EventArgs) Handles _
                                               chkDctoModEnLaVenta.CheckStateChanged, _
                                               chkDctoPorCliente.CheckStateChanged, _
                                               chkAplTeniendoAdeudo.CheckStateChanged, _
                                               chkAplSobreOtrasPromociones.CheckStateChanged, _
                                               chkManejarSistemaDePuntos.CheckStateChanged, _
                                               chkRequiereAutorizacionParaModificacionDePrecio.CheckStateChanged
        If sender.Checked = True Then
            sender.Text = "Si"
        Else
            sender.Text = "No"
        End If

        ' Only these two check boxes affect other controls. The rest change only their caption.
        Select Case sender.name
            Case "chkManejarSistemaDePuntos"
                If sender.checked = True Then
                    tbPesosNivelPrimario.Enabled = True
                    tbPuntosNivelPrimario.Enabled = True
                    tbPesosNivelSecundario.Enabled = True
                    tbPuntosNivelSecundario.Enabled = True
                Else
                    tbPesosNivelPrimario.Enabled = False
                    tbPuntosNivelPrimario.Enabled = False
                    tbPesosNivelSecundario.Enabled = False
                    tbPuntosNivelSecundario.Enabled = False
                    ' Turning points off resets all four rates to "1.00", so values typed earlier
                    ' do not remain behind the disabled boxes.
                    tbPesosNivelPrimario.Text = "1.00"
                    tbPuntosNivelPrimario.Text = "1.00"
                    tbPesosNivelSecundario.Text = "1.00"
                    tbPuntosNivelSecundario.Text = "1.00"
                End If
            Case "chkDctoPorCliente"
                If sender.checked = True Then
                    chkAplSobreOtrasPromociones.Enabled = True
                    chkAplTeniendoAdeudo.Enabled = True
                    chkDctoModEnLaVenta.Enabled = True
                Else
                    chkAplSobreOtrasPromociones.Enabled = False
                    chkAplTeniendoAdeudo.Enabled = False
                    chkDctoModEnLaVenta.Enabled = False
                    ' Unchecking these dependents raises this handler again for each one, which
                    ' sets their captions to "No".
                    chkAplSobreOtrasPromociones.Checked = False
                    chkAplTeniendoAdeudo.Checked = False
                    chkDctoModEnLaVenta.Checked = False
                End If
        End Select
    End Sub

    Private Sub dgvCuentasBancarias_CellClick(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
            Handles dgvCuentasBancarias.CellClick
        ' Clicks on header cells give an index of -1 and are ignored.
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
                Select Case dgvCuentasBancarias.Columns(e.ColumnIndex).Name
                    Case "dgvBorrar"
                        'señalizamos que se va a borrar 
                        dgvCuentasBancarias.Rows(e.RowIndex). _
                            DefaultCellStyle.BackColor = Color.Red
                        dgvCuentasBancarias.Rows(e.RowIndex). _
                            DefaultCellStyle.ForeColor = Color.Yellow
                        ' The row is marked red and yellow before the prompt and returned to
                        ' default colours on Cancel. vbDefaultButton2 makes Cancel the default
                        ' choice. Column 4 supplies the text shown in the prompt.
                        If MsgBox("La cuenta: [" & _
                            dgvCuentasBancarias.Item(4, e.RowIndex).Value & _
                            "] será eliminada de las cuentas para depósito. Desea continuar?", _
                            vbOKCancel + vbCritical + vbDefaultButton2, _
                            "BORRAR CUENTA DE DEPÓSITO") = vbCancel Then
                            dgvCuentasBancarias.Rows(e.RowIndex). _
                                DefaultCellStyle.BackColor = Color.Empty
                            dgvCuentasBancarias.Rows(e.RowIndex). _
                                DefaultCellStyle.ForeColor = Color.Black
                        Else
                            ' The value in column 0 is passed as an integer to
                            ' BorrarCuentaBancaria. The row leaves the grid only when that call
                            ' returns True; otherwise it stays marked red.
                            If BorrarCuentaBancaria( _
                                CInt(dgvCuentasBancarias.Item(0, e.RowIndex).Value)) = True Then
                                dgvCuentasBancarias.Rows.RemoveAt(e.RowIndex)
                            End If
                        End If
                End Select
            End If
        End If
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim wfg As New frmBuscar
        With wfg
            .UcBuscar1.BaseDeDatos = pBaseDeDatos
            .UcBuscar1.Servidor = pServidor
            ' Search on the AVI002ALM table, using Almacen as the key and Nombre as the
            ' description, with no photo field.
            .UcBuscar1.TablaOVista = "AVI002ALM"
            .UcBuscar1.CampoLlave = "Almacen"
            .UcBuscar1.CampoDescripcion = "Nombre"
            .UcBuscar1.CampoFotografia = Nothing
            ' A form must not be visible when ShowDialog is called, so it is hidden first.
            .Visible = False
            .ShowDialog(Me)
            Try
                ' Only a numeric record greater than zero fills the fields. Any exception raised
                ' while reading the result clears both boxes instead.
                If IsNumeric(.UcBuscar1.Registro) Then
                    If .UcBuscar1.Registro > 0 Then
                        tbAlmacen.Text = CStr(.UcBuscar1.Registro)
                        tbNombre.Text = CStr(.UcBuscar1.Descripcion)
                        btnAceptarClick()
                    End If
                End If
            Catch ex As Exception
                tbAlmacen.Text = ""
                tbNombre.Text = ""
            End Try
        End With
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        wfg.Dispose()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' The button and a successful search share the same btnAceptarClick routine.
        btnAceptarClick()
    End Sub

    Private Sub btnParametrosGenerales_Click(sender As Object, e As EventArgs) Handles btnParametrosGenerales.Click
        Dim fpg As New frmParametrosGenerales
        fpg.Servidor = CStr(pServidor)
        fpg.BaseDeDatos = CStr(pBaseDeDatos)
        fpg.NombreDeUsuario = CStr(pNombreDeUsuario)
        ' Runs only after the server, database and user name have been assigned to the form.
        fpg.InicializarControl()
        fpg.StartPosition = FormStartPosition.CenterParent
        fpg.ShowDialog()
        fpg.Dispose()
    End Sub

End Class

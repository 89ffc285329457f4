Imports System.Data
Imports System.Data.OleDb
Imports clsALVIVIO
Imports clsProcGenerales

''' <summary>
''' Records and edits exchange rates for one currency. The host sets the write-only properties and
''' then calls InicializarControl, which reads pProcesoDeOperacion to decide which fields are
''' enabled and what the Aceptar button does. CerrarElControl is raised once a save in mode 2 or a
''' delete has finished.
''' </summary>
Public Class ucSATTipoDeMoneda
    ''' <summary>
    ''' Raised after GrabarRegistro returns a value above zero in mode 2, or after a delete reports
    ''' success; the host decides what closing means.
    ''' </summary>
    Public Event CerrarElControl()
    '********************************DECLARACION DE VARIABLES DE INICIO DEL CONTROL*****************************
    WriteOnly Property SRV() As String
        Set(ByVal Value As String)
            ' Sets the server name that every data call on oMantHTM receives.
            pSRV = Value
        End Set
    End Property
    WriteOnly Property BDD() As String
        Set(ByVal Value As String)
            ' Sets the database name that is passed, together with pSRV, to every data call.
            pBDD = Value
        End Set
    End Property
    Property DGyCP() As DataSet
        Get
            Return pDGyCP
        End Get
        Set(ByVal Value As DataSet)
            pDGyCP = Value
        End Set
    End Property
    WriteOnly Property MON() As String
        Set(ByVal Value As String)
            ' Sets the currency code. The history grid filters on it, and modes 3 and 4 copy it
            ' into tbMoneda before loading the record.
            pMON = Value
        End Set
    End Property
    WriteOnly Property DES() As String
        Set(ByVal Value As String)
            ' Sets the description text that MoverDatosRsAFormulario shows in tbDescripcion.
            pDES = Value
        End Set
    End Property
    WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal Value As Integer)
            ' Sets the mode. In btnAceptarClick, 0 loads the record, 2 saves and closes, 3 saves
            ' and refreshes the history, and 4 deletes. Set it before calling InicializarControl.
            pProcesoDeOperacion = Value
        End Set
    End Property
    Private pBDD As String = ""
    Private pSRV As String = ""
    Private pDGyCP As New DataSet
    Private pMON As String = ""
    Private pDES As String = ""
    Private pProcesoDeOperacion As Integer = 0
    '********************************FIN DE DECLARACION DE VARIABLES DE INICIO DEL CONTROL***********************
    '********************************DECLARACION DE VARIABLES GLOBALES AL CONTROL********************************
    Private lPagina As Integer = 1
    ''' <summary>
    ''' Page size for the history query, so the grid shows at most the first 50 rates returned.
    ''' </summary>
    Private lTamañoDePagina As Integer = 50
    Private oProcGenerales As New clsProcGenerales.clsProcGenerales
    Private oMantHTM As New clsMantHistoricoMonedas
    '********************************FIN DE DECLARACION DE VARIABLES GLOBALES AL CONTROL*************************
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' The operation runs first, so the history that is reloaded next already includes any row
        ' just saved or deleted.
        btnAceptarClick()
        LlenarHistorialDeTDCPorMoneda()
    End Sub

    Private Sub btnFecha_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFecha.Click
        dtpFecha.Value = Now
    End Sub

    Private Sub btnHora_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHora.Click
        dtpHora.Value = Now
    End Sub

    ''' <summary>
    ''' Handles key presses for both editable value boxes. Enter (code 13) returns at once; any
    ''' other key code is compared with the result of oProcGenerales.SoloNumeros.
    ''' </summary>
    Private Sub CamposNumericos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbValorVenta.KeyPress, tbValorCompra.KeyPress

        Dim lKeyPress As Short

        lKeyPress = Asc(UCase(e.KeyChar))

        If lKeyPress = 13 Then Exit Sub
        If lKeyPress <> oProcGenerales.SoloNumeros(lKeyPress, True) Then
            lKeyPress = 0
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Recomputes the average whenever either value box changes, including the "0.00" text that
    ''' ControlesInicioOperacion assigns. Text that is not numeric counts as 0. For example, 19.50
    ''' and 20.10 give 19.80, shown as "19.80"; the "0.00##" mask shows between two and four
    ''' decimals.
    ''' </summary>
    Private Sub CamposNumericos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbValorVenta.TextChanged, tbValorCompra.TextChanged
        Dim lValorCompra As Decimal = 0
        Dim lValorVenta As Decimal = 0
        Dim lValorPromedio As Decimal = 0
        If IsNumeric(tbValorCompra.Text) Then lValorCompra = CDec(tbValorCompra.Text)
        If IsNumeric(tbValorVenta.Text) Then lValorVenta = CDec(tbValorVenta.Text)
        lValorPromedio = (lValorCompra + lValorVenta) / 2
        tbValorPromedio.Text = Format(lValorPromedio, "###,###,###,##0.00##")
    End Sub
    ''' <summary>
    ''' Deletes the rate keyed by the currency in tbMoneda and the date and time in the pickers.
    ''' Returns 0 only when the first row of the reader has Resultado = "OK"; an empty reader or any
    ''' other Resultado returns 1.
    ''' </summary>
    Private Function BorrarRegistro() As Integer
        BorrarRegistro = 0
        Dim rsr As OleDbDataReader = Nothing,
            lMoneda As String = Nothing,
            lFecha As Date = Now,
            lHora As Date = Now
        ' When tbMoneda is blank, lMoneda stays Nothing and is passed that way.
        If tbMoneda.Text.Trim.Length > 0 Then lMoneda = tbMoneda.Text.Trim
        lFecha = dtpFecha.Value
        lHora = dtpHora.Value
        rsr = oMantHTM.BorrarTipoDeCambio(pBDD, pSRV, lMoneda, lFecha, lHora)
        Try
        If rsr.HasRows Then
            rsr.Read()
            If rsr("Resultado") = "OK" Then
                Return 0
            Else
                Return 1
            End If
        Else
            Return 1
        End If
        Finally
            rsr.Close()
        End Try
    End Function
    ''' <summary>
    ''' Saves the rate from the form fields and tells the user the outcome in a message box. Returns
    ''' 1 when the first row of the reader has Resultado = "OK"; an empty reader or any other
    ''' Resultado returns 0.
    ''' </summary>
    Private Function GrabarRegistro() As Integer
        GrabarRegistro = 1
        Dim rsr As OleDbDataReader = Nothing
        Dim lMoneda As String = Nothing
        Dim lFecha As Date = Now
        Dim lHora As Date = Now
        Dim lValorCompra As Decimal = 0
        Dim lValorVenta As Decimal = 0
        Dim lUsarVC As Boolean = False
        Dim lUsarVV As Boolean = False
        Dim lUsarVP As Boolean = False

        If tbMoneda.Text.Trim.Length > 0 Then lMoneda = tbMoneda.Text.Trim
        lFecha = dtpFecha.Value
        lHora = dtpHora.Value

        ' Non-numeric text becomes 0. ValidarInformacionIntroducida runs before this and rejects
        ' zero values, so a 0 only arrives here if that check is bypassed.
        If IsNumeric(tbValorCompra.Text) Then lValorCompra = CDec(tbValorCompra.Text)
        If IsNumeric(tbValorVenta.Text) Then lValorVenta = CDec(tbValorVenta.Text)

        ' All three flags are passed, so the stored record says which value the user chose to
        ' apply.
        lUsarVC = rbUsarVC.Checked
        lUsarVV = rbUsarVV.Checked
        lUsarVP = rbUsarVP.Checked

        rsr = oMantHTM.GrabarTipoDeCambio(pBDD, pSRV, lMoneda, lFecha, lHora, lValorCompra, lValorVenta, lUsarVC,
                                          lUsarVV, lUsarVP)
        Try
        If rsr.HasRows Then
            rsr.Read()
            If rsr("Resultado") = "OK" Then
                MsgBox("La información se registro correctamente.", vbInformation, "REGISTRO GRABADO")
                Return 1
            Else
                MsgBox("Ha ocurrido un error al grabar el tipo de cambio. Notifique a su administrador del sistema.",
                       vbCritical + vbOKOnly, "ERROR AL REGISTRAR TIPO DE CAMBIO")
                Return 0
            End If
        Else
            MsgBox("Ha ocurrido un error al grabar el tipo de cambio. Notifique a su administrador del sistema.",
                   vbCritical + vbOKOnly, "ERROR AL REGISTRAR TIPO DE CAMBIO")
            Return 0
        End If
        Finally
            rsr.Close()
        End Try
    End Function
    ''' <summary>
    ''' Returns False and shows a message at the first failed rule: buying value zero or not
    ''' numeric, then selling value zero or not numeric, then no option chosen.
    ''' </summary>
    Private Function ValidarInformacionIntroducida() As Boolean
        ValidarInformacionIntroducida = True
        Dim lValorCompra As Decimal = 0
        Dim lValorVenta As Decimal = 0

        If IsNumeric(tbValorCompra.Text) Then lValorCompra = CDec(tbValorCompra.Text)
        If IsNumeric(tbValorVenta.Text) Then lValorVenta = CDec(tbValorVenta.Text)

        If lValorCompra = 0 Then
            MsgBox("Debe especificar el valor de compra del tipo de cambio", vbExclamation + vbOKOnly, "VALOR DE COMPRA")
            Return False
        End If
        If lValorVenta = 0 Then
            MsgBox("Debe especificar el valor de venta del tipo de cambio", vbExclamation + vbOKOnly, "VALOR DE VENTA")
            Return False
        End If
        If (rbUsarVC.Checked = False And rbUsarVV.Checked = False) And rbUsarVP.Checked = False Then
            MsgBox("Debe especificar el valor que desea utilizar en el tipo de cambio", vbExclamation + vbOKOnly,
                   "VALOR A UTILIZAR")
            Return False
        End If
    End Function
    Private Sub btnAceptarClick()
        Dim rsData As OleDbDataReader = Nothing
        ' Mode 0 looks the record up by currency code. On success the fields are filled and then
        ' disabled.
        If pProcesoDeOperacion = 0 Then
            If tbMoneda.Text.Trim.Length > 0 Then
                rsData = oMantHTM.TipoDeCambioPorMoneda(pBDD, pSRV, tbMoneda.Text)
                ' MoverDatosRsAFormulario reads the first row itself, so it is called only after
                ' HasRows confirms there is one.
                If rsData.HasRows Then
                    Me.MoverDatosRsAFormulario(rsData)
                    ControlesEnOperacion()
                Else
                    MsgBox("El registro no existe.", vbExclamation + vbOKOnly, "REGISTRO NO ENCONTRADO")
                    tbMoneda.Focus()
                End If
                rsData.Close()
            Else
                MsgBox("Debe digitar un código de documento", vbExclamation + vbOKOnly, "CÓDIGO DE DOCUMENTO")
                tbMoneda.Focus()
            End If
        ElseIf pProcesoDeOperacion = 2 Then
            ' The CerrarElControl event is raised only after validation passes and GrabarRegistro
            ' returns a value above zero.
            If ValidarInformacionIntroducida() = True Then
                If GrabarRegistro() > 0 Then
                    RaiseEvent CerrarElControl()
                End If
            End If
        ElseIf pProcesoDeOperacion = 3 Then
            If ValidarInformacionIntroducida() = True Then
                Dim lResultado As Long
                ' The control stays open in this mode, and the history is reloaded so the saved
                ' rate appears in it.
                lResultado = GrabarRegistro()
                LlenarHistorialDeTDCPorMoneda()
            End If
        ElseIf pProcesoDeOperacion = 4 Then
            btnBorrarClick()
        End If
    End Sub
    Private Sub btnBorrarClick()
        Dim lResp As MsgBoxResult
        ' The second button (No) is the default, so pressing Enter cancels the delete.
        lResp = MsgBox("El registro será eliminado de la base de datos" & vbCrLf & vbCrLf & "Esto podría llevarse algo de tiempo" & vbCrLf & "desea continuar con la operación...?", vbYesNo + vbQuestion + vbDefaultButton2, "BORRAR REGISTRO")
        If lResp = vbYes Then
            ProcesoDeOperacion = 4
            Dim lResultado As Long
            lResultado = BorrarRegistro()
            If lResultado = -2147217900 Then
                MsgBox("El registro tiene relacion con otras tablas." & vbCrLf & "Debe borrar primero los registros relacionados", vbCritical + vbOKOnly, "BORRAR REGISTRO")
                ControlesEnOperacion()
                ProcesoDeOperacion = 0
            ElseIf lResultado = 0 Then
                MsgBox("El registro ha sido borrado", vbInformation, "REGISTRO BORRADO")
                RaiseEvent CerrarElControl()
            Else
                MsgBox("Ha ocurrido un error al borrar el registro. Notifique al administrador del sistema.", vbCritical + vbOKOnly, "BORRAR REGISTRO")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enables the rate fields for adding or changing. tbValorPromedio is also ReadOnly in the
    ''' designer, so enabling it still does not let the user type in it.
    ''' </summary>
    Private Sub ControlesAgregaModifica()
        '++Datos del tipo de cambio
        dtpFecha.Enabled = True
        dtpHora.Enabled = True
        tbValorCompra.Enabled = True
        tbValorVenta.Enabled = True
        tbValorPromedio.Enabled = True
        rbUsarVC.Enabled = True
        rbUsarVV.Enabled = True
        rbUsarVP.Enabled = True
    End Sub
    ''' <summary>
    ''' Disables every rate field so the user can look at the record before deleting it but cannot
    ''' change it.
    ''' </summary>
    Private Sub ControlesBorrar()
        '++Datos del tipo de cambio
        dtpFecha.Enabled = False
        dtpHora.Enabled = False
        tbValorCompra.Enabled = False
        tbValorVenta.Enabled = False
        tbValorPromedio.Enabled = False
        rbUsarVC.Enabled = False
        rbUsarVV.Enabled = False
        rbUsarVP.Enabled = False
    End Sub
    ''' <summary>
    ''' Resets the form to today's date and time and zero values, with the buying value selected.
    ''' Setting the value texts also fires the average calculation.
    ''' </summary>
    Private Sub ControlesInicioOperacion()
        tbMoneda.Text = ""
        tbDescripcion.Text = ""
        dtpFecha.Value = Now
        dtpHora.Value = Now
        tbValorCompra.Text = "0.00"
        tbValorVenta.Text = "0.00"
        tbValorPromedio.Text = "0.00"
        rbUsarVC.Checked = True
        rbUsarVV.Checked = False
        rbUsarVP.Checked = False
    End Sub
    Private Sub ControlesEnOperacion()
        '++Datos del tipo de cambio
        dtpFecha.Enabled = False
        dtpHora.Enabled = False
        tbValorCompra.Enabled = False
        tbValorVenta.Enabled = False
        tbValorPromedio.Enabled = False
        rbUsarVC.Enabled = False
        rbUsarVV.Enabled = False
        rbUsarVP.Enabled = False
    End Sub
    ''' <summary>
    ''' Entry point the host calls after setting the properties. It always resets the fields and
    ''' loads the history first, then prepares the chosen mode.
    ''' </summary>
    Sub InicializarControl()
        ControlesInicioOperacion()
        LlenarHistorialDeTDCPorMoneda()

        If pProcesoDeOperacion <> 0 Then
            If pProcesoDeOperacion = 2 Then
                ControlesAgregaModifica()
                tbMoneda.Text = pMON
                tbDescripcion.Focus()
            ElseIf pProcesoDeOperacion = 3 Then
                tbMoneda.Text = pMON
                ' Mode 3 is set to 0 for a moment so that btnAceptarClick takes the lookup branch,
                ' which loads the stored record. The fields are then enabled again and the mode is
                ' restored. The order matters: if the mode were restored first, the form would
                ' save instead of load.
                pProcesoDeOperacion = 0
                btnAceptarClick()
                ControlesAgregaModifica()
                pProcesoDeOperacion = 3
            ElseIf pProcesoDeOperacion = 4 Then
                tbMoneda.Text = pMON
                ' Mode 4 uses the same trick as mode 3: it loads the record through the lookup
                ' branch, then ControlesBorrar locks the fields before mode 4 is restored for the
                ' Aceptar button.
                pProcesoDeOperacion = 0
                btnAceptarClick()
                ControlesBorrar()
                pProcesoDeOperacion = 4
            End If
        End If

    End Sub
    ''' <summary>
    ''' Adds one grid row per row of the HTDC table. Each new row is filled by column index at the
    ''' last position, so indexes 0 to 9 must match the column order set in the designer.
    ''' </summary>
    Private Sub LlenarGridHTDC(ByVal DS As DataSet)
        Dim arr(10) As String
        For Each row As DataRow In DS.Tables("HTDC").Rows
            With dgvHistorial
                .Rows.Add(arr)
                .Item(0, dgvHistorial.Rows.Count - 1).Value = row("Moneda")
                .Item(1, dgvHistorial.Rows.Count - 1).Value = row("Fecha")
                ' Hora is shown as a 24-hour time. The date part of the stored value is dropped
                ' because Fecha has its own column.
                .Item(2, dgvHistorial.Rows.Count - 1).Value = Format(CDate(row("Hora")), "HH:mm:ss")
                .Item(3, dgvHistorial.Rows.Count - 1).Value = Format(row("ValorDeCompra"), "###,###,###,##0.00##")
                .Item(4, dgvHistorial.Rows.Count - 1).Value = Format(row("ValorDeVenta"), "###,###,###,##0.00##")
                .Item(5, dgvHistorial.Rows.Count - 1).Value = Format(row("ValorPromedio"), "###,###,###,##0.00##")
                .Item(6, dgvHistorial.Rows.Count - 1).Value = row("UsarVC")
                .Item(7, dgvHistorial.Rows.Count - 1).Value = row("UsarVV")
                .Item(8, dgvHistorial.Rows.Count - 1).Value = row("UsarVP")
                ' Fills the button column's cell text for each row.
                .Item(9, dgvHistorial.Rows.Count - 1).Value = "Borrar"
            End With
        Next
        dgvHistorial.Refresh()
        ' Lets the window repaint the grid before the caller continues.
        System.Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Reloads the grid with the first page of rates for pMON. The wait cursor and DoEvents make
    ''' the change of cursor visible while the query runs.
    ''' </summary>
    Private Sub LlenarHistorialDeTDCPorMoneda()
        Me.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()
        Dim DS As New DataSet
        ' These locals are the page number, the record count and the date filter passed to the
        ' query. lRegistros is passed in as 0.
        Dim lPagina As Integer = 1, lRegistros As Integer = 0, lFecha = "01/01/0001"
        'Llena los campos del grid
        dgvHistorial.DataSource = Nothing
        dgvHistorial.Rows.Clear()
        dgvHistorial.DataSource = Nothing
        dgvHistorial.Rows.Clear()

        DS = oMantHTM.PaginarTiposDeCambioPorMonedaYFecha(pBDD, pSRV, lPagina, lTamañoDePagina, lRegistros, pMON, lFecha)
        ' The grid is filled only when the returned DataSet has an HTDC table with rows; otherwise
        ' it stays empty after the clears above.
        If DS.Tables.Contains("HTDC") Then
            If DS.Tables("HTDC").Rows.Count > 0 Then
                LlenarGridHTDC(DS)
                dgvHistorial.AutoResizeColumns()
            Else
                lPagina = 0
            End If
        End If
        Me.Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' The caller must already have confirmed that the reader has rows. Read moves to the first
    ''' row, and every field is filled from it.
    ''' </summary>
    Private Sub MoverDatosRsAFormulario(ByVal rsData As OleDbDataReader)

        rsData.Read()
        tbMoneda.Text = rsData("Moneda").ToString.Trim
        tbDescripcion.Text = pDES.Trim
        ' A null date or time in the database falls back to the current moment, so the picker
        ' always gets a valid value.
        If IsDBNull(rsData("Fecha")) Then
            dtpFecha.Value = Now
        Else
            dtpFecha.Value = rsData("Fecha")
        End If
        If IsDBNull(rsData("Hora")) Then
            dtpHora.Value = Now
        Else
            ' The picker value is built from the date of Fecha and the time of Hora. For example,
            ' 2024-03-05 and 14:30:00 become "2024-03-05 14:30:00", which is then converted back
            ' to a Date.
            dtpHora.Value = Format(CDate(rsData("Fecha")), "yyyy-MM-dd") & " " & Format(CDate(rsData("Hora")), "HH:mm:ss")
        End If
        ' These boxes use a two-decimal mask, while the history grid shows up to four decimals.
        tbValorCompra.Text = Format(rsData("ValorDeCompra"), "###,###,###,##0.00")
        tbValorVenta.Text = Format(rsData("ValorDeVenta"), "###,###,###,##0.00")
        tbValorPromedio.Text = Format(rsData("ValorPromedio"), "###,###,###,##0.00")
        ' Each column value is assigned to its radio button. Because the buttons share one
        ' container, the last one set to True stays checked.
        rbUsarVC.Checked = rsData("UsarVC")
        rbUsarVV.Checked = rsData("UsarVV")
        rbUsarVP.Checked = rsData("UsarVP")

    End Sub
End Class

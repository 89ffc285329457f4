' A WinForms user control that records the cash float for one store and one till on an operating
' day. It either opens the till with a starting amount or adds up to six timed top-ups to a till
' that is already open. The host sets the five write-only properties and then calls
' IniciarControl. That call queries the till's state and chooses the mode kept in
' pProcesoDeOperacion. btnAbrirClick then writes the opening or the top-ups through oCajas, using
' that mode, and raises SalirDelControl when the host should remove the control.
Imports System.ComponentModel
Imports System.Data.OleDb

Public Class ucFondoDeCaja

    ''' <summary>
    ''' Raised on Escape, after a successful open or top-up, and when mode 3 has no positive top-up
    ''' to save; the control does no cleanup of its own.
    ''' </summary>
    Public Event SalirDelControl()
    Dim pAlmacen As Integer = 0
    Dim pCaja As Integer = 0
    ''' <summary>
    ''' Starts as the default Date value until the host sets FechaDeOperacion. IniciarControl uses
    ''' it for the state query, and the top-up save in mode 3 uses it for the date.
    ''' </summary>
    Dim pFechaDeOperacion As Date = Nothing
    Dim pServidor As String = ""
    Dim pBaseDeDatos As String = ""
    ''' <summary>
    ''' Assigned only in btnAbrirClick, once the on-screen total is positive. This happens before
    ''' the confirmation prompt and the database call, so TotalEfectivo keeps the value even if the
    ''' user declines or the save fails.
    ''' </summary>
    Dim pTotalEfectivo As Decimal = 0
    ''' <summary>
    ''' IniciarControl sets only 2 (no record for the day) or 3 (record exists). btnAbrirClick does
    ''' nothing beyond the total check when the value is any other, including the initial 0.
    ''' </summary>
    Dim pProcesoDeOperacion As Integer = 0  '1= nuevo, 2= Abrir caja, 3= modificar incremento

    ''' <summary>
    ''' Helper objects created once per control. oCajas performs every read and write of the till
    ''' record; oConsFechaHora supplies the date and time used when opening.
    ''' </summary>
    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales
    Dim oAlmacenes As New clsAVI7N.clsMantAlmacenes
    Dim oCajas As New clsAVI7N.clsMantCajas
    Dim oConsFechaHora As New clsGARLERA7N.clsConsFechaHora

    ''' <summary>
    ''' The designer attributes list Almacen in the Properties window under the "Almacen" category.
    ''' The property has no getter, so the value can only be read back through pAlmacen.
    ''' </summary>
    <Browsable(True)>
    <EditorBrowsable(EditorBrowsableState.Always)>
    <Category("Almacen")>
    <Description("Asignar el número de almacen de trabajo.")>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
    Public WriteOnly Property Almacen As Integer
        Set(value As Integer)
            pAlmacen = value
        End Set
    End Property

    Public WriteOnly Property Caja As Integer
        Set(value As Integer)
            pCaja = value
        End Set
    End Property

    Public WriteOnly Property FechaDeOperacion As Date
        Set(value As Date)
            pFechaDeOperacion = value
        End Set
    End Property

    Public WriteOnly Property Servidor As String
        Set(value As String)
            pServidor = value
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos As String
        Set(value As String)
            pBaseDeDatos = value
        End Set
    End Property

    ''' <summary>
    ''' Exposes the last total accepted by btnAbrirClick. It is 0 until a click passes the
    ''' positive-total check.
    ''' </summary>
    Public ReadOnly Property TotalEfectivo As Decimal
        Get
            Return pTotalEfectivo
        End Get
    End Property

    ''' <summary>
    ''' The click logic lives in btnAbrirClick so that pressing Enter in the opening-float box can
    ''' run the same path.
    ''' </summary>
    Private Sub btnAbrir_Click(sender As Object, e As EventArgs) Handles btnAbrir.Click
        btnAbrirClick()
    End Sub

    ''' <summary>
    ''' The six top-up boxes share this handler. It paints the box that received focus and selects
    ''' the text of the hour box whose number matches, chosen by the sender's name.
    ''' </summary>
    Private Sub tbIncremento_GotFocus(sender As Object, e As EventArgs) Handles tbIncremento1.GotFocus, tbIncremento2.GotFocus, tbIncremento3.GotFocus, tbIncremento4.GotFocus, tbIncremento5.GotFocus, tbIncremento6.GotFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow)

        Select Case sender.name
            Case "tbIncremento1"
                tbHoraIncremento1.SelectAll()
            Case "tbIncremento2"
                tbHoraIncremento2.SelectAll()
            Case "tbIncremento3"
                tbHoraIncremento3.SelectAll()
            Case "tbIncremento4"
                tbHoraIncremento4.SelectAll()
            Case "tbIncremento5"
                tbHoraIncremento5.SelectAll()
            Case "tbIncremento6"
                tbHoraIncremento6.SelectAll()
        End Select
    End Sub

    Private Sub tbEfectivoAlIniciarElDia_GotFocus(sender As Object, e As EventArgs) Handles tbEfectivoAlIniciarElDia.GotFocus
        ' Any exception from painting or selecting is swallowed, so getting focus never fails.
        Try
            oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow)
            tbEfectivoAlIniciarElDia.SelectAll()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ucFondoDeCaja_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Character code 27 is Escape; it asks the host to close the control without saving.
        If Asc(e.KeyChar) = 27 Then
            RaiseEvent SalirDelControl()
        End If
    End Sub

    Private Sub tbIncrementos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbIncremento1.KeyPress, tbIncremento2.KeyPress, tbIncremento3.KeyPress, tbIncremento4.KeyPress, tbIncremento5.KeyPress, tbIncremento6.KeyPress
        ' The key is upper-cased before taking its code. If SoloNumeros returns a code different
        ' from the key pressed, the keystroke is discarded.
        Dim Tecla As Short = Asc(UCase(e.KeyChar))

        If Tecla = 27 Then
            RaiseEvent SalirDelControl()
            Exit Sub
        End If

        If Tecla <> oProcGenerales.SoloNumeros(Tecla, True) Then
            e.Handled = True
        End If
    End Sub

    Private Sub tbEfectivoAlIniciarElDia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbEfectivoAlIniciarElDia.KeyPress
        Dim Tecla As Short = Asc(UCase(e.KeyChar))

        ' Backspace (8) always passes, as do the digits and '.'. Enter (13) triggers the save
        ' path, and every other key is suppressed. For example, typing "a" is dropped, "5" is
        ' kept, and Enter calls btnAbrir_Click.
        If Tecla <> 8 Then
            If Not (Chr(Tecla) >= "0" And Chr(Tecla) <= "9" Or Chr(Tecla) = ".") Then

                If Tecla = 13 Then
                    btnAbrir_Click(sender, e)
                    Exit Sub
                End If

                Tecla = 0
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' On leaving a top-up box, its text is reformatted with thousands grouping, so 1500 becomes
    ''' "1,500.00". A positive amount stamps the current local time into the matching hour box, and
    ''' zero clears that hour. The total is then recomputed.
    ''' </summary>
    Private Sub tbIncremento_LostFocus(sender As Object, e As EventArgs) Handles tbIncremento1.LostFocus, tbIncremento2.LostFocus, tbIncremento3.LostFocus, tbIncremento4.LostFocus, tbIncremento5.LostFocus, tbIncremento6.LostFocus
        Select Case sender.name
            Case "tbIncremento1"
                tbIncremento1.Text = Format(CDec(tbIncremento1.Text), "###,###,###,##0.00")

                If CDbl(tbIncremento1.Text) > 0.0 Then
                    tbHoraIncremento1.Text = Format(Now, "HH:mm:ss")
                Else
                    tbHoraIncremento1.Text = ""
                End If

            Case "tbIncremento2"
                tbIncremento2.Text = Format(CDec(tbIncremento2.Text), "###,###,###,##0.00")

                If CDbl(tbIncremento2.Text) > 0.0 Then
                    tbHoraIncremento2.Text = Format(Now, "HH:mm:ss")
                Else
                    tbHoraIncremento2.Text = ""
                End If

            Case "tbIncremento3"
                tbIncremento3.Text = Format(CDec(tbIncremento3.Text), "###,###,###,##0.00")

                If CDbl(tbIncremento3.Text) > 0.0 Then
                    tbHoraIncremento3.Text = Format(Now, "HH:mm:ss")
                Else
                    tbHoraIncremento3.Text = ""
                End If

            Case "tbIncremento4"
                tbIncremento4.Text = Format(CDec(tbIncremento4.Text), "###,###,###,##0.00")

                If CDbl(tbIncremento4.Text) > 0.0 Then
                    tbHoraIncremento4.Text = Format(Now, "HH:mm:ss")
                Else
                    tbHoraIncremento4.Text = ""
                End If

            Case "tbIncremento5"
                tbIncremento5.Text = Format(CDec(tbIncremento5.Text), "###,###,###,##0.00")

                If CDbl(tbIncremento5.Text) > 0.0 Then
                    tbHoraIncremento5.Text = Format(Now, "HH:mm:ss")
                Else
                    tbHoraIncremento5.Text = ""
                End If

            Case "tbIncremento6"
                tbIncremento6.Text = Format(CDec(tbIncremento6.Text), "###,###,###,##0.00")

                If CDbl(tbIncremento6.Text) > 0.0 Then
                    tbHoraIncremento6.Text = Format(Now, "HH:mm:ss")
                Else
                    tbHoraIncremento6.Text = ""
                End If
        End Select

        ' Summation runs here and not in TextChanged, so the total follows the top-ups only when a
        ' box loses focus.
        SumarizarTotales()

        oProcGenerales.PintaFondoDelObjeto(sender, SystemColors.Control)
    End Sub

    Private Sub tbEfectivoAlIniciarElDia_LostFocus(sender As Object, e As EventArgs) Handles tbEfectivoAlIniciarElDia.LostFocus
        ' Non-numeric text falls back to 0, so leaving the box with bad text shows "0.00". The
        ' reformat then fires TextChanged, which recomputes the total.
        Dim ImporteDeFondoDeCaja As Decimal = 0

        If IsNumeric(tbEfectivoAlIniciarElDia.Text) Then
            ImporteDeFondoDeCaja = CDec(tbEfectivoAlIniciarElDia.Text)
        End If

        Try
            oProcGenerales.PintaFondoDelObjeto(sender, SystemColors.Control)
            tbEfectivoAlIniciarElDia.Text = Format(ImporteDeFondoDeCaja, "###,###,###,##0.00")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The opening float re-sums on every text change, unlike the top-ups, which re-sum only on
    ''' LostFocus.
    ''' </summary>
    Private Sub tbEfectivoAlIniciarElDia_TextChanged(sender As Object, e As EventArgs) Handles tbEfectivoAlIniciarElDia.TextChanged
        oProcGenerales.ValidaQueElTextoNoQuedeVacio(sender)
        SumarizarTotales()
    End Sub

    Private Sub tbIncremento_TextChanged(sender As Object, e As EventArgs) Handles tbIncremento1.TextChanged, tbIncremento2.TextChanged, tbIncremento3.TextChanged, tbIncremento4.TextChanged, tbIncremento5.TextChanged, tbIncremento6.TextChanged
        oProcGenerales.ValidaQueElTextoNoQuedeVacio(sender)
    End Sub

    ''' <summary>
    ''' Returns False and puts focus back on the float when its amount is zero; otherwise it returns
    ''' True.
    ''' </summary>
    Private Function ValidarInformacionIntroducida() As Boolean
        ValidarInformacionIntroducida = True

        If CDec(tbEfectivoAlIniciarElDia.Text) = 0 Then
            MsgBox("Debe especificar el importe del fondo con el que inicia el dia", vbExclamation, "FONDO DE CAJA")
            ValidarInformacionIntroducida = False
            tbEfectivoAlIniciarElDia.Focus()
        End If
    End Function

    ''' <summary>
    ''' Sets up a fresh opening: only the float can be edited, and all six top-ups and the button
    ''' are disabled.
    ''' </summary>
    Private Sub AbrirCaja()
        tbEfectivoAlIniciarElDia.Enabled = True
        tbIncremento1.Enabled = False
        tbIncremento2.Enabled = False
        tbIncremento3.Enabled = False
        tbIncremento4.Enabled = False
        tbIncremento5.Enabled = False
        tbIncremento6.Enabled = False
        btnAbrir.Enabled = False
    End Sub

    ''' <summary>
    ''' Saves the current screen in the mode chosen by IniciarControl. The total checked here is the
    ''' one SumarizarTotales wrote into tbTotalDeEfectivo. For example, a float of 1,000.00 plus one
    ''' top-up of 500.00 passes as 1,500.00, while a total of 0.00 refocuses the float and stops.
    ''' </summary>
    Private Sub btnAbrirClick()
        Dim rsData As OleDbDataReader = Nothing
        Dim FechaDeOperacion As Date = Nothing
        Dim TotalEfectivo As Decimal = 0

        If IsNumeric(tbTotalDeEfectivo.Text) Then
            TotalEfectivo = CDec(tbTotalDeEfectivo.Text)
        End If

        If TotalEfectivo <= 0 Then
            MsgBox("Su fondo de caja es menor o igual a cero, debe digitar una cantidad valida", MsgBoxStyle.OkOnly, "FONDO DE CAJA")
            tbEfectivoAlIniciarElDia.Enabled = True
            tbEfectivoAlIniciarElDia.Focus()
            Exit Sub
        Else
            pTotalEfectivo = TotalEfectivo
        End If

        ' The date and time come from the database side, not the local clock. The open call uses
        ' them, and on success they are shown as the opening time.
        FechaDeOperacion = oConsFechaHora.ObtenerFechaYHora(pBaseDeDatos, pServidor)

        ' Mode 2 opens the till. Only the float is sent; the six top-up slots go as null hours
        ' with 0.00 amounts, followed by False and two nulls.
        If pProcesoDeOperacion = 2 Then
            If MsgBox("La caja no. " & pCaja & " será abierta, desea continuar...?", MsgBoxStyle.Question + vbYesNo, "ABRIR CAJA") = vbYes Then
                rsData = oCajas.AbrirCaja(pBaseDeDatos, pServidor, pAlmacen, pCaja, Format(FechaDeOperacion, "yyyy-MM-dd"), Format(FechaDeOperacion, "HH:mm:ss"),
                                          CDec(tbEfectivoAlIniciarElDia.Text), DBNull.Value, 0.00, DBNull.Value, 0.00, DBNull.Value, 0.00,
                                          DBNull.Value, 0.00, DBNull.Value, 0.00, DBNull.Value, 0.00, False, DBNull.Value, DBNull.Value)

                ' Success requires a row whose "Resultado" column equals "OK". An empty result and
                ' any other value produce the same error message.
                If rsData.HasRows Then
                    rsData.Read()

                    If rsData("Resultado") = "OK" Then
                        tbFechaDeOperacion.Text = Format(FechaDeOperacion, "yyyy-MM-dd") & " " & Format(FechaDeOperacion, "HH:mm:ss")
                        MsgBox("Caja abierta a las [" + tbFechaDeOperacion.Text.Trim + "]", MsgBoxStyle.Information, "CAJA ABIERTA")
                        RaiseEvent SalirDelControl()
                    Else
                        MsgBox("Ocurrió un error al abrir la caja", MsgBoxStyle.Information, "LA CAJA NO HA SIDO ABIERTA")
                    End If
                Else
                    MsgBox("Ocurrió un error al abrir la caja", MsgBoxStyle.Information, "LA CAJA NO HA SIDO ABIERTA")
                End If
            End If

        ElseIf pProcesoDeOperacion = 3 Then
            Dim HoraCincremento1 As Object = Nothing
            Dim HoraCincremento2 As Object = Nothing
            Dim HoraCincremento3 As Object = Nothing
            Dim HoraCincremento4 As Object = Nothing
            Dim HoraCincremento5 As Object = Nothing
            Dim HoraCincremento6 As Object = Nothing
            Dim ImporteIncremento1 As Decimal = 0
            Dim ImporteIncremento2 As Decimal = 0
            Dim ImporteIncremento3 As Decimal = 0
            Dim ImporteIncremento4 As Decimal = 0
            Dim ImporteIncremento5 As Decimal = 0
            Dim ImporteIncremento6 As Decimal = 0

            If IsDate(tbHoraIncremento1.Text) Then HoraCincremento1 = tbHoraIncremento1.Text
            If IsDate(tbHoraIncremento2.Text) Then HoraCincremento2 = tbHoraIncremento2.Text
            If IsDate(tbHoraIncremento3.Text) Then HoraCincremento3 = tbHoraIncremento3.Text
            If IsDate(tbHoraIncremento4.Text) Then HoraCincremento4 = tbHoraIncremento4.Text
            If IsDate(tbHoraIncremento5.Text) Then HoraCincremento5 = tbHoraIncremento5.Text
            If IsDate(tbHoraIncremento6.Text) Then HoraCincremento6 = tbHoraIncremento6.Text

            If IsNumeric(tbIncremento1.Text) Then ImporteIncremento1 = CDec(tbIncremento1.Text)
            If IsNumeric(tbIncremento2.Text) Then ImporteIncremento2 = CDec(tbIncremento2.Text)
            If IsNumeric(tbIncremento3.Text) Then ImporteIncremento3 = CDec(tbIncremento3.Text)
            If IsNumeric(tbIncremento4.Text) Then ImporteIncremento4 = CDec(tbIncremento4.Text)
            If IsNumeric(tbIncremento5.Text) Then ImporteIncremento5 = CDec(tbIncremento5.Text)
            If IsNumeric(tbIncremento6.Text) Then ImporteIncremento6 = CDec(tbIncremento6.Text)

            ' If no slot is positive there is nothing to add, so the control just raises
            ' SalirDelControl without any database call.
            If ImporteIncremento1 > 0 Or ImporteIncremento2 > 0 Or ImporteIncremento3 > 0 Or
                ImporteIncremento4 > 0 Or ImporteIncremento5 > 0 Or ImporteIncremento6 > 0 Then
                If MsgBox("La caja no. " & pCaja & " será incrementada, desea continuar...?", MsgBoxStyle.Question + vbYesNo, "MODIFICAR CAJA") = vbYes Then
                    ' Unlike the open in mode 2, this call takes its date from pFechaDeOperacion
                    ' rather than from the server date fetched above.
                    rsData = oCajas.ModificarFondoDeCaja(pBaseDeDatos, pServidor, pAlmacen, pCaja, Format(pFechaDeOperacion, "yyyy-MM-dd"),
                                                         HoraCincremento1, ImporteIncremento1, HoraCincremento2, ImporteIncremento2,
                                                         HoraCincremento3, ImporteIncremento3, HoraCincremento4, ImporteIncremento4,
                                                         HoraCincremento5, ImporteIncremento5, HoraCincremento6, ImporteIncremento6)

                    If rsData.HasRows Then
                        rsData.Read()

                        If rsData("Resultado") = "OK" Then
                            MsgBox("Fondo de caja modificado. Incremento aplicado", MsgBoxStyle.Information, "FONDO DE CAJA MODIFICADO")
                            RaiseEvent SalirDelControl()
                        Else
                            MsgBox("Ocurrió un error al modificar el fondo de caja", MsgBoxStyle.Information, "EL FONDO DE CAJA NO HA SIDO MODIFICADO")
                        End If
                    Else
                        MsgBox("Ocurrió un error al modificar el fondo de caja", MsgBoxStyle.Information, "EL FONDO DE CAJA NO HA SIDO MODIFICADO")
                    End If
                End If
            Else
                RaiseEvent SalirDelControl()
            End If
        End If

        ' rsData stays Nothing when the user answers No or when neither mode branch runs, so the
        ' reader is closed only if a call produced one.
        If rsData IsNot Nothing Then rsData.Close()
    End Sub

    ''' <summary>
    ''' Must be called after the five properties are set. It clears the screen and looks up the till
    ''' for the store, till and day. An existing row gives mode 3 and fills the screen; no row gives
    ''' mode 2 with only the float and the button enabled.
    ''' </summary>
    Public Sub IniciarControl()
        Dim rsData As OleDbDataReader = Nothing
        Dim FechaDeOperacion As Date = pFechaDeOperacion

        ' Shows the date alone for now. If a record exists, MoverInformacionAPantalla overwrites
        ' it with the stored date and time.
        tbFechaDeOperacion.Text = Format(pFechaDeOperacion, "yyyy-MM-dd")
        LimpiarControl()

        ' Formatting to yyyy-MM-dd and converting back removes the time of day, so the query
        ' receives midnight of the operating day.
        rsData = oCajas.ConsultaEstadoDeLaCaja(pBaseDeDatos, pServidor, pAlmacen, pCaja, CDate(Format(FechaDeOperacion, "yyyy-MM-dd")))

        If rsData.HasRows Then
            rsData.Read()

            pProcesoDeOperacion = 3
            MoverInformacionAPantalla(rsData)
        Else
            pProcesoDeOperacion = 2

            tbEfectivoAlIniciarElDia.Enabled = True
            tbIncremento1.Enabled = False
            tbIncremento2.Enabled = False
            tbIncremento3.Enabled = False
            tbIncremento4.Enabled = False
            tbIncremento5.Enabled = False
            tbIncremento6.Enabled = False
            btnAbrir.Enabled = True
        End If

        rsData.Close()
    End Sub

    ''' <summary>
    ''' Resets every amount to "0.00" and every hour to blank, leaving the Enabled states as they
    ''' were.
    ''' </summary>
    Private Sub LimpiarControl()
        tbEfectivoAlIniciarElDia.Text = Format(0, "###,###,###,##0.00")
        tbHoraIncremento1.Text = ""
        tbHoraIncremento2.Text = ""
        tbHoraIncremento3.Text = ""
        tbHoraIncremento4.Text = ""
        tbHoraIncremento5.Text = ""
        tbHoraIncremento6.Text = ""
        tbIncremento1.Text = Format(0, "###,###,###,##0.00")
        tbIncremento2.Text = Format(0, "###,###,###,##0.00")
        tbIncremento3.Text = Format(0, "###,###,###,##0.00")
        tbIncremento4.Text = Format(0, "###,###,###,##0.00")
        tbIncremento5.Text = Format(0, "###,###,###,##0.00")
        tbIncremento6.Text = Format(0, "###,###,###,##0.00")
        ' The total is zeroed explicitly because setting the top-up text does not re-sum. The
        ' float assignment above runs the sum while the six top-ups may still hold earlier values.
        tbTotalDeEfectivo.Text = Format(0, "###,###,###,##0.00")
    End Sub

    ''' <summary>
    ''' Fills the hours and amounts from a stored row. Blank hours stay empty, and amounts that are
    ''' not positive show "0.00". A slot with a saved positive amount is disabled while a zero slot
    ''' stays editable, so each of the six slots can be filled once.
    ''' </summary>
    Private Sub ModificarCaja(ByVal rsData As OleDbDataReader)
        tbEfectivoAlIniciarElDia.Enabled = False

        tbHoraIncremento1.Text = IIf(Len(Trim(rsData("Hora de incremento 1").ToString.Trim)) > 0, rsData("Hora de incremento 1").ToString.Trim, "")
        tbHoraIncremento2.Text = IIf(Len(Trim(rsData("Hora de incremento 2").ToString.Trim)) > 0, rsData("Hora de incremento 2").ToString.Trim, "")
        tbHoraIncremento3.Text = IIf(Len(Trim(rsData("Hora de incremento 3").ToString.Trim)) > 0, rsData("Hora de incremento 3").ToString.Trim, "")
        tbHoraIncremento4.Text = IIf(Len(Trim(rsData("Hora de incremento 4").ToString.Trim)) > 0, rsData("Hora de incremento 4").ToString.Trim, "")
        tbHoraIncremento5.Text = IIf(Len(Trim(rsData("Hora de incremento 5").ToString.Trim)) > 0, rsData("Hora de incremento 5").ToString.Trim, "")
        tbHoraIncremento6.Text = IIf(Len(Trim(rsData("Hora de incremento 6").ToString.Trim)) > 0, rsData("Hora de incremento 6").ToString.Trim, "")

        tbIncremento1.Text = IIf(rsData("Importe de incremento 1") > 0, Format(rsData("Importe de incremento 1"), "###,###,###,##0.00"), "0.00")
        tbIncremento2.Text = IIf(rsData("Importe de incremento 2") > 0, Format(rsData("Importe de incremento 2"), "###,###,###,##0.00"), "0.00")
        tbIncremento3.Text = IIf(rsData("Importe de incremento 3") > 0, Format(rsData("Importe de incremento 3"), "###,###,###,##0.00"), "0.00")
        tbIncremento4.Text = IIf(rsData("Importe de incremento 4") > 0, Format(rsData("Importe de incremento 4"), "###,###,###,##0.00"), "0.00")
        tbIncremento5.Text = IIf(rsData("Importe de incremento 5") > 0, Format(rsData("Importe de incremento 5"), "###,###,###,##0.00"), "0.00")
        tbIncremento6.Text = IIf(rsData("Importe de incremento 6") > 0, Format(rsData("Importe de incremento 6"), "###,###,###,##0.00"), "0.00")

        tbIncremento1.Enabled = IIf(rsData("Importe de incremento 1") > 0, False, True)
        tbIncremento2.Enabled = IIf(rsData("Importe de incremento 2") > 0, False, True)
        tbIncremento3.Enabled = IIf(rsData("Importe de incremento 3") > 0, False, True)
        tbIncremento4.Enabled = IIf(rsData("Importe de incremento 4") > 0, False, True)
        tbIncremento5.Enabled = IIf(rsData("Importe de incremento 5") > 0, False, True)
        tbIncremento6.Enabled = IIf(rsData("Importe de incremento 6") > 0, False, True)

        btnAbrir.Enabled = True
    End Sub

    ''' <summary>
    ''' Copies a stored till row to the screen. The reader must already be positioned on a row by
    ''' Read.
    ''' </summary>
    Private Sub MoverInformacionAPantalla(ByVal rsData As OleDbDataReader)
        ' Date and time are stored in separate columns and are joined here as "yyyy-MM-dd
        ' HH:mm:ss".
        tbFechaDeOperacion.Text = Format(CDate(rsData("Fecha de operacion")), "yyyy-MM-dd") & " " & Format(CDate(rsData("Hora de operacion")), "HH:mm:ss")

        ' Setting the float fires its TextChanged, which re-sums with whatever the top-up boxes
        ' hold at that moment.
        tbEfectivoAlIniciarElDia.Text = Format(rsData("Efectivo al iniciar el dia"), "###,###,###,##0.00")

        ' A null hour leaves the box blank, as set by LimpiarControl.
        If Not IsDBNull(rsData("Hora de incremento 1")) Then
            tbHoraIncremento1.Text = Format(rsData("Hora de incremento 1"), "HH:mm:ss")
        End If

        If Not IsDBNull(rsData("Hora de incremento 2")) Then
            tbHoraIncremento2.Text = Format(rsData("Hora de incremento 2"), "HH:mm:ss")
        End If

        If Not IsDBNull(rsData("Hora de incremento 3")) Then
            tbHoraIncremento3.Text = Format(rsData("Hora de incremento 3"), "HH:mm:ss")
        End If

        If Not IsDBNull(rsData("Hora de incremento 4")) Then
            tbHoraIncremento4.Text = Format(rsData("Hora de incremento 4"), "HH:mm:ss")
        End If

        If Not IsDBNull(rsData("Hora de incremento 5")) Then
            tbHoraIncremento5.Text = Format(rsData("Hora de incremento 5"), "HH:mm:ss")
        End If

        If Not IsDBNull(rsData("Hora de incremento 6")) Then
            tbHoraIncremento6.Text = Format(rsData("Hora de incremento 6"), "HH:mm:ss")
        End If

        ' Setting increment text does not recompute the total, because only the float's
        ' TextChanged and the increments' LostFocus call SumarizarTotales. The total is therefore
        ' recomputed once all six increments are loaded.
        tbIncremento1.Text = Format(rsData("Importe de incremento 1"), "###,###,###,##0.00")
        tbIncremento2.Text = Format(rsData("Importe de incremento 2"), "###,###,###,##0.00")
        tbIncremento3.Text = Format(rsData("Importe de incremento 3"), "###,###,###,##0.00")
        tbIncremento4.Text = Format(rsData("Importe de incremento 4"), "###,###,###,##0.00")
        tbIncremento5.Text = Format(rsData("Importe de incremento 5"), "###,###,###,##0.00")
        tbIncremento6.Text = Format(rsData("Importe de incremento 6"), "###,###,###,##0.00")
        SumarizarTotales()

        ' A closed till locks every input and the button after warning the user, so nothing more
        ' can be saved for that day.
        If CBool(rsData("Caja cerrada")) Then
            tbEfectivoAlIniciarElDia.Enabled = False
            tbIncremento1.Enabled = False
            tbIncremento2.Enabled = False
            tbIncremento3.Enabled = False
            tbIncremento4.Enabled = False
            tbIncremento5.Enabled = False
            tbIncremento6.Enabled = False

            MsgBox("La caja esta cerrada y no puede agregar mas movimientos. Verifique...",
                   MsgBoxStyle.Critical, "CAJA CERRADA")

            btnAbrir.Enabled = False

        ElseIf pProcesoDeOperacion = 3 Then
            tbEfectivoAlIniciarElDia.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Any top-up box without a number is first reset to "0.00". Changing that text fires only
    ''' TextChanged, which does not call back here. The total is then the float plus all six
    ''' top-ups, with each formatted text parsed back by CDec. For example, a float of 1,000.00 plus
    ''' 250.50 in the first slot and zeros elsewhere gives "1,250.50".
    ''' </summary>
    Private Sub SumarizarTotales()
        If Not IsNumeric(tbIncremento1.Text) Then tbIncremento1.Text = Format(0, "###,###,###,##0.00")
        If Not IsNumeric(tbIncremento2.Text) Then tbIncremento2.Text = Format(0, "###,###,###,##0.00")
        If Not IsNumeric(tbIncremento3.Text) Then tbIncremento3.Text = Format(0, "###,###,###,##0.00")
        If Not IsNumeric(tbIncremento4.Text) Then tbIncremento4.Text = Format(0, "###,###,###,##0.00")
        If Not IsNumeric(tbIncremento5.Text) Then tbIncremento5.Text = Format(0, "###,###,###,##0.00")
        If Not IsNumeric(tbIncremento6.Text) Then tbIncremento6.Text = Format(0, "###,###,###,##0.00")

        tbTotalDeEfectivo.Text = Format(CDec(tbEfectivoAlIniciarElDia.Text) + CDec(tbIncremento1.Text) + CDec(tbIncremento2.Text) + CDec(tbIncremento3.Text) + CDec(tbIncremento4.Text) + CDec(tbIncremento5.Text) + CDec(tbIncremento6.Text), "###,###,###,##0.00")
    End Sub
End Class

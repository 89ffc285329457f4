' Validates, saves, updates and deletes a customer record built from this control's fields, and
' routes the accept button by the current operation mode. btnAceptarClick reads
' pProcesoDeOperacion: 0 loads a customer into the form, 2 validates and inserts, 3 validates and
' updates, 4 asks to delete, and a successful save or delete raises CerrarElControl. Except for
' the consultation, which returns a DataSet, each data-layer call returns a reader whose first row
' is read for either the saved data or a Resultado column compared with OK or NOK. Inserting
' writes the main record, then the checked addenda, then, only when PAModificados is set, the rows
' of dgvProductosAsignados as assigned prices. Updating writes the main record and then deletes
' the stored addenda and prices before writing the current ones.
Imports clsAVI7N.clsDataGeneral
Imports System.Data.OleDb

Partial Public Class ucCliente
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Inserts a new customer and returns 0, or 1 when the save call returns no rows; addenda or
    ''' price rows that come back NOK only show a message and do not change the result.
    ''' </summary>
    Private Function GrabarRegistro() As Integer

        GrabarRegistro = 0

        Dim rs As OleDbDataReader = Nothing
        Dim iNumCliente As Integer = 0

        If IsNumeric(tbCliente.Text) Then iNumCliente = tbCliente.Text

        ' Each text field that is empty or only spaces is sent as Nothing rather than as a blank
        ' string; otherwise the untrimmed text is sent.
        Dim sRFC As Object = Nothing
        If tbRFC.Text.Trim.Length > 0 Then sRFC = tbRFC.Text

        Dim sNombre As Object = Nothing
        If tbNombre.Text.Trim.Length > 0 Then sNombre = tbNombre.Text

        Dim sRegimenGeneral As Object = Nothing
        If tbRegimenDeCapital.Text.Trim.Length > 0 Then _
            sRegimenGeneral = tbRegimenDeCapital.Text

        Dim sCalle As Object = Nothing
        If tbCalle.Text.Trim.Length > 0 Then sCalle = tbCalle.Text

        Dim sNoExterior As Object = Nothing
        If tbNoExterior.Text.Trim.Length > 0 Then sNoExterior = tbNoExterior.Text

        Dim sNoInterior As Object = Nothing
        If tbNoInterior.Text.Trim.Length > 0 Then sNoInterior = tbNoInterior.Text

        Dim sColonia As Object = Nothing
        If tbColonia.Text.Trim.Length > 0 Then sColonia = tbColonia.Text

        ' Delegacion and Ciudad are never assigned, so the save call receives Nothing for both.
        Dim iDelegacion As Object = Nothing

        Dim iCiudad As Object = Nothing

        Dim iMunicipio As Object = Nothing

        Dim iEstado As Object = Nothing
        Dim sPais As Object = Nothing
        ' A combo with no selection (SelectedIndex -1) leaves its value as Nothing; otherwise its
        ' SelectedValue is sent.
        If cmbPais.SelectedIndex >= 0 Then sPais = cmbPais.SelectedValue

        If cmbEstado.SelectedIndex >= 0 Then iEstado = cmbEstado.SelectedValue

        If cmbMunicipio.SelectedIndex >= 0 Then iMunicipio = cmbMunicipio.SelectedValue

        Dim sCodigoPostal As Object = Nothing
        If tbCodigoPostal.Text.Trim.Length > 0 Then sCodigoPostal = tbCodigoPostal.Text

        Dim sTelefono As Object = Nothing
        If tbTelefono.Text.Trim.Length > 0 Then sTelefono = tbTelefono.Text

        Dim sCelular As Object = Nothing
        If tbCelular.Text.Trim.Length > 0 Then sCelular = tbCelular.Text

        Dim sEMail1 As Object = Nothing
        If tbEMail1.Text.Trim.Length > 0 Then sEMail1 = tbEMail1.Text

        Dim sEMail2 As Object = Nothing
        If tbEMail2.Text.Trim.Length > 0 Then sEMail2 = tbEMail2.Text

        ' The credit limit falls back to 0 when the text is not numeric, for example "abc" or
        ' blank, instead of being sent as Nothing.
        Dim dLimiteDeCredito As Decimal = 0
        If IsNumeric(tbLimiteDeCredito.Text) _
        Then dLimiteDeCredito = CDec(tbLimiteDeCredito.Text)

        Dim iListaAsignada As Object = Nothing
        ' The list is kept only when numeric, and it is passed as the original text, not as a
        ' converted number.
        If IsNumeric(tbListaAsignada.Text) Then iListaAsignada = tbListaAsignada.Text

        ' The stored active flag is the inverse of the cancelled checkbox: checked cancelled gives
        ' False, unchecked gives True.
        Dim bRegistroActivo As Boolean = _
            IIf(chbRegistroCancelado.Checked = True, False, True)

        Dim bEnviarPDF As Object = _
            IIf(chbEnviarPDF.Checked = True, True, False)

        Dim bEnviarXML As Object = _
            IIf(chbEnviarXML.Checked = True, True, False)

        Dim sNIT As Object = Nothing
        If tbNIT.Text.Trim.Length > 0 Then sNIT = tbNIT.Text

        Dim sRFCEmisorCtaOrd As Object = Nothing
        If tbRFCEmisorCtaOrd.Text.Trim.Length > 0 _
            Then sRFCEmisorCtaOrd = tbRFCEmisorCtaOrd.Text

        Dim sBancoExt As Object = Nothing
        If tbBancoExt.Text.Trim.Length > 0 _
            Then sBancoExt = tbBancoExt.Text

        Dim iRegimenFiscal As Object = Nothing
        If IsNumeric(tbRegimenFiscal.Text) _
        Then iRegimenFiscal = tbRegimenFiscal.Text

        rs = oMantClientes.GrabarCliente( _
            pBaseDeDatos, pServidor, _
            sRFC, sNombre, sRegimenGeneral, _
            sCalle, sNoExterior, sNoInterior, _
            sColonia, iDelegacion, iCiudad, iMunicipio, _
            iEstado, sPais, sCodigoPostal, sTelefono, _
            sCelular, sEMail1, sEMail2, _
            dLimiteDeCredito, iListaAsignada, _
            bRegistroActivo, bEnviarPDF, bEnviarXML, sNIT, sRFCEmisorCtaOrd, sBancoExt, iRegimenFiscal, _
            pNombreDeUsuario.Trim, Now)

        Dim n As Integer
        If rs.HasRows Then

            rs.Read()

            ' The first row carries the number assigned to the new customer; writing it into
            ' tbCliente lets the addenda and price calls below use it as their customer key.
            tbCliente.Text = rs("Cliente")
            MsgBox("El registro se grabo con el numero " & tbCliente.Text _
            , MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "REGISTRO GRABADO")

            'debemos recorrer los elementos en clbAddendas
            'y por cada item seleccionado debemos registrar el
            'registro para asignarlo al cliente

            For n = 0 To clbAddendas.Items.Count - 1
                ' Only items in the Checked state are stored; unchecked and indeterminate items
                ' are skipped.
                If Me.clbAddendas.GetItemCheckState(n) = CheckState.Checked Then
                    'si se encuentra seleccionado entonces debemos asignarlo
                    rs.Close()
                    ' Selecting the item is how its SelectedValue is obtained, so the visible
                    ' selection in clbAddendas moves to the last checked item.
                    clbAddendas.SelectedIndex = n
                    ' The previous reader is closed just before this, so only one reader is held
                    ' open at a time.
                    rs = oMantAddendas.AgregarAddendaPorCliente(pBaseDeDatos, pServidor, _
                        clbAddendas.SelectedValue, tbCliente.Text)
                    If rs.HasRows Then
                        'la consulta fue correcta y tiene registros
                        'leemos el primer y unico registro que arroja la consulta anterior
                        rs.Read()
                        ' A NOK result shows a message naming the addenda value and the loop
                        ' continues with the next checked item.
                        If rs("Resultado") = "NOK" Then
                            'ocurrio un error al consultar el registro y notificaremos al usuario
                            MsgBox("Ocurrio un error al registrar la addenda [" _
                                   & clbAddendas.SelectedValue & "] para el cliente", MsgBoxStyle.OkOnly Or _
                                   MsgBoxStyle.Critical, "ERROR AL GRABAR ADDENDA POR CLIENTE")
                        End If
                    End If
                End If
            Next

            If PAModificados Then
                With New clsALVIVIO.clsMantPreciosPC
                    Dim d As DataGridViewRow
                    For Each d In dgvProductosAsignados.Rows
                        rs.Close()
                        ' Each grid row sends cells 0, 1 and 3 as the price data, together with
                        ' the customer number just assigned; a row that comes back NOK is reported
                        ' and the loop moves on.
                        rs = .AgregarPrecioAsignadoPorCliente(pBaseDeDatos _
                            , pServidor, tbCliente.Text, d.Cells(0).Value, d.Cells(1).Value, d.Cells(3).Value, pNombreDeUsuario)
                        If rs.HasRows Then
                            'la consulta fue correcta y tiene registros
                            'leemos el primer y unico registro que arroja la consulta anterior
                            rs.Read()
                            If rs("Resultado") = "NOK" Then
                                'ocurrio un error al consultar el registro y notificaremos al usuario
                                MsgBox("Ocurrio un error al registrar precio asignado [" _
                                       & d.Cells(0).Value & "] para el cliente", MsgBoxStyle.OkOnly Or _
                                       MsgBoxStyle.Critical, "ERROR AL GRABAR PRECIO POR CLIENTE")
                            End If
                        End If
                    Next d
                End With
            End If
            ' Closes whichever reader was used last, whether from the save, an addenda call or a
            ' price call.
            rs.Close()

        Else
            ' No rows from the save call means no customer number came back, so nothing else is
            ' written.
            GrabarRegistro = 1
            rs.Close()
        End If

    End Function

    ''' <summary>
    ''' Updates the existing customer whose number is in tbCliente and returns 0, or 1 when the
    ''' update's Resultado is not OK.
    ''' </summary>
    Private Function RegrabarRegistro() As Integer

        RegrabarRegistro = 0

        Dim rs As OleDbDataReader = Nothing
        Dim iNumCliente As Integer = 0

        ' Unlike the insert, this number is the key of the record to update and of the addenda and
        ' prices to delete.
        If IsNumeric(tbCliente.Text) Then iNumCliente = tbCliente.Text

        Dim sRFC As Object = Nothing
        If tbRFC.Text.Trim.Length > 0 Then sRFC = tbRFC.Text

        Dim sNombre As Object = Nothing
        If tbNombre.Text.Trim.Length > 0 Then sNombre = tbNombre.Text

        Dim sRegimenGeneral As Object = Nothing
        If tbRegimenDeCapital.Text.Trim.Length > 0 Then _
            sRegimenGeneral = tbRegimenDeCapital.Text

        Dim sCalle As Object = Nothing
        If tbCalle.Text.Trim.Length > 0 Then sCalle = tbCalle.Text

        Dim sNoExterior As Object = Nothing
        If tbNoExterior.Text.Trim.Length > 0 Then sNoExterior = tbNoExterior.Text

        Dim sNoInterior As Object = Nothing
        If tbNoInterior.Text.Trim.Length > 0 Then sNoInterior = tbNoInterior.Text

        Dim sColonia As Object = Nothing
        If tbColonia.Text.Trim.Length > 0 Then sColonia = tbColonia.Text

        Dim iDelegacion As Object = Nothing

        Dim iCiudad As Object = Nothing

        Dim iMunicipio As Object = Nothing

        Dim iEstado As Object = Nothing
        Dim sPais As Object = Nothing
        If cmbPais.SelectedIndex >= 0 Then sPais = cmbPais.SelectedValue

        If cmbEstado.SelectedIndex >= 0 Then iEstado = cmbEstado.SelectedValue

        If cmbMunicipio.SelectedIndex >= 0 Then iMunicipio = cmbMunicipio.SelectedValue

        Dim sCodigoPostal As Object = Nothing
        If tbCodigoPostal.Text.Trim.Length > 0 Then sCodigoPostal = tbCodigoPostal.Text

        Dim sTelefono As Object = Nothing
        If tbTelefono.Text.Trim.Length > 0 Then sTelefono = tbTelefono.Text

        Dim sCelular As Object = Nothing
        If tbCelular.Text.Trim.Length > 0 Then sCelular = tbCelular.Text

        Dim sEMail1 As Object = Nothing
        If tbEMail1.Text.Trim.Length > 0 Then sEMail1 = tbEMail1.Text

        Dim sEMail2 As Object = Nothing
        If tbEMail2.Text.Trim.Length > 0 Then sEMail2 = tbEMail2.Text

        Dim dLimiteDeCredito As Decimal = 0
        If IsNumeric(tbLimiteDeCredito.Text) _
        Then dLimiteDeCredito = CDec(tbLimiteDeCredito.Text)

        Dim iListaAsignada As Object = Nothing
        If IsNumeric(tbListaAsignada.Text) Then iListaAsignada = tbListaAsignada.Text

        Dim bRegistroActivo As Boolean = _
            IIf(chbRegistroCancelado.Checked = True, False, True)

        Dim bEnviarPDF As Object = _
            IIf(chbEnviarPDF.Checked = True, True, False)

        Dim bEnviarXML As Object = _
            IIf(chbEnviarXML.Checked = True, True, False)

        Dim sNIT As Object = Nothing
        If tbNIT.Text.Trim.Length > 0 Then sNIT = tbNIT.Text

        Dim sRFCEmisorCtaOrd As Object = Nothing
        If tbRFCEmisorCtaOrd.Text.Trim.Length > 0 _
            Then sRFCEmisorCtaOrd = tbRFCEmisorCtaOrd.Text

        Dim sBancoExt As Object = Nothing
        If tbBancoExt.Text.Trim.Length > 0 _
            Then sBancoExt = tbBancoExt.Text

        Dim iRegimenFiscal As Object = Nothing
        If IsNumeric(tbRegimenFiscal.Text) Then iRegimenFiscal = tbRegimenFiscal.Text

        ' Same field values as the insert, but the customer number goes right after the server so
        ' the existing row is replaced.
        rs = oMantClientes.RegrabarDatosCliente( _
            pBaseDeDatos, pServidor, iNumCliente, _
            sRFC, sNombre, sRegimenGeneral, _
            sCalle, sNoExterior, sNoInterior, _
            sColonia, iDelegacion, iCiudad, iMunicipio, _
            iEstado, sPais, sCodigoPostal, sTelefono, _
            sCelular, sEMail1, sEMail2, _
            dLimiteDeCredito, iListaAsignada, _
            bRegistroActivo, bEnviarPDF, bEnviarXML, sNIT, sRFCEmisorCtaOrd, sBancoExt, iRegimenFiscal, _
            pNombreDeUsuario.Trim, Now)

        Dim n As Integer
        If rs.HasRows Then

            rs.Read()

            If rs("Resultado") = "OK" Then
                ' After the update succeeds, the addenda stored for the customer are deleted first
                ' so the checked list can replace them without duplicates.
                rs.Close() 'cerramos el conjunto de datos

                'eliminamos las addendas que se hayan asignado anteriormente al cliente
                rs = oMantAddendas.EliminarAddendasPorCliente(pBaseDeDatos, pServidor, iNumCliente)
                If rs.HasRows Then
                    'la consulta fue correcta y contiene registros
                    rs.Read() 'leemos el unico y primer registro de la consulta anterior
                    ' If the deletion does not report OK, none of the checked addenda are written,
                    ' but the price step below still runs.
                    If rs("Resultado") = "OK" Then
                        'fue exitosa la eliminacion de las addendas
                        'entonces debemos proceder a grabarlos con el listado actual
                        'debemos recorrer los elementos en clbAddendas
                        'y por cada item seleccionado debemos registrar el
                        'registro para asignarlo al cliente
                        For n = 0 To clbAddendas.Items.Count - 1
                            If Me.clbAddendas.GetItemCheckState(n) = CheckState.Checked Then
                                'si se encuentra seleccionado entonces debemos asignarlo
                                rs.Close()
                                clbAddendas.SelectedIndex = n
                                rs = oMantAddendas.AgregarAddendaPorCliente(pBaseDeDatos, pServidor, _
                                    clbAddendas.SelectedValue, tbCliente.Text)
                                If rs.HasRows Then
                                    'la consulta fue correcta y tiene registros
                                    'leemos el primer y unico registro que arroja la consulta anterior
                                    rs.Read()
                                    If rs("Resultado") = "NOK" Then
                                        'ocurrio un error al consultar el registro y notificaremos al usuario
                                        MsgBox("Ocurrio un error al registrar la addenda [" _
                                               & clbAddendas.SelectedValue & "] para el cliente", MsgBoxStyle.OkOnly Or _
                                               MsgBoxStyle.Critical, "ERROR AL GRABAR ADDENDA POR CLIENTE")
                                    End If

                                End If
                            End If
                        Next
                    End If
                End If
                ' Closes the deletion reader, or the last addenda reader when items were added.
                rs.Close()

                If PAModificados Then
                    'cuando los elementos fueron modificados
                    'entonces se deben grabar con el nuevo detalle
                    'aunque primero se debe borrar el detalle anterior
                    With New clsALVIVIO.clsMantPreciosPC
                        ' Stored prices are deleted only when PAModificados is set; otherwise the
                        ' existing prices stay as they are.
                        rs = .EliminarPreciosPorCliente(pBaseDeDatos, pServidor, iNumCliente)
                        If rs.HasRows Then
                            rs.Read()
                            ' The rows of the grid are written only after the old prices are
                            ' confirmed deleted, using the same cells 0, 1 and 3 as the insert.
                            If rs("Resultado") = "OK" Then
                                Dim d As DataGridViewRow
                                For Each d In dgvProductosAsignados.Rows
                                    rs.Close()
                                    rs = .AgregarPrecioAsignadoPorCliente(pBaseDeDatos _
                                        , pServidor, tbCliente.Text, d.Cells(0).Value, d.Cells(1).Value, d.Cells(3).Value, pNombreDeUsuario)
                                    If rs.HasRows Then
                                        'la consulta fue correcta y tiene registros
                                        'leemos el primer y unico registro que arroja la consulta anterior
                                        rs.Read()
                                        If rs("Resultado") = "NOK" Then
                                            'ocurrio un error al consultar el registro y notificaremos al usuario
                                            MsgBox("Ocurrio un error al registrar precio asignado [" _
                                                   & d.Cells(0).Value & "] para el cliente", MsgBoxStyle.OkOnly Or _
                                                   MsgBoxStyle.Critical, "ERROR AL GRABAR PRECIO POR CLIENTE")
                                        End If
                                    End If
                                Next d
                            End If
                        End If
                        rs.Close()
                    End With
                End If

            Else
                ' A Resultado other than OK leaves addenda and prices untouched.
                RegrabarRegistro = 1
                rs.Close()
            End If

        End If

    End Function

    ''' <summary>
    ''' Returns 1 for no hyphen, 2 for exactly one hyphen, 5 when the RFC, with its hyphens removed,
    ''' belongs to another customer, 6 when no customer has it, and 0 otherwise; NumeroDeCliente
    ''' gets the owner's number with 5.
    ''' </summary>
    Private Function ValidarFormatoDeRFC(ByVal RFC As String, ByRef NumeroDeCliente As Integer) As Integer
        Dim i As Integer
        Dim o As Integer

        ValidarFormatoDeRFC = 0

        ' i is the position of the first hyphen and o of the last, 0 when absent; for
        ' "ABCD-010101-XYZ", i is 5 and o is 12.
        i = InStr(1, RFC, "-")
        o = InStrRev(RFC, "-")

        If i = 0 And _
           o = 0 Then

            ValidarFormatoDeRFC = 1

        ElseIf i = o Then

            ' Equal non-zero positions mean the only hyphen is both first and last, for example
            ' "ABCD010101-XYZ".
            ValidarFormatoDeRFC = 2

        ElseIf i = 0 Then

            ValidarFormatoDeRFC = 3

        ElseIf o = 0 Then

            ValidarFormatoDeRFC = 4

        Else
            Dim rs As OleDbDataReader = Nothing

            NumeroDeCliente = 0
            If Len(Trim(RFC)) > 0 Then
                With oMantClientes
                    ' Two or more hyphens pass the format check, and the lookup uses the text
                    ' without them, so "ABCD-010101-XYZ" is searched as "ABCD010101XYZ".
                    rs = .ClientePorRFC(pBaseDeDatos, pServidor, Replace(RFC, "-", ""))
                    If rs.HasRows Then
                        rs.Read()
                        ' When inserting (mode 2) any match is a duplicate; in other modes a match
                        ' counts only when it is a different customer from the one in tbCliente.
                        If pProcesoDeOperacion = 2 Then
                            ValidarFormatoDeRFC = 5
                            NumeroDeCliente = rs("Cliente")
                        Else
                            ' tbCliente must hold a number here, since CInt on non-numeric text
                            ' throws.
                            If CInt(rs("Cliente")) <> CInt(tbCliente.Text) Then
                                ValidarFormatoDeRFC = 5
                                NumeroDeCliente = rs("Cliente")
                            End If
                        End If
                    Else
                        ' No match yields 6, which the caller treats as acceptable.
                        ValidarFormatoDeRFC = 6
                    End If
                    rs.Close()
                End With
            End If
        End If
    End Function

    ''' <summary>
    ''' Checks the RFC, then the required fields, showing a message for the first problem and
    ''' returning False; the RFC check is skipped when the RFC box is blank.
    ''' </summary>
    Private Function ValidarInformacionIntroducida() As Boolean
        Dim iNumeroDeCliente As Integer = 0

        ValidarInformacionIntroducida = True

        If Len(Trim(tbRFC.Text)) > 0 Then
            Dim i As Integer
            i = ValidarFormatoDeRFC(tbRFC.Text, iNumeroDeCliente)
            Select Case i
                Case 1
                    MsgBox("El formato del RFC es XXXX-999999-XXX" & vbCrLf & vbCrLf & _
                    "Separado por guiones", MsgBoxStyle.Exclamation, "FORMATO INCORRECTO XXXX-999999-XXX")
                Case 2
                    MsgBox("Solo existe un separador en el RFC", _
                    MsgBoxStyle.Exclamation, "FORMATO INCORRECTO XXXX-999999-XXX")
                Case 3
                    MsgBox("Debe existir un guion separador entre las iniciales y la fecha del RFC", _
                    MsgBoxStyle.Exclamation, "FORMATO INCORRECTO XXXX-999999-XXX")
                Case 4
                    MsgBox("Debe existir un guion separador entre la fecha y la homoclave del RFC", _
                    MsgBoxStyle.Exclamation, "FORMATO INCORRECTO XXXX-999999-XXX")
                Case 5
                    If pProcesoDeOperacion = 2 Then
                        MsgBox("El cliente ya se encuentra registrado con el numero: " & iNumeroDeCliente, _
                        MsgBoxStyle.Exclamation, "CLIENTE YA REGISTRADO")
                    Else
                        ' Outside mode 2 a 5 is cleared to 0, so a match reported by the lookup
                        ' does not stop the save.
                        i = 0
                    End If
            End Select

            ' Codes 1 through 5 block the save and put focus on the RFC box; 0 and 6 let
            ' validation continue.
            If i > 0 And _
                i < 6 Then
                tbRFC.Focus()
                ValidarInformacionIntroducida = False
                Exit Function
            Else
                ValidarInformacionIntroducida = True
            End If
        End If

        ' An RFC of 12 characters without hyphens, for example "ABC-010101-XY1" giving
        ' "ABC010101XY1", only triggers a warning about the capital regime and does not block.
        If Len(Replace(tbRFC.Text, "-", "")) = 12 Then
            If tbRegimenDeCapital.Text.Trim.Length = 0 Then
                MsgBox("Esta ingresando un RFC de PERSONA MORAL por lo general llevan especificado un REGIMEN DE CAPITAL [S.A. DE C.V.], [S. DE R.L.], etc." _
                & " Si no es el caso puede continuar.", MsgBoxStyle.Exclamation, "OBSERVACION EN EL REGIMEN DE CAPITAL")
            End If
        End If

        ' The ElseIf chain reports one missing field at a time: customer number when updating,
        ' then name, then tax regime when an RFC was entered.
        If pProcesoDeOperacion = 3 _
        AndAlso Len(tbCliente.Text) = 0 Then
            MsgBox("Debe especificar un número de cliente", MsgBoxStyle.Exclamation, "NUMERO DE CLIENTE")
            ValidarInformacionIntroducida = False
        ElseIf Len(tbNombre.Text) = 0 Then
            MsgBox("Debe especificar un nombre para el cliente", MsgBoxStyle.Exclamation, "NOMBRE DE CLIENTE")
            ValidarInformacionIntroducida = False
        ElseIf tbRegimenFiscal.Text.Trim.Length = 0 _
        AndAlso Len(Trim(tbRFC.Text)) > 0 Then
            MsgBox("Debe el Regimen Fiscal del cliente", MsgBoxStyle.Exclamation, "REGIMEN FISCAL")
            ValidarInformacionIntroducida = False
        End If
    End Function

    ''' <summary>
    ''' Checks the product entry before it is assigned, stopping at the first failing check so only
    ''' one message appears.
    ''' </summary>
    Private Function ValidarProducto() As Boolean
        ValidarProducto = True

        If tbProducto.Text.Trim.Length = 0 Then
            MsgBox("Debe seleccionar un producto.", MsgBoxStyle.Exclamation, "PRODUCTO NO ESPECIFICADO")
            ValidarProducto = False
        End If

        If ValidarProducto AndAlso tbDescripcion.Text.Trim.Length = 0 Then
            MsgBox("El producto no tiene descripcion. Verifique.", MsgBoxStyle.Exclamation, "PRODUCTO SIN DESCRIPCION")
            ValidarProducto = False
        End If

        ' A price list value below 0 is rejected.
        If ValidarProducto AndAlso CInt(cboPrecio.SelectedValue) < 0 Then
            MsgBox("Seleccione una lista de precio para asignar.", MsgBoxStyle.Exclamation, "LISTA DE PRECIO")
            ValidarProducto = False
        End If
    End Function

    ''' <summary>
    ''' Dispatches the accept button by pProcesoDeOperacion; modes 2 and 3 close the control only
    ''' when validation passes and the save returns 0.
    ''' </summary>
    Private Sub btnAceptarClick()
        Dim iNumeroDeCliente As Integer = 0
        Dim rs As DataSet = Nothing

        ' Non-numeric text leaves the number at 0, which in consultation mode asks the user to
        ' type a code.
        If IsNumeric(tbCliente.Text) Then iNumeroDeCliente = tbCliente.Text

        If pProcesoDeOperacion = 0 Then
            'estamos en una consulta
            If iNumeroDeCliente > 0 Then
                rs = oMantClientes.DSInformacionGeneralCliente(pBaseDeDatos, pServidor, _
                    iNumeroDeCliente, Now)
                ' The customer counts as found only if the DataSet has a Cliente table with at
                ' least one row; then the form is filled and the controls are switched to
                ' operation mode.
                If rs.Tables.Contains("Cliente") Then
                    If rs.Tables("Cliente").Rows.Count > 0 Then
                        MoverDatosRsAFormulario(rs)
                        ControlesEnOperacion()
                    Else
                        MsgBox("El registro no existe.", MsgBoxStyle.Exclamation, "REGISTRO NO ENCONTRADO")
                    End If
                Else
                    MsgBox("El registro no existe.", MsgBoxStyle.Exclamation, "REGISTRO NO ENCONTRADO")
                End If
            Else
                MsgBox("Debe digitar un código de cliente", MsgBoxStyle.Exclamation, "CÓDIGO DE CLIENTE")
            End If
        ElseIf pProcesoDeOperacion = 2 Then
            'estamos grabando el registro primer vez
            If ValidarInformacionIntroducida() = True Then
                If GrabarRegistro() = 0 Then
                    RaiseEvent CerrarElControl()
                End If
            End If
        ElseIf pProcesoDeOperacion = 3 Then
            'estamos regrabando el registro
            If ValidarInformacionIntroducida() = True Then
                If RegrabarRegistro() = 0 Then
                    RaiseEvent CerrarElControl()
                End If
            End If
        ElseIf pProcesoDeOperacion = 4 Then
            'estamos borrando el registro
            btnBorrarClick()
        End If
    End Sub

    ''' <summary>
    ''' Opens the financial accounts dialog for the current customer, which must be numeric in
    ''' tbCliente because CInt throws otherwise.
    ''' </summary>
    Private Sub btnAgregarCuentasClick()
        With New frmAgregarCuentasFinancieras
            .Servidor = pServidor
            .BaseDeDatos = pBaseDeDatos
            .DGyCP = pDGyCP
            .Cliente = CInt(tbCliente.Text)
            .ShowDialog(Me)
        End With
        ' ShowDialog blocks until the dialog closes, so the accounts are reloaded after any
        ' changes made in it.
        CargarCuentasFinancieras()
    End Sub

    ''' <summary>
    ''' Deletes the customer in tbCliente after confirmation, closing the control unless the data
    ''' layer answers NOK.
    ''' </summary>
    Private Sub btnBorrarClick()
        Dim iNumeroDeCliente As Integer = 0
        Dim rs As OleDbDataReader = Nothing

        If IsNumeric(tbCliente.Text) Then iNumeroDeCliente = tbCliente.Text

        ' No is the default button, so pressing Enter cancels; only Yes continues.
        If CStr(MsgBox("El registro será eliminado de la base de datos" & _
                 vbCrLf & vbCrLf & _
                 "Esto podría llevarse algo de tiempo" & vbCrLf & _
                 "desea continuar con la operación...?", MsgBoxStyle.YesNo Or _
                 MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Question, "BORRAR REGISTRO")) = vbYes Then
            ' The mode is set to 4 through the ProcesoDeOperacion property before the delete call.
            ProcesoDeOperacion = 4
            With oMantClientes
                rs = .BorrarCliente(pBaseDeDatos, pServidor, iNumeroDeCliente)
                If rs.HasRows Then
                    rs.Read()
                    ' NOK means the customer is related to other tables and is kept; any other
                    ' result closes the control.
                    If rs("Resultado") = "NOK" Then
                        'ocurrio un error al consultar el registro y notificaremos al usuario
                        MsgBox("El registro ya tiene relacion con otras tablas." & vbCrLf & _
                        "No se permite borrar el registro para no afectar el historial de movimientos.", MsgBoxStyle.OkOnly Or _
                               MsgBoxStyle.Critical, "BORRAR REGISTRO")
                    Else
                        RaiseEvent CerrarElControl()
                    End If
                End If
                ' If the delete call returned no rows, nothing is shown and the reader is simply
                ' closed.
                rs.Close()
            End With
        Else
            Exit Sub
        End If
    End Sub

End Class

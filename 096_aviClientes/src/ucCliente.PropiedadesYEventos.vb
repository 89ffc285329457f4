' Passes the host's settings into the user control and handles the events of its customer-editing
' controls. The host sets write-only properties, which fill private fields such as pServidor,
' pBaseDeDatos and pCliente; the grid delete handlers then read those fields when they call the
' data layer. Other handlers change checkbox captions, filter keystrokes, highlight the focused
' field, reformat fields when focus leaves, and pass button clicks to helper methods. The flags
' BorraListaAsignada, Cargando and PAModificados carry state between handlers, so these properties
' must be set before any deletion runs.
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Drawing.Imaging

Partial Public Class ucCliente
    Inherits System.Windows.Forms.UserControl

    'Controles de flujo

    'Propiedades del UserControl
    Public WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            ' There is no getter, so the value is read only through pServidor, which the deletions
            ' and the fiscal-regime lookup use as the server name.
            pServidor = value
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            ' Used with pServidor for the bank-account and product deletions; the fiscal-regime
            ' lookup uses its own fixed database name instead.
            pBaseDeDatos = value
        End Set
    End Property
    Public WriteOnly Property Almacen() As Integer
        Set(ByVal value As Integer)
            pAlmacen = value
        End Set
    End Property

    Public WriteOnly Property DGyCP() As DataSet
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property

    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal value As Integer)
            ' The handlers below test two values: 2 in btnAgregarCuentas_Click, whose message
            ' refers to an ALTA with no customer number yet, and 3 in tbRFC_LostFocus, where a
            ' changed RFC is validated again.
            pProcesoDeOperacion = value
        End Set
    End Property
    Public WriteOnly Property Cliente() As Integer
        Set(ByVal value As Integer)
            ' Customer key passed to both grid deletions to say whose account or price row is
            ' removed.
            pCliente = value
        End Set
    End Property
    Public WriteOnly Property NombreCliente() As String
        Set(ByVal value As String)
            pNombreCliente = value
        End Set
    End Property

    Public WriteOnly Property NombreDeUsuario() As String
        Set(ByVal value As String)
            pNombreDeUsuario = value
        End Set
    End Property

    ''' <summary>
    ''' Shared by the XML and PDF checkboxes. Because sender is Object, checked and text are
    ''' resolved late-bound at run time, so sender must expose those members.
    ''' </summary>
    Private Sub CheckBoxDeFacturas_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chbEnviarXML.CheckedChanged, chbEnviarPDF.CheckedChanged
        If sender.checked = True Then
            sender.text = "Si"
        Else
            sender.text = "No"
        End If
    End Sub

    ''' <summary>
    ''' The logic runs the opposite way to the Si/No boxes: unchecked shows test mode on a red
    ''' background, checked shows official invoicing on green, and both keep yellow text.
    ''' </summary>
    Private Sub chbFacturaModoPrueba_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chbFacturaModoPrueba.CheckedChanged
        If sender.checked = False Then
            sender.text = "Factura modo prueba"
            sender.backcolor = System.Drawing.Color.Red
            sender.forecolor = System.Drawing.Color.Yellow
        Else
            sender.text = "Facturación oficial"
            sender.backcolor = System.Drawing.Color.Green
            sender.forecolor = System.Drawing.Color.Yellow
        End If
    End Sub

    Private Sub chbRegistroCancelado_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chbRegistroCancelado.CheckedChanged
        If sender.checked = True Then
            sender.text = "Si"
        Else
            sender.text = "No"
        End If
    End Sub

    Private Sub dgvCuentasBancarias_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvCuentasBancarias.CellClick
        Dim oConsulta As OleDbDataReader = Nothing

        ' Header clicks report RowIndex -1 and row-header clicks report ColumnIndex -1, so both
        ' are filtered out before the column name is read.
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            If Me.dgvCuentasBancarias.Columns(e.ColumnIndex).Name = "dgvBorrar" Then
                ' The row is painted red on yellow while the confirmation is open so the user sees
                ' which row will go; Cancel puts back the default colours.
                Me.dgvCuentasBancarias.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Red
                Me.dgvCuentasBancarias.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Yellow
                ' The message joins columns 4 and 2 of the row. Trim is called late-bound on the
                ' cell values, so those cells must hold strings. DefaultButton2 makes Cancel the
                ' default, so pressing Enter does not delete.
                If MsgBox(("La cuenta bancaria: [" & (Me.dgvCuentasBancarias.Item(4, e.RowIndex).Value.Trim & " " & Me.dgvCuentasBancarias.Item(2, e.RowIndex).Value.Trim) & "] será eliminada. Desea continuar?"), MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, "BORRAR CUENTA EMISORA/RECEPTORA") = MsgBoxResult.Cancel Then
                    Me.dgvCuentasBancarias.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Empty
                    Me.dgvCuentasBancarias.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black
                Else
                    ' Column 0 holds the account key and is converted with CInt before being sent
                    ' with the server, database and customer.
                    oConsulta = oMantClientes.BorrarCuentaFinanciera(pBaseDeDatos, pServidor, pCliente, CInt(Me.dgvCuentasBancarias.Item(0, e.RowIndex).Value))
                    ' Only a first row whose Resultado is "NOK" keeps the grid row and shows an
                    ' error; any other Resultado, or a reader with no rows, removes the row. For
                    ' example, an empty reader still removes the row.
                    If oConsulta.HasRows Then
                        oConsulta.Read()
                        If oConsulta("Resultado") = "NOK" Then
                            MsgBox("Ocurrio un error al borrar la cuenta financiera. Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL BORRAR CUENTA")
                        Else
                            Me.dgvCuentasBancarias.Rows.RemoveAt(e.RowIndex)
                        End If
                    Else
                        Me.dgvCuentasBancarias.Rows.RemoveAt(e.RowIndex)
                    End If
                    oConsulta.Close()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Follows the same confirm, paint and delete flow as the bank-account grid, but reacts to the
    ''' dgvBorrarProducto column and shows columns 0 and 2.
    ''' </summary>
    Private Sub dgvProductosAsignados_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvProductosAsignados.CellClick
        Dim oConsulta As OleDbDataReader = Nothing

        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            If Me.dgvProductosAsignados.Columns(e.ColumnIndex).Name = "dgvBorrarProducto" Then
                Me.dgvProductosAsignados.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Red
                Me.dgvProductosAsignados.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Yellow
                If MsgBox(("El producto: [" & (Me.dgvProductosAsignados.Item(0, e.RowIndex).Value.Trim & " " & Me.dgvProductosAsignados.Item(2, e.RowIndex).Value.Trim) & "] será eliminada. Desea continuar?"), MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, "BORRAR PRODUCTO") = MsgBoxResult.Cancel Then
                    Me.dgvProductosAsignados.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Empty
                    Me.dgvProductosAsignados.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black
                Else
                    ' Column 0 is passed as the product key without conversion, and a new
                    ' clsMantPreciosPC instance is created for each deletion.
                    oConsulta = New clsALVIVIO.clsMantPreciosPC().EliminarPrecioPorCliente(pBaseDeDatos, pServidor, pCliente, Me.dgvProductosAsignados.Item(0, e.RowIndex).Value)
                    If oConsulta.HasRows Then
                        oConsulta.Read()
                        If oConsulta("Resultado") = "NOK" Then
                            MsgBox("Ocurrio un error al borrar la cuenta financiera. Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL BORRAR CUENTA")
                        Else
                            ' RemoveAt raises RowsRemoved, which sets PAModificados.
                            Me.dgvProductosAsignados.Rows.RemoveAt(e.RowIndex)
                        End If
                    Else
                        Me.dgvProductosAsignados.Rows.RemoveAt(e.RowIndex)
                    End If
                    oConsulta.Close()
                End If
            End If
        End If
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAceptar.Click
        Call btnAceptarClick()
    End Sub

    Private Sub btnAgregarCuentas_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAgregarCuentas.Click
        Dim pClienteAgregarCuentas As Integer = 0
#Disable Warning BC42016 ' La conversión de "String" a "Integer" es una conversión de reducción.
        ' The warning is suppressed because the trimmed text is implicitly narrowed to Integer
        ' after the IsNumeric check. For example, " 15 " becomes 15, while blank or non-numeric
        ' text leaves 0.
        If IsNumeric(Me.tbCliente.Text) Then pClienteAgregarCuentas = Me.tbCliente.Text.Trim()
#Enable Warning BC42016 ' La conversión de "String" a "Integer" es una conversión de reducción.
        ' Zero or a negative value means there is no usable customer number. The explanatory
        ' message appears only in operation mode 2; in any other mode the click does nothing.
        If pClienteAgregarCuentas > 0 Then
            btnAgregarCuentasClick()
        Else
            If pProcesoDeOperacion = 2 Then
                MsgBox("Aun no se tiene asignado un numero de cliente. Termine el ALTA del registro e Introduzca las cuentas utilizando el boton [Modificar Registro].")
            End If
        End If
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBuscar.Click
        ' Blank product text is ignored. This is the same path taken when Enter is pressed in
        ' tbProducto.
        If Me.tbProducto.Text.Trim.Length > 0 Then
            ProcesaLaCapturaDelProducto(Me.tbProducto.Text)
        End If
    End Sub

    Private Sub btnRegimenFiscal_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRegimenFiscal.Click
        Dim ofBuscar As New clsBuscar.frmBuscar

        With ofBuscar
            ' The lookup dialog searches the SAT database's dbo.SATRegimenFiscal table on the same
            ' server, keyed by RegimenFiscal with Descripcion as the text.
            .UcBuscar1.BaseDeDatos = "SAT"
            .UcBuscar1.Servidor = pServidor
            .UcBuscar1.TablaOVista = "dbo.SATRegimenFiscal"
            .UcBuscar1.CampoLlave = "RegimenFiscal"
            .UcBuscar1.CampoDescripcion = "Descripcion"
            .UcBuscar1.CampoFotografia = Nothing
            .Visible = False
            .ShowDialog(Me)

            Try
                ' Registro is read after the modal dialog closes. A non-numeric value or a value
                ' of 0 or less leaves both textboxes unchanged, while an exception while reading
                ' it clears both.
                If IsNumeric(.UcBuscar1.Registro) = True Then
                    If .UcBuscar1.Registro > 0 Then    'Encontró uno
                        Me.tbRegimenFiscal.Text = .UcBuscar1.Registro
                        Me.tbRegimenFiscalDescripcion.Text = .UcBuscar1.Descripcion
                    End If
                End If
            Catch ex As Exception
                Me.tbRegimenFiscal.Text = ""
                Me.tbRegimenFiscalDescripcion.Text = ""
            End Try
        End With
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        ofBuscar.Dispose()
    End Sub

    Private Sub btnBuscarProducto_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBuscarProducto.Click
        Dim I As Integer
        Dim iCliente As Integer
        me.Cursor = Cursors.WaitCursor
        iCliente = 0
        Call BuscarProducto(I, iCliente)
        me.Cursor = Cursors.Default
    End Sub

    Private Sub btnBorraListaAsignada_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBorraListaAsignada.Click
        ' While the flag is True, the ItemCheck handler does not copy the list value back into
        ' tbListaAsignada, so clearing the checks leaves the textbox empty. The flag is reset
        ' afterwards.
        BorraListaAsignada = True

        Me.tbListaAsignada.Text = Nothing
        For I As Integer = 0 To Me.clbListasDePrecios.Items.Count - 1
            Me.clbListasDePrecios.SetItemChecked(I, False)
        Next
        BorraListaAsignada = False
    End Sub

    Private Sub btnIngresarProducto_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnIngresarProducto.Click
        ' The product is added, the entry fields are cleared and focus returns to the product code
        ' only when ValidarProducto returns True.
        If ValidarProducto() Then
            Call IngresarProducto()
            Call LimpiarCamposProducto()
            Me.tbProducto.[Select]()
            Me.tbProducto.Focus()
        End If
    End Sub

    Private Sub btnValidarRFC_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnValidarRFC.Click
        Call btnValidarRFCClick()
    End Sub

    Private Sub pbVideoAyuda_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pbVideoTutorial.Click
        Dim oVideoTutorial As New clsVideoTutorial.clsVideoTutorial
        oVideoTutorial.Video = "https://www.youtube.com/embed/cJlzoOWfte4"
        Call oVideoTutorial.VideoTutorial()
    End Sub

    Private Sub tbCliente_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRegimenDeCapital.GotFocus, tbNombre.GotFocus, tbRFC.GotFocus, tbCalle.GotFocus, tbNoExterior.GotFocus, tbNoInterior.GotFocus, tbCodigoPostal.GotFocus, tbColonia.GotFocus, tbTelefono.GotFocus, tbCelular.GotFocus, tbEMail1.GotFocus, tbEMail2.GotFocus, tbLimiteDeCredito.GotFocus, tbListaAsignada.GotFocus, tbNIT.GotFocus, tbBancoExt.GotFocus, tbRegimenFiscal.GotFocus
        ' Highlights the field that has focus and selects its text, so typing replaces the old
        ' value. The LostFocus handlers put the white background back.
        oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow)
        sender.selectall
    End Sub

    Private Sub clbListasDePrecios_ItemCheck(ByVal sender As Object, ByVal e As ItemCheckEventArgs) Handles clbListasDePrecios.ItemCheck
        Dim indice As Integer
        ' ItemCheck fires before the item's new state is applied. Unchecking every other index
        ' keeps at most one price list checked.
        indice = e.Index

        For I As Integer = 0 To clbListasDePrecios.Items.Count - 1
            If I <> indice Then
                clbListasDePrecios.SetItemChecked(I, False)
            End If
        Next

        ' Only the clicked index does anything, and only when no clear is in progress. It is
        ' selected and its SelectedValue is copied to tbListaAsignada. e.NewValue is not examined,
        ' so the value is copied on both check and uncheck.
        For I As Integer = 0 To clbListasDePrecios.Items.Count - 1
            If I = indice AndAlso BorraListaAsignada = False Then
                clbListasDePrecios.SelectedIndex = indice
                Me.tbListaAsignada.Text = clbListasDePrecios.SelectedValue
            End If
        Next
    End Sub

    Private Sub tbCodigoPostal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbCodigoPostal.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        ' SoloNumeros returns 0 for a rejected key, and e.Handled then drops the character. Postal
        ' code and phones pass False as the second argument, while the credit limit passes True.
        KeyAscii = oProcGenerales.SoloNumeros(KeyAscii, False)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub tbLimiteDeCredito_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbLimiteDeCredito.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        KeyAscii = oProcGenerales.SoloNumeros(KeyAscii, True)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub tbProducto_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles tbProducto.KeyPress
        ' The character is uppercased before its code is taken. Keys.Enter has the value 13, the
        ' carriage-return code, so Enter with non-blank text processes the product.
        Dim KeyAscii As Short = Asc(UCase(e.KeyChar))
        If (KeyAscii = Keys.Enter AndAlso Me.tbProducto.Text.Trim.Length > 0) Then
            ProcesaLaCapturaDelProducto(Me.tbProducto.Text)
        End If
        ' Enter and Escape are always marked handled, even when the text is blank, so the textbox
        ' does not act on them.
        If ((e.KeyChar = Chr(Keys.Enter)) Or (e.KeyChar = Chr(Keys.Escape))) Then       'ENTER or ESC
            e.Handled = True
        End If
    End Sub

    Private Sub tbRFC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbRFC.KeyPress
        Dim KeyAscii As Short = Asc(UCase(e.KeyChar))
        ' Enter starts the RFC validation instead of being filtered. Every other key goes through
        ' LetrasYNumerosRFC as its uppercased code, and a returned 0 drops it.
        If KeyAscii = Keys.Enter Then
            btnValidarRFCClick()
        Else
            KeyAscii = oProcGenerales.LetrasYNumerosRFC(KeyAscii, False, True, False)
            If KeyAscii = 0 Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub tbTelefonos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbTelefono.KeyPress, tbCelular.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        KeyAscii = oProcGenerales.SoloNumeros(KeyAscii, False)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub CamposAlfanumericos_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCalle.LostFocus, tbNIT.LostFocus, tbRegimenDeCapital.LostFocus, tbBancoExt.LostFocus, tbRegimenFiscal.LostFocus, tbEMail1.LostFocus, tbEMail2.LostFocus, tbNoExterior.LostFocus, tbNoInterior.LostFocus, tbCodigoPostal.LostFocus, tbColonia.LostFocus, tbTelefono.LostFocus, tbCelular.LostFocus, tbListaAsignada.LostFocus, tbNombre.LostFocus
        ' Puts the white background back when focus leaves. The RFC and credit-limit boxes have
        ' their own LostFocus handlers that also reformat the text.
        oProcGenerales.PintaFondoDelObjeto(sender, Color.White)
    End Sub

    Private Sub tbLimiteDeCredito_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLimiteDeCredito.LostFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.White)
        ' After leaving, the credit-limit text is rewritten in currency format by the shared
        ' helper.
        oProcGenerales.AplicaFormatoDeMoneda(sender, sender.text)
    End Sub

    Private Sub tbRFC_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRFC.LostFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.White)
        ' An empty RFC skips every step. Otherwise the person type is determined first and the RFC
        ' format is applied next. Then, in mode 3 only, the formatted text is compared with
        ' RFCAnterior and validated again if it differs.
        If Len(Me.tbRFC.Text) > 0 Then
            VerificaTipoDePersonaSAT()
            oProcGenerales.AplicaFormatoRFC(sender, sender)

            If pProcesoDeOperacion = 3 Then
                If Me.tbRFC.Text <> RFCAnterior Then
                    Call btnValidarRFCClick()
                End If
            End If
        End If
    End Sub

    Private Sub dgvProductosAsignados_RowsAdded(ByVal sender As Object, ByVal e As DataGridViewRowsAddedEventArgs) Handles dgvProductosAsignados.RowsAdded
        ' Any row added to the assigned-products grid, by whatever path, marks the product list as
        ' modified.
        PAModificados = True
    End Sub

    Private Sub dgvProductosAsignados_RowsRemoved(ByVal sender As Object, ByVal e As DataGridViewRowsRemovedEventArgs) Handles dgvProductosAsignados.RowsRemoved
        ' Removals, including those made by the delete column, also mark the list as modified.
        PAModificados = True
    End Sub

    Private Sub cmbPais_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPais.SelectedValueChanged
        ' Cargando stops the cascade while data is loading. Otherwise a new country refills the
        ' state combo.
        If Not (Cargando) Then
            LlenarComboEstado()
        End If
    End Sub

    Private Sub cmbEstado_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbEstado.SelectedValueChanged
        ' A new state refills the municipality combo, under the same Cargando guard.
        If Not (Cargando) Then
            LlenarComboMunicipio()
        End If
    End Sub

    Private Sub tbProducto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbProducto.TextChanged
        ' Clearing the product code also clears the alternate code, the description and the price
        ' choices, so no data from the previous product remains.
        If Me.tbProducto.Text.Trim.Length = 0 Then
            tbCodigoAlterno.Text = ""
            tbDescripcion.Text = ""
            Me.cboPrecio.Items.Clear()
        End If
    End Sub

    Private Sub clbListasDePrecios_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles clbListasDePrecios.Validating

        ' This tests SelectedItems, the list's selection, which is separate from the check marks.
        ' More than one selected item shows a message and cancels validation, which keeps focus on
        ' the list.
        If clbListasDePrecios.SelectedItems.Count > 1 Then
            MsgBox("Solo puede asignar una lista de precios al cliente. Verifique.", MsgBoxStyle.Information, "ERROR DE SELECCION")
            e.Cancel = True
        End If
    End Sub

End Class

' Holds the purchase screen's logic for four jobs. It converts the purchase total between
' currencies when the total changes, and fills in the supplier's name when the supplier number is
' validated. It also runs the accept action, whose branch is chosen by pProcesoDeOperacion: 0
' loads a stored purchase onto the screen, 2 gathers payment terms in a dialog and updates the
' header, 3 saves the edited payment fields, and 4 deletes the purchase after confirmation.
' Branches 2, 3 and 4 raise CerrarElControl only when their save or delete call returns True.
#Region "Imports"
Option Strict Off
Imports System
Imports System.Data.SqlClient


Imports clsAVI7N
Imports clsArchivosXML
Imports clsCrearUsaTKN
Imports clsProcGenerales

Imports garveVex


Imports clsBuscar
Imports clsBuscarP
Imports clsBuscarProveedor
Imports clsVideoTutorial

Imports mdlCFDI4_0
Imports mdlCFDI_N_4_0

#End Region

Partial Public Class ucCompra
    Inherits System.Windows.Forms.UserControl

#Region "Declaracion de Eventos"

#End Region

#Region "Definicion de variables Globales"
    ''' <summary>
    ''' Supplier number whose name was last fetched. Validation compares against it so the same
    ''' number is not looked up again while the name box has text. It starts at 0 and changes only
    ''' after a lookup for a positive number.
    ''' </summary>
    Private IdProveedorMostrado As Integer = 0

#End Region

#Region "Controles"
#End Region

#Region "Metodos Generales"

    ''' <summary>
    ''' Picks a conversion factor and an operator symbol from the factor's size. With an XML
    ''' purchase of document type "F", the factor comes from the comprobante's currency; with other
    ''' XML documents it is 1; without XML it comes from the exchange-rate box. A non-numeric rate
    ''' leaves the factor at 0, so no conversion call is made.
    ''' </summary>
    Private Sub tbTotalCompraMN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbTotalCompra.TextChanged

        Dim FactorDeConversion As Decimal = 0
        Dim ImporteEnMN As Decimal = 0

        '-----------------------------------------------------------------------------------------
        If ViaXML = True Then '---------- (1)
            If cmbTipoDeDocumento.SelectedValue = "F" Then
                If Comprobante.Moneda = pMON Then
                    FactorDeConversion = 1
                Else
                    FactorDeConversion = Comprobante.TipoCambio
                End If
            Else
                FactorDeConversion = 1
            End If

        Else
            If IsNumeric(tbTipoCambio.Text) Then
                FactorDeConversion = CDec(tbTipoCambio.Text)
            End If

        End If
        '-----------------------------------------------------------------------------------------
        '----------------------------------------------------------- (2)
        If IsNumeric(tbTotalCompra.Text) Then
            ' A non-numeric or empty total leaves ImporteEnMN at 0, which skips the whole
            ' conversion block below.
            ImporteEnMN = CDec(tbTotalCompra.Text)
        End If
        '-----------------------------------------------------------------------------------------

        If ImporteEnMN > 0 Then
            ' Worked cases: a factor of 17.25 sends "/" and passes True to MostrarTotalesME. A
            ' factor of 1 sends "=" and passes False. A factor of 0.058 sends "*" and passes True.
            ' A factor of 0 or below matches no branch, so nothing is called.
            If FactorDeConversion > 1 Then '----> (1)
                ConvertirMEaMN("/", FactorDeConversion)
                MostrarTotalesME(True)
            ElseIf FactorDeConversion = 1 Then '----> (1)
                ConvertirMEaMN("=", FactorDeConversion)
                MostrarTotalesME(False)
            ElseIf FactorDeConversion > 0 AndAlso FactorDeConversion < 1 Then '----> (1)
                ConvertirMEaMN("*", FactorDeConversion)
                MostrarTotalesME(True)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Runs when focus leaves the supplier box. A numeric entry may trigger a name lookup, and a
    ''' non-numeric entry always clears the name box.
    ''' </summary>
    Private Sub tbProveedor_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbProveedor.Validating

        If IsNumeric(tbProveedor.Text) Then
            Dim IdProveedor As Integer = 0

            If IsNumeric(tbProveedor.Text) Then
                IdProveedor = CInt(tbProveedor.Text)
            End If

            ' The name is fetched while the name box is empty or the supplier number differs
            ' from the one last looked up.
            If tbNombreProveedor.Text.Trim.Length = 0 OrElse IdProveedor <> IdProveedorMostrado Then

                ' A number of 0 or below clears the name but leaves IdProveedorMostrado unchanged.
                If IdProveedor > 0 Then
                    tbNombreProveedor.Text = BuscarNombreDelProveedor(pBaseDeDatos, pServidor, IdProveedor, RFC, RegimenFiscal, PersonaFoM)
                    ' Recorded only after a successful call, so the next validation of the same
                    ' number with a filled name skips the database.
                    IdProveedorMostrado = IdProveedor
                Else
                    tbNombreProveedor.Text = ""
                End If

            End If
        Else
            tbNombreProveedor.Text = ""
        End If

        Return

    End Sub


    ''' <summary>
    ''' Dispatches on pProcesoDeOperacion. Any value other than 0, 2, 3 or 4 does nothing.
    ''' </summary>
    Private Sub btnAceptarClick()
        '--------------- --------------------- --------------- --------------- -------------------
        If pProcesoDeOperacion = 0 Then '----- (1)
            '----------------------- Numero de Trasaccion
            If pIdCompraE > 0 Then
                Dim dsTemporal As New DataSet

                ' DoEvents lets the wait cursor repaint before the query blocks the UI thread.
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()

                dsTemporal = oMantCompras.DSConsultaCompraCompleta(pBaseDeDatos, pServidor, pIdCompraE)

                Me.Cursor = Cursors.Default
                Application.DoEvents()

                ' If the CompraE table is missing, the "not found" message is shown. If the table
                ' is present but has zero rows, nothing is shown and the screen is left unchanged.
                If dsTemporal.Tables.Contains("CompraE") Then
                    If dsTemporal.Tables("CompraE").Rows.Count > 0 Then

                        Me.Cursor = Cursors.WaitCursor
                        Application.DoEvents()

                        ' The header is moved first, then products, taxes, CXP and payments. Every
                        ' step reads the same dataset returned by DSConsultaCompraCompleta.
                        MoverCompraALaPantalla(dsTemporal)
                        Application.DoEvents()

                        MoverInformacionDeProductosAPantalla(dsTemporal)
                        Application.DoEvents()

                        MoverInformacionDeImpuestosAPantalla(dsTemporal)
                        Application.DoEvents()

                        MoverInformacionCXPAPantalla(dsTemporal)
                        Application.DoEvents()

                        MoverInformacionDePagosAPantalla(dsTemporal)
                        Application.DoEvents()

                        Me.Cursor = Cursors.Default
                        Application.DoEvents()

                    End If
                Else
                    MsgBox("El registro no existe.", MsgBoxStyle.Exclamation, "REGISTRO NO ENCONTRADO")

                End If


            Else
                MsgBox("Debe digitar un código de documento", MsgBoxStyle.Exclamation, "CÓDIGO DE DOCUMENTO")
            End If

            '---------------------------------------------- Metodo para Agregar una Trasaccion Nueva
        ElseIf pProcesoDeOperacion = 2 Then '-Editar-(2)
            ' These locals receive the payment terms chosen in the dialog and are used only if the
            ' user accepts it.
            Dim OtroMDP As String = ""
            Dim OtroFDP As String = ""
            Dim OtroMontoAnticipo As Decimal = 0
            Dim OtroMontoPagado As Decimal = 0
            Dim OtroMontoCredito As Decimal = 0
            Dim OtroMontoSaldo As Decimal = 0

            Dim OtrosAbonos As Integer = 0
            Dim OtraAPC As Integer = 0
            Dim OtraAPartirDe As Date = #12:00:00 AM#

            Dim OtroCalendarioDePagos As Object(,) = Nothing

            Dim MontoDeCompra As Decimal = 0
            '---------------------------------------------------------------------------
            If IsNumeric(tbTotalCompra.Text) Then
                MontoDeCompra = CDec(tbTotalCompra.Text)
            ElseIf IsNumeric(tbTotalSurtido.Text) Then
                MontoDeCompra = CDec(tbTotalSurtido.Text)
            End If
            '---------------------------------------------------------------------------

            Dim frmFP As New frmFormaDePago

            With frmFP
                .DGyCP = pDGyCP
                .ProcesoDeOperacion = 2
                .TotalCompra = MontoDeCompra
                .ViaXML = ViaXML

                ' Defaults are set before InicializarControl so the dialog starts from "PPD" and
                ' "99" when it initializes.
                .MDP = "PPD"
                .FDP = "99"

                .InicializarControl()

                .WindowState = FormWindowState.Normal
                .StartPosition = FormStartPosition.CenterScreen
                .ShowDialog()


                ' The dialog signals acceptance with "A" in tbSalir. Any other value skips every
                ' update and goes straight to Dispose.
                If .tbSalir.Text = "A" Then
                    ' All three boxes use the same grouped two-decimal format; for example,
                    ' 12345.5 is shown as 12,345.50.
                    tbAnticipo.Text = Format(.Anticipo, "###,###,###,##0.00")
                    tbACredito.Text = Format(.Credito, "###,###,###,##0.00")
                    tbSaldo.Text = Format(.Saldo, "###,###,###,##0.00")

                    OtroMDP = .MDP
                    OtroFDP = .FDP
                    OtroMontoAnticipo = .Anticipo
                    OtroMontoPagado = .TotalPagado
                    OtroMontoCredito = .Credito
                    OtroMontoSaldo = .Saldo

                    OtrosAbonos = .Abonos
                    OtraAPC = .APC
                    OtraAPartirDe = .APartirDe
                    OtroCalendarioDePagos = .CalendarioDePagos

                    Dim II As Integer = 0
                    Dim II1 As Integer = 0


                    dgvPagos.Rows.Clear()
                    ' The calendar is indexed as (field, payment). Dimension 2 gives the grid rows
                    ' and dimension 1 the cells of each row. For example, a calendar with
                    ' first-dimension bound 8 and second-dimension bound 2 adds 3 rows of 9 cells.
                    ' Valores has slots 0 to 8, so the first-dimension bound must not exceed 8.
                    For II = 0 To UBound(OtroCalendarioDePagos, 2)
                        Dim Valores(8) As Object

                        For II1 = 0 To UBound(OtroCalendarioDePagos, 1)
                            Valores(II1) = OtroCalendarioDePagos(II1, II)
                        Next

                        dgvPagos.Rows.Add(Valores)
                    Next


                    ' The grid is already rebuilt at this point. If the header update returns
                    ' False, no message is shown and the control stays open.
                    If ActualizarRegistroCompraEncabezado(OtroMDP, OtroFDP, OtroMontoAnticipo, OtroMontoPagado, 0, OtrosAbonos, OtraAPC, OtraAPartirDe) = True Then
                        MsgBox("El registro ha sido grabado correctamente.")

                        RaiseEvent CerrarElControl()
                    End If
                End If

                ' Runs whether or not the dialog was accepted, releasing the form once its values
                ' have been copied.
                .Dispose()

            End With
            '---------------------------------------------- Metodo para EDITAR una
        ElseIf pProcesoDeOperacion = 3 Then '----- (3)

            ' Branch 3 takes its values from the edited screen fields rather than from a dialog.
            Dim MontoAPagar As Decimal = 0

            Dim Moneda As String = Nothing
            Dim PedidoAnexo As String = Nothing

            Dim MontoAnticipo As Decimal = 0
            Dim MontoPagado As Decimal = 0
            Dim MontoCredito As Decimal = 0

            Dim Abonos As Integer = 0
            Dim APC As Integer = 0

            Dim APDe As Date = #12:00:00 AM#

            '---------------------------------------------------------------------------
            If IsNumeric(tbTotalAPagar.Text) Then
                ' Each numeric field that is not valid keeps its 0 default.
                MontoAPagar = CDec(tbTotalAPagar.Text)
            End If
            '---------------------------------------------------------------------------
            Moneda = tbMDP.Text
            PedidoAnexo = tbFDP.Text

            If IsNumeric(tbAnticipoDelPago.Text) Then
                MontoAnticipo = CDec(tbAnticipoDelPago.Text)
            End If


            If IsNumeric(tbCreditoPor.Text) Then
                MontoCredito = CDec(tbCreditoPor.Text)
            End If


            Dim Capital As Decimal
            Capital = MontoAPagar - MontoAnticipo

            If IsNumeric(tbAbonos.Text) Then
                Abonos = CInt(tbAbonos.Text)
            End If

            If IsNumeric(tbAPC.Text) Then
                APC = CInt(tbAPC.Text)
            End If


            ' An unparsable date leaves APDe at the midnight default date.
            If IsDate(tbAPartirDe.Text) Then
                APDe = CDate(tbAPartirDe.Text)
            End If

            '-----------------------------------------------
            If ModificarCompra(Moneda, PedidoAnexo, MontoAnticipo, MontoPagado, Abonos, APC, APDe) = True Then
                ' Shown, and the control closed, only when ModificarCompra returns True.
                MsgBox("El registro ha sido actualizado correctamente.", MsgBoxStyle.Information, "PROCESO TERMINADO")

                RaiseEvent CerrarElControl()

            End If

            '---------------------------------------------- Metodo para ELIMINAR una
        ElseIf pProcesoDeOperacion = 4 Then '----- (4)

            ' DefaultButton2 makes No the default answer, so pressing Enter does not delete the
            ' record.
            If MsgBox("El registro de la REMISION/NOTA/FACTURA Numero " & "[" & pIdCompraE.ToString.Trim & "]" & " será borrado de la base de datos. Desea continuar..?",
                      MsgBoxStyle.YesNo Or
                      MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "ELIMINAR REGISTRO") = MsgBoxResult.Yes Then

                ' The confirmation message and CerrarElControl follow only when BorrarCompra
                ' returns True.
                If BorrarCompra() = True Then
                    MsgBox("El registro ha sido eliminado correctamente.", MsgBoxStyle.Information, "PROCESO TERMINADO")
                    RaiseEvent CerrarElControl()

                End If

            End If

        End If

    End Sub


#End Region

    '----------------------------------------------------------------------------
End Class
'-------------------------------------------------------------------------

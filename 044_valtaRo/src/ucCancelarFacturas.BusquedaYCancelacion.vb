Imports clsProcGenerales
Imports clsAVI7N
Imports clsBuscar
Imports System.Math

Partial Public Class ucCancelarFacturas
    Inherits UserControl

    ''' <summary>
    ''' Opens the generic search dialog over the customer table keyed by Cliente. A key greater than
    ''' zero replaces the customer number and blanks the name, which is only filled again once the
    ''' number is looked up (for example by pressing Enter in tbCliente).
    ''' </summary>
    Private Sub btnBuscarCliente_Click(sender As Object, e As EventArgs) Handles btnBuscarCliente.Click
        Dim oFrmBuscar As New frmBuscar()

        With oFrmBuscar
            .UcBuscar1.BaseDeDatos = Me.pBaseDeDatos
            .UcBuscar1.Servidor = Me.pServidor
            .UcBuscar1.TablaOVista = "AVI023CLI"
            .UcBuscar1.CampoLlave = "Cliente"
            .UcBuscar1.CampoDescripcion = "Nombre"
            .UcBuscar1.CampoFotografia = "Fotografia"
            ' ShowDialog cannot be called on a form that is already visible, so the form is hidden
            ' before being shown modally.
            .Visible = False
            .ShowDialog(Me)
            ' Registro is late bound. If reading or converting it throws, both customer boxes are
            ' cleared rather than left holding a half-chosen value.
            Try
                If IsNumeric(.UcBuscar1.Registro) = True Then
                    If .UcBuscar1.Registro > 0 Then
                        Me.tbCliente.Text = .UcBuscar1.Registro
                        Me.tbNombreDelCliente.Text = ""
                    End If
                End If
            Catch ex As Exception
                Me.tbCliente.Text = ""
                Me.tbNombreDelCliente.Text = ""
            End Try
        End With

        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' after its result has been read.
        oFrmBuscar.Dispose()

    End Sub

    ''' <summary>
    ''' Uses the same routine that BuscarInformacion calls after resetting the page box to 1.
    ''' </summary>
    Private Sub btnInicio_Click(sender As Object, e As EventArgs) Handles btnInicio.Click
        Me.AccionTeclaInicio()
    End Sub

    Private Sub btnAtras_Click(sender As Object, e As EventArgs) Handles btnAtras.Click
        Me.AccionFlechaIzquierda()
    End Sub

    Private Sub btnAdelante_Click(sender As Object, e As EventArgs) Handles btnAdelante.Click
        Me.AccionFlechaDerecha()
    End Sub

    Private Sub btnFinal_Click(sender As Object, e As EventArgs) Handles btnFinal.Click
        Me.AccionTeclaFin()
    End Sub

    Private Sub tbCliente_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbCliente.KeyPress
        ' Upper-casing first means a letter is checked by its capital code. 13 is the Enter key.
        Dim iKeyAscii As Short = Asc(UCase(e.KeyChar))
        Dim iCliente As Integer = 0

        If iKeyAscii = 13 Then
            ' Text that is not numeric is looked up as customer 0. BuscarNombreDelCliente returns
            ' an empty name for 0 without querying the database.
            If IsNumeric(Me.tbCliente.Text) = True Then
                iCliente = CInt(Me.tbCliente.Text)
            End If
            Me.BuscarInformacionCliente(iCliente)

        Else
            ' Every key other than Enter goes through SoloNumeros. When it returns 0, the key is
            ' marked handled so the character never reaches the box.
            iKeyAscii = oProcGenerales.SoloNumeros(iKeyAscii, True)
            If iKeyAscii = 0 Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Restores the filters that btnBuscarClick saved under the CAF section. The defaults are Local
    ''' warehouse type, warehouse 1, no customer, dates excluded and national currency. All reads
    ''' share one Try, so a value that fails to convert leaves it and every later value at its
    ''' default.
    ''' </summary>
    Private Sub ucReimprimirVenta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'TIPO DE ALMACEN
        'ALMACEN
        Dim sTpa As String = ""
        Dim iAlm As Integer = 0
        Dim iCli As Integer = 0
        Dim bIncFec As Boolean = False
        Dim oFecIni As Object = Nothing
        Dim oFecFin As Object = Nothing
        Dim iCja As Integer = 0
        Dim bMoneNac As Boolean = True
        Dim oMoneda As Object = Nothing

        Try
            sTpa = GetSetting("AVI7", "CAF", "TpoAlm", "L")
            iAlm = CInt(GetSetting("AVI7", "CAF", "ALM", "1"))
            iCli = CInt(GetSetting("AVI7", "CAF", "CLI", "0"))
            bIncFec = CBool(GetSetting("AVI7", "CAF", "IncFec", "0"))
            oFecIni = GetSetting("AVI7", "CAF", "FecDsd", "")
            oFecFin = GetSetting("AVI7", "CAF", "FecHst", "")
            iCja = CInt(GetSetting("AVI7", "CAF", "CJA", "0"))
            bMoneNac = CBool(GetSetting("AVI7", "CAF", "MonNac", "1"))
            oMoneda = GetSetting("AVI7", "CAF", "Moneda", "")
        Catch ex As Exception
        End Try

        ' A saved type other than L, O or T leaves the radio buttons as they were. With T the
        ' warehouse combo is cleared because no single warehouse applies.
        If sTpa = "L" Then
            Me.rbtnLocal.Checked = True
            Me.cmbAlmacenes.SelectedValue = iAlm
        ElseIf sTpa = "O" Then
            Me.rbtnOtro.Checked = True
            Me.cmbAlmacenes.SelectedValue = iAlm
        ElseIf sTpa = "T" Then
            Me.rbtnTodos.Checked = True
            Me.cmbAlmacenes.SelectedIndex = -1
        End If

        ' A saved customer is put back in the box and looked up again, which refreshes the name,
        ' RFC, person type and regime boxes.
        If iCli > 0 Then
            Me.tbCliente.Text = iCli
            Me.BuscarInformacionCliente(iCli)
        End If

        ' The dates were saved as yyyy-MM-dd text. They are only applied when the include-dates
        ' flag was saved as true.
        If bIncFec = True Then
            Me.chbIncluirFechas.Checked = bIncFec
            Me.dtpFechaDesde.Value = oFecIni
            Me.dtpFechaHasta.Value = oFecFin
        End If

        ' Only one of the two currency controls is shown at a time. When national currency is
        ' chosen, the hidden combo is also cleared so it carries no stale selection.
        If bMoneNac = True Then
            Me.tbMonedaNacional.Visible = True
            Me.cmbMoneda.Visible = False
            Me.cmbMoneda.SelectedIndex = -1
        Else
            Me.tbMonedaNacional.Visible = False
            Me.cmbMoneda.Visible = True
            Me.cmbMoneda.SelectedValue = oMoneda
        End If

    End Sub

    ''' <summary>
    ''' Both grids share this handler, which tells them apart by control name and records the
    ''' entered row in RenglonV or RenglonP. Other methods read those fields instead of CurrentRow.
    ''' </summary>
    Private Sub Grids_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvVentas.RowEnter, dgvPagos.RowEnter
        Dim sDGV As Object = sender.name

        If sDGV = "dgvVentas" Then
            Me.RenglonV = e.RowIndex

            ' Moving to another sale drops the payments shown for the previous one. While
            ' pCancelandoAbono is set, the payments grid is left intact so the row being cancelled
            ' keeps its data.
            If Me.pCancelandoAbono = False Then
                If Me.dgvPagos.Rows.Count > 0 Then
                    Me.dgvPagos.DataSource = Nothing
                    Me.dgvPagos.Rows.Clear()
                End If
            End If

        ElseIf sDGV = "dgvPagos" Then
            Me.RenglonP = e.RowIndex

        End If

    End Sub

    ''' <summary>
    ''' Fires on every change of the selected value, including programmatic ones from binding and
    ''' from InicializarControl. The value goes to the ReImpVta section that InicializarControl
    ''' reads. Any failure while saving is ignored.
    ''' </summary>
    Private Sub cmbAlmacenes_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbAlmacenes.SelectedValueChanged
        'GUARDAR ALMACEN SELECCIONADO
        Try
            SaveSetting("AVI7", "ReImpVta", "Alm", Me.cmbAlmacenes.SelectedValue)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Like the warehouse handler, this stores the register under ReImpVta/Caj for
    ''' InicializarControl to restore. Errors are swallowed.
    ''' </summary>
    Private Sub cmbCajas_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbCajas.SelectedValueChanged
        'GUARDAR CAJA SELECCIONADA
        Try
            SaveSetting("AVI7", "ReImpVta", "Caj", Me.cmbCajas.SelectedValue)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Fills the name box only when the argument is numeric. Non-numeric input leaves the current
    ''' name untouched.
    ''' </summary>
    Private Function BuscarInformacionCliente(Cliente As Object) As Boolean
        Dim bCliE As Boolean = False

        If IsNumeric(Cliente) = True Then
            Me.tbNombreDelCliente.Text = Me.BuscarNombreDelCliente(Cliente)
        End If

        Return bCliE

    End Function

    ''' <summary>
    ''' Zero or negative numbers return an empty name without querying. A found customer also fills
    ''' the person type, RFC and regime boxes as a side effect. Only the name is returned.
    ''' </summary>
    Private Function BuscarNombreDelCliente(Cliente As Integer) As String
        Dim sNombre As String = ""

        If Cliente > 0 Then
            Dim dtrInfo As OleDb.OleDbDataReader = Nothing

            dtrInfo = oMantClientes.ConsultaDatosClientes(Me.pBaseDeDatos, Me.pServidor, Cliente)
            If dtrInfo.HasRows = True Then
                dtrInfo.Read()
                sNombre = dtrInfo.Item("Nombre").ToString.Trim
                Me.tbPersonaFoM.Text = dtrInfo.Item("PersonaFisicaOMoral").ToString.Trim()
                Me.tbRFC.Text = dtrInfo.Item("RFC").ToString.Trim()
                ' The regime column can be null. In that case tbRegimen keeps whatever it showed
                ' before instead of being cleared.
                If dtrInfo.Item("ClaveRegimenFiscal") Is DBNull.Value = False Then Me.tbRegimen.Text = dtrInfo.Item("ClaveRegimenFiscal")

            Else
                MsgBox("No se ha encontrado el registro del cliente especificado.",
                       vbExclamation,
                       "PROVEEDOR")
            End If
            dtrInfo.Close()
        Else
            ' Reached for zero or negative customer numbers.
            sNombre = ""
        End If

        Return sNombre

    End Function

    ''' <summary>
    ''' Clears the grid first so rows from another sale never mix with the new ones. Returns False,
    ''' after a message, when the sale has no credit records. The reader is closed on both paths.
    ''' </summary>
    Private Function MostrarPagos(IdVentaE As Integer) As Boolean
        Dim bHayAbono As Boolean = True
        Dim dtrAbonos As OleDb.OleDbDataReader = Nothing

        Me.dgvPagos.DataSource = Nothing
        Me.dgvPagos.Rows.Clear()

        ' dtrAbonos starts as Nothing, so the HasRows check below relies on this call assigning
        ' it.
        Me.ObtenerInformacionDeCreditos(IdVentaE, dtrAbonos)

        If dtrAbonos.HasRows = True Then
            Me.MoverInformacionDeAbonosAPantalla(dtrAbonos)

        Else
            MsgBox("No se encontro informacion del credito seleccionado. Verifique con su administrador de sistemas.",
                   vbInformation,
                   "INFORMACION DE CREDITO NO ENCONTRADA")
            bHayAbono = False
        End If

        dtrAbonos.Close()
        Me.dgvPagos.Refresh()

        Return bHayAbono

    End Function

    ''' <summary>
    ''' Chooses what to show from the sale's payment method. PUE sales are paid in one exhibition,
    ''' so the grid is emptied and False is returned. PPD sales with a valid id load their payments.
    ''' Any other method, or an id of 0, leaves the grid as it is and returns True.
    ''' </summary>
    Private Function VerAbonos(MDP As String) As Boolean
        Dim bHayAbono As Boolean
        Dim iVentaE As Integer = 0

        bHayAbono = True
        Me.Cursor = Cursors.WaitCursor

        ' Column 0 of the sales grid holds the sale id. The row comes from RenglonV, set in
        ' Grids_RowEnter.
        If IsNumeric(Me.dgvVentas(0, RenglonV).Value) = True Then iVentaE = CInt(Me.dgvVentas(0, RenglonV).Value)
        If MDP = "PUE" Then
            Me.dgvPagos.DataSource = Nothing
            Me.dgvPagos.Rows.Clear()
            bHayAbono = False

        ElseIf MDP = "PPD" And iVentaE > 0 Then
            bHayAbono = Me.MostrarPagos(iVentaE)

        End If

        Me.Cursor = Cursors.Default

        Return bHayAbono

    End Function

    ''' <summary>
    ''' Column 17 of the payments grid holds the payment's UUID, filled by
    ''' ActualizarInformacionDelAbono. A non-blank UUID in any row counts as an invoiced payment,
    ''' and the scan stops at the first one found.
    ''' </summary>
    Private Function VerificaSiHayPagosFacturadosVigentes() As Boolean
        Dim bHay As Boolean = False
        Dim iFila As Integer = 0

        For iFila = 0 To Me.dgvPagos.Rows.Count - 1
            If Me.dgvPagos(17, iFila).Value.ToString.Trim.Length > 0 Then
                bHay = True
                Exit For
            End If
        Next iFila

        Return bHay

    End Function


    ''' <summary>
    ''' Re-reads the sale and copies its invoice id, letter, number, version and UUID into the given
    ''' grid row, so the grid reflects the database without a new search. If no row comes back, the
    ''' grid row is left unchanged.
    ''' </summary>
    Private Sub ActualizarInformacionDeLaVenta(Registro As Integer, IdVentaE As Integer)
        Dim dtrVentaFac As OleDb.OleDbDataReader = Nothing

        dtrVentaFac = Me.oMantOpCaja.ActualizarVentaParaReimpresion(Me.pBaseDeDatos, Me.pServidor, IdVentaE)
        If dtrVentaFac.HasRows = True Then
            dtrVentaFac.Read()
            Me.dgvVentas(17, Registro).Value = dtrVentaFac.Item("IdFacturaE").ToString.Trim
            Me.dgvVentas(18, Registro).Value = dtrVentaFac.Item("Letra de factura").ToString.Trim
            Me.dgvVentas(19, Registro).Value = dtrVentaFac.Item("Numero de factura").ToString.Trim
            Me.dgvVentas(20, Registro).Value = dtrVentaFac.Item("VersionDeFactura").ToString.Trim
            Me.dgvVentas(gv_UUID, Registro).Value = dtrVentaFac.Item("UUID").ToString.Trim
            Me.dgvVentas.AutoResizeColumns()

        End If
        dtrVentaFac.Close()

    End Sub

    ''' <summary>
    ''' Counterpart for payments. It writes the invoice id, series, folio, CFDI version and UUID
    ''' into columns 13 to 17 of the given row. Column 17 is the one SolicitarCancelarFacturaDeAbono
    ''' and VerificaSiHayPagosFacturadosVigentes test.
    ''' </summary>
    Private Sub ActualizarInformacionDelAbono(Registro As Integer, IdVentaE As Integer, IdAbonoE As Integer)
        Dim dtrAbono As OleDb.OleDbDataReader = Nothing
        Dim oMantCXC As New clsALVIVIO.clsMantCXC

        dtrAbono = oMantCXC.ConsultaAbonoParaFacturar(Me.pBaseDeDatos, Me.pServidor, IdVentaE, IdAbonoE)
        If dtrAbono.HasRows = True Then
            dtrAbono.Read()
            Me.dgvPagos(13, Registro).Value = dtrAbono.Item("IdFacturaE").ToString.Trim
            Me.dgvPagos(14, Registro).Value = dtrAbono.Item("Serie").ToString.Trim
            Me.dgvPagos(15, Registro).Value = dtrAbono.Item("Folio").ToString.Trim
            Me.dgvPagos(16, Registro).Value = dtrAbono.Item("VersionCFDI").ToString.Trim
            Me.dgvPagos(17, Registro).Value = dtrAbono.Item("UUID").ToString.Trim
            Me.dgvPagos.AutoResizeColumns()

        End If
        dtrAbono.Close()

    End Sub

    ''' <summary>
    ''' Runs the search first, then saves the current filters under the same CAF keys that the Load
    ''' handler reads back. The next session therefore opens with the filters of the last search.
    ''' </summary>
    Private Sub btnBuscarClick()
        'TIPO DE ALMACEN
        'ALMACEN
        Dim sTpa As String = ""
        Dim iAlm As Integer = 0
        Dim iCli As Integer = 0
        Dim bIncFec As Boolean = False
        Dim oFecIni As Object = ""
        Dim oFecFin As Object = ""
        Dim iCja As Integer = 0
        Dim bMoneNac As Boolean = True
        Dim oMoneda As Object = Nothing

        Me.BuscarInformacion()

        ' The radio buttons are mutually exclusive, so at most one of these three assignments
        ' applies. If none is checked, an empty type is saved.
        If Me.rbtnLocal.Checked = True Then
            sTpa = "L"
        End If

        If Me.rbtnOtro.Checked = True Then
            sTpa = "O"
        End If

        If Me.rbtnTodos.Checked = True Then
            sTpa = "T"
        End If

        ' No selection, as after choosing T, saves warehouse 0.
        If Me.cmbAlmacenes.SelectedIndex >= 0 Then
            iAlm = Me.cmbAlmacenes.SelectedValue
        End If

        If IsNumeric(Me.tbCliente.Text) = True Then
            iCli = CInt(Me.tbCliente.Text)
        End If

        If Me.chbIncluirFechas.Checked = True Then
            bIncFec = True
        End If

        ' Dates are saved as yyyy-MM-dd text only when included. Otherwise empty strings are saved
        ' in their place.
        If bIncFec = True Then
            oFecIni = Format(Me.dtpFechaDesde.Value, "yyyy-MM-dd")
            oFecFin = Format(Me.dtpFechaHasta.Value, "yyyy-MM-dd")

        End If

        'CAJA
        If Me.chbSeleccionarCaja.Checked = True Then
            If Me.cmbCajas.SelectedIndex >= 0 Then
                iCja = Me.cmbCajas.SelectedValue
            End If
        End If

        If Me.chbMonedaNacional.Checked = True Then
            bMoneNac = True
        Else
            bMoneNac = False
        End If

        oMoneda = Me.cmbMoneda.SelectedValue

        ' A failing SaveSetting is ignored, and the keys after it in this block are not written
        ' for that search.
        Try
            SaveSetting("AVI7", "CAF", "TpoAlm", sTpa)
            SaveSetting("AVI7", "CAF", "ALM", iAlm)
            SaveSetting("AVI7", "CAF", "CLI", iCli)
            SaveSetting("AVI7", "CAF", "IncFec", bIncFec)
            SaveSetting("AVI7", "CAF", "FecDsd", oFecIni)
            SaveSetting("AVI7", "CAF", "FecHst", oFecFin)
            SaveSetting("AVI7", "CAF", "CJA", iCja)
            SaveSetting("AVI7", "CAF", "MonNac", bMoneNac)
            SaveSetting("AVI7", "CAF", "Moneda", oMoneda)
        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Resets the page box to 1 before loading, so every new search starts on the first page.
    ''' DoEvents lets the wait cursor repaint before the work and the normal cursor after it.
    ''' </summary>
    Private Sub BuscarInformacion()
        Me.tbPagina.Text = "1"
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Me.AccionTeclaInicio()
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Reads the warehouse selection permission from the first row of the Generales table. If that
    ''' table is missing or empty, PermitirSeleccionarAlmacen keeps its current value.
    ''' </summary>
    Private Sub ConsultaDatosGenerales()
        If Me.pDGyCP.Tables.Contains("Generales") = True Then
            If Me.pDGyCP.Tables("Generales").Rows.Count > 0 Then
                Me.PermitirSeleccionarAlmacen = Me.pDGyCP.Tables("Generales").Rows(0).Item("PermitirSeleccionarAlmacen")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the payment method dialog modally and disposes it once it closes.
    ''' </summary>
    Private Sub ConsultarMetodoDePago()
        Dim oMetodoDePago As New frmMetodoDePago

        oMetodoDePago.StartPosition = FormStartPosition.CenterScreen
        oMetodoDePago.ShowDialog()
        oMetodoDePago.Dispose()
    End Sub

    ''' <summary>
    ''' Prepares the customer control with the connection, shared data set, user and customer before
    ''' calling InicializarControl on it. The form's Tag is copied from this control before it is
    ''' shown modally.
    ''' </summary>
    Private Sub ConsultarCliente(Cliente As Integer,
                                 NombreCliente As String)
        Dim oFrmCliente As New frmCliente

        oFrmCliente.Visible = False
        oFrmCliente.UcCliente1.Servidor = Me.pServidor
        oFrmCliente.UcCliente1.BaseDeDatos = Me.pBaseDeDatos
        oFrmCliente.UcCliente1.DGyCP = Me.pDGyCP
        oFrmCliente.UcCliente1.NombreDeUsuario = Me.pUsuario
        oFrmCliente.UcCliente1.Cliente = Cliente
        oFrmCliente.UcCliente1.NombreCliente = NombreCliente
        oFrmCliente.UcCliente1.ProcesoDeOperacion = 8
        oFrmCliente.UcCliente1.NombreDeUsuario = Me.pUsuario
        oFrmCliente.UcCliente1.InicializarControl()
        oFrmCliente.WindowState = FormWindowState.Normal
        oFrmCliente.StartPosition = FormStartPosition.CenterScreen
        oFrmCliente.Tag = Me.Tag
        oFrmCliente.ShowDialog(Me)
        oFrmCliente.Dispose()

    End Sub

    ''' <summary>
    ''' Copies the connection, the invoice and payment ids, and the four name/content pairs produced
    ''' by a cancellation onto a clsLevantaPDFyXML instance, then sets Actualizar to True.
    ''' </summary>
    Private Sub EnviarFacturasAlServidor(pBaseDeDatos As String,
                                         pServidor As String,
                                         IdFacturaE As Integer,
                                         IdAbonoE As Integer,
                                         pNombrePDF As String,
                                         pArchivoPDF As String,
                                         pNombreXML As String,
                                         pArchivoXML As String,
                                         pNombreCPDF As String,
                                         pArchivoCPDF As String,
                                         pNombreCXML As String,
                                         pArchivoCXML As String)
        Dim oLevantaPDFyXML As New clsLevantaPDFXML.clsLevantaPDFyXML

        oLevantaPDFyXML.BaseDeDatos = pBaseDeDatos
        oLevantaPDFyXML.Servidor = pServidor
        oLevantaPDFyXML.IdFacturaE = IdFacturaE
        oLevantaPDFyXML.IdAbonoE = IdAbonoE
        oLevantaPDFyXML.NombrePDF = pNombrePDF
        oLevantaPDFyXML.ArchivoPDF = pArchivoPDF
        oLevantaPDFyXML.NombreXML = pNombreXML
        oLevantaPDFyXML.ArchivoXML = pArchivoXML
        oLevantaPDFyXML.NombreCPDF = pNombreCPDF
        oLevantaPDFyXML.ArchivoCPDF = pArchivoCPDF
        oLevantaPDFyXML.NombreCXML = pNombreCXML
        oLevantaPDFyXML.ArchivoCXML = pArchivoCXML
        oLevantaPDFyXML.Actualizar = True

    End Sub

    ''' <summary>
    ''' Only column 0 of ArrRelacionados is read, at rows 2 to 7, in the order the generator
    ''' expects. The current time is passed as the cancellation moment.
    ''' </summary>
    Private Sub GenerarCancelacion40(IdFacturaE As Integer,
                                     IdAbonoE As Integer,
                                     ArrRelacionados As Object)
        Dim pUUID As String = ""
        Dim pNombrePDF As String = ""
        Dim pArchivoPDF As String = ""
        Dim pNombreXML As String = ""
        Dim pArchivoXML As String = ""
        Dim pNombreCPDF As String = ""
        Dim pArchivoCPDF As String = ""
        Dim pNombreCXML As String = ""
        Dim pArchivoCXML As String = ""

        Dim oCan0040 As New clsFactura.clsGenerarCancelacion40
        Dim pCodigoDeError As String = ""
        Dim pMensajeDeError As String = ""
        Dim bResultado As Boolean = False

        ' The name and content locals go in empty and are forwarded to EnviarFacturasAlServidor
        ' only when no error code comes back; rows 2 to 7 of ArrRelacionados are the invoice.
        bResultado = oCan0040.GenerarCancelacionCFDI40(Me.pServidor,
                                                       Me.pBaseDeDatos,
                                                       IdFacturaE,
                                                       IdAbonoE,
                                                       Me.pRFCEmisor,
                                                       Me.pRFCReceptor,
                                                       Now,
                                                       ArrRelacionados(gr_UUID, 0),
                                                       ArrRelacionados(gr_Total, 0),
                                                       ArrRelacionados(gr_Serie, 0),
                                                       ArrRelacionados(gr_Folio, 0),
                                                       ArrRelacionados(gr_ClaveCancelacion, 0),
                                                       ArrRelacionados(gr_FolioSustitucion, 0),
                                                       Me.pVersionDeDemostracion,
                                                       pUUID,
                                                       pNombrePDF,
                                                       pArchivoPDF,
                                                       pNombreXML,
                                                       pArchivoXML,
                                                       pNombreCPDF,
                                                       pArchivoCPDF,
                                                       pNombreCXML,
                                                       pArchivoCXML,
                                                       0,
                                                       False,
                                                       pCodigoDeError,
                                                       pMensajeDeError)
        ' Any non-blank code stops the files from being forwarded. WARNING is shown as an
        ' advisory, and any other code is shown with its message as an error.
        If pCodigoDeError.Trim > "" Then
            If pCodigoDeError = "WARNING" Then
                MsgBox("Mensaje de advertencia: [" + pMensajeDeError + "]",
                       vbOKOnly,
                       "ADVERTENCIA")
            Else
                MsgBox("Codigo de error: [" + pCodigoDeError.Trim + "]. Mensaje de error: [" + pMensajeDeError + "]",
                       vbOKOnly,
                       "ERROR AL GENERAR FACTURA ELECTRONICA")
            End If
        Else
            EnviarFacturasAlServidor(Me.pBaseDeDatos,
                                     Me.pServidor,
                                     IdFacturaE,
                                     IdAbonoE,
                                     pNombrePDF,
                                     pArchivoPDF,
                                     pNombreXML,
                                     pArchivoXML,
                                     pNombreCPDF,
                                     pArchivoCPDF,
                                     pNombreCXML,
                                     pArchivoCXML)
        End If

    End Sub

    ''' <summary>
    ''' Uses the PPD cancellation generator for payments on deferred-payment sales. The reason is
    ''' asked in frmMotivo as for a sale; True is returned unless the user backs out or an error
    ''' code other than WARNING comes back, and files are forwarded only when no code is set.
    ''' </summary>
    Private Function CancelarFacturaAbono(IdVentaE As Integer,
                                          IdAbonoE As Integer,
                                          ByRef IdFacturaE As Integer) As Boolean
        Dim bFacturado As Boolean = True
        Dim ArrRelacionados(gr_Elementos, 0) As Object
        Dim pUUID As String = ""
        Dim pNombrePDF As String = ""
        Dim pArchivoPDF As String = ""
        Dim pNombreXML As String = ""
        Dim pArchivoXML As String = ""
        Dim pNombreCPDF As String = ""
        Dim pArchivoCPDF As String = ""
        Dim pNombreCXML As String = ""
        Dim pArchivoCXML As String = ""

        Dim oCanPPD As New clsFactura.clsGenerarCancelacion40PPD
        Dim pCodigoDeError As String = ""
        Dim pMensajeDeError As String = ""

        ' The payment's invoice in the gr_ layout: UUID, series and folio from its row, the zero
        ' total of a payment CFDI, and the reason (and substitute for 01) from frmMotivo.
        Dim frmMot As New frmMotivo
        frmMot.Servidor = pServidor
        frmMot.BaseDeDatos = pBaseDeDatos
        frmMot.Cliente = dgvVentas.Item(12, RenglonV).Value
        frmMot.VentaOAbono = "A"
        frmMot.InicializarControl()
        frmMot.ShowDialog()
        If frmMot.tbSalir.Text <> "A" Then
            frmMot.Dispose()
            MsgBox("Proceso cancelado", MsgBoxStyle.Information, "PROCESO CANCELADO")
            Return False
        End If
        ArrRelacionados(gr_UUID, 0) = Me.dgvPagos(17, RenglonP).Value
        ArrRelacionados(gr_Total, 0) = 0
        ArrRelacionados(gr_Serie, 0) = Me.dgvPagos(14, RenglonP).Value
        ArrRelacionados(gr_Folio, 0) = Me.dgvPagos(15, RenglonP).Value
        ArrRelacionados(gr_ClaveCancelacion, 0) = frmMot.ClaveCancelacion
        ArrRelacionados(gr_FolioSustitucion, 0) = If(frmMot.ClaveCancelacion = "01", frmMot.UUIDRelacionados(2, 0), "")
        frmMot.Dispose()
        pRFCReceptor = CStr(dgvVentas.Item(gv_RFC, RenglonV).Value)
        pRFCEmisor = pDGyCP.Tables("Almacenes").Select("Almacen = " & dgvVentas.Item(gv_Almacen, RenglonV).Value)(0).Item("RFC").ToString.Trim

        ' The generator's String result is not a Boolean: its error code tells success.
        oCanPPD.GenerarCancelacionCFDI40PPD(Me.pServidor,
                                                         Me.pBaseDeDatos,
                                                         IdFacturaE, 'Venta
                                                         IdAbonoE,
                                                         Me.pRFCEmisor,
                                                         Me.pRFCReceptor,
                                                         Now,
                                                         ArrRelacionados(gr_UUID, 0),
                                                         ArrRelacionados(gr_Total, 0),
                                                         ArrRelacionados(gr_Folio, 0),
                                                         ArrRelacionados(gr_Serie, 0),
                                                         ArrRelacionados(gr_ClaveCancelacion, 0),
                                                         ArrRelacionados(gr_FolioSustitucion, 0),
                                                         Me.pVersionDeDemostracion,
                                                         pUUID,
                                                         pNombrePDF,
                                                         pArchivoPDF,
                                                         pNombreXML,
                                                         pArchivoXML,
                                                         pNombreCPDF,
                                                         pArchivoCPDF,
                                                         pNombreCXML,
                                                         pArchivoCXML,
                                                         0,
                                                         False,
                                                         pCodigoDeError,
                                                         pMensajeDeError)
        ' Same handling as in GenerarCancelacion40. A non-blank code, whether a warning or an
        ' error, skips forwarding the files.
        If pCodigoDeError.Trim > "" Then
            If pCodigoDeError = "WARNING" Then
                MsgBox("Mensaje de advertencia: [" + pMensajeDeError + "]",
                       vbOKOnly,
                       "ADVERTENCIA")
            Else
                MsgBox("Codigo de error: [" + pCodigoDeError.Trim + "]. Mensaje de error: [" + pMensajeDeError + "]",
                       vbOKOnly,
                       "ERROR AL GENERAR FACTURA ELECTRONICA")
                bFacturado = False
            End If
        Else
            EnviarFacturasAlServidor(Me.pBaseDeDatos,
                                     Me.pServidor,
                                     IdFacturaE,
                                     IdAbonoE,
                                     pNombrePDF,
                                     pArchivoPDF,
                                     pNombreXML,
                                     pArchivoXML,
                                     pNombreCPDF,
                                     pArchivoCPDF,
                                     pNombreCXML,
                                     pArchivoCXML)

        End If


        Return bFacturado

    End Function

    ''' <summary>
    ''' Only rows with a UUID in column 17 go on to cancellation. Columns 0, 1 and 13 supply the
    ''' sale, payment and invoice ids.
    ''' </summary>
    Private Sub SolicitarCancelarFacturaDeAbono(Indice As Integer)
        Dim iVentaE As Integer = 0
        Dim iAbonoE As Integer = 0
        Dim iFacturaE As Integer = 0

        If Me.dgvPagos(17, Indice).Value.ToString.Trim.Length > 0 Then
            ' pCancelandoAbono stops Grids_RowEnter from clearing the payments grid, and the grid
            ' is disabled so the rows cannot change during the call. Both are restored afterwards
            ' whatever the result.
            Me.pCancelandoAbono = True
            Try
                iVentaE = Me.dgvPagos(0, Indice).Value
                iAbonoE = Me.dgvPagos(1, Indice).Value
                iFacturaE = Me.dgvPagos(13, Indice).Value

                Me.dgvPagos.Enabled = False
                ' Only a True result re-reads the payment, so the row shows the updated invoice data.
                If Me.CancelarFacturaAbono(iVentaE, iAbonoE, iFacturaE) = True Then
                    Me.ActualizarInformacionDelAbono(Indice, iVentaE, iAbonoE)

                End If
            Finally
                Me.dgvPagos.Enabled = True
                Me.pCancelandoAbono = False
            End Try

        Else
            MsgBox("El abono calendarizado ya ha sido facturado.",
                   MsgBoxStyle.Exclamation,
                   "ABONO YA FACTURADO")
        End If

    End Sub

    ''' <summary>
    ''' The warehouse combo is filled before any value is assigned so SelectedValue can match a
    ''' bound item. Saved ReImpVta values win over pAlmacen. Every programmatic selection here also
    ''' fires the save handlers above.
    ''' </summary>
    Public Sub InicializarControl()
        'TIPO DE ALMACEN
        'ALMACEN
        Dim iAlm As Integer = 0
        Dim iCaj As Integer = 0
        Dim bCajE As Boolean = False

        'LLENA COMBO DE ALMACENES
        Me.LlenarComboAlmacenes()

        If Me.PermitirSeleccionarAlmacen = True Then
            Me.cmbAlmacenes.Enabled = True
        Else
            Me.cmbAlmacenes.Enabled = False
        End If

        ' Missing keys default to 0, or False for SelCaj.
        iAlm = CInt(GetSetting("AVI7", "ReImpVta", "Alm", 0))
        iCaj = CInt(GetSetting("AVI7", "ReImpVta", "Caj", 0))
        bCajE = CBool(GetSetting("AVI7", "ReImpVta", "SelCaj", False))

        ' A saved warehouse of 0 falls back to pAlmacen. If the assignment throws, the first
        ' warehouse is selected, or none when the combo is empty.
        Try
            If iAlm > 0 Then
                Me.cmbAlmacenes.SelectedValue = iAlm
            Else
                Me.cmbAlmacenes.SelectedValue = Me.pAlmacen
            End If
        Catch ex As Exception
            If Me.cmbAlmacenes.Items.Count > 0 Then
                Me.cmbAlmacenes.SelectedIndex = 0
            Else
                Me.cmbAlmacenes.SelectedIndex = -1
            End If
        End Try

        'LLENA COMBO DE CAJAS CON BASE EN EL ALMACEN SELECCIONADO
        Me.LlenarComboCajas(Me.pAlmacen, 0)
        ' The registers are loaded for pAlmacen. A saved register of 0 assigns -1 as the value.
        ' Errors fall back to the first register or none.
        Try
            If iCaj > 0 Then
                Me.cmbCajas.SelectedValue = iCaj
            Else
                Me.cmbCajas.SelectedValue = -1
            End If

        Catch ex As Exception
            If Me.cmbCajas.Items.Count > 0 Then
                Me.cmbCajas.SelectedIndex = 0
            Else
                Me.cmbCajas.SelectedIndex = -1
            End If
        End Try

        'LLENA COMBO DE MONEDAS
        Me.LLenarComboDeMonedas()
        Me.tbMonedaNacional.Text = pMON

        ' When register selection is on, the first register is selected, replacing the one
        ' restored above. When it is off, the combo is cleared and disabled so searches ignore it.
        If bCajE = True Then
            Me.chbSeleccionarCaja.Checked = True
            If Me.cmbCajas.Items.Count > 0 Then Me.cmbCajas.SelectedIndex = 0
            Me.cmbCajas.Enabled = True
        Else
            Me.chbSeleccionarCaja.Checked = False
            Me.cmbCajas.SelectedIndex = -1
            Me.cmbCajas.Enabled = False

        End If

        Me.ConsultaDatosGenerales()

        ' Always leaves the Local warehouse type selected when initialization ends.
        Me.rbtnLocal.Checked = True

    End Sub

    ''' <summary>
    ''' Binds only when the Almacenes table exists and has rows. Otherwise the combo stays unbound.
    ''' Items are matched by the Almacen column, which SelectedValue is compared against elsewhere.
    ''' </summary>
    Private Sub LlenarComboAlmacenes()
        If Me.pDGyCP.Tables.Contains("Almacenes") = True Then
            If Me.pDGyCP.Tables("Almacenes").Rows.Count > 0 Then
                Me.cmbAlmacenes.DataSource = Me.pDGyCP.Tables("Almacenes")
                Me.cmbAlmacenes.DisplayMember = "Nombre"
                Me.cmbAlmacenes.ValueMember = "Almacen"
            End If
        End If
    End Sub

End Class

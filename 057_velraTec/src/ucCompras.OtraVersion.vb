' Lists the purchase documents of one warehouse in a grid and opens the forms that create, view,
' modify or delete a purchase, or enter it into stock. The host sets the connection, warehouse,
' user and group properties and then calls InicializarControl, which fills the document-type
' filter from the shared DGyCP DataSet. A query goes through btnProcesarClick: ValidarInformacion
' checks the filters, ObtenerInformacion turns them into arguments for
' oMantCompras.ConsultaCompras, and MoverInformacionAPantalla copies each reader row into
' dgvCompras at the rc_ column indices. The row buttons act on the row last entered, whose index
' is kept in pRenglon. The filter values are saved to the user's settings after each query and
' restored in the Load handler.
Imports System.Data.OleDb
Imports clsAVI7N
Imports clsProcGenerales
Public Class ucCompras
    ''' <summary>
    ''' Set True while InicializarControl binds the filter combos and set False once binding is
    ''' done.
    ''' </summary>
    Private pCargando As Boolean = True
    Private pServidor As String = Nothing
    Private pBaseDeDatos As String = Nothing
    Private pAlmacen As Integer = 0
    Private pAlmacenNombre As String = Nothing
    Private pUsuario As String = Nothing
    Private pGrupo As Integer = 0
    ''' <summary>
    ''' RFC, RegimenFiscal and PersonaFoM are passed to BuscarNombreDelProveedor on each
    ''' supplier-number lookup, from both the Enter key and Validating.
    ''' </summary>
    Private RFC As String = Nothing
    Private RegimenFiscal As Integer = Nothing
    Private PersonaFoM As String = Nothing
    ''' <summary>
    ''' Updated by dgvCompras_RowEnter. pRenglon is the grid row that the Eliminar, Ingresar,
    ''' Modificar and Consultar actions read, and it starts at 0, the first row.
    ''' </summary>
    Private pColumna As Integer = 0
    Private pRenglon As Integer = 0

    ''' <summary>
    ''' Cell positions in dgvCompras. MoverInformacionAPantalla writes each reader field at these
    ''' indices, and the row actions read column 0 for the document id and rc_Situacion for the
    ''' state, so these values must follow the grid's column order.
    ''' </summary>
    Private Const rc_IdCompraE As Integer = 0
    Private Const rc_Proveedor As Integer = 1
    Private Const rc_ProveedorNombre As Integer = 2
    Private Const rc_Fecha As Integer = 3
    Private Const rc_TDDocumento As Integer = 4
    Private Const rc_TDDocumentoDescripcion As Integer = 5
    Private Const rc_SFactura As Integer = 6
    Private Const rc_NFactura As Integer = 7
    Private Const rc_Remision As Integer = 8
    Private Const rc_OrdenDeCompra As Integer = 9
    Private Const rc_FechaSurtido As Integer = 10
    Private Const rc_TotalSurtido As Integer = 11
    Private Const rc_Anticipo As Integer = 12
    Private Const rc_ACredito As Integer = 13
    Private Const rc_TotalPagado As Integer = 14
    Private Const rc_PorcDescuento As Integer = 15
    Private Const rc_Moneda As Integer = 16
    Private Const rc_TipoCambio As Integer = 17
    Private Const rc_Plazo As Integer = 18
    Private Const rc_PDTiempoDescripcion As Integer = 19
    Private Const rc_PiezasTSuridas As Integer = 20
    Private Const rc_PiezasATTraspasadas As Integer = 21
    Private Const rc_PiezasRTTraspasadas As Integer = 22
    Private Const rc_PiezasTDProveedor As Integer = 23
    Private Const rc_PiezasTVendidas As Integer = 24
    Private Const rc_PiezasTDCliente As Integer = 25
    Private Const rc_PiezasTAInventario As Integer = 26
    Private Const rc_PiezasTRInventario As Integer = 27
    Private Const rc_PiezasTMerma As Integer = 28
    Private Const rc_PiezasTExistencia As Integer = 29
    Private Const rc_PiezasTApartado As Integer = 30
    Private Const rs_ValorTCosto As Integer = 31
    Private Const rs_ValorTCostoMN As Integer = 32
    Private Const rc_Situacion As Integer = 33
    Private Const rc_FechaIngreso As Integer = 34
    Private Const rc_UsuarioIngreso As Integer = 35
    Private Const rc_APartirDe As Integer = 36
    Private Const rc_EquivalenciaEnDias As Integer = 37
    ''' <summary>
    ''' Count of the columns above, which are numbered 0 through 37.
    ''' </summary>
    Private Const rc_Columnas As Integer = 38
#Region "Propiedades"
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
    ''' <summary>
    ''' Backed by a module-level field, so every instance of this control and every purchase form
    ''' given this DataSet read the same tables.
    ''' </summary>
    Public Property DGyCP() As DataSet
        Get
            Return mdlDefinicionesGlobales.pDGyCP
        End Get
        Set(ByVal value As DataSet)
            mdlDefinicionesGlobales.pDGyCP = value
        End Set
    End Property
    Public WriteOnly Property Almacen() As Integer
        Set(ByVal value As Integer)
            pAlmacen = value
        End Set
    End Property
    Public WriteOnly Property AlmacenNombre() As String
        Set(ByVal value As String)
            pAlmacenNombre = value
        End Set
    End Property

    Public WriteOnly Property Usuario As String
        Set(value As String)
            pUsuario = value
        End Set
    End Property
    Public WriteOnly Property Grupo As Integer
        Set(value As Integer)
            pGrupo = value
        End Set
    End Property
#End Region
    ''' <summary>
    ''' Date filtering is switched on only through this checkbox. The panel with the date pickers
    ''' and the capture/delivery radio buttons is enabled to match, and the darker colour marks the
    ''' active state.
    ''' </summary>
    Private Sub chbPorFecha_CheckedChanged(sender As Object, e As EventArgs) Handles chbPorFecha.CheckedChanged
        If Me.chbPorFecha.Checked Then
            chbPorFecha.BackColor = Color.DarkOrange
            pnlFechas.Enabled = True
        Else
            chbPorFecha.BackColor = Color.Orange
            pnlFechas.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' A ColumnIndex of -1 is the row-header column and is ignored. Only a click in the dgvIdCompra
    ''' column opens the document read-only.
    ''' </summary>
    Private Sub dgvCompras_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCompras.CellClick
        If e.ColumnIndex >= 0 Then
            Select Case dgvCompras.Columns(e.ColumnIndex).Name
                Case "dgvIdCompra"
                    btnConsultarClick()
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Opens the tutorial video through clsVideoTutorial and releases the helper once the call
    ''' returns.
    ''' </summary>
    Private Sub pbVideoTutorial_Click(sender As Object, e As EventArgs) Handles pbVideoTutorial.Click
        Dim oVideoTutorial As New clsVideoTutorial.clsVideoTutorial

        oVideoTutorial.Video = "https://www.youtube.com/embed/ca-BJeBWAp8"
        oVideoTutorial.VideoTutorial()
        oVideoTutorial = Nothing
    End Sub
    Private Sub btnInicio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnInicio.Click
        AccionTeclaInicio()
    End Sub
    Private Sub btnAtras_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAtras.Click
        AccionFlechaIzquierda()
    End Sub
    Private Sub btnAdelante_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAdelante.Click
        AccionFlechaDerecha()
    End Sub
    Private Sub btnFinal_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFinal.Click
        AccionTeclaFin()
    End Sub
    ''' <summary>
    ''' Opens an empty purchase form for the current warehouse. If a supplier is already in the
    ''' filter box, it is pre-filled on that form.
    ''' </summary>
    Private Sub btnAgregar_Click(sender As Object, e As EventArgs) Handles btnAgregar.Click
        Dim Proveedor As Integer = 0

        Dim oENCompra As New frmCompra
        oENCompra.UcCompra1.BaseDeDatos = pBaseDeDatos
        oENCompra.UcCompra1.Servidor = pServidor
        oENCompra.UcCompra1.AlmacenCompra = pAlmacen
        oENCompra.UcCompra1.AlmacenNombre = pAlmacenNombre
        oENCompra.UcCompra1.DGyCP = mdlDefinicionesGlobales.pDGyCP
        oENCompra.UcCompra1.ProcesoDeOperacion = 2
        oENCompra.UcCompra1.NombreDeUsuario = pUsuario
        ' Pre-fill rule: "15" passes supplier 15 with the typed name, while "0", "abc" or blank
        ' text pass supplier 0 with an empty name.
        If tbProveedor.Text.Trim.Length > 0 Then
            If IsNumeric(tbProveedor.Text) Then
                Proveedor = CInt(tbProveedor.Text)
            Else
                Proveedor = 0
            End If
            If Proveedor > 0 Then
                oENCompra.UcCompra1.Proveedor = Proveedor
                oENCompra.UcCompra1.NombreProveedor = tbNombreProveedor.Text.Trim
            Else
                oENCompra.UcCompra1.Proveedor = 0
                oENCompra.UcCompra1.NombreProveedor = ""
            End If
        Else
            oENCompra.UcCompra1.Proveedor = 0
            oENCompra.UcCompra1.NombreProveedor = ""
        End If

        ' Every UcCompra1 property is assigned before InicializarControl, which sets the embedded
        ' control up from them.
        oENCompra.UcCompra1.InicializarControl()
        oENCompra.WindowState = FormWindowState.Maximized
        ' ShowDialog blocks until the form closes. Only then is the page box reset through
        ' AccionTeclaInicio and the form disposed.
        oENCompra.ShowDialog()
        AccionTeclaInicio()
        oENCompra.Dispose()
        oENCompra = Nothing
    End Sub
    Private Sub btnBorrarDocumento_Click(sender As Object, e As EventArgs) Handles btnBorrarDocumento.Click
        cmbTipoDeDocumento.SelectedIndex = -1
    End Sub
    ''' <summary>
    ''' Opens the supplier search dialog. The last two arguments start as Nothing and are read back
    ''' as the chosen supplier number and name.
    ''' </summary>
    Private Sub btnBuscarProveedor_Click(sender As Object, e As EventArgs) Handles btnBuscarProveedor.Click

        Dim Proveedor_NoEncontrado As Object
        Dim Proveedor_Encontrado As Object
        Dim Nombre_Encontrado As Object
        Dim EntidadAFiscal_NoEncontrado As Object = Nothing
        Dim EntidadAFiscal_Encontrado As Object = Nothing

        ' These three strings are only passed to BuscarProveedor as inputs and are not read again
        ' here.
        Proveedor_NoEncontrado = "AVI010PRV"
        Proveedor_Encontrado = "Proveedor"
        Nombre_Encontrado = "Nombre"

        Dim oBuscarProveedor As New clsBuscarProveedor.clsBuscarProveedor
        oBuscarProveedor.BuscarProveedor(pServidor, pBaseDeDatos, Proveedor_NoEncontrado,
                                            Proveedor_Encontrado, Nombre_Encontrado,
                                            EntidadAFiscal_NoEncontrado, EntidadAFiscal_Encontrado)
        ' The filter boxes change only when the search returns a non-blank supplier number. The
        ' name is copied only if one came back too, so cancelling the search leaves the previous
        ' filter as it was.
        If Not IsNothing(EntidadAFiscal_NoEncontrado) Then
            If EntidadAFiscal_NoEncontrado.ToString.Trim.Length > 0 Then
                tbProveedor.Text = EntidadAFiscal_NoEncontrado.ToString.Trim
                If Not IsNothing(EntidadAFiscal_Encontrado) Then
                    tbNombreProveedor.Text = EntidadAFiscal_Encontrado.ToString.Trim
                End If
            End If
        End If
    End Sub
    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        btnConsultarClick()
    End Sub
    ''' <summary>
    ''' Deletion runs through the purchase form rather than directly against the database. A
    ''' document already entered into stock first needs an authorization key.
    ''' </summary>
    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        Dim IdDocumento As Integer = 0

        Dim EsToken As Object = Nothing
        If dgvCompras.Rows.Count = 0 Then
            MsgBox("No hay ningun documumento registrado para eliminar.", vbInformation, "SIN DOCUMENTOS REGISTRADOS")
            Exit Sub
        End If
        ' Column 0 holds IdCompraE. Non-numeric content leaves IdDocumento at 0, and that value is
        ' then passed on.
        If IsNumeric(dgvCompras.Item(0, pRenglon).Value) Then
            IdDocumento = CInt(dgvCompras.Item(0, pRenglon).Value)
        End If

        ' Situacion "I" marks a document already entered into stock. For such a row, answering No
        ' ends the action, and answering Yes asks clsUsaTKN to check a key for this user, group
        ' and document.
        If dgvCompras.Item(rc_Situacion, pRenglon).Value = "I" Then
            If MsgBox("El documento ya ha sido ingresado a existencia. Solo se permite eliminar mediante autorización. Desea ingresar clave?",
                          MsgBoxStyle.YesNo + MsgBoxStyle.Information + vbDefaultButton2, "INGRESAR CLAVE") = vbYes Then
                Dim oUsaTKN As New clsCrearUsaTKN.clsUsaTKN
                oUsaTKN.UsarToken(pServidor, pBaseDeDatos, pGrupo, pUsuario, IdDocumento, EsToken)
                ' UsarToken reports its result through EsToken, and "NOK" stops the deletion
                ' before any form opens.
                If EsToken = "NOK" Then Exit Sub
            Else
                Exit Sub
            End If
        End If

        '---
        Dim oENCompra As New frmCompra
        oENCompra.UcCompra1.BaseDeDatos = pBaseDeDatos
        oENCompra.UcCompra1.Servidor = pServidor
        oENCompra.UcCompra1.AlmacenCompra = pAlmacen
        oENCompra.UcCompra1.AlmacenNombre = pAlmacenNombre
        oENCompra.UcCompra1.DGyCP = mdlDefinicionesGlobales.pDGyCP
        ' Each row action passes a different ProcesoDeOperacion value: 2 to add, 3 to modify, 4
        ' here, 6 to enter into stock and 7 to consult.
        oENCompra.UcCompra1.ProcesoDeOperacion = 4
        oENCompra.UcCompra1.IdCompraE = IdDocumento
        oENCompra.UcCompra1.NombreDeUsuario = pUsuario
        oENCompra.UcCompra1.InicializarControl()
        oENCompra.WindowState = FormWindowState.Maximized
        ' Show opens the form modelessly, so this method returns at once and the grid is not
        ' requeried afterwards.
        oENCompra.Show()
    End Sub
    ''' <summary>
    ''' Enters the selected purchase into stock through frmIngresarCompra. Rows already marked "I"
    ''' are rejected before the form is built.
    ''' </summary>
    Private Sub btnIngresarCompra_Click(sender As Object, e As EventArgs) Handles btnIngresarCompra.Click
        Dim IdDocumento As Integer = 0

        If dgvCompras.Rows.Count = 0 Then
            MsgBox("No hay ningun documumento registrado para ingresar existencia.", vbInformation, "SIN DOCUMENTOS REGISTRADOS")
            Exit Sub
        End If
        If dgvCompras.Item(rc_Situacion, pRenglon).Value = "I" Then
            MsgBox("El documento ya ha sido ingresado a existencia.", vbInformation, "DOCUMENTO INGRESADO")
            Exit Sub
        End If
        If IsNumeric(dgvCompras.Item(0, pRenglon).Value) Then
            IdDocumento = CInt(dgvCompras.Item(0, pRenglon).Value)
        End If
        '--- INGRESAR COMPRA---
        Dim Proveedor As Integer = 0
        Dim oENCompra As New frmIngresarCompra
        oENCompra.UcIngresarCompra1.BaseDeDatos = pBaseDeDatos
        oENCompra.UcIngresarCompra1.Servidor = pServidor
        oENCompra.UcIngresarCompra1.AlmacenCompra = pAlmacen
        oENCompra.UcIngresarCompra1.DGyCP = mdlDefinicionesGlobales.pDGyCP
        oENCompra.UcIngresarCompra1.ProcesoDeOperacion = 6
        oENCompra.UcIngresarCompra1.IdCompraE = IdDocumento
        oENCompra.UcIngresarCompra1.NombreDeUsuario = pUsuario
        ' Same supplier pre-fill rule as in btnAgregar_Click, applied to the stock-entry control.
        If tbProveedor.Text.Trim.Length > 0 Then
            If IsNumeric(tbProveedor.Text) Then
                Proveedor = CInt(tbProveedor.Text)
            Else
                Proveedor = 0
            End If
            If Proveedor > 0 Then
                oENCompra.UcIngresarCompra1.Proveedor = Proveedor
                oENCompra.UcIngresarCompra1.NombreProveedor = tbNombreProveedor.Text.Trim
            Else
                oENCompra.UcIngresarCompra1.Proveedor = 0
                oENCompra.UcIngresarCompra1.NombreProveedor = ""
            End If
        Else
            oENCompra.UcIngresarCompra1.Proveedor = 0
            oENCompra.UcIngresarCompra1.NombreProveedor = ""
        End If
        oENCompra.UcIngresarCompra1.InicializarControl()
        oENCompra.WindowState = FormWindowState.Maximized
        ' The form is modal and owned by this control. The grid is requeried right after it closes
        ' so the row's new state and colour show up.
        oENCompra.ShowDialog(Me)
        btnProcesarClick()
        oENCompra.Dispose()
        oENCompra = Nothing
    End Sub
    ''' <summary>
    ''' Only documents not yet entered into stock can be modified. The form opens modally, and the
    ''' grid is not reloaded afterwards.
    ''' </summary>
    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        Dim IdDocumento As Integer = 0

        If dgvCompras.Rows.Count = 0 Then
            MsgBox("No hay ningun documumento registrado para Modificar.", vbInformation, "SIN DOCUMENTOS REGISTRADOS")
            Exit Sub
        End If
        If dgvCompras.Item(rc_Situacion, pRenglon).Value = "I" Then
            MsgBox("El documento ya ha sido ingresado a existencia. No se permite modificar.", vbInformation, "DOCUMENTO INGRESADO")
            Exit Sub
        End If
        If IsNumeric(dgvCompras.Item(0, pRenglon).Value) Then
            IdDocumento = CInt(dgvCompras.Item(0, pRenglon).Value)
        End If
        Dim oENCompra As New frmCompra
        oENCompra.UcCompra1.BaseDeDatos = pBaseDeDatos
        oENCompra.UcCompra1.Servidor = pServidor
        oENCompra.UcCompra1.AlmacenCompra = pAlmacen
        oENCompra.UcCompra1.AlmacenNombre = pAlmacenNombre
        oENCompra.UcCompra1.DGyCP = mdlDefinicionesGlobales.pDGyCP
        oENCompra.UcCompra1.ProcesoDeOperacion = 3
        oENCompra.UcCompra1.IdCompraE = IdDocumento
        oENCompra.UcCompra1.NombreDeUsuario = pUsuario
        oENCompra.UcCompra1.InicializarControl()
        oENCompra.WindowState = FormWindowState.Maximized
        oENCompra.ShowDialog()
        oENCompra.Dispose()
    End Sub
    ''' <summary>
    ''' Runs the query first and then stores every filter value in the user's settings, so the Load
    ''' handler can restore them next time.
    ''' </summary>
    Private Sub btnProcesar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnProcesar.Click
        btnProcesarClick()
        Try
            SaveSetting("AVI7", "COM", "PRV",
                        tbProveedor.Text.Trim())
            SaveSetting("AVI7", "COM", "NPRV",
                        tbNombreProveedor.Text.Trim())
            ' If(..., "") stores an empty string when no combo item is selected, so ToString is
            ' never called on Nothing.
            SaveSetting("AVI7", "COM", "TDD",
                        If(cmbTipoDeDocumento.SelectedValue, "").ToString())
            SaveSetting("AVI7", "COM", "PAG",
                        If(cmbPagos.SelectedValue, "").ToString())
            SaveSetting("AVI7", "COM", "SIT",
                        If(cmbEstadoRoF.SelectedValue, "").ToString())
            ' CheckState is stored as its numeric value, and Load reads it back through CBool, so
            ' "1" (checked) becomes True and "0" becomes False.
            SaveSetting("AVI7", "COM", "UF",
                        chbPorFecha.CheckState)
            SaveSetting("AVI7", "COM", "FD",
                        dtpFechaDesde.Value)
            SaveSetting("AVI7", "COM", "FH",
                        dtpFechaHasta.Value)
            SaveSetting("AVI7", "COM", "FC",
                        rbtnFechaCaptura.Checked)
            SaveSetting("AVI7", "COM", "FS",
                        rbtnFechaSurtido.Checked)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The box is highlighted while it has focus, and its text is selected so typing replaces the
    ''' old supplier number.
    ''' </summary>
    Private Sub tbProveedor_GotFocus(ByVal Sender As Object, e As EventArgs) Handles tbProveedor.GotFocus
        Try
            tbProveedor.BackColor = Color.Yellow
            tbProveedor.SelectAll()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Enter looks up the supplier name for the typed number. Every other key goes through
    ''' oProcGenerales.SoloNumeros, and a result of 0 marks the key as handled so it is not typed.
    ''' </summary>
    Private Sub tbProveedor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbProveedor.KeyPress
        Dim KeyAscii As Short = CShort(Asc(UCase(e.KeyChar)))
        Select Case KeyAscii
            Case 13
                Dim iProveedor As Integer = 0
                If IsNumeric(tbProveedor.Text) Then
                    iProveedor = CInt(tbProveedor.Text)
                End If
                ' Only positive numbers are looked up. "0" or non-numeric text leaves the name box
                ' untouched.
                If iProveedor > 0 Then
                    tbNombreProveedor.Text = BuscarNombreDelProveedor(pBaseDeDatos,
                                                                      pServidor,
                                                                      iProveedor,
                                                                      RFC,
                                                                      RegimenFiscal,
                                                                      PersonaFoM)
                End If
            Case Else
                KeyAscii = CShort(oProcGenerales.SoloNumeros(KeyAscii, True))
                If KeyAscii = 0 Then
                    e.Handled = True
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Restores the filters saved by btnProcesar_Click. Missing keys fall back to empty strings, or
    ''' to "0" for the flags.
    ''' </summary>
    Private Sub ucCompras_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Proveedor As Object = Nothing
        Dim NombreDelProveedor As Object = Nothing

        Dim TipoDeDocumento As Object = Nothing
        Dim TipoDePago As Object = Nothing
        Dim Situacion As Object = Nothing

        Dim UsarFecha As Boolean = False
        Dim FechaDesde As Object = Nothing
        Dim FechaHasta As Object = Nothing

        Dim FechaCaptura As Boolean = False
        Dim FechaSurtido As Boolean = False

        Proveedor = GetSetting("AVI7", "COM", "PRV", "")
        NombreDelProveedor = GetSetting("AVI7", "COM", "NPRV", "")
        TipoDeDocumento = GetSetting("AVI7", "COM", "TDD", "")
        TipoDePago = GetSetting("AVI7", "COM", "PAG", "")
        Situacion = GetSetting("AVI7", "COM", "SIT", "")
        ' With no saved value the default "0" goes through CBool, so date filtering and both radio
        ' buttons start off.
        UsarFecha = CBool(GetSetting("AVI7", "COM", "UF", "0"))
        FechaDesde = GetSetting("AVI7", "COM", "FD", "")
        FechaHasta = GetSetting("AVI7", "COM", "FH", "")
        FechaCaptura = CBool(GetSetting("AVI7", "COM", "FC", "0"))
        FechaSurtido = CBool(GetSetting("AVI7", "COM", "FS", "0"))
        Try
            If Proveedor.ToString.Trim.Length > 0 Then
                tbProveedor.Text = CStr(Proveedor)
            End If

            ' The name is restored only when a supplier number was saved, so a saved name with no
            ' number is ignored.
            If Proveedor.ToString.Trim.Length > 0 Then
                tbNombreProveedor.Text = CStr(NombreDelProveedor)
            End If
        Catch ex As Exception

        End Try
        ' Each control is restored in its own Try block. A saved value that no longer converts or
        ' matches affects only that one control.
        Try
            If TipoDeDocumento.ToString.Trim.Length > 0 Then
                cmbTipoDeDocumento.SelectedValue = TipoDeDocumento
            Else
                cmbTipoDeDocumento.SelectedIndex = -1
            End If
        Catch ex As Exception

        End Try
        Try
            If TipoDePago.ToString.Trim.Length > 0 Then
                cmbPagos.SelectedValue = TipoDePago
            Else
                cmbPagos.SelectedIndex = 0
            End If
        Catch ex As Exception

        End Try
        Try
            If Situacion.ToString.Trim.Length > 0 Then
                cmbEstadoRoF.SelectedValue = Situacion
            Else
                cmbEstadoRoF.SelectedIndex = 0
            End If
        Catch ex As Exception

        End Try
        Try
            ' UsarFecha is already a Boolean. CStr gives "True" or "False", and Boolean.Parse
            ' turns that back into the same value.
            If Boolean.Parse(CStr(UsarFecha)) Then
                chbPorFecha.Checked = True
                pnlFechas.Enabled = True
                ' The saved dates are strings here and are converted when assigned. If that
                ' conversion throws, the Catch leaves the pickers at whatever values they already
                ' held.
                dtpFechaDesde.Value = FechaDesde
                dtpFechaHasta.Value = FechaHasta
            Else
                chbPorFecha.Checked = False
                pnlFechas.Enabled = False
                dtpFechaDesde.Value = Now()
                dtpFechaHasta.Value = Now()
            End If
        Catch ex As Exception

        End Try
        Try
            If Boolean.Parse(CStr(FechaCaptura)) Then
                rbtnFechaCaptura.Checked = True
            Else
                rbtnFechaCaptura.Checked = False
            End If
        Catch ex As Exception

        End Try
        Try
            If Boolean.Parse(CStr(FechaSurtido)) Then
                rbtnFechaSurtido.Checked = True
            Else
                rbtnFechaSurtido.Checked = False
            End If
        Catch ex As Exception
        End Try
        ' Puts the cursor in the supplier box so a number can be typed straight away.
        Try
            tbProveedor.Select()
            tbProveedor.Focus()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub tbProveedor_LostFocus(ByVal Sender As Object, e As EventArgs) Handles tbProveedor.LostFocus
        Try
            tbProveedor.BackColor = System.Drawing.SystemColors.Control
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Records the row being entered, because every row button reads pRenglon rather than the
    ''' grid's current cell.
    ''' </summary>
    Private Sub dgvCompras_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCompras.RowEnter
        pColumna = e.ColumnIndex
        pRenglon = e.RowIndex
    End Sub
    Private Sub tbProveedor_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbProveedor.Validating
        ' Numeric text triggers a name lookup only when the name box is empty. For example, "12"
        ' with no name looks up supplier 12, while any non-numeric text such as "abc" clears the
        ' name.
        If IsNumeric(tbProveedor.Text) Then
            Dim iProveedor As Integer = 0
            If IsNumeric(tbProveedor.Text) Then
                iProveedor = CInt(tbProveedor.Text)
            End If
            If tbNombreProveedor.Text.Trim.Length = 0 Then 'No hay nombre del ultimo prov capturado
                If iProveedor > 0 Then
                    tbNombreProveedor.Text = BuscarNombreDelProveedor(pBaseDeDatos,
                                                                      pServidor,
                                                                      iProveedor,
                                                                      RFC,
                                                                      RegimenFiscal,
                                                                      PersonaFoM)
                End If
            End If
        Else
            tbNombreProveedor.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Returns an empty string without querying anything.
    ''' </summary>
    Private Function BuscarProducto() As Object
        Return ""
    End Function
    ''' <summary>
    ''' Shows a message and returns False on the first failed check. The date-order check runs only
    ''' if the previous check passed.
    ''' </summary>
    Private Function ValidarInformacion() As Boolean
        Dim Validado As Boolean = True
        Dim Proveedor As Integer = 0
        Dim TipoDeDocumento As String = ""
        Dim TipoDePagos As Integer = 0

        If IsNumeric(tbProveedor.Text) Then
            Proveedor = CInt(tbProveedor.Text)
        End If
        If cmbTipoDeDocumento.SelectedIndex >= 0 Then
            TipoDeDocumento = CStr(cmbTipoDeDocumento.SelectedValue)
        End If
        If cmbPagos.SelectedIndex >= 0 Then
            TipoDePagos = CInt(cmbPagos.SelectedValue)
        End If
        If chbPorFecha.Checked Then
            ' When date filtering is on, one of the two date kinds must be chosen, either capture
            ' or delivery.
            If Not rbtnFechaCaptura.Checked And Not rbtnFechaSurtido.Checked Then 'CAPTURA
                MsgBox("Debe especificar la fecha a utilizar.", vbExclamation, "FECHA CAPTURA/SURTIDO")
                Validado = False
            End If
        End If
        If Validado Then
            ' The range is compared even when date filtering is off. For example, a start date
            ' later than the end date is rejected either way.
            If dtpFechaDesde.Value > dtpFechaHasta.Value Then
                MsgBox("La fecha desde no debe ser mayor que la fecha hasta. Corrija.", vbExclamation, "FECHA CAPTURA/SURTIDO")
                Validado = False
            End If
        End If
        Return Validado
    End Function
    ''' <summary>
    ''' Converts the filter controls into the arguments of ConsultaCompras. A blank or non-numeric
    ''' supplier becomes 0, and an unselected document type becomes "".
    ''' </summary>
    Private Function ObtenerInformacion() As OleDbDataReader
        Dim Proveedor As Integer = 0
        Dim TipoDeDocumento As String = ""
        Dim TipoDePagos As String = ""
        Dim Situacion As String = ""
        Dim UsarFecha As Boolean = False
        Dim FechaDesde As Object = Nothing
        Dim FechaHasta As Object = Nothing
        Dim PorFechaCaptura As Boolean = False
        Dim PorFechaSurtido As Boolean = False

        If IsNumeric(tbProveedor.Text) Then
            Proveedor = CInt(tbProveedor.Text)
        End If
        If cmbTipoDeDocumento.SelectedIndex >= 0 Then
            TipoDeDocumento = CStr(cmbTipoDeDocumento.SelectedValue)
        End If
        If cmbPagos.SelectedIndex >= 0 Then
            Select Case cmbPagos.Text
                Case "Todos"
                    TipoDePagos = ""
                Case "No pagados"
                    TipoDePagos = "SP"
                Case "Pago parcial"
                    TipoDePagos = "PP"
                Case "Pagados"
                    TipoDePagos = "PC"
            End Select
        End If
        If cmbEstadoRoF.SelectedIndex >= 0 Then
            Select Case cmbEstadoRoF.Text
                Case "Todos"
                    Situacion = ""
                Case "Ingresado a existencia"
                    Situacion = "I"
                Case "Por ingresar"
                    Situacion = "C"
            End Select
        End If
        ' When date filtering is off, both dates go to the query as DBNull and both date-kind
        ' flags as False.
        If chbPorFecha.Checked Then
            UsarFecha = True
            FechaDesde = dtpFechaDesde.Value
            FechaHasta = dtpFechaHasta.Value
            PorFechaCaptura = rbtnFechaCaptura.Checked()
            PorFechaSurtido = rbtnFechaSurtido.Checked()
        Else
            UsarFecha = False
            FechaDesde = System.DBNull.Value
            FechaHasta = System.DBNull.Value
            PorFechaCaptura = False
            PorFechaSurtido = False
        End If

        ' The reader is returned open. The caller must read it and then close it.
        Dim rsData As OleDbDataReader = oMantCompras.ConsultaCompras(pBaseDeDatos,
                                                                     pServidor,
                                                                     pAlmacen,
                                                                     Proveedor,
                                                                     TipoDeDocumento,
                                                                     TipoDePagos,
                                                                     Situacion,
                                                                     UsarFecha,
                                                                     FechaDesde,
                                                                     FechaHasta,
                                                                     PorFechaCaptura,
                                                                     PorFechaSurtido)

        Return rsData
    End Function
    ''' <summary>
    ''' If validation fails, no query runs and the grid keeps its previous rows. Otherwise the
    ''' reader is closed only after every row has been copied to the grid.
    ''' </summary>
    Private Sub btnProcesarClick()
        Dim rsDatos As OleDbDataReader = Nothing
        If ValidarInformacion() Then
            rsDatos = ObtenerInformacion()
            MoverInformacionAPantalla(rsDatos)
            rsDatos.Close()
        End If
    End Sub
    ''' <summary>
    ''' Opens the selected row's document for viewing. The grid-cell click also reaches this method.
    ''' </summary>
    Private Sub btnConsultarClick()
        If dgvCompras.Rows.Count = 0 Then
            MsgBox("No hay ningun documumento registrado para consultar.", vbInformation, "SIN DOCUMENTOS REGISTRADOS")
            Exit Sub
        End If
        Dim IdDocumento As Integer = 0
        If IsNumeric(dgvCompras.Item(0, pRenglon).Value) Then
            IdDocumento = CInt(dgvCompras.Item(0, pRenglon).Value)
        End If
        Dim oENCompra As New frmCompra
        oENCompra.UcCompra1.BaseDeDatos = pBaseDeDatos
        oENCompra.UcCompra1.Servidor = pServidor
        oENCompra.UcCompra1.AlmacenCompra = pAlmacen
        ' Trim requires AlmacenNombre to have been assigned beforehand, because a Nothing value
        ' would throw here.
        oENCompra.UcCompra1.AlmacenNombre = pAlmacenNombre.Trim
        oENCompra.UcCompra1.DGyCP = mdlDefinicionesGlobales.pDGyCP
        oENCompra.UcCompra1.ProcesoDeOperacion = 7
        oENCompra.UcCompra1.IdCompraE = IdDocumento
        oENCompra.UcCompra1.NombreDeUsuario = pUsuario
        oENCompra.UcCompra1.InicializarControl()
        oENCompra.WindowState = FormWindowState.Maximized
        ' The view form opens modelessly, so several documents can be open at once.
        oENCompra.Show()
    End Sub
    ''' <summary>
    ''' Must run after AlmacenNombre and DGyCP are set, since it reads pAlmacenNombre and pDGyCP
    ''' directly.
    ''' </summary>
    Public Sub InicializarControl()
        '-----------------------------------------------------------------------
        tbAlmacenNombre.Text = pAlmacenNombre.Trim()
        pCargando = True
        '-----------------------------------------------------
        If pDGyCP.Tables.Contains("TDD") Then
            If pDGyCP.Tables("TDD").Rows.Count > 0 Then
                Dim oDtFT As New DataView(pDGyCP.Tables("TDD"))
                ' Only document types whose MostrarEnCompras flag is true are offered. The combo's
                ' value is the TipoDeDocumento code that ObtenerInformacion sends to the query.
                oDtFT.RowFilter = "MostrarEnCompras=true"
                cmbTipoDeDocumento.DataSource = oDtFT
                cmbTipoDeDocumento.ValueMember = "TipoDeDocumento"
                cmbTipoDeDocumento.DisplayMember = "Descripcion"
            End If
        End If
        ' Binding selects the first item by default, so the selection is cleared to mean "all
        ' document types". The payment filter starts at its first entry.
        cmbTipoDeDocumento.SelectedIndex = -1
        cmbPagos.SelectedIndex = 0
        pCargando = False
        '-------------------------------------
        ObtenerMonedaPredeterminada()
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from scratch: rows are cleared, any data binding is dropped, and one grid
    ''' row is added for each reader row.
    ''' </summary>
    Private Sub MoverInformacionAPantalla(rsData As OleDbDataReader)
        dgvCompras.Rows.Clear()
        dgvCompras.DataSource = Nothing
        While rsData.Read

            Dim iRen(38) As Object

            ' An empty row is added first. Its cells are then filled by column index, using
            ' Rows.Count - 1 as the index of the row just added.
            dgvCompras.Rows.Add(iRen)

            dgvCompras.Item(rc_IdCompraE, dgvCompras.Rows.Count - 1).Value = rsData.Item("IdCompraE")                                 'rc_IdCompraE
            dgvCompras.Item(rc_Proveedor, dgvCompras.Rows.Count - 1).Value = rsData.Item("Proveedor")                                 'rc_Proveedor
            dgvCompras.Item(rc_ProveedorNombre, dgvCompras.Rows.Count - 1).Value = rsData.Item("ProveedorNombre")                     'rc_ProveedorNombre
            dgvCompras.Item(rc_Fecha, dgvCompras.Rows.Count - 1).Value = rsData.Item("Fecha")                                         'rc_Fecha
            dgvCompras.Item(rc_TDDocumento, dgvCompras.Rows.Count - 1).Value = rsData.Item("TipoDeDocumento")                          'rc_TDDocumento
            dgvCompras.Item(rc_TDDocumentoDescripcion, dgvCompras.Rows.Count - 1).Value = rsData.Item("TipoDeDocumentoDescripcion")   'rc_TDDocumentoDescripcion
            dgvCompras.Item(rc_SFactura, dgvCompras.Rows.Count - 1).Value = rsData.Item("SFactura")                                   'rc_SFactura
            dgvCompras.Item(rc_NFactura, dgvCompras.Rows.Count - 1).Value = rsData.Item("NFactura")                                   'rc_NFactura
            dgvCompras.Item(rc_Remision, dgvCompras.Rows.Count - 1).Value = rsData.Item("Remision")                                   'rc_Remision
            dgvCompras.Item(rc_OrdenDeCompra, dgvCompras.Rows.Count - 1).Value = rsData.Item("OrdenDeCompra")                         'rc_OrdenDeCompra
            dgvCompras.Item(rc_FechaSurtido, dgvCompras.Rows.Count - 1).Value = rsData.Item("FechaSurtido")                           'rc_FechaSurtido
            ' The pattern gives thousands separators and between two and six decimals. For
            ' example, 1234.5 becomes "1,234.50", 1234.56789 becomes "1,234.56789" and 0 becomes
            ' "0.00".
            dgvCompras.Item(rc_TotalSurtido, dgvCompras.Rows.Count - 1).Value = Format(rsData.Item("TotalSurtido"), "###,###,###,##0.00####")                 'rc_TotalSurtido
            dgvCompras.Item(rc_Anticipo, dgvCompras.Rows.Count - 1).Value = Format(rsData.Item("Anticipo"), "###,###,###,##0.00####")                         'rc_Anticipo
            dgvCompras.Item(rc_ACredito, dgvCompras.Rows.Count - 1).Value = Format(rsData.Item("ACredito"), "###,###,###,##0.00####")                         'rc_ACredito
            dgvCompras.Item(rc_TotalPagado, dgvCompras.Rows.Count - 1).Value = Format(rsData.Item("Pagado"), "###,###,###,##0.00####")                     'rc_TotalPagado
            dgvCompras.Item(rc_PorcDescuento, dgvCompras.Rows.Count - 1).Value = rsData.Item("PorcentajeDescuento")                    'rc_PorcDescuento
            dgvCompras.Item(rc_Moneda, dgvCompras.Rows.Count - 1).Value = rsData.Item("Moneda")                                       'rc_Moneda
            dgvCompras.Item(rc_TipoCambio, dgvCompras.Rows.Count - 1).Value = Format(rsData.Item("TipoCambio"), "###,###,###,##0.00####")                    'rc_TipoCambio
            dgvCompras.Item(rc_Plazo, dgvCompras.Rows.Count - 1).Value = rsData.Item("Plazo")                                         'rc_Plazo
            dgvCompras.Item(rc_PDTiempoDescripcion, dgvCompras.Rows.Count - 1).Value = rsData.Item("PeriodoDeTiempoDescripcion")       'rc_PDTiempoDescripcion
            dgvCompras.Item(rc_PiezasTSuridas, dgvCompras.Rows.Count - 1).Value = rsData.Item("PiezasTSurtidas")                      'rc_PiezasTSuridas
            dgvCompras.Item(rc_PiezasATTraspasadas, dgvCompras.Rows.Count - 1).Value = rsData.Item("PiezasATTraspasadas")              'rc_PiezasATTraspasadas
            dgvCompras.Item(rc_PiezasRTTraspasadas, dgvCompras.Rows.Count - 1).Value = rsData.Item("PiezasRTTraspasadas")              'rc_PiezasRTTraspasadas
            dgvCompras.Item(rc_PiezasTDProveedor, dgvCompras.Rows.Count - 1).Value = rsData.Item("PiezasTDProveedor")                  'rc_PiezasTDProveedor
            dgvCompras.Item(rc_PiezasTVendidas, dgvCompras.Rows.Count - 1).Value = rsData.Item("PiezasTVendidas")                      'rc_PiezasTVendidas
            dgvCompras.Item(rc_PiezasTDCliente, dgvCompras.Rows.Count - 1).Value = rsData.Item("PiezasTDCliente")                      'rc_PiezasTDCliente
            dgvCompras.Item(rc_PiezasTAInventario, dgvCompras.Rows.Count - 1).Value = rsData.Item("PiezasTAInventario")                'rc_PiezasTAInventario
            dgvCompras.Item(rc_PiezasTRInventario, dgvCompras.Rows.Count - 1).Value = rsData.Item("PiezasTRInventario")                'rc_PiezasTRInventario
            dgvCompras.Item(rc_PiezasTMerma, dgvCompras.Rows.Count - 1).Value = rsData.Item("PiezasTMerma")                            'rc_PiezasTMerma
            dgvCompras.Item(rc_PiezasTExistencia, dgvCompras.Rows.Count - 1).Value = rsData.Item("PiezasTExistencia")                  'rc_PiezasTExistencia
            dgvCompras.Item(rc_PiezasTApartado, dgvCompras.Rows.Count - 1).Value = rsData.Item("PiezasTApartado")                      'rc_PiezasTApartado
            ' This column is filled from TotalSurtido, the same field as rc_TotalSurtido, and the
            ' next column is filled from TotalSurtidoMN.
            dgvCompras.Item(rs_ValorTCosto, dgvCompras.Rows.Count - 1).Value = Format(rsData.Item("TotalSurtido"), "###,###,###,##0.00####")            'rs_ValorTCosto
            dgvCompras.Item(rs_ValorTCostoMN, dgvCompras.Rows.Count - 1).Value = Format(rsData.Item("TotalSurtidoMN"), "###,###,###,##0.00####")            'rs_ValorTCostoMN
            dgvCompras.Item(rc_Situacion, dgvCompras.Rows.Count - 1).Value = rsData.Item("Situacion")                                 'rc_Situacion
            dgvCompras.Item(rc_FechaIngreso, dgvCompras.Rows.Count - 1).Value = rsData.Item("FechaIngreso")                           'rc_FechaIngreso
            dgvCompras.Item(rc_UsuarioIngreso, dgvCompras.Rows.Count - 1).Value = rsData.Item("UsuarioIngreso")                       'rc_UsuarioIngreso
            dgvCompras.Item(rc_APartirDe, dgvCompras.Rows.Count - 1).Value = rsData.Item("APartirDe")                                 'rc_APartirDe
            dgvCompras.Item(rc_EquivalenciaEnDias, dgvCompras.Rows.Count - 1).Value = rsData.Item("Equivalencia en dias")            'rc_EquivalenciaEnDias
            '---
            If rsData.Item("Situacion") = "C" Then
                dgvCompras.Rows(dgvCompras.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Gold
            ElseIf rsData.Item("Situacion") = "I" Then
                dgvCompras.Rows(dgvCompras.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Chartreuse
            End If
            '---
            Dim APartirDe As DateTime = DateTime.MinValue
            Dim DiasDeCredito As Integer = 0
            Dim VencimientoDelTitulo As DateTime = DateTime.MinValue
            If rsData.Item("TotalSurtido") = rsData.Item("Pagado") Then
                dgvCompras.Item(rc_TotalPagado, dgvCompras.Rows.Count - 1).Style.BackColor = Color.Green
                dgvCompras.Item(rc_TotalPagado, dgvCompras.Rows.Count - 1).Style.ForeColor = Color.Gold
            Else
                ' The due-date colours apply only when the total exceeds the amount paid, the paid
                ' amount is not negative, and APartirDe holds a date. Any other case keeps the
                ' default cell colour.
                If ((rsData.Item("TotalSurtido") > rsData.Item("Pagado")) And (rsData.Item("Pagado") >= 0)) AndAlso IsDate(rsData("APartirDe")) Then
                    DiasDeCredito = rsData.Item("Equivalencia en dias")
                    APartirDe = rsData.Item("APartirDe")
                    ' The due date is APartirDe plus the credit days. For example, a start on day
                    ' 10 with 30 days gives day 40, so the cell is red/gold before day 40 and
                    ' gold/red from then on.
                    If DateAdd(DateInterval.Day, CDbl(DiasDeCredito), APartirDe) > Now() Then
                        dgvCompras.Item(rc_TotalPagado, dgvCompras.Rows.Count - 1).Style.BackColor = Color.Red
                        dgvCompras.Item(rc_TotalPagado, dgvCompras.Rows.Count - 1).Style.ForeColor = Color.Gold
                    Else
                        dgvCompras.Item(rc_TotalPagado, dgvCompras.Rows.Count - 1).Style.BackColor = Color.Gold
                        dgvCompras.Item(rc_TotalPagado, dgvCompras.Rows.Count - 1).Style.ForeColor = Color.Red
                    End If
                End If
            End If
        End While
        ' Column widths are fitted to the loaded content after all rows are in.
        dgvCompras.AutoResizeColumns()
    End Sub
#Region "Acciones de procesos de Paginas"
    ''' <summary>
    ''' Reads the page box, turning non-numeric text into 0, shows the paging group, and writes the
    ''' page number and a total of 0 back to the boxes.
    ''' </summary>
    Private Sub AccionPaginaEspecifica()
        Dim PaginaActual As Integer = 0
        Dim PaginasTotales As Integer = 0
        '-------------------------------------------------------------
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' DoEvents lets the wait cursor paint before the work starts. The same happens when the
        ' default cursor is restored at the end.
        System.Windows.Forms.Application.DoEvents()
        '----------------------------------------------
        If IsNumeric(tbPagina.Text) Then
            PaginaActual = CInt(tbPagina.Text.Trim())
        End If
        GroupBox1.Visible = True
        GroupBox1.Enabled = True
        tbPagina.Text = PaginaActual
        tbPaginas.Text = PaginasTotales
        '---------------------------------------------------------------
        Me.Cursor = System.Windows.Forms.Cursors.Default
        System.Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Moves to page 1. The total is kept from tbPaginas, and non-numeric text there becomes 0.
    ''' </summary>
    Private Sub AccionTeclaInicio()
        Dim PaginaActual As Integer = 0
        Dim PaginasTotales As Integer = 0
        '----------------------------------------------------
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()
        '---
        PaginaActual = 1
        Integer.TryParse(tbPaginas.Text, PaginasTotales)
        '--- Regresar los DATOS
        tbPagina.Text = PaginaActual
        tbPaginas.Text = PaginasTotales
        '----------------------------------------------------
        Me.Cursor = System.Windows.Forms.Cursors.Default
        System.Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Sets the current page to the total page count. For example, tbPaginas "7" gives page 7 of 7,
    ''' and non-numeric text gives 0 of 0.
    ''' </summary>
    Private Sub AccionTeclaFin()
        Dim PaginaActual As Integer = 0
        Dim PaginasTotales As Integer = 0
        '-------------------------------------------------------------
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()
        '----
        If IsNumeric(tbPaginas.Text) Then
            Integer.TryParse(tbPaginas.Text, PaginaActual)
            Integer.TryParse(tbPaginas.Text, PaginasTotales)
        End If

        If Integer.TryParse(tbPaginas.Text.Trim(), Nothing) AndAlso PaginaActual > Integer.Parse(tbPaginas.Text.Trim()) Then
            PaginaActual = Integer.Parse(tbPaginas.Text.Trim())
        End If
        '---------------------------------------------
        tbPagina.Text = PaginaActual
        tbPaginas.Text = PaginasTotales
        '----------------------------------------------------
        Me.Cursor = System.Windows.Forms.Cursors.Default
        System.Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Steps back one page, with a floor of 1. For example, page 3 becomes 2, and page 1 or
    ''' unreadable text becomes 1.
    ''' </summary>
    Private Sub AccionFlechaIzquierda()
        Dim PaginaActual As Integer = 0
        Dim PaginasTotales As Integer = 0
        '-------------------------------------------------------------
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()
        '----
        If IsNumeric(tbPagina.Text) Then
            Integer.TryParse(tbPagina.Text, PaginaActual)
        End If
        '---
        PaginaActual -= 1
        If PaginaActual < 1 Then
            PaginaActual = 1
        End If
        '---
        tbPagina.Text = PaginaActual
        tbPaginas.Text = PaginasTotales
        '--------------------------------
        '-------------------------------------------------------
        Me.Cursor = System.Windows.Forms.Cursors.Default
        System.Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Steps forward one page, clamped between 1 and the total. For example, page 3 of 5 becomes 4,
    ''' page 5 of 5 stays 5, and a total of 0 first clamps the page to 0 and then raises it to 1.
    ''' </summary>
    Private Sub AccionFlechaDerecha()
        Dim PaginaActual As Integer = 0
        Dim PaginasTotales As Integer = 0
        '-------------------------------------------------------------
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()
        '----
        If IsNumeric(tbPagina.Text) Then
            Integer.TryParse(tbPagina.Text, PaginaActual)
        End If
        PaginaActual += 1
        If IsNumeric(tbPaginas.Text) Then
            Integer.TryParse(tbPaginas.Text, PaginasTotales)
        End If
        If PaginaActual > PaginasTotales Then
            PaginaActual = PaginasTotales
        End If
        If PaginaActual < 1 Then
            PaginaActual = 1
        End If
        '--- Regresar los DATOS PORQUE NO SE MUEVIO
        tbPagina.Text = PaginaActual
        tbPaginas.Text = PaginasTotales
        '----------------------------------------------------
        Me.Cursor = System.Windows.Forms.Cursors.Default
        System.Windows.Forms.Application.DoEvents()
    End Sub
    Private Sub AccionTeclaIntro(ByVal Esconder As Boolean)

    End Sub
#End Region
End Class

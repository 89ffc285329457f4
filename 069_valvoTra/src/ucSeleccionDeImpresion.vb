Imports clsProcGenerales.clsProcGenerales
Imports clsUUIDEmisorCliente.clsUUIDEmisorCliente

''' <summary>
''' Lets the cashier choose how a sale ("V") or payment ("A") is printed, and reports the choice
''' through Respuesta and, for an invoice, through TipoDeRelacion, UUIDRelacionados and UsoCFDI. The
''' host sets the connection, catalog DataSet, client and mode properties before Load, which fills
''' the relation and use combos from the TdeRSAT and UsoCFDISAT tables. No print, ticket and note
''' close at once. The invoice button grows the control and waits for btnIr, which checks the
''' related rows and the declared use before raising SalirDeSeleccionDeImpresion. CambioDeTamaño
''' tells the host to read TamañoVertical again after each resize.
''' </summary>
Public Class ucSeleccionDeImpresion
    ''' <summary>
    ''' Raised after every height change made by MostrarControlesOcultos, so the host can resize its
    ''' container from TamañoVertical.
    ''' </summary>
    Public Event CambioDeTamaño()
    ''' <summary>
    ''' Raised when a choice is final: straight away for no print, ticket or note, and for an
    ''' invoice only from btnIr once its checks pass.
    ''' </summary>
    Public Event SalirDeSeleccionDeImpresion()

    ''' <summary>
    ''' These indexes follow the designer's column order IdVenta, IdAbono, UUID, Borrar, which the
    ''' code below also uses as literal 0 to 3.
    ''' </summary>
    Const dgv_IdFacturaE As Integer = 0
    Const dgv_IdAbonoE As Integer = 1
    Const dgv_UUID As Integer = 2
    Const dgv_Borrar As Integer = 3
    Const dgv_Columnas As Integer = 4

    ''' <summary>
    ''' Stays True while Load fills the combos, so the SelectedValueChanged handler ignores the
    ''' changes caused by binding.
    ''' </summary>
    Dim pCargando As Boolean = True
    Dim pServidor As String = ""
    Dim pBaseDeDatos As String = ""
    Dim pDGyCP As New DataSet
    Dim pCliente As Integer = 0
    Dim pRegimenFiscal As Integer = 0
    ''' <summary>
    ''' Choice code: 0 no print, 1 ticket, 2 note, 3 invoice.
    ''' </summary>
    Dim pRespuesta As Integer = 0
    Dim pVentaOAbono As String = ""
    ''' <summary>
    ''' Starts at the collapsed height. MostrarControlesOcultos keeps it equal to the control's
    ''' current height.
    ''' </summary>
    Dim pTamañoVertical As Integer = frm_SmallHeight
    Dim pTipoDeRelacion As String = ""
    Dim pUsoCFDI As String = ""
    ''' <summary>
    ''' After btnIr succeeds this holds a 3-by-n array: per grid row i, slot (0,i) IdFacturaE, (1,i)
    ''' IdAbonoE, (2,i) UUID.
    ''' </summary>
    Dim pUUIDRelacionados As Object(,)
    Dim pVersionCFDI As String = Nothing   'la version del cfdi 3.3/4.0
    Dim pHabilitarSinImpresion As Boolean = True
    Dim pHabilitarTicket As Boolean = True
    Dim pHabilitarNota As Boolean = True
    Dim pHabilitarFactura As Boolean = True

    Dim TDR As String = Nothing
    Dim ArrIFE() As Integer = Nothing
    Dim ArrIAE() As Integer = Nothing
    Dim ArrUUID() As String = Nothing
    Dim ArrRelacionados(,) As Object

    ''' <summary>
    ''' Collapsed height shows only the four choice buttons. The expanded height also shows the
    ''' relation combo, grid, use combo and btnIr.
    ''' </summary>
    Const frm_SmallHeight As Integer = 139
    Const frm_BigHeight As Integer = 356
    Const frm_Width As Integer = 455

    Public oProcGenerales As New clsProcGenerales.clsProcGenerales

    '**************************************************************************************************************************************
    '******************     PROPIEDADES   *************************************************************************************************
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
    Public WriteOnly Property DGyPC() As DataSet
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property
    Public WriteOnly Property VentaOAbono() As String
        Set(ByVal value As String)
            pVentaOAbono = value
        End Set
    End Property
    Public WriteOnly Property Cliente() As Integer
        Set(ByVal value As Integer)
            pCliente = value
        End Set
    End Property
    Public WriteOnly Property RegimenFiscal() As Integer
        Set(ByVal value As Integer)
            pRegimenFiscal = value
        End Set
    End Property
    ''' <summary>
    ''' Reads pVentaOAbono and pRegimenFiscal, so VentaOAbono and RegimenFiscal must be set before
    ''' this property. With a blank version the invoice button is disabled. For a sale it is enabled
    ''' only when pRegimenFiscal &gt; 0. For a payment only the invoice button stays enabled.
    ''' </summary>
    Public WriteOnly Property VersionCFDI() As String
        Set(ByVal value As String)
            pVersionCFDI = value
            If pVersionCFDI.ToString.Trim > "" Then
                If pVentaOAbono = "V" Then
                    HabilitarSinImpresion = True
                    HabilitarTicket = True
                    HabilitarNota = True
                    If pRegimenFiscal > 0 Then HabilitarFactura = True Else HabilitarFactura = False
                ElseIf pVentaOAbono = "A" Then
                    HabilitarSinImpresion = False
                    HabilitarTicket = False
                    HabilitarNota = False
                    HabilitarFactura = True
                End If
            Else
                ' The blank-version branch leaves btnNota in whatever state it had.
                HabilitarSinImpresion = True
                HabilitarTicket = True
                HabilitarFactura = False
            End If
        End Set
    End Property
    ''' <summary>
    ''' The four Habilitar setters keep their value and change Enabled; VersionCFDI goes through
    ''' them too. Load's HabilitarBotones(True) enables only the buttons they left enabled.
    ''' </summary>
    Public WriteOnly Property HabilitarSinImpresion() As Boolean
        Set(ByVal value As Boolean)
            pHabilitarSinImpresion = value
            btnNada.Enabled = pHabilitarSinImpresion
        End Set
    End Property
    Public WriteOnly Property HabilitarTicket() As Boolean
        Set(ByVal value As Boolean)
            pHabilitarTicket = value
            btnTicket.Enabled = pHabilitarTicket
        End Set
    End Property
    Public WriteOnly Property HabilitarNota() As Boolean
        Set(ByVal value As Boolean)
            pHabilitarNota = value
            btnNota.Enabled = pHabilitarNota
        End Set
    End Property
    Public WriteOnly Property HabilitarFactura() As Boolean
        Set(ByVal value As Boolean)
            pHabilitarFactura = value
            btnFactura.Enabled = pHabilitarFactura
        End Set
    End Property

    '------ uso del CFDI
    Public Property UsoCFDI() As String
        Get
            Return pUsoCFDI
        End Get
        Set(ByVal value As String)
            pUsoCFDI = value
        End Set
    End Property

    '------- Devuelve el Resultado de la eleccion
    Public Property Respuesta() As Integer
        Get
            Return pRespuesta
        End Get
        Set(ByVal value As Integer)
            pRespuesta = value
        End Set
    End Property
    Public ReadOnly Property TamañoVertical() As Integer
        Get
            Return pTamañoVertical
        End Get
    End Property

    '--------- Tipo de relacion
    Public ReadOnly Property TipoDeRelacion() As String
        Get
            Return pTipoDeRelacion
        End Get
    End Property
    '---------- UUIDRelacionados
    Public ReadOnly Property UUIDRelacionados() As Object
        Get
            Return pUUIDRelacionados
        End Get
    End Property
    '**************************************************************************************************************************************
    '**************************************************************************************************************************************
    Private Sub btnAgregarUUID_Click(sender As Object, e As EventArgs) Handles btnAgregarUUID.Click
        ' The UUID picker gets the connection, the receiver client and the mode. The grid is
        ' rebuilt only when it reports Resultado = True.
        Dim oUR As New clsUUIDEmisorCliente.clsUUIDEmisorCliente
        With oUR
            .Servidor = pServidor
            .BaseDeDatos = pBaseDeDatos
            .Receptor = pCliente
            .VentaOAbono = pVentaOAbono
            .SeleccionarUUIDs()
            If .Resultado = True Then
                ArrIFE = .ArrIFE
                ArrIAE = .ArrIAE
                ArrUUID = .ArrUUID

                ' Replaces the whole list instead of appending. Picking again drops rows added or
                ' kept earlier.
                dgvUUIDRelacionados.Rows.Clear()
                If Not IsNothing(ArrUUID) Then
                    Dim n As Integer = 0
                    ' ArrIFE, ArrIAE and ArrUUID are read at the same index k, so they are treated
                    ' as parallel arrays of equal length. Blank UUIDs are skipped, so grid row n
                    ' can differ from k.
                    For k As Integer = 0 To UBound(ArrUUID)
                        If ArrUUID(k) > "" Then
                            dgvUUIDRelacionados.Rows.Add()
                            n = dgvUUIDRelacionados.Rows.Count - 1
                            dgvUUIDRelacionados.Item(0, n).Value = ArrIFE(k)
                            dgvUUIDRelacionados.Item(1, n).Value = ArrIAE(k)
                            dgvUUIDRelacionados.Item(2, n).Value = ArrUUID(k)
                            dgvUUIDRelacionados.Item(3, n).Value = ""
                        End If
                    Next
                End If
            End If
        End With

    End Sub
    Private Sub btnBorrarTipoDeRelacion_Click(sender As Object, e As EventArgs) Handles btnBorrarTipoDeRelacion.Click
        ' Setting -1 fires SelectedValueChanged with empty text, which clears the grid and
        ' disables the add button.
        cmbTipoDeRelacion.SelectedIndex = -1
    End Sub
    Private Sub btnIr_Click(sender As Object, e As EventArgs) Handles btnIr.Click
        ' Disables the expanded inputs before any check runs. They are not enabled again on the
        ' paths that show a message and stay in the panel.
        HabilitarBotonesOcultos(False)

        '------   Valida la tabla relacionada    -----
        If cmbTipoDeRelacion.SelectedIndex >= 0 Then
            ' A relation type with no related CFDI rows is rejected. A blank relation type skips
            ' this block, leaving pTipoDeRelacion and pUUIDRelacionados with their earlier values.
            If dgvUUIDRelacionados.Rows.Count = 0 Then
                MsgBox("Debe especificar los CFDI afectados por el tipo de relacion, o dejar en blanco la seleccion de tipo de relacion.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "TIPO DE RELACION")
                cmbTipoDeRelacion.Select()
                cmbTipoDeRelacion.Focus()
                Exit Sub
            End If

            pTipoDeRelacion = CStr(cmbTipoDeRelacion.SelectedValue)
            If pTipoDeRelacion > "" Then
                ' Sized by grid row count. Example: 2 rows gives ReDim (2, 1), a 3x2 array. A row
                ' whose UUID is blank keeps Nothing in its column.
                ReDim ArrRelacionados(2, dgvUUIDRelacionados.Rows.Count - 1)
                For i As Integer = 0 To dgvUUIDRelacionados.Rows.Count - 1
                    If dgvUUIDRelacionados.Item(2, i).Value > "" Then
                        ArrRelacionados(0, i) = dgvUUIDRelacionados.Item(0, i).Value
                        ArrRelacionados(1, i) = dgvUUIDRelacionados.Item(1, i).Value
                        ArrRelacionados(2, i) = dgvUUIDRelacionados.Item(2, i).Value
                    End If
                Next
                pUUIDRelacionados = ArrRelacionados
            End If

        End If

        '--------  Valida el uso del CFDI  
        If cmbUsoCFDI.SelectedIndex >= 0 Then
            Try
                ' If the cast fails, pUsoCFDI keeps its previous value because the exception is
                ' swallowed.
                pUsoCFDI = CStr(cmbUsoCFDI.SelectedValue)
            Catch ex As Exception

            End Try

            ' Use P01 is refused only when the version string is exactly "4.0". The panel stays
            ' open and nothing is raised.
            If pVersionCFDI = "4.0" And pUsoCFDI = "P01" Then
                MsgBox("Para la facturacion 4.0 no puede utilizar el uso P01=Por Definir. Seleccione algun otro concepto.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "USO DEL CFDI")
                cmbUsoCFDI.Focus()
            Else
                RaiseEvent SalirDeSeleccionDeImpresion()
            End If
        Else
            If pVentaOAbono = "A" Then
                RaiseEvent SalirDeSeleccionDeImpresion()
            Else
                MsgBox("Debe especificar cual será el uso que se le dé al CFDI", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "USO DEL CFDI")
                cmbUsoCFDI.Focus()
            End If
        End If


    End Sub
    Private Sub btnNada_Click(sender As Object, e As EventArgs) Handles btnNada.Click
        ' No-print, ticket and note all follow the same order: store the code, lock the buttons,
        ' collapse, tell the host to resize, then exit.
        pRespuesta = 0
        HabilitarBotones(False)
        MostrarControlesOcultos(False)
        RaiseEvent CambioDeTamaño()
        RaiseEvent SalirDeSeleccionDeImpresion()
    End Sub
    Private Sub btnTicket_Click(sender As Object, e As EventArgs) Handles btnTicket.Click
        pRespuesta = 1
        HabilitarBotones(False)
        MostrarControlesOcultos(False)
        RaiseEvent CambioDeTamaño()
        RaiseEvent SalirDeSeleccionDeImpresion()
    End Sub
    Private Sub btnNota_Click(sender As Object, e As EventArgs) Handles btnNota.Click
        pRespuesta = 2
        HabilitarBotones(False)
        MostrarControlesOcultos(False)
        RaiseEvent CambioDeTamaño()
        RaiseEvent SalirDeSeleccionDeImpresion()
    End Sub
    ''' <summary>
    ''' The invoice path collapses nothing and raises no exit. It expands and hands control to
    ''' btnIr, which raises SalirDeSeleccionDeImpresion.
    ''' </summary>
    Private Sub btnFactura_Click(sender As Object, e As EventArgs) Handles btnFactura.Click
        pRespuesta = 3
        HabilitarBotones(False)
        ' MostrarControlesOcultos sets Enabled based on the empty relation text.
        ' HabilitarBotonesOcultos then enables all the expanded inputs, overriding that.
        MostrarControlesOcultos(True)
        HabilitarBotonesOcultos(True)
        RaiseEvent CambioDeTamaño()
        btnIr.Select()
        btnIr.Focus()

    End Sub

    Private Sub dgvUUIDRelacionados_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvUUIDRelacionados.CellClick
        ' Header and row-header clicks come with index -1 and are ignored.
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            If dgvUUIDRelacionados.Columns(e.ColumnIndex).Name = "dgvBorrar" Then
                ' Paints the row red and yellow while the confirmation is open. No restores the
                ' default colors. Yes removes the row, which btnIr later counts.
                For i As Integer = 0 To dgvUUIDRelacionados.Rows(e.RowIndex).Cells.Count - 1
                    dgvUUIDRelacionados.Item(i, e.RowIndex).Style.BackColor = Color.Red
                    dgvUUIDRelacionados.Item(i, e.RowIndex).Style.ForeColor = Color.Yellow
                Next
                ' DefaultButton2 makes No the default answer, so pressing Enter keeps the UUID.
                If MsgBox("El UUID: [" & dgvUUIDRelacionados.Item(2, e.RowIndex).Value & "] será borrado de la lista, desea continuar.?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical, "BORRAR UUID") = MsgBoxResult.No Then
                    For i As Integer = 0 To dgvUUIDRelacionados.Rows(e.RowIndex).Cells.Count - 1
                        dgvUUIDRelacionados.Item(i, e.RowIndex).Style.BackColor = Color.Empty
                        dgvUUIDRelacionados.Item(i, e.RowIndex).Style.ForeColor = Color.Black
                    Next
                    Exit Sub
                Else
                    dgvUUIDRelacionados.Rows.RemoveAt(e.RowIndex)
                    Exit Sub
                End If
            End If
        End If
    End Sub

    Private Sub ucSeleccionDeImpresion_Load(sender As Object, e As EventArgs) Handles Me.Load
        pCargando = True

        ' Everything, including enabling the buttons and focusing Ticket, is skipped when the
        ' DGyPC property was set to Nothing. The combos are filled only when their table exists
        ' and has rows.
        If IsNothing(pDGyCP) = False Then
            '--------- Llena los comboBox de Tipo de relacion y Uso del CFDI------
            If pDGyCP.Tables.Contains("TdeRSAT") = True Then
                If pDGyCP.Tables("TdeRSAT").Rows.Count > 0 Then LlenarComboTipoDeRelacion()
            End If
            If pDGyCP.Tables.Contains("UsoCFDISAT") = True Then
                If pDGyCP.Tables("UsoCFDISAT").Rows.Count > 0 Then LlenarComboUsoCFDI()
            End If

            ' Sets up the initial state: the choices the host's settings allow enabled and the
            ' invoice section hidden and disabled.
            HabilitarBotones(True)
            MostrarControlesOcultos(False)
            HabilitarBotonesOcultos(False)
            btnTicket.Select()
            btnTicket.Focus()
        End If
        pCargando = False
    End Sub
    Private Sub cmbTipoDeRelacion_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbTipoDeRelacion.SelectedValueChanged
        If pCargando = False Then
            ' An empty text means no relation type. The grid is cleared so no stale UUIDs survive
            ' a cleared or changed-to-empty type.
            If cmbTipoDeRelacion.Text.Trim > "" Then
                btnBorrarTipoDeRelacion.Enabled = True
                btnAgregarUUID.Enabled = True
                dgvUUIDRelacionados.Enabled = True
                ' TDR keeps the relation code chosen most recently. btnIr reads the combo again
                ' rather than this field.
                TDR = CStr(cmbTipoDeRelacion.SelectedValue)
            Else
                btnBorrarTipoDeRelacion.Enabled = False
                btnAgregarUUID.Enabled = False
                dgvUUIDRelacionados.Rows.Clear()
                dgvUUIDRelacionados.Enabled = False
            End If
        End If

    End Sub
    '************************************************************************************************************************************
    '*****************    METODOS PRIVADOS   ********************************************************************************************
    Private Sub MostrarControlesOcultos(ByVal Mostrar As Boolean)
        ' Both branches reset the relation combo, so the grid is cleared again by
        ' SelectedValueChanged whenever loading is over.
        Me.Width = frm_Width
        If Mostrar = True Then
            Me.Height = frm_BigHeight
            cmbTipoDeRelacion.SelectedIndex = -1
            If cmbUsoCFDI.Items.Count > 0 Then
                ' Preselects the use passed in through UsoCFDI. It stays unselected when that
                ' value is blank.
                If UsoCFDI.Trim.Length > 0 Then
                    cmbUsoCFDI.SelectedValue = UsoCFDI.Trim
                Else
                    cmbUsoCFDI.SelectedIndex = -1
                End If
            End If
        Else
            Me.Height = frm_SmallHeight
            cmbTipoDeRelacion.SelectedIndex = -1
            cmbUsoCFDI.SelectedIndex = -1
        End If
        ' Copied after the height is set, so a host handling CambioDeTamaño reads the new size.
        pTamañoVertical = Me.Height
        lblTipoDeRelacion.Visible = Mostrar
        cmbTipoDeRelacion.Visible = Mostrar
        btnBorrarTipoDeRelacion.Visible = Mostrar
        btnAgregarUUID.Visible = Mostrar
        dgvUUIDRelacionados.Visible = Mostrar

        ' The use label and combo are shown only for sales. For payments they stay hidden even
        ' when expanded.
        If pVentaOAbono = "V" Then
            lblUsoCFDI.Visible = Mostrar
            cmbUsoCFDI.Visible = Mostrar
        ElseIf pVentaOAbono = "A" Then
            lblUsoCFDI.Visible = False
            cmbUsoCFDI.Visible = False
        End If

        btnIr.Visible = Mostrar

        Try
            lblTipoDeRelacion.Enabled = Mostrar
            cmbTipoDeRelacion.Enabled = Mostrar
            ' The relation combo was just cleared above, so this branch normally disables
            ' clearing, adding and the grid until a type is chosen.
            If cmbTipoDeRelacion.Text.Trim > "" Then
                btnBorrarTipoDeRelacion.Enabled = True
                btnAgregarUUID.Enabled = True
                dgvUUIDRelacionados.Enabled = True
            Else
                btnBorrarTipoDeRelacion.Enabled = False
                btnAgregarUUID.Enabled = False
                dgvUUIDRelacionados.Enabled = False
            End If
            lblUsoCFDI.Enabled = Mostrar
            cmbUsoCFDI.Enabled = Mostrar
            btnIr.Enabled = Mostrar
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Turns all four choice buttons off together, or on as far as the Habilitar* settings and the
    ''' version rules (which go through them) allow.
    ''' </summary>
    Private Sub HabilitarBotones(ByVal Habilitar As Boolean)
        btnNada.Enabled = Habilitar And pHabilitarSinImpresion
        btnTicket.Enabled = Habilitar And pHabilitarTicket
        btnNota.Enabled = Habilitar And pHabilitarNota
        btnFactura.Enabled = Habilitar And pHabilitarFactura
    End Sub
    ''' <summary>
    ''' Switches the expanded inputs. The grid itself is not included and follows the relation combo
    ''' instead.
    ''' </summary>
    Private Sub HabilitarBotonesOcultos(ByVal Habilitar As Boolean)
        cmbTipoDeRelacion.Enabled = Habilitar
        btnBorrarTipoDeRelacion.Enabled = Habilitar
        btnAgregarUUID.Enabled = Habilitar
        cmbUsoCFDI.Enabled = Habilitar
        btnIr.Enabled = Habilitar
    End Sub
    Private Sub LlenarComboTipoDeRelacion()
        ' Binds the combo to the TdeRSAT table through its Descripcion and TipoDeRelacion columns.
        ' btnIr reads the code back as SelectedValue.
        oProcGenerales.LlenarComboDS(cmbTipoDeRelacion, pDGyCP.Tables("TdeRSAT"), "Descripcion", "TipoDeRelacion")
    End Sub

    Private Sub LlenarComboUsoCFDI()
        ' Same binding for the declared use. btnIr reads SelectedValue as text and compares it
        ' with "P01".
        oProcGenerales.LlenarComboDS(cmbUsoCFDI, pDGyCP.Tables("UsoCFDISAT"), "Descripcion", "UsoCFDI")
    End Sub

    ''' <summary>
    ''' These three handlers have no Handles clause, so only an explicit AddHandler would attach
    ''' them to a control.
    ''' </summary>
    Private Sub pbTipoDeRelacion_Click(sender As Object, e As EventArgs)
        MsgBox("En caso de que la factura que se va a generar tenga relacion con facturas anteriores," & vbNewLine &
               "Especifique el tipo de relación y dé clic en el botón agregar [+]. " & vbNewLine & vbNewLine &
               "Seleccione y agregue las que correspondan." & vbNewLine &
               "entonces, a partir de ese dia, se contarán 15 dias de la quincena. " & vbNewLine &
               "Esto es: 23 DE NOVIEMBRE + 15 (Días) = 8 DE DICIEMBRE PARA SU ABONO.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "USO DEL CAMPO [A PARTIR DE:]")

    End Sub
    Private Sub pbTipoDeRelacion_MouseHover(sender As Object, e As EventArgs)
        Me.Cursor = Cursors.Hand
    End Sub
    Private Sub pbTipoDeRelacion_MouseLeave(sender As Object, e As EventArgs)
        Me.Cursor = Cursors.Default
    End Sub
    '************************************************************************************************************************************
    '************************************************************************************************************************************


End Class

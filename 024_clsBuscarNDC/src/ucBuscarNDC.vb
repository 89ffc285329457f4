Option Explicit On

Imports System.Data.OleDb
Imports clsAVI7N
Imports clsProcGenerales


''' <summary>
''' Lets the host search credit notes and hand back the chosen ones. Choosing a radio button decides
''' which criteria box is shown. Buscar loads the grid from oMantNDC, and Aceptar or a double-click
''' copies the selected rows into pNDC before raising SeleccionTerminada. Servidor and BaseDeDatos
''' must be set before the first search, because they are passed straight to the query.
''' </summary>
Public Class ucBuscarNDC
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

#End Region

#Region " Eventos "

    ''' <summary>
    ''' Raised by btnAceptarClick on every accept. When the grid is empty, the args keep whatever
    ''' values they had when constructed, because ErrorNumber and Message are only set when rows
    ''' exist.
    ''' </summary>
    Public Event SeleccionTerminada(ByVal Sender As Object, ByVal e As SeleccionTerminadaEventArgs)

#End Region

#Region " Miembros "

    Private pServidor As String = Nothing
    Private pBaseDeDatos As String = Nothing
    Private pRegistro As String = Nothing
    ''' <summary>
    ''' Its first dimension is indexed by the gc_ column constants and its second dimension has one
    ''' slot per selected row, so three selected rows give bounds (13, 2).
    ''' </summary>
    Private pNDC As Object(,) = Nothing
    Private cCliente As String = ""
    Private ClicEnAceptar As Boolean = False

    ''' <summary>
    ''' Updated by the CellEnter and RowEnter handlers; RowActual decides which row supplies
    ''' Registro on accept.
    ''' </summary>
    Private ColActual As Integer = 0
    Private RowActual As Integer = 0
    ''' <summary>
    ''' Positions of the grid columns as the search result delivers them; the query's column order
    ''' must match these. gc_Columnas is the count, used to size the first dimension of pNDC.
    ''' </summary>
    Private Const gc_IdNDCE = 0
    Private Const gc_NotaDeCredito = 1
    Private Const gc_FechaNDC = 2
    Private Const gc_Cliente = 3
    Private Const gc_ClienteNombre = 4
    Private Const gc_IdVentaEO = 5
    Private Const gc_FormaDePago = 6
    Private Const gc_Moneda = 7
    Private Const gc_TipoCambio = 8
    Private Const gc_Valor = 9
    Private Const gc_ValorMN = 10
    Private Const gc_Descripcion = 11
    Private Const gc_UUID = 12
    Private Const gc_NotaPorSobrante = 13
    Private Const gc_Columnas = 14

#End Region

#Region " Objetos Auxiliares "

    Private oMantNDC As New clsMantNotasDeCredito
    Private oProcGenerales As New clsProcGenerales.clsProcGenerales
    Private oMantClientes As New clsMantClientes

#End Region

#Region " Propiedades "

    ''' <summary>
    ''' Passed, together with BaseDeDatos, to BuscarNotasDeCredito on each search.
    ''' </summary>
    Public WriteOnly Property Servidor() As String
        Set(ByVal Value As String)
            pServidor = Value
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal Value As String)
            pBaseDeDatos = Value
        End Set
    End Property
    ''' <summary>
    ''' Holds column 0 of the current row at the last accept, whether or not that row was selected.
    ''' </summary>
    Public ReadOnly Property Registro() As String
        Get
            Return pRegistro
        End Get
    End Property
    ''' <summary>
    ''' Typed as Object, so callers must cast it to Object(,) to index it with the column constants.
    ''' </summary>
    Public ReadOnly Property NotasDeCredito() As Object
        Get
            Return pNDC
        End Get
    End Property

#End Region

#Region " Métodos y Funciones Privados "

    ''' <summary>
    ''' Mirrors rbtnFechas_CheckedChanged. A switch fires both handlers, and they agree on which
    ''' group box ends up visible and enabled.
    ''' </summary>
    Private Sub rbtnCliente_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnCliente.CheckedChanged
        If rbtnCliente.Checked = True Then
            rbtnCliente.BackColor = Color.Green
            gbClienteVendedor.Enabled = True
            gbClienteVendedor.Visible = True
            gbFechas.Enabled = False
            gbFechas.Visible = False
        Else
            rbtnCliente.BackColor = Color.OrangeRed
            gbClienteVendedor.Enabled = False
            gbClienteVendedor.Visible = False
            gbFechas.Enabled = True
            gbFechas.Visible = True
        End If
    End Sub

    Private Sub rbtnFechas_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnFechas.CheckedChanged
        If rbtnFechas.Checked = True Then
            rbtnFechas.BackColor = Color.Green
            gbClienteVendedor.Enabled = False
            gbClienteVendedor.Visible = False
            gbFechas.Enabled = True
            gbFechas.Visible = True
        Else
            rbtnFechas.BackColor = Color.OrangeRed
            gbClienteVendedor.Enabled = True
            gbClienteVendedor.Visible = True
            gbFechas.Enabled = False
            gbFechas.Visible = False
        End If
    End Sub

    Private Sub dgvCotizaciones_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvNotasDeCredito.CellEnter
        ColActual = e.ColumnIndex
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        btnBuscarClick()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        btnAceptarClick()
    End Sub

    ''' <summary>
    ''' sender is used late-bound, and any failure is swallowed so that focus handling never throws.
    ''' </summary>
    Private Sub tbVC_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbVC.GotFocus
        'PARA QUE RESALTE EL CONTENIDO DEL TEXTO
        Try
            sender.backcolor = Color.Yellow
            sender.selectall()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ucBuscarCotizacion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tbVC.Focus()
    End Sub

    Private Sub tbVC_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbVC.LostFocus
        Try
            sender.backcolor = System.Drawing.SystemColors.Control
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvCotizaciones_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvNotasDeCredito.RowEnter
        RowActual = e.RowIndex
    End Sub

    ''' <summary>
    ''' Copies every selected grid row into a fresh array and publishes it through pNDC and the
    ''' event.
    ''' </summary>
    Private Sub btnAceptarClick()
        Dim evt As New SeleccionTerminadaEventArgs
        Dim aError As Integer = 0
        Dim aMensaje As String = Nothing
        Dim aDatos(,) As Object = Nothing

        ClicEnAceptar = True

        If dgvNotasDeCredito.Rows.Count > 0 Then
            ' Uses the row last entered, which can differ from the rows the user has selected.
            pRegistro = CStr(dgvNotasDeCredito.Item(0, RowActual).Value)

            ' Rows go into the second dimension because ReDim Preserve can only grow the last one.
            ' With rows 0 and 2 selected, the first pass makes (13, 0) and the second makes (13,
            ' 1), so UBound(aDatos, 2) always points at the newest slot.
            For I = 0 To dgvNotasDeCredito.Rows.Count - 1
                If dgvNotasDeCredito.Rows.Item(I).Selected = True Then
                    If IsNothing(aDatos) Then
                        ReDim aDatos(gc_Columnas - 1, 0)
                    Else
                        ReDim Preserve aDatos(gc_Columnas - 1, UBound(aDatos, 2) + 1)
                    End If

                    With dgvNotasDeCredito.Rows.Item(I)
                        aDatos(gc_IdNDCE, UBound(aDatos, 2)) = .Cells.Item(gc_IdNDCE).Value
                        aDatos(gc_NotaDeCredito, UBound(aDatos, 2)) = .Cells.Item(gc_NotaDeCredito).Value
                        aDatos(gc_FechaNDC, UBound(aDatos, 2)) = .Cells.Item(gc_FechaNDC).Value
                        aDatos(gc_Cliente, UBound(aDatos, 2)) = .Cells.Item(gc_Cliente).Value
                        aDatos(gc_ClienteNombre, UBound(aDatos, 2)) = .Cells.Item(gc_ClienteNombre).Value
                        aDatos(gc_IdVentaEO, UBound(aDatos, 2)) = .Cells.Item(gc_IdVentaEO).Value
                        aDatos(gc_FormaDePago, UBound(aDatos, 2)) = .Cells.Item(gc_FormaDePago).Value
                        aDatos(gc_Moneda, UBound(aDatos, 2)) = .Cells.Item(gc_Moneda).Value
                        aDatos(gc_TipoCambio, UBound(aDatos, 2)) = .Cells.Item(gc_TipoCambio).Value
                        aDatos(gc_Valor, UBound(aDatos, 2)) = .Cells.Item(gc_Valor).Value
                        aDatos(gc_ValorMN, UBound(aDatos, 2)) = .Cells.Item(gc_ValorMN).Value
                        aDatos(gc_Descripcion, UBound(aDatos, 2)) = .Cells.Item(gc_Descripcion).Value
                        aDatos(gc_UUID, UBound(aDatos, 2)) = .Cells.Item(gc_UUID).Value
                        aDatos(gc_NotaPorSobrante, UBound(aDatos, 2)) = .Cells.Item(gc_NotaPorSobrante).Value
                    End With
                End If
            Next I

            ' If rows exist but none is selected, aDatos is still Nothing and pNDC is cleared.
            pNDC = aDatos

            ' Changes the hidden box from its initial "S" to "A".
            tbSalir.Text = "A"
            evt = New SeleccionTerminadaEventArgs
            evt.ErrorNumber = SeleccionTerminadaEstatus.SeleccionRealizada
            evt.Message = "Registro seleccionado."
        End If

        RaiseEvent SeleccionTerminada(Me, evt)
    End Sub

    ''' <summary>
    ''' Builds the search criteria from the active mode and rebinds the grid to the result.
    ''' </summary>
    Private Sub btnBuscarClick()
        Dim ds As New DataSet
        Dim dr As OleDbDataReader
        Dim aMensaje As String = Nothing
        Dim aAgente As String = Nothing

        Dim aCliente As String = Nothing
        Dim aCondicionPago As String = Nothing
        Dim aFechaDesde As Object = Nothing
        Dim aFechaHasta As Object = Nothing

        ' In client mode, the trimmed text is sent with Nothing for both dates. In date mode, an
        ' empty client is sent with both picker values, which carry a time of day because
        ' InicializarControl sets them from Now().
        If rbtnCliente.Checked = True Then
            aCliente = tbVC.Text.Trim
            aCondicionPago = ""
            aFechaDesde = Nothing
            aFechaHasta = Nothing
        ElseIf rbtnFechas.Checked = True Then
            aCliente = ""
            aCondicionPago = ""
            aFechaDesde = dtpFechaDesde.Value
            aFechaHasta = dtpFechaHasta.Value
        End If

        ' Unbinding first ensures an empty result leaves no stale rows in the grid.
        dgvNotasDeCredito.DataSource = Nothing

        dr = oMantNDC.BuscarNotasDeCredito(pBaseDeDatos, pServidor, aCliente, aFechaDesde, aFechaHasta)

        ' When the reader has no rows, nothing is bound and the grid stays empty.
        If dr.HasRows = True Then
            ds.Tables.Add("NDC")
            ds.Tables("NDC").Load(dr)

            dgvNotasDeCredito.DataSource = ds.Tables("NDC")

            ' Right-aligns the gc_ValorMN column. The format always shows two decimals and up to
            ' four more, so 1234567.5 displays as 1,234,567.50 and 0.1234567 as 0.123457.
            dgvNotasDeCredito.Columns.Item(gc_ValorMN).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvNotasDeCredito.Columns.Item(gc_ValorMN).DefaultCellStyle.Format = "###,###,###,##0.00####"
            dgvNotasDeCredito.AutoResizeColumns()
        End If

        dr.Close()
    End Sub

    ''' <summary>
    ''' Same as pressing Aceptar, but the guard stops an empty grid from raising the event.
    ''' </summary>
    Private Sub dgvCotizaciones_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvNotasDeCredito.CellDoubleClick
        If dgvNotasDeCredito.Rows.Count > 0 Then
            btnAceptarClick()
        End If
    End Sub

#End Region

#Region " Métodos y Funciones Públicos "

    ''' <summary>
    ''' Setting rbtnCliente fires the CheckedChanged handlers, which show the client box. pNDC and
    ''' Registro keep their last values here. The grid is unbound before Rows.Clear, because rows
    ''' cannot be cleared while a data source is attached.
    ''' </summary>
    Public Sub InicializarControl()
        rbtnCliente.Checked = True
        rbtnFechas.Checked = False

        tbVC.Text = ""
        dtpFechaDesde.Value = Now()
        dtpFechaHasta.Value = Now()

        dgvNotasDeCredito.DataSource = Nothing
        dgvNotasDeCredito.Rows.Clear()
    End Sub

#End Region


End Class

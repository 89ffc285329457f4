Imports clsAVI7N

''' <summary>
''' Data moves one way. The host sets the write-only properties, then calls GenerarEstadoDeCuenta,
''' which fills the four totals panels and dgvDetalle from one DataSet. Clicks on the grid's button
''' columns then open modal detail forms that reuse the same Servidor and BaseDeDatos.
''' </summary>
Public Class ucEstadoDeCuentaO
#Region "Constantes"
    ''' <summary>
    ''' Positional indexes for dgvDetalle.Item(column, row). They address cells by position, not by
    ''' column name, so reordering the designer's columns changes which cell each one reaches.
    ''' </summary>
    Const ec_Letra = 0
    Const ec_IdVentaE = 1
    Const ec_IdAbonoE = 2
    Const ec_Fecha = 3
    Const ec_Hora = 4
    Const ec_Almacen = 5
    Const ec_Caja = 6
    Const ec_Operacion = 7
    Const ec_Abonos = 8


    Const ec_Cargo = 9
    Const ec_Abono = 10
    Const ec_Pago = 11
    Const ec_Interes = 12
    Const ec_InteresM = 13
    Const ec_GastosC = 14
    Const ec_BonificacionI = 15
    Const ec_BonificacionIM = 16
    Const ec_BonificacionGC = 17
    Const ec_Saldo = 18
    Const ec_Usuario = 19
    Const ec_ColorO = 20
    Const ec_Articulos = 21
    Const ec_Columnas = 22
#End Region

#Region "Variables"
    ''' <summary>
    ''' These fields are written only through the write-only properties below and nothing reads them
    ''' back. They must be set before GenerarEstadoDeCuenta, MostrarVenta or MostrarPagos run.
    ''' </summary>
    Private pCliente As Integer = 0
    Private pProveedor As Integer = 0
    Private pServidor As String = ""
    Private pBaseDeDatos As String = ""
    Private pFecDsd As String = ""
    Private pFecHst As String = ""

    ''' <summary>
    ''' One instance per control, reused by every ProcesoCliente call.
    ''' </summary>
    Private oEDC As New clsEstadoDeCuenta

#End Region

#Region "Propiedades"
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
    ''' Assigning 0 clears and disables the totals and the grid immediately, so a host can reset the
    ''' control this way. A non-zero value has no visible effect until the next
    ''' GenerarEstadoDeCuenta call.
    ''' </summary>
    Public WriteOnly Property Cliente As Integer
        Set(value As Integer)
            pCliente = value
            If pCliente = 0 Then
                LimpiarCampos()
                HabilitarCampos(False)
            End If
        End Set
    End Property

    Public WriteOnly Property Proveedor As Integer
        Set(value As Integer)
            pProveedor = value
        End Set
    End Property

    Public WriteOnly Property FechaDesde As String
        Set(value As String)
            pFecDsd = value
        End Set
    End Property

    Public WriteOnly Property FechaHasta As String
        Set(value As String)
            pFecHst = value
        End Set
    End Property
#End Region

#Region "Eventos"
    Private Sub ucEstadoDeCuenta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Load always clears the fields and disables printing. The fields are disabled only when
        ' no client and neither date has been set before the control loads.
        LimpiarCampos()

        If pCliente = 0 And pFecDsd = "" And pFecHst = "" Then
            HabilitarCampos(False)
        End If
        btnImprimir.Enabled = False
    End Sub

#End Region

#Region "Metodos_Funciones"
    ''' <summary>
    ''' Toggles the twelve total boxes and the grid. TextBox1 in the anterior panel is never touched
    ''' here.
    ''' </summary>
    Private Sub HabilitarCampos(Habilitar As Boolean)
        ''Saldos Anteriores
        txtCargosAnt.Enabled = Habilitar
        txtAbonosAnt.Enabled = Habilitar
        txtSaldoAnt.Enabled = Habilitar

        dgvDetalle.Enabled = Habilitar

        ''Saldos Actuales
        txtCargosAct.Enabled = Habilitar
        txtAbonosAct.Enabled = Habilitar
        txtSaldoAct.Enabled = Habilitar

        ''Saldos Posteriores
        txtCargosPos.Enabled = Habilitar
        txtAbonosPos.Enabled = Habilitar
        txtSaldoPos.Enabled = Habilitar

        ''Saldos Global
        txtCargosGlo.Enabled = Habilitar
        txtAbonosGlo.Enabled = Habilitar
        txtSaldoGlo.Enabled = Habilitar

    End Sub

    ''' <summary>
    ''' Resets every total to the formatted zero, "$0.00", and empties the grid. This and the
    ''' Cliente = 0 setter path are the only places rows are removed.
    ''' </summary>
    Private Sub LimpiarCampos()
        ''Saldos Anteriores
        txtCargosAnt.Text = Format(0, "$###,###,###,##0.00")
        txtAbonosAnt.Text = Format(0, "$###,###,###,##0.00")
        txtSaldoAnt.Text = Format(0, "$###,###,###,##0.00")

        dgvDetalle.Rows.Clear()

        ''Saldos Actuales
        txtCargosAct.Text = Format(0, "$###,###,###,##0.00")
        txtAbonosAct.Text = Format(0, "$###,###,###,##0.00")
        txtSaldoAct.Text = Format(0, "$###,###,###,##0.00")

        ''Saldos Posteriores
        txtCargosPos.Text = Format(0, "$###,###,###,##0.00")
        txtAbonosPos.Text = Format(0, "$###,###,###,##0.00")
        txtSaldoPos.Text = Format(0, "$###,###,###,##0.00")

        ''Saldos Global
        txtCargosGlo.Text = Format(0, "$###,###,###,##0.00")
        txtAbonosGlo.Text = Format(0, "$###,###,###,##0.00")
        txtSaldoGlo.Text = Format(0, "$###,###,###,##0.00")
    End Sub

    ''' <summary>
    ''' Acts only when pCliente &gt; 0; otherwise just the cursor changes. It clears the totals and
    ''' the grid first, so each call shows only the current client's statement.
    ''' </summary>
    Public Sub GenerarEstadoDeCuenta()
        Me.Cursor = Cursors.WaitCursor
        If pCliente > 0 Then
            LimpiarCampos()
            ''Proceso de generacion Para Clientes
            ProcesoCliente()
            HabilitarCampos(True)
            btnImprimir.Enabled = True
        End If

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ProcesoCliente()
        ' The DataSet must contain tables named SaldoAnterior, Detalle, SaldoActual,
        ' SaldoPosterior and SaldoGlobal. A missing name makes Tables(...) return Nothing, and the
        ' .Rows access then throws.
        Dim tblESC As DataSet = oEDC.DSEstadoDeCuentaPorCliente(pBaseDeDatos, pServidor, pCliente)
        Dim dra As DataRow = Nothing

        ' Every section is filled only when SaldoAnterior has at least one row, not just the
        ' anterior totals. If it is empty, all boxes keep their previous text and colours.
        If tblESC.Tables("SaldoAnterior").Rows.Count > 0 Then

            ''Saldos Anteriores
            For Each dra In tblESC.Tables("SaldoAnterior").Rows
                ' Each summary table is looped, so if it holds several rows the last row's values
                ' remain. Example: a TotalAnt of 1234.5 is shown as "$1,234.50".
                txtCargosAnt.Text = Format(dra.Item("TotalAnt"), "$###,###,###,##0.00")
                txtAbonosAnt.Text = Format(dra.Item("PagosAnt"), "$###,###,###,##0.00")
                txtSaldoAnt.Text = Format(dra.Item("SaldoAnt"), "$###,###,###,##0.00")

                ' The colour follows the sign of the displayed text compared with zero: negative
                ' is red, positive is blue and zero is black. The same rule is repeated for the
                ' other three panels.
                If txtSaldoAnt.Text < 0 Then
                    txtSaldoAnt.ForeColor = Color.Red
                ElseIf txtSaldoAnt.Text > 0 Then
                    txtSaldoAnt.ForeColor = Color.Blue
                Else
                    txtSaldoAnt.ForeColor = Color.Black
                End If
            Next

            ''Detalle
            For Each dra In tblESC.Tables("Detalle").Rows
                ' A row is added when the grid is empty or when the last row's ec_Fecha cell holds
                ' a non-empty value. If that cell is empty, the next record overwrites the same
                ' row. Example: two records with dates produce rows 0 and 1, while a record with
                ' no FechaDeVenta leaves its row open for reuse.
                If dgvDetalle.Rows.Count = 0 Then
                    dgvDetalle.Rows.Add()
                Else
                    If dgvDetalle.Item(ec_Fecha, dgvDetalle.Rows.Count - 1).Value > "" Then
                        dgvDetalle.Rows.Add()
                    End If
                End If
                dgvDetalle.Item(ec_Fecha, dgvDetalle.Rows.Count - 1).Value = dra.Item("FechaDeVenta")
                dgvDetalle.Item(ec_Hora, dgvDetalle.Rows.Count - 1).Value = dra.Item("HoraDeVenta")
                ' IdVentaE is written at index 1, the same index dgvDetalle_CellClick reads to
                ' open the sale or its payments.
                dgvDetalle.Item(ec_IdVentaE, dgvDetalle.Rows.Count - 1).Value = dra.Item("IdVentaE")


                dgvDetalle.Item(ec_Abonos, dgvDetalle.Rows.Count - 1).Value = dra.Item("Abonos")
                dgvDetalle.Item(ec_Saldo, dgvDetalle.Rows.Count - 1).Value = dra.Item("Saldo")

                ' The colour is set on this cell's own Style, so each row keeps its own colour. It
                ' is decided from the source Saldo value, not from the cell text.
                If dra.Item("Saldo") < 0 Then
                    dgvDetalle.Item(ec_Saldo, dgvDetalle.Rows.Count - 1).Style.ForeColor = Color.Red
                ElseIf dra.Item("Saldo") > 0 Then
                    dgvDetalle.Item(ec_Saldo, dgvDetalle.Rows.Count - 1).Style.ForeColor = Color.Blue
                Else
                    dgvDetalle.Item(ec_Saldo, dgvDetalle.Rows.Count - 1).Style.ForeColor = Color.Black
                End If

            Next

            ''Saldos Actuales
            For Each dra In tblESC.Tables("SaldoActual").Rows
                txtCargosAct.Text = Format(dra.Item("TotalAct"), "$###,###,###,##0.00")
                txtAbonosAct.Text = Format(dra.Item("PagosAct"), "$###,###,###,##0.00")
                txtSaldoAct.Text = Format(dra.Item("SaldoAct"), "$###,###,###,##0.00")

                If txtSaldoAct.Text < 0 Then
                    txtSaldoAct.ForeColor = Color.Red
                ElseIf txtSaldoAct.Text > 0 Then
                    txtSaldoAct.ForeColor = Color.Blue
                Else
                    txtSaldoAct.ForeColor = Color.Black
                End If
            Next

            ''Saldos Posteriores
            For Each dra In tblESC.Tables("SaldoPosterior").Rows
                txtCargosPos.Text = Format(dra.Item("TotalPos"), "$###,###,###,##0.00")
                txtAbonosPos.Text = Format(dra.Item("PagosPos"), "$###,###,###,##0.00")
                txtSaldoPos.Text = Format(dra.Item("SaldoPos"), "$###,###,###,##0.00")
                If txtSaldoPos.Text < 0 Then
                    txtSaldoPos.ForeColor = Color.Red
                ElseIf txtSaldoPos.Text > 0 Then
                    txtSaldoPos.ForeColor = Color.Blue
                Else
                    txtSaldoPos.ForeColor = Color.Black
                End If
            Next

            ''Saldos Global
            For Each dra In tblESC.Tables("SaldoGlobal").Rows
                txtCargosGlo.Text = Format(dra.Item("TotalGlo"), "$###,###,###,##0.00")
                txtAbonosGlo.Text = Format(dra.Item("PagosGlo"), "$###,###,###,##0.00")
                txtSaldoGlo.Text = Format(dra.Item("SaldoGlo"), "$###,###,###,##0.00")
                If txtSaldoGlo.Text < 0 Then
                    txtSaldoGlo.ForeColor = Color.Red
                ElseIf txtSaldoGlo.Text > 0 Then
                    txtSaldoGlo.ForeColor = Color.Blue
                Else
                    txtSaldoGlo.ForeColor = Color.Black
                End If
            Next
        End If

    End Sub
#End Region

    Private Sub ProcesoProveedor()

    End Sub

    ''' <summary>
    ''' Clicks on headers (row or column index -1) are ignored. Any other click first reads the id
    ''' from column 1 with an implicit Integer conversion, but only the ecVenta and ecPagos button
    ''' columns act on it.
    ''' </summary>
    Private Sub dgvDetalle_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDetalle.CellClick
        Dim nRow As Integer = 0
        Dim nIdVentaE As Integer = 0
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            nRow = e.RowIndex
            nIdVentaE = dgvDetalle.Item(1, nRow).Value
            If dgvDetalle.Columns(e.ColumnIndex).Name = "ecVenta" Then
                MostrarVenta(nIdVentaE)
            ElseIf dgvDetalle.Columns(e.ColumnIndex).Name = "ecPagos" Then
                MostrarPagos(nIdVentaE)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the form's embedded ucVenta with this control's server, database and sale id before
    ''' ShowDialog. ShowDialog blocks until the user closes the form.
    ''' </summary>
    Private Sub MostrarVenta(IdVentaE As Integer)
        Dim nVenta As New frmVenta
        Dim uscVenta As ucVenta = nVenta.UcVenta1
        uscVenta.Servidor = pServidor
        uscVenta.BaseDeDatos = pBaseDeDatos
        uscVenta.IdVentaE = IdVentaE
        uscVenta.ShowInformation = True

        nVenta.ShowDialog()
        nVenta.Dispose()
    End Sub

    ''' <summary>
    ''' Same pattern as MostrarVenta, using frmPagos and its embedded ucPagos.
    ''' </summary>
    Private Sub MostrarPagos(IdVentaE As Integer)
        Dim nPagos As New frmPagos
        Dim uscPagos As ucPagos = nPagos.UcPagos1
        uscPagos.Servidor = pServidor
        uscPagos.BaseDeDatos = pBaseDeDatos
        uscPagos.IdVentaE = IdVentaE
        uscPagos.ShowInformation = True

        nPagos.ShowDialog()
        nPagos.Dispose()
    End Sub
End Class

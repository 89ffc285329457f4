''' <summary>
''' Captures a new transfer from this warehouse to another (ucTransferencias, Nuevo, process 2).
''' Written from its caller and from its sibling ucTransferenciaMBC: the warehouse's purchases are
''' listed in dgvCompras; entering one lists its products with their stock in dgvProductosPE; a click
''' on a product's Cantidad asks for the quantity (105) and copies the line into dgvProductosSEL.
''' Aceptar saves the transfer to the warehouse chosen in cmbAlmacenDestino through
''' clsMantCompras.GrabarTraspasoE and one GrabarTraspasoD per selected line.
''' </summary>
Public Class ucTransferencia
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Raised after Aceptar has saved a transfer, as the signal for the host to close.
    ''' </summary>
    Public Event CerrarElControl()

    Private pServidor As String = Nothing
    Private pBaseDeDatos As String = Nothing
    ''' <summary>
    ''' Must hold an "Almacenes" table with Almacen and Nombre columns to fill the receiver list.
    ''' Without it the combo stays empty and ValidarInformacion refuses every save.
    ''' </summary>
    Private pDGyCP As DataSet = Nothing
    Private pAlmacen As Integer = 0
    Private pAlmacenNombre As String = Nothing
    Private pRegistro As Integer = 0
    Private pProcesoDeOperacion As Integer = 0
    Private pUsuario As String = Nothing
    ''' <summary>
    ''' Index of the dgvCompras row last entered, kept by RowEnter. Aceptar reads the header's
    ''' Moneda and TipoCambio from that row.
    ''' </summary>
    Private pRCompras As Integer = -1
    ''' <summary>
    ''' One instance reads purchases and products and also saves the transfer.
    ''' </summary>
    Private oMantCompras As New clsALVIVIO.clsMantCompras

    Friend WithEvents lblAlmacen As New Label With {.Name = "lblAlmacen", .AutoSize = True, .Location = New Point(8, 12)}
    Friend WithEvents cmbAlmacenDestino As New ComboBox With {.Name = "cmbAlmacenDestino", .DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(400, 8), .Width = 250}
    Friend WithEvents btnAceptar As New Button With {.Name = "btnAceptar", .Text = "Aceptar", .Location = New Point(670, 6)}
    Friend WithEvents dgvCompras As New DataGridView With {.Name = "dgvCompras", .Dock = DockStyle.Top, .Height = 160, .ReadOnly = True, .AllowUserToAddRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect}
    Friend WithEvents dgvProductosPE As New DataGridView With {.Name = "dgvProductosPE", .Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False}
    ''' <summary>
    ''' Working list of the transfer. Its columns are added in New in the same order that
    ''' dgvProductosPE_CellClick passes values to Rows.Add.
    ''' </summary>
    Friend WithEvents dgvProductosSEL As New DataGridView With {.Name = "dgvProductosSEL", .Dock = DockStyle.Bottom, .Height = 160, .ReadOnly = True, .AllowUserToAddRows = False}

    Public Sub New()
        Dim pnlEncabezado As New Panel With {.Dock = DockStyle.Top, .Height = 36}
        pnlEncabezado.Controls.AddRange({lblAlmacen, New Label With {.Text = "Almacen receptor", .AutoSize = True, .Location = New Point(290, 12)}, cmbAlmacenDestino, btnAceptar})
        ' Docking runs from the last added control to the first. The header panel takes the top
        ' edge and dgvCompras sits under it. dgvProductosSEL takes the bottom, and dgvProductosPE,
        ' added first, fills what remains.
        Controls.Add(dgvProductosPE)
        Controls.Add(dgvProductosSEL)
        Controls.Add(dgvCompras)
        Controls.Add(pnlEncabezado)
        dgvProductosSEL.Columns.Add("dgvIdCompraES", "IdCompraE")
        dgvProductosSEL.Columns.Add("dgvIdCompraDS", "IdCompraD")
        dgvProductosSEL.Columns.Add("dgvProductoS", "Producto")
        dgvProductosSEL.Columns.Add("dgvDescripcionS", "Descripcion")
        dgvProductosSEL.Columns.Add("dgvCantidadS", "Cantidad")
        dgvProductosSEL.Columns.Add("dgvTotalS", "Importe")
        ' The Borrar column shows its own button text, so the six values given to Rows.Add leave
        ' it untouched.
        dgvProductosSEL.Columns.Add(New DataGridViewButtonColumn With {.Name = "dgvBorrarS", .HeaderText = "", .Text = "Borrar", .UseColumnTextForButtonValue = True})
    End Sub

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
    Public WriteOnly Property DGyCP() As DataSet
        Set(ByVal value As DataSet)
            pDGyCP = value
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
    Public WriteOnly Property Registro() As Integer
        Set(ByVal value As Integer)
            pRegistro = value
        End Set
    End Property
    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property
    Public WriteOnly Property Usuario() As String
        Set(ByVal value As String)
            pUsuario = value
        End Set
    End Property

    ''' <summary>
    ''' Shows the sending warehouse, offers the others of DGyCP's "Almacenes" as receivers and lists
    ''' the warehouse's purchases.
    ''' </summary>
    Public Sub InicializarControl()
        lblAlmacen.Text = "Almacen " & pAlmacen & " " & pAlmacenNombre.Trim
        If pDGyCP IsNot Nothing AndAlso pDGyCP.Tables.Contains("Almacenes") Then
            ' The filter leaves out the sending warehouse. With pAlmacen 3, every other warehouse
            ' is listed, sorted by number.
            Dim Destinos As New DataView(pDGyCP.Tables("Almacenes"), "Almacen <> " & pAlmacen, "Almacen", DataViewRowState.CurrentRows)
            cmbAlmacenDestino.DisplayMember = "Nombre"
            cmbAlmacenDestino.ValueMember = "Almacen"
            cmbAlmacenDestino.DataSource = Destinos
            ' Cleared after binding so no receiver is preselected, because ValidarInformacion
            ' demands an explicit choice.
            cmbAlmacenDestino.SelectedIndex = -1
        End If
        Dim odrCompras As OleDb.OleDbDataReader = oMantCompras.ConsultaCompras(pBaseDeDatos, pServidor, pAlmacen, 0, "", "", "", False, Now, Now, False, False)
        Dim Compras As New DataTable("Compras")
        ' DataTable.Load consumes the reader so the grid can bind to an in-memory table.
        Compras.Load(odrCompras)
        dgvCompras.DataSource = Compras
    End Sub

    ''' <summary>The purchase entered lists its products with the stock left of each line.</summary>
    Private Sub dgvCompras_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCompras.RowEnter
        ' Entering row 2 sets 2. The product list below is replaced on every row entered.
        pRCompras = e.RowIndex
        Dim DsDatos As DataSet = oMantCompras.DSConsultaProductosParaTraspaso(pBaseDeDatos, pServidor, dgvCompras.Rows(e.RowIndex).Cells("IdCompraE").Value)
        dgvProductosPE.DataSource = DsDatos.Tables("Productos")
        ' Columns added by hand survive a new DataSource, so this check keeps a second Cantidad
        ' button column from appearing on each row change.
        If Not dgvProductosPE.Columns.Contains("dgvCantidad") Then
            dgvProductosPE.Columns.Insert(0, New DataGridViewButtonColumn With {.Name = "dgvCantidad", .HeaderText = "Cantidad", .Text = "Cantidad", .UseColumnTextForButtonValue = True})
        End If
    End Sub

    ''' <summary>
    ''' A click on Cantidad asks for the pieces to send, from 0.001 up to the line's stock less what
    ''' the selection already takes of it, and adds the line to the selection.
    ''' </summary>
    Private Sub dgvProductosPE_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductosPE.CellClick
        ' Header clicks (RowIndex -1) and clicks outside the Cantidad column are ignored.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse dgvProductosPE.Columns(e.ColumnIndex).Name <> "dgvCantidad" Then Exit Sub
        Dim Renglon As DataGridViewRow = dgvProductosPE.Rows(e.RowIndex)
        Dim NExistencia As Decimal = 0D
        ' A null or non-numeric stock counts as 0 and ends in the no-stock message.
        If IsNumeric(Renglon.Cells("PiezasExistencia").Value) Then NExistencia = Renglon.Cells("PiezasExistencia").Value
        ' Quantities already selected for the same purchase line are subtracted. With stock 10 and
        ' selections of 4 and 3, 3 remains and becomes the maximum. A line removed with Borrar
        ' gives its quantity back on the next click.
        For Each Seleccionado As DataGridViewRow In dgvProductosSEL.Rows
            If Seleccionado.Cells("dgvIdCompraDS").Value = Renglon.Cells("IdCompraD").Value Then NExistencia -= Seleccionado.Cells("dgvCantidadS").Value
        Next
        If NExistencia <= 0D Then
            MsgBox("No hay existencia para traspaso de mercancia.", vbExclamation, "SIN EXISTENCIA")
            Exit Sub
        End If
        Dim SfrmCaptura As New clsCapturarValor.clsCapturaValor
        SfrmCaptura.SeleccionDeIngreso = "C"
        ' The proposed value is the remaining stock rounded to an Integer, so 7.4 is proposed as
        ' 7.
        SfrmCaptura.ValorEstablecido = CType(NExistencia, Integer)
        SfrmCaptura.ValorMinimo = 0.001D
        SfrmCaptura.ValorMaximo = NExistencia
        SfrmCaptura.CapturarValor()
        ' Only an accepted capture ("A") with a positive value adds a line. Any other exit leaves
        ' the selection unchanged.
        If SfrmCaptura.Salir = "A" AndAlso SfrmCaptura.ValorEstablecido > 0 Then
            Dim NCantidad As Decimal = SfrmCaptura.ValorEstablecido
            ' Importe is quantity times DCostoMN, so 2.5 pieces at 40 give 100.
            dgvProductosSEL.Rows.Add(Renglon.Cells("IdCompraE").Value, Renglon.Cells("IdCompraD").Value, Renglon.Cells("Producto").Value,
                                     Renglon.Cells("Descripcion").Value, NCantidad, NCantidad * Renglon.Cells("DCostoMN").Value)
            ' The colours mark a product line that has been selected at least once.
            Renglon.DefaultCellStyle.BackColor = Color.Green
            Renglon.DefaultCellStyle.ForeColor = Color.Yellow
        End If
        ' Reached on every path after CapturarValor, whether the capture was accepted or not.
        SfrmCaptura.Finalizar()
    End Sub

    Private Sub dgvProductosSEL_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProductosSEL.CellClick
        ' Removing a line needs no stock update, because the remaining stock is recomputed from
        ' the selection on each Cantidad click.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso dgvProductosSEL.Columns(e.ColumnIndex).Name = "dgvBorrarS" Then
            dgvProductosSEL.Rows.RemoveAt(e.RowIndex)
        End If
    End Sub

    ''' <summary>
    ''' The receiver and at least one selected line are both required. The first one missing shows
    ''' its message and stops the save.
    ''' </summary>
    Private Function ValidarInformacion() As Boolean
        If cmbAlmacenDestino.SelectedIndex < 0 Then
            MsgBox("Debe seleccionar el almacen receptor.", vbExclamation + vbOKOnly, "SELECCIONE ALMACEN")
            Return False
        End If
        If dgvProductosSEL.Rows.Count = 0 Then
            MsgBox("Debe seleccionar productos para el traspaso.", vbExclamation + vbOKOnly, "SELECCIONE PRODUCTOS")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Saves the header (sending and receiving warehouse, the amount selected, the currency of the
    ''' purchase row) and one line per selection with its purchase line and quantity.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If Not ValidarInformacion() Then Exit Sub
        ' The sum of Importe over the selection, for example 100 + 60 = 160, is passed as both
        ' amounts of the header.
        Dim NImporte As Decimal = 0D
        For Each Seleccionado As DataGridViewRow In dgvProductosSEL.Rows
            NImporte += Seleccionado.Cells("dgvTotalS").Value
        Next
        ' Entering another purchase keeps dgvProductosSEL, so lines can come from several
        ' purchases. The header still takes Moneda and TipoCambio from the purchase row last
        ' entered.
        Dim Compra As DataGridViewRow = dgvCompras.Rows(pRCompras)
        Dim dr As OleDb.OleDbDataReader = oMantCompras.GrabarTraspasoE(pBaseDeDatos, pServidor, pAlmacen, pAlmacenNombre, cmbAlmacenDestino.SelectedValue,
                                                                         Now, NImporte, NImporte, Compra.Cells("Moneda").Value, Compra.Cells("TipoCambio").Value, pUsuario, DBNull.Value)
        ' When no row comes back, no lines are saved and the control stays open without a message.
        If Not dr.HasRows Then Exit Sub
        dr.Read()
        Dim NIdCompraEA As Integer = dr("IdCompraEA")
        ' The header's first row gives both ids, IdCompraEA and IdCompraER, and each detail call
        ' receives the pair.
        Dim NIdCompraER As Integer = dr("IdCompraER")
        ' One GrabarTraspasoD per selection line, in grid order, with its purchase header id,
        ' purchase line id and quantity.
        For Each Seleccionado As DataGridViewRow In dgvProductosSEL.Rows
            oMantCompras.GrabarTraspasoD(pBaseDeDatos, pServidor, NIdCompraEA, NIdCompraER, Seleccionado.Cells("dgvIdCompraES").Value,
                                         Seleccionado.Cells("dgvIdCompraDS").Value, Seleccionado.Cells("dgvCantidadS").Value)
        Next
        MsgBox("Traspaso generado.")
        ' Raised only after every detail call has run and the confirmation has been shown.
        RaiseEvent CerrarElControl()
    End Sub
End Class

Imports System.Data.OleDb
''' <summary>
''' Search panel whose host writes the connection and filter settings through the write-only
''' properties, calls BuscarRegistros to fill the grid, and after SeleccionTerminada reads the
''' chosen product and its purchase record numbers through the read-only properties.
''' </summary>
Public Class ucBuscarXP

    Private pServidor As String = Nothing
    Private pBaseDeDatos As String = Nothing
    Private pAlmacen As Integer = Nothing
    ''' <summary>
    ''' Declared without a type, so it holds Object.
    ''' </summary>
    Private pCadenaDeBusqueda = Nothing
    Private pNombreDeUsuario As String = Nothing
    ''' <summary>
    ''' Also an Object; Producto converts it to String when read, so it can come back as Nothing
    ''' when no product code was captured.
    ''' </summary>
    Private pProducto = Nothing
    Private pIdCompraE As Integer = Nothing
    Private pIdCompraD As Integer = Nothing
    Private pExistencia As Decimal = Nothing
    Private pKitArmado As Integer = Nothing
    Private pRequiereSP As Integer = Nothing
    Private pCantidadSP As Integer = Nothing
    ''' <summary>
    ''' Query helper shared by the grid search and by the purchase record lookup in BotonAceptar.
    ''' </summary>
    Dim oConsProductos As New clsAVI7N.clsMantProductos
    ''' <summary>
    ''' Set True once a pick is accepted; the Leave handler keeps the results only while this is
    ''' True, and declining the zero-stock prompt sets it back to False.
    ''' </summary>
    Dim ClicEnAceptar As Boolean = Nothing
    ''' <summary>
    ''' Columna and Renglon track the current cell; RowEnter and CellEnter update them, and the
    ''' double-click handler reads its row from Renglon.
    ''' </summary>
    Dim Columna As Integer = Nothing
    Dim Renglon As Integer = Nothing

    ''' <summary>
    ''' Raised only at the end of BotonAceptar, after the result fields are set; it has no
    ''' parameters, so handlers read the results from the properties.
    ''' </summary>
    Public Event SeleccionTerminada()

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

    Public WriteOnly Property Almacen() As Integer
        Set(ByVal value As Integer)
            pAlmacen = value
        End Set
    End Property

    Public WriteOnly Property CadenaDeBusqueda() As String
        Set(ByVal value As String)
            pCadenaDeBusqueda = value
        End Set
    End Property

    Public WriteOnly Property NombreDeUsuario() As String
        Set(ByVal value As String)
            pNombreDeUsuario = value
        End Set
    End Property

    Public ReadOnly Property Producto() As String
        Get
            Return pProducto
        End Get
    End Property

    Public ReadOnly Property IdCompraE() As Integer
        Get
            Return pIdCompraE
        End Get
    End Property

    Public ReadOnly Property IdCompraD() As Integer
        Get
            Return pIdCompraD
        End Get
    End Property

    Public ReadOnly Property KitArmado As Integer
        Get
            Return pKitArmado
        End Get
    End Property

    Public ReadOnly Property RequiereSubProducto As Integer
        Get
            Return pRequiereSP
        End Get
    End Property

    Public ReadOnly Property CantidadSubProducto As Integer
        Get
            Return pCantidadSP
        End Get
    End Property

    ''' <summary>
    ''' When focus leaves without an accepted pick, the results are cleared so the host cannot read
    ''' values from an abandoned selection.
    ''' </summary>
    Private Sub ucBuscarXP_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave

        If ClicEnAceptar = False Then
            pProducto = ""
            pIdCompraE = 0
            pIdCompraD = 0
            pExistencia = 0
            pKitArmado = 0
            pRequiereSP = 0
            pCantidadSP = 0
        End If

    End Sub

    ''' <summary>
    ''' Resets the hidden text boxes that stage the highlighted row's values, so a pick made before
    ''' any row is entered finds an empty product code and zeros.
    ''' </summary>
    Private Sub ucBuscar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ClicEnAceptar = False
        tbProducto.Text = ""
        tbIdCompraE.Text = 0
        tbIdCompraD.Text = 0
        tbExistencia.Text = 0
        tbKitArmado.Text = 0
        tbRequiereSP.Text = 0
        tbCantidadSP.Text = 0
        dgvProductos.AutoResizeColumns()
        dgvProductos.Focus()
    End Sub

    ''' <summary>
    ''' Refills the hidden boxes from the row stored in Renglon and accepts only when a product code
    ''' was read; if any cell read fails, the catch ends the handler silently and nothing is
    ''' accepted.
    ''' </summary>
    Private Sub dgvProductos_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProductos.CellDoubleClick
        Try
            tbProducto.Text = dgvProductos(0, Renglon).Value
            tbExistencia.Text = dgvProductos(4, Renglon).Value
            ' IIf turns the cell's true/false value into 1 or 0, so the box holds a number that
            ' passes BotonAceptar's IsNumeric check.
            tbKitArmado.Text = IIf(dgvProductos(7, Renglon).Value, 1, 0)
            tbRequiereSP.Text = IIf(dgvProductos(8, Renglon).Value, 1, 0)
            tbCantidadSP.Text = dgvProductos(9, Renglon).Value
            If tbProducto.Text.Trim.Length > 0 Then
                BotonAceptar()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ClicEnAceptar = True
        BotonAceptar()
    End Sub

    ''' <summary>
    ''' Rebuilds every result from the hidden boxes, may ask the user to confirm a product with no
    ''' stock, looks up the purchase record numbers, then raises SeleccionTerminada.
    ''' </summary>
    Private Sub BotonAceptar()
        Dim Registro As OleDbDataReader = Nothing
        Dim Evento As clsSeleccionTerminada

        ClicEnAceptar = True
        ' An empty product box leaves Producto as Nothing.
        pProducto = Nothing
        pIdCompraE = 0
        pIdCompraD = 0
        pKitArmado = 0
        pRequiereSP = 0
        pCantidadSP = 0

        If tbProducto.Text.Trim.Length > 0 Then
            pProducto = tbProducto.Text.Trim
        End If

        If IsNumeric(tbExistencia.Text) Then
            pExistencia = tbExistencia.Text.Trim
        End If

        ' IsNumeric guards the implicit string-to-number conversion; a non-numeric box leaves the
        ' field at the 0 set above.
        If IsNumeric(tbKitArmado.Text) Then
            pKitArmado = tbKitArmado.Text.Trim
        End If

        If IsNumeric(tbRequiereSP.Text) Then
            pRequiereSP = tbRequiereSP.Text.Trim
        End If

        If IsNumeric(tbCantidadSP.Text) Then
            pCantidadSP = tbCantidadSP.Text.Trim
        End If

        If tbProducto.Text.Trim.Length > 0 Then
            ' A row flagged as a kit skips the stock check, so a kit with stock 0 is accepted
            ' without a prompt.
            If pKitArmado = 0 Then
                ' Negative stock counts too, so a value of -2 triggers the prompt just like 0.
                If pExistencia <= 0 Then

                    ' DefaultButton2 makes No the default, so pressing Enter declines; declining
                    ' clears all results and ClicEnAceptar, so no event is raised and a later
                    ' Leave clears again.
                    If MsgBox("El producto [" & pProducto.trim & "] no cuenta con existencia registrada. Aún así, desea continuar.?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "PRODUCTO SIN EXISTENCIA") = vbNo Then
                        pProducto = ""
                        pIdCompraE = 0
                        pIdCompraD = 0
                        pExistencia = 0
                        pKitArmado = 0
                        pRequiereSP = 0
                        pCantidadSP = 0
                        ClicEnAceptar = False
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' Only the first returned row is read; if there are no rows or the query fails, both
        ' purchase IDs stay 0 and the event is still raised.
        Try
            Registro = oConsProductos.ConsultaIdCompraEyDPorProducto(pBaseDeDatos, pServidor, pAlmacen, pProducto)
            If Registro.HasRows Then
                Registro.Read()
                pIdCompraE = Registro!IdCompraE
                pIdCompraD = Registro!IdCompraD
            End If
        Catch ex As Exception
        Finally
            If Registro IsNot Nothing Then Registro.Close()
        End Try

        Evento = New clsSeleccionTerminada
        Evento.ErrorNumber = SeleccionTerminadaEstatus.SeleccionRealizada
        Evento.Message = "Registro seleccionado."
        RaiseEvent SeleccionTerminada()
    End Sub

    ''' <summary>
    ''' The query filter comes from the fields set through the properties.
    ''' </summary>
    Public Sub BuscarRegistros(ByVal Texto As String)
        Dim Tabla As New DataSet

        ' The DataSource is detached first because clearing the rows of a data-bound DataGridView
        ' throws.
        dgvProductos.DataSource = Nothing
        dgvProductos.Rows.Clear()
        tbProducto.Text = ""

        Dim Datos As OleDbDataReader = Nothing
        Try
            ' The grid stays hidden while loading; if the query throws, the catch runs before it
            ' is shown again, so it remains hidden after the error message.
            dgvProductos.Visible = False
            Datos = oConsProductos.ConsultaProductosPorProdDescYCodBarSC(pBaseDeDatos, pServidor, pAlmacen, pCadenaDeBusqueda)

            If Datos.HasRows Then
                Dim Tabla1 As New DataTable("Productos")
                Tabla1.Load(Datos)
                dgvProductos.DataSource = Tabla1
            End If
            ' With no matching rows the grid keeps no columns, and this check skips the column
            ' formatting that would otherwise fail on missing indices.
            If dgvProductos.Rows.Count > 0 Then
                dgvProductos.Columns(2).Visible = False
                dgvProductos.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                dgvProductos.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                dgvProductos.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvProductos.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvProductos.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' Shows between two and six decimals with group separators, so 1234.5 displays as
                ' 1,234.50 and 0.1234567 as 0.123457.
                dgvProductos.Columns(2).DefaultCellStyle.Format = "###,###,###,##0.00####"
                dgvProductos.Columns(3).DefaultCellStyle.Format = "###,###,###,##0.00####"
                ' Always three decimals, so a stock of 12.5 displays as 12.500.
                dgvProductos.Columns(4).DefaultCellStyle.Format = "###,###,###,##0.000"
            End If
            dgvProductos.Visible = True
        Catch ex As Exception
            MsgBox("No se pudieron obtener los registros.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ERROR DE LECTURA")
        Finally
            If Datos IsNot Nothing Then Datos.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Insert or Enter accepts the highlighted row, using the values RowEnter staged in the hidden
    ''' boxes.
    ''' </summary>
    Private Sub dgvProductos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvProductos.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Insert Or e.KeyCode = Windows.Forms.Keys.Enter Then
            BotonAceptar()
        End If
    End Sub

    ''' <summary>
    ''' Stages the entered row's code, stock, kit flag and sub-product values from columns 0, 4, 7,
    ''' 8 and 9, so an accept reads whatever row is highlighted.
    ''' </summary>
    Private Sub dgvProductos_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProductos.RowEnter
        tbProducto.Text = dgvProductos(0, e.RowIndex).Value
        tbExistencia.Text = dgvProductos(4, e.RowIndex).Value
        tbKitArmado.Text = IIf(dgvProductos(7, e.RowIndex).Value, 1, 0)
        tbRequiereSP.Text = IIf(dgvProductos(8, e.RowIndex).Value, 1, 0)
        tbCantidadSP.Text = dgvProductos(9, e.RowIndex).Value
        Columna = e.ColumnIndex
        Renglon = e.RowIndex
    End Sub

    ''' <summary>
    ''' Keeps Columna and Renglon current as the user moves between cells within the same row.
    ''' </summary>
    Private Sub dgvProductos_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProductos.CellEnter
        Columna = e.ColumnIndex
        Renglon = e.RowIndex
    End Sub

End Class

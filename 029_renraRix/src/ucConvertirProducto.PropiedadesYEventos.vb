Imports clsDispersarConcentrar



Partial Public Class ucConvertirProducto
    Inherits System.Windows.Forms.UserControl

#Region "Declaraciones"
#End Region

#Region "Propiedades"
    ''' <summary>
    ''' Like the properties below, this one is write-only and only stores the value in its backing
    ''' field. The host must set them all before the user works with the control, because nothing
    ''' here can read them back or check them.
    ''' </summary>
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

    Public WriteOnly Property DGyCP As DataSet
        Set(value As DataSet)
            pDGyCP = value
        End Set
    End Property

    Public WriteOnly Property Almacen As Integer
        Set(value As Integer)
            pAlmacen = value
        End Set
    End Property

    Public WriteOnly Property AlmacenNombre As String
        Set(value As String)
            pAlmacenNombre = value
        End Set
    End Property

    Public WriteOnly Property Registro As Integer
        Set(value As Integer)
            pRegistro = value
        End Set
    End Property

    ''' <summary>
    ''' The control compares this code with fixed values. When it is 7, clicks that split, merge or
    ''' delete lines are ignored. Only when it is 2 does Aceptar save.
    ''' </summary>
    Public WriteOnly Property ProcesoDeOperacion As Integer
        Set(value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property

    Public WriteOnly Property Usuario As String
        Set(value As String)
            pUsuario = value
        End Set
    End Property
#End Region

#Region "Eventos"
    ''' <summary>
    ''' ColumnIndex &gt; 0 ignores the first column and row-header clicks (index -1), RowIndex
    ''' &gt;= 0 the column-header clicks. Only the quantity column opens the split/merge choice.
    ''' </summary>
    Private Sub dgvProductosPE_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProductosPE.CellClick
        If e.ColumnIndex > 0 AndAlso e.RowIndex >= 0 Then
            If dgvProductosPE.Columns(e.ColumnIndex).Name = "dgvCantidad" Then
                If pProcesoDeOperacion = 7 Then Exit Sub

                ' The dialog is modal, so the choice is known when ShowDialog returns. "D" splits
                ' the clicked row and "C" merges it. Any other value, such as closing without
                ' choosing, leaves the grids unchanged.
                Dim ofrmDispersar As New frmDispersarConcentrar
                With ofrmDispersar
                    .StartPosition = FormStartPosition.CenterScreen
                    .ShowDialog()

                    If CStr(.DispersarConcentrar) = "D" Then
                        ProcesarDispersion(e.RowIndex)
                    ElseIf CStr(.DispersarConcentrar) = "C" Then
                        ProcesarConcentracion(e.RowIndex)
                    End If
                End With
                ' A form shown with ShowDialog is not disposed when it closes, so it is released
                ' here once its choice has been read.
                ofrmDispersar.Dispose()
            End If
        End If
    End Sub

    Private Sub dgvProductosSEL_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProductosSEL.CellClick
        If e.ColumnIndex > 0 AndAlso e.RowIndex >= 0 Then
            ' The same process-code check as for the quantity column, so a locked operation cannot
            ' delete lines either.
            If pProcesoDeOperacion = 7 Then Exit Sub

            If dgvProductosSEL.Columns(e.ColumnIndex).Name = "dgvBorrarS" Then
                ' A count of 1 is passed, so each subtraction below reverses the totals for one
                ' line.
                Dim pTCs As Integer = 1
                Dim pCantidadConvertida As Decimal = 0
                Dim pCantidadATConvertida As Decimal = 0
                Dim pCantidadATDispersa As Decimal = 0
                Dim pCantidadRTDispersa As Decimal = 0

                ' The cells are read by position, so these indexes depend on the grid's column
                ' order. Reordering or inserting columns would feed the wrong quantities into the
                ' totals.
                pCantidadConvertida = CDec(dgvProductosSEL.Item(12, e.RowIndex).Value)
                pCantidadATConvertida = CDec(dgvProductosSEL.Item(5, e.RowIndex).Value)
                pCantidadATDispersa = CDec(dgvProductosSEL.Item(17, e.RowIndex).Value)
                pCantidadRTDispersa = CDec(dgvProductosSEL.Item(16, e.RowIndex).Value)
                pCantidadRTDispersa = CDec(dgvProductosSEL.Item(18, e.RowIndex).Value)

                ' The second argument is the quantity at column 5. The third is that quantity
                ' times the converted quantity. For example, 2 and 12 give 24, so the running
                ' totals drop by 2 and 24.
                RestarValoresADispersar(pTCs, pCantidadATConvertida, pCantidadATConvertida * pCantidadConvertida)
                ' This reverses the dispersed side the same way, with the quantity at column 17
                ' and its product with the value last read into pCantidadRTDispersa.
                RestarValoresDispersos(pTCs, pCantidadATDispersa, pCantidadRTDispersa * pCantidadATDispersa)

                ' The row is removed only after both subtractions, because they read their values
                ' from this row.
                dgvProductosSEL.Rows.Remove(dgvProductosSEL.Rows(e.RowIndex))
            End If
        End If
    End Sub

    Private Sub chbPorFecha_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbPorFecha.CheckedChanged
        ' The date fields can be edited only while filtering by date is checked.
        If chbPorFecha.Checked Then
            pnlFechas.Enabled = True
        Else
            pnlFechas.Enabled = False
        End If
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' Saving happens only under process code 2. ValidarInformacion must pass before
        ' GrabarConversion runs, and the close event fires only if the save returns True.
        ' Otherwise the control stays open with its data intact.
        If pProcesoDeOperacion = 2 Then
            If ValidarInformacion() Then
                If GrabarConversion() = True Then
                    RaiseEvent CerrarElControl()
                End If
            End If
        End If
    End Sub

    Private Sub btnProcesar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnProcesar.Click
        ' The processing logic lives in btnProcesarClick, so the button only calls it.
        btnProcesarClick()
    End Sub

    Private Sub btnBuscarProveedor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscarProveedor.Click
        Dim pProveedor As Object = Nothing
        Dim pNombre As Object = Nothing
        ' Both variables start as Nothing and are read after the call as the chosen supplier key
        ' and name.
        Call BuscarProveedor(pProveedor, pNombre)
        ' A key that is blank after trimming leaves both text boxes unchanged. The name box is
        ' filled only when a name came back, so a key without a name keeps whatever name was
        ' already shown.
        If pProveedor.ToString.Trim.Length > 0 Then
            tbProveedor.Text = pProveedor.ToString.Trim
            If Not IsNothing(pNombre) Then
                tbNombreProveedor.Text = pNombre.ToString.Trim
            End If
        End If
    End Sub
#End Region

End Class

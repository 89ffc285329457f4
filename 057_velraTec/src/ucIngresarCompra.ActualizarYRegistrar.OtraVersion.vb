' Drives the purchase-entry control's product grid: it refreshes product rows from the database,
' checks them, moves payable and payment-schedule data from a DataSet onto the form, and writes
' purchase details, taxes and payment installments through oMantCompras and oMantCXP. Each reader
' those objects return is checked for a Resultado column of "OK" or "NOK". On success, a Llave
' column gives the key that the next level of calls uses as its parent id. Saving flows from
' ActualizarCompra to RegistrarCompraDetalle for each product row, then to
' RegistrarImpuestosDetalle for each retained and transferred tax row. RegistrarCalendarioDePagos
' writes dgvPagos row by row. Grid column positions are fixed by the gp_ constants and by literal
' indexes, so the grid layout and these methods must change together.
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Data.OleDb
Imports clsProcGenerales
Imports clsArchivosXML

Partial Public Class ucIngresarCompra
    Inherits System.Windows.Forms.UserControl

#Region "DECLARACION DE VARIABLES"

    ''' <summary>
    ''' Column indexes into dgvProductos. Columns 0 to 9 are addressed by literal numbers elsewhere,
    ''' so inserting or moving a grid column shifts every one of these.
    ''' </summary>
    Private Const gp_Departamento As Integer = 10
    Private Const gp_Familia As Integer = 11
    Private Const gp_PrecioVenta As Integer = 21
    Private Const gp_TotalVentaEstimado As Integer = 23
    Private Const gp_TotalVentaEstimadoMN As Integer = 24
    Private Const gp_PorcUti As Integer = 25
    Private Const gp_ClaveSAT As Integer = 27
    Private Const gp_Existencia As Integer = 28
    ''' <summary>
    ''' Set to "G" by RegistrarCompraDetalle once a row has been saved.
    ''' </summary>
    Private Const gp_Procesado As Integer = 29

#End Region

#Region "FUNCIONES Y PROCEDIMIENTOS GLOBALES"

    ''' <summary>
    ''' Counts the transferred-tax rows whose first cell is truthy, adding 1 per row rather than any
    ''' amount, and shows the count in tbTotImpTra. With three rows checked as True, False, True,
    ''' the box shows 2.
    ''' </summary>
    Private Sub SumarizaImpuestosTrasladados()
        Dim mSumaImpuestosT As Decimal = 0

        For i = 0 To (dgvImpuestosT.Rows.Count - 1)
            ' The cell value is converted to Boolean implicitly, so an empty cell or non-Boolean
            ' text will throw here.
            If dgvImpuestosT.Rows(i).Cells(0).Value Then
                mSumaImpuestosT = mSumaImpuestosT + 1
            End If
        Next

        tbTotImpTra.Text = mSumaImpuestosT
    End Sub

    ''' <summary>
    ''' Asks the database whether the purchase detail in column 0 of the given row is complete. A
    ''' "NOK" result paints the row orange and increments the caller's ByRef counter; any other
    ''' result clears the colour. If no row comes back, the colour and counter are left as they
    ''' were.
    ''' </summary>
    Private Sub ValidarProducto(Renglon As Integer,
                                ByRef ProductosIncompletos As Integer)
        Dim ProductoDetalle As OleDb.OleDbDataReader = Nothing

        Dim IdCompraD As Integer = 0

        IdCompraD = dgvProductos.Item(0, Renglon).Value

        ProductoDetalle = oMantCompras.ValidarInformacionProducto(pBaseDeDatos,
                                                                  pServidor,
                                                                  pIdCompraE,
                                                                  IdCompraD)
        If ProductoDetalle.HasRows Then
            ProductoDetalle.Read()

            If ProductoDetalle.Item("Resultado") = "NOK" Then
                dgvProductos.Rows.Item(Renglon).DefaultCellStyle.BackColor = Color.Orange
                ProductosIncompletos = ProductosIncompletos + 1
            Else
                dgvProductos.Rows.Item(Renglon).DefaultCellStyle.BackColor = Color.Empty
            End If
        End If
        ProductoDetalle.Close()
    End Sub

    ''' <summary>
    ''' Reloads one grid row from the stored purchase detail. Only the columns listed below are
    ''' overwritten, and existence is reset to 0.
    ''' </summary>
    Private Sub ActualizarProductoProcesado(IdCompraE As Integer,
                                            IdCompraD As Integer,
                                            Renglon As Integer)

        Dim RSProducto As OleDb.OleDbDataReader = Nothing
        Dim mTipoDeCambio As Decimal = 0.0

        ' A non-numeric exchange rate leaves the rate at 0, so the national-currency total below
        ' becomes 0.
        If IsNumeric(tbTipoCambio.Text) Then
            mTipoDeCambio = tbTipoCambio.Text
        End If

        ' The query uses the class-level pIdCompraE together with the IdCompraD argument.
        RSProducto = oMantCompras.ConsultaCompraED(pBaseDeDatos,
                                                   pServidor,
                                                   pIdCompraE,
                                                   IdCompraD)
        If RSProducto.HasRows Then
            RSProducto.Read()

            dgvProductos(5, Renglon).Value = RSProducto.Item("Presentacion").ToString.Trim
            dgvProductos(6, Renglon).Value = RSProducto.Item("ContenidoDeLaPresentacion").ToString.Trim
            dgvProductos(7, Renglon).Value = RSProducto.Item("ClaveUnidad").ToString.Trim
            dgvProductos(8, Renglon).Value = RSProducto.Item("ClaveUnidadNombre")
            dgvProductos(9, Renglon).Value = RSProducto.Item("Marca")

            dgvProductos(gp_Departamento, Renglon).Value = RSProducto.Item("Departamento")
            dgvProductos(gp_Familia, Renglon).Value = RSProducto.Item("Familia")

            dgvProductos(gp_PrecioVenta, Renglon).Value = RSProducto.Item("ValorVentaL0")
            ' Estimated sale is unit price times delivered pieces. For example, ValorVentaL0 12.50
            ' and PiezasSurtidas 4 give 50, and with an exchange rate of 20 the next column gets
            ' 1000.
            dgvProductos(gp_TotalVentaEstimado, Renglon).Value = (RSProducto.Item("ValorVentaL0") * RSProducto.Item("PiezasSurtidas"))
            dgvProductos(gp_TotalVentaEstimadoMN, Renglon).Value = ((RSProducto.Item("ValorVentaL0") * RSProducto.Item("PiezasSurtidas")) * mTipoDeCambio)
            dgvProductos(gp_PorcUti, Renglon).Value = RSProducto.Item("UtilidadVVL0")
            dgvProductos(gp_ClaveSAT, Renglon).Value = RSProducto.Item("ClaveProdServ")
            dgvProductos(gp_Existencia, Renglon).Value = 0
        End If
        RSProducto.Close()

    End Sub

    ''' <summary>
    ''' Opens the product search dialog modally and returns the chosen keys through the two ByRef
    ''' arguments. The returned value is never changed from its initial text, so callers read the
    ''' selection from the arguments.
    ''' </summary>
    Private Function BuscarProducto(ByRef IdCompraE As Integer,
                                    ByRef IdCompraD As Integer,
                           Optional CampoDeBusqueda As String = "Descripcion") As Object

        Dim varRetorno As String = ""

        Dim mBuscarP As New frmBuscarProducto
        With mBuscarP
            .UcBuscarP1.BaseDeDatos = pBaseDeDatos
            .UcBuscarP1.Servidor = pServidor
            .UcBuscarP1.DGyCP = pDGyCP
            .UcBuscarP1.NombreDeUsuario = pNombreDeUsuario

            ' The connection and user settings must be assigned before InitializarControl runs,
            ' because it is called right after they are set.
            .UcBuscarP1.InicializarControl()

            .Visible = False
            .StartPosition = FormStartPosition.CenterScreen
            .ShowDialog(Me)

            Try
                ' The caller's ids are replaced only when the dialog was not closed with Escape
                ' and both ids are positive. Otherwise the values passed in are kept unchanged.
                If Not CerrarPorEscape AndAlso (.UcBuscarP1.IdCompraE > 0 And .UcBuscarP1.IdCompraD > 0) Then
                    IdCompraE = .UcBuscarP1.IdCompraE
                    IdCompraD = .UcBuscarP1.IdCompraD
                End If
                ' Clears the shared Escape flag so that the next search starts unset.
                CerrarPorEscape = False
            Catch ex As Exception
                varRetorno = ""
            End Try

        End With
        mBuscarP.Dispose()

        Return varRetorno
    End Function

    ''' <summary>
    ''' Returns the stock of a product in the warehouse held in pAlmacenCompra. If no record is
    ''' found, a warning is shown and 0 is returned.
    ''' </summary>
    Private Function BuscarExistencia(ByVal Producto As String) As Decimal
        Dim mRetorno As Decimal
        Dim RSExistencia As OleDb.OleDbDataReader = Nothing

        mRetorno = 0

        RSExistencia = oMantExistencias.ConsultaDatosExistencia(pBaseDeDatos,
                                                                pServidor,
                                                                pAlmacenCompra,
                                                                Producto)
        If RSExistencia.HasRows Then
            RSExistencia.Read()

            ' The trimmed text is converted implicitly to Decimal, so a non-numeric value in
            ' Existencia throws.
            mRetorno = RSExistencia.Item("Existencia").ToString.Trim
        Else
            MsgBox("No se ha encontrado el registro del producto especificado.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "EXISTENCIAS")
        End If
        RSExistencia.Close()

        Return mRetorno

    End Function

    ''' <summary>
    ''' Copies the first row of the DataSet's "CXP" table onto the payment fields. If the table is
    ''' missing or empty, the fields keep their current values.
    ''' </summary>
    Private Sub MoverInformacionCXPAPantalla(dsCompra As DataSet)

        Dim row As DataRow = Nothing

        If dsCompra.Tables.Contains("CXP") Then
            If dsCompra.Tables("CXP").Rows.Count > 0 Then
                row = dsCompra.Tables("CXP").Rows(0)

                ' The format shows two to four decimals with thousands separators. For example,
                ' 1234.5 becomes "1,234.50" and 1234.56789 becomes "1,234.5679".
                tbTotalAPagar.Text = Format(row("ImporteCompra"), "###,###,###,##0.00##")

                tbMetodoDePago.Text = row.Item("MetodoDePagoDescripcion").ToString.Trim
                tbMDP.Text = row.Item("MetodoDePago").ToString.Trim

                tbFormaDePago.Text = row.Item("FormaDePagoDescripcion").ToString.Trim
                tbFDP.Text = row.Item("FormaDePago").ToString.Trim

                ' For the "PPD" method, the whole purchase amount is shown as credit with no
                ' advance, along with the installment count, period and start. Any other method
                ' zeroes the amounts and blanks the schedule fields.
                If row.Item("MetodoDePago") = "PPD" Then
                    tbAnticipoDelPago.Text = Format(0, "###,###,###,##0.00##")
                    tbCreditoPor.Text = Format(row("ImporteCompra"), "###,###,###,##0.00##")

                    tbAbonos.Text = row.Item("CantidadDeAbonos")

                    tbAPagarCada.Text = row.Item("PeriodoDeTiempoDescripcion").ToString.Trim
                    tbAPC.Text = row.Item("PeriodoDeTiempo")

                    tbAPartirDe.Text = row.Item("APartirDe")
                Else
                    tbAnticipoDelPago.Text = Format(0, "###,###,###,##0.00##")
                    tbCreditoPor.Text = Format(0, "###,###,###,##0.00##")

                    tbAbonos.Text = 0

                    tbAPagarCada.Text = ""
                    tbAPC.Text = ""

                    tbAPartirDe.Text = ""
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds dgvPagos from the DataSet's "Calendario" table, one grid row per table row in table
    ''' order. If the table is absent or empty, the grid is left empty.
    ''' </summary>
    Private Sub MoverInformacionDePagosAPantalla(dsCompra As DataSet)

        dgvPagos.Rows.Clear()

        dgvPagos.Rows.Clear()

        If dsCompra.Tables.Contains("Calendario") Then
            If dsCompra.Tables("Calendario").Rows.Count > 0 Then
                For Each row As DataRow In dsCompra.Tables("Calendario").Rows
                    With dgvPagos
                        ' The row is added with nine empty cells. Only columns 0 to 4 are filled
                        ' below, so column 6, which RegistrarDetalleDePagos reads as the amount,
                        ' stays empty unless it is set later.
                        Dim newRow As Object() = New Object(8) {}
                        .Rows.Add(newRow)

                        .Item(0, dgvPagos.Rows.Count - 1).Value = row.Item("IdAbonoE")
                        .Item(1, dgvPagos.Rows.Count - 1).Value = row.Item("FechaDePago")
                        .Item(2, dgvPagos.Rows.Count - 1).Value = row.Item("TotalAPagar")
                        .Item(3, dgvPagos.Rows.Count - 1).Value = row.Item("Pagado")
                        .Item(4, dgvPagos.Rows.Count - 1).Value = "Consultar"
                    End With
                Next
            End If
        End If

        dgvPagos.AutoResizeColumns()

    End Sub

    ''' <summary>
    ''' While dgvProductos has focus or is editing, Enter moves to the next cell to the right. At
    ''' the last column it goes to column 0 of the next row, and from the last cell it goes back to
    ''' the first cell. All other keys, and Enter outside the grid, get the default handling.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If Not Me.dgvProductos.Focused() AndAlso Not Me.dgvProductos.IsCurrentCellInEditMode Then
            Return MyBase.ProcessCmdKey(msg, keyData)
        Else
            If Not keyData = Keys.Enter Then
                'Otra tecla que no es enter
                Return MyBase.ProcessCmdKey(msg, keyData)

            Else
                'enter
                Dim sCell As DataGridViewCell = dgvProductos.CurrentCell()
                If sCell Is Nothing Then Return MyBase.ProcessCmdKey(msg, keyData)
                Dim iColumn As Integer = sCell.ColumnIndex
                Dim iRow As Integer = sCell.RowIndex

                ' Column 0 is used as the row start, so a hidden first column would make the
                ' assignment below fail.
                If iColumn = dgvProductos.Columns.Count - 1 Then
                    'Ultima columna
                    If iRow = dgvProductos.Rows.Count - 1 Then
                        'Ultima Fila
                        sCell = dgvProductos.Rows(0).Cells(0)

                    Else
                        'Siguiente fila al inicio de la misma
                        sCell = dgvProductos.Rows(iRow + 1).Cells(0)
                    End If
                Else
                    'siguiente columna - misma fila
                    sCell = dgvProductos.Rows(iRow).Cells(iColumn + 1)
                End If

                ' If the grid refuses the new current cell, the exception is swallowed and the
                ' selection stays where it was.
                Try
                    dgvProductos.CurrentCell() = sCell
                Catch ex As Exception

                End Try

                ' Returning True consumes Enter, so the grid's own Enter behaviour of moving down
                ' does not also run.
                Return True
            End If
        End If
    End Function

    ''' <summary>
    ''' Collects header values from the form, where non-numeric or blank boxes leave each local at
    ''' its default. It then reads the header result and, unless it is "NOK", saves every product
    ''' row as a detail of the returned Llave. The returned Boolean reflects only the header result.
    ''' </summary>
    Private Function ActualizarCompra(MDP As String,
                                      FDP As String,
                                      ANT As Decimal,
                                      PZO As Integer,
                                      PDT As Object,
                                      APD As Object) As Boolean

        Dim resultado As Boolean = True
        Dim RSC As OleDb.OleDbDataReader = Nothing

        Dim mFechaCompra As Date = Date.MinValue
        Dim mProveedor As Integer
        Dim mDOC As String
        Dim mSFactura As String
        Dim mNFactura As String
        Dim mRemision As String
        Dim mOrdenDeCompra As String
        Dim mTotalPedido As Decimal
        Dim mTotalSurtido As Decimal
        Dim mDescuento As Decimal
        Dim mFlete As Decimal
        Dim mTipoCambio As Decimal
        Dim mTotalCompraMN As Decimal

        If IsNumeric(tbProveedor.Text) Then
            mProveedor = tbProveedor.Text
        End If

        mDOC = tbDOC.Text.Trim

        If tbSFactura.Text.Trim.Length > 0 Then
            mSFactura = tbSFactura.Text.Trim
        End If

        If tbNFactura.Text.Trim.Length > 0 Then
            mNFactura = tbNFactura.Text.Trim
        End If

        If tbRemision.Text.Trim.Length > 0 Then
            mRemision = tbRemision.Text.Trim
        End If

        If tbOrdenDeCompra.Text.Trim.Length > 0 Then
            mOrdenDeCompra = tbOrdenDeCompra.Text.Trim
        End If

        If IsNumeric(tbTotalPedido.Text) Then
            mTotalPedido = tbTotalPedido.Text
        End If

        If IsNumeric(tbTotalSurtido.Text) Then
            mTotalSurtido = tbTotalSurtido.Text
        End If

        If IsNumeric(tbDescuento.Text) Then
            mDescuento = tbDescuento.Text
        End If

        If IsNumeric(tbFlete.Text) Then
            mFlete = tbFlete.Text
        End If

        If IsNumeric(tbTipoCambio.Text) Then
            mTipoCambio = tbTipoCambio.Text
        End If

        If IsNumeric(tbTotalCompraMN.Text) Then
            mTotalCompraMN = tbTotalCompraMN.Text
        End If

        ' A term of zero means no payment schedule, so the period and start arguments are cleared.
        If PZO = 0 Then
            PDT = Nothing
            APD = Nothing
        End If

        If RSC.HasRows Then
            RSC.Read()

            If RSC.Item("Resultado") = "NOK" Then
                MsgBox("Ha ocurrido un error al registrar el producto en CXP. Notifique a su administrador de sistemas.",
                       MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly,
                       "PRODUCTO DE CUENTAS POR PAGAR")
                resultado = False
            Else
                Dim IdCompra As Integer = RSC.Item("Llave")

                ' Each product row is saved in grid order, and a row that fails does not stop the
                ' rows after it.
                For i = 0 To (dgvProductos.Rows.Count - 1)
                    Call RegistrarCompraDetalle(IdCompra,
                                                i)
                Next
            End If
        End If

        Return resultado
    End Function

    ''' <summary>
    ''' Saves one product row, using the value in column 3, under the given purchase. On "OK" it
    ''' saves every retained-tax row and then every transferred-tax row against the new detail key,
    ''' and marks the row processed.
    ''' </summary>
    Private Function RegistrarCompraDetalle(IdCompra As Integer,
                                            Renglon As Integer) As Boolean
        Dim RSCD As OleDb.OleDbDataReader = Nothing
        Dim resultado As Boolean = True

        Dim Tipo As String = Nothing
        Dim IdCompraD As Integer

        ' Column 3 holds the product value sent to the database and also appears in the error
        ' message below.
        RSCD = oMantCompras.RegistrarCompraDetalle(pBaseDeDatos, pServidor, IdCompra, dgvProductos.Rows(Renglon).Cells(3).Value)

        If RSCD.HasRows Then
            RSCD.Read()

            If RSCD.Item("Resultado") = "OK" Then
                IdCompraD = RSCD("Llave")
                '-------------------------------------------
                'REGISTRAR DETALLE DE NOTA/FACTURA        
                '-------------------------------------------
                For i = 0 To (dgvImpuestosR.Rows.Count - 1)
                    ' Tipo is still Nothing here, so every tax row is sent with no identification
                    ' value.
                    Call RegistrarImpuestosDetalle("R",
                                                   IdCompraD,
                                                   IdCompra,
                                                   Tipo,
                                                   i)
                Next
                '-----------------------------------------
                'REGISTRAR LOS IMPUESTOS TRASLDADOS
                '-----------------------------------------
                For i = 0 To (dgvImpuestosT.Rows.Count - 1)
                    Call RegistrarImpuestosDetalle("T",
                                                   IdCompraD,
                                                   IdCompra,
                                                   Tipo,
                                                   i)
                Next
            Else
                MsgBox("Ocurrio un error al registrar producto: " & dgvProductos.Rows(Renglon).Cells(3).Value & ". Notifiquelo a su administrador de sistemas.",
                       vbCritical + vbOKOnly,
                       "ERROR AL REGISRAR PRODUCTO")
                resultado = False
            End If
        End If
        RSCD.Close()

        ' A row also counts as saved when the reader returns no rows, because resultado is only
        ' cleared on an explicit non-"OK" result.
        If resultado Then dgvProductos(gp_Procesado, Renglon).Value = "G"

        Return resultado
    End Function

    ''' <summary>
    ''' Checks the result of saving one tax row. "R" and "T" are handled the same way: "NOK" or a
    ''' reader with no rows shows an error and returns False. Any other tax type returns True
    ''' without checking anything.
    ''' </summary>
    Private Function RegistrarImpuestosDetalle(TipoDeImpuesto As String,
                                               IdDetalle As Integer,
                                               IdCompra As Integer,
                                               NoIdentificacion As Object,
                                               Secuencia As Integer) As Boolean

        Dim RSI As OleDb.OleDbDataReader = Nothing
        Dim resultado As Boolean = True

        If TipoDeImpuesto = "R" Then
            If RSI.HasRows Then
                RSI.Read()

                If RSI.Item("Resultado") = "NOK" Then
                    MsgBox("Ha ocurrido un error al capturar detalle de Nota/Factura. Notifique a su administrador de sistemas.", vbCritical + vbOKOnly, "ERROR AL REGISTRAR DETALLE DE NOTA/FACTURA")
                    resultado = False
                End If
            Else
                MsgBox("Ha ocurrido un error al capturar la Nota/Factura. Notifique a su administrador de sistemas.", vbCritical + vbOKOnly, "ERROR AL REGISTRAR DETALLE DE NOTA/FACTURA")
                resultado = False
            End If
        ElseIf TipoDeImpuesto = "T" Then
            If RSI.HasRows Then
                RSI.Read()

                If RSI.Item("Resultado") = "NOK" Then
                    MsgBox("Ha ocurrido un error al capturar detalle de Nota/Factura. Notifique a su administrador de sistemas.", vbCritical + vbOKOnly, "ERROR AL REGISTRAR DETALLE DE NOTA/FACTURA")
                    resultado = False
                End If
            Else
                MsgBox("Ha ocurrido un error al capturar la Nota/Factura. Notifique a su administrador de sistemas.", vbCritical + vbOKOnly, "ERROR AL REGISTRAR DETALLE DE NOTA/FACTURA")
                resultado = False
            End If
        End If

        Return resultado
    End Function

    Private Function RegistrarCalendarioDePagos(IdCompra As Integer) As Boolean
        Dim resultado As Boolean = False
        Dim ii As Integer = 0

        ' The result is False if any row fails. An empty grid returns False.
        For ii = 0 To (dgvPagos.Rows.Count - 1)
            ' Every row is still sent even after a failure, because the call is evaluated first.
            ' For example, rows returning True, False, True give True, False, False.
            resultado = RegistrarDetalleDePagos(IdCompra,
                                                ii) And (ii = 0 Or resultado)
        Next

        Return resultado
    End Function

    ''' <summary>
    ''' Sends one dgvPagos row to the supplier's payment calendar. It reads the id from column 0,
    ''' the due date from column 1, the total from column 2 and the amount from column 6. Effective
    ''' date, paid amount, method, payee, bank reference and payment medium are all sent empty.
    ''' </summary>
    Private Function RegistrarDetalleDePagos(IdCompra As Integer,
                                             Renglon As Integer) As Boolean

        Dim RSCP As OleDb.OleDbDataReader = Nothing
        Dim resultado As Boolean = True

        Dim CP_IdAbonoE As Integer = 0
        Dim CP_FechaDePago As Object = Nothing
        Dim CP_TotalAPagar As Decimal = 0.0
        Dim CP_FechaDePagoEfectivo As Object = Nothing
        Dim CP_ImportePagado As Object = Nothing
        Dim CP_MetodoDePago As Object = Nothing
        Dim CP_Monto As Decimal = 0

        Dim CP_Beneficiario As Object = Nothing
        Dim CP_ReferenciaBancaria As Object = Nothing
        Dim CP_IdMedioDePago As Object = Nothing

        '--------------------------
        'Datos del grid
        '--------------------------
        If IsNumeric(dgvPagos(0, Renglon).Value) Then
            CP_IdAbonoE = dgvPagos(0, Renglon).Value
        End If

        If IsDate(dgvPagos(1, Renglon).Value) Then
            ' Dates are sent as "yyyy-MM-dd" text. A cell that is not a date leaves the value
            ' Nothing.
            CP_FechaDePago = Format(CDate(dgvPagos(1, Renglon).Value), "yyyy-MM-dd")
        End If

        If IsNumeric(dgvPagos(2, Renglon).Value) Then
            CP_TotalAPagar = CDec(dgvPagos(2, Renglon).Value)
        End If

        If IsNumeric(dgvPagos(6, Renglon).Value) Then
            CP_Monto = CDec(dgvPagos(6, Renglon).Value)
        End If

        ' Rows with a zero or non-numeric total are skipped and count as success.
        If CP_TotalAPagar > 0 Then
            RSCP = oMantCXP.RegrabarCalendarioDePagosParaProveedor(pBaseDeDatos,
                                                                   pServidor,
                                                                   pProveedor,
                                                                   CP_IdAbonoE,
                                                                   CP_FechaDePago,
                                                                   CP_TotalAPagar,
                                                                   CP_FechaDePagoEfectivo,
                                                                   CP_ImportePagado,
                                                                   CP_MetodoDePago,
                                                                   CP_Monto,
                                                                   CP_Beneficiario,
                                                                   CP_ReferenciaBancaria,
                                                                   CP_IdMedioDePago,
                                                                   pNombreDeUsuario,
                                                                   Format(Now, "yyyy-MM-dd"))

            ' A reader with no rows is also treated as success; only an explicit "NOK" fails the
            ' row.
            If RSCP.HasRows Then
                RSCP.Read()

                If RSCP.Item("Resultado") = "NOK" Then
                    MsgBox("Ha ocurrido un error al registrar el producto en CXP. Notifique a su administrador de sistemas.",
                           MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly,
                           "PRODUCTO DE CUENTAS POR PAGAR")
                    resultado = False
                End If
            End If
            RSCP.Close()
        End If

        Return resultado

    End Function

    ''' <summary>
    ''' Runs the product-tab checks, reports the outcome in a message box, and enables btnAceptar
    ''' only when no problem text came back. Accept therefore stays disabled after any failed check
    ''' until a later check passes.
    ''' </summary>
    Private Function ValidarInformacion() As Boolean
        Dim Respuesta As Boolean = False
        Dim MsgValida As String = ""

        MsgValida = ValidaTabProductos()

        If MsgValida.Trim.Length = 0 Then
            MsgValida = "Validacion correcta. PUEDE CONTINUAR."
            MsgBox(MsgValida.Trim, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "DEFINICIONES CORRECTAS.")

            Respuesta = True
        Else
            MsgBox(MsgValida.Trim & " SE REQUIEREN VALORES PARA CONTINUAR.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "ERROR EN DEFINICIONES.")

            Respuesta = False
        End If

        If Respuesta Then
            btnAceptar.Enabled = True
        Else
            btnAceptar.Enabled = False
        End If

        Return Respuesta
    End Function

    ''' <summary>
    ''' Builds the problem text from two counters. With 3 rows missing a process and 2 missing a
    ''' key, the text is "3 registros … y 2 registro(s) …". When both counters are zero, the text is
    ''' empty.
    ''' </summary>
    Private Function ValidaTabProductos() As String
        Dim iRegNoControl As Integer = 0
        Dim iRegNoClave As Integer = 0
        Dim mMsg As String = ""

        ' The grid is hidden while the check runs and is shown again before returning.
        dgvProductos.Visible = False
        If iRegNoControl = 0 And iRegNoClave = 0 Then
        Else
            If iRegNoControl > 0 Then
                mMsg = Format(iRegNoControl, "###,###,###,##0") & " registros no estan asignados a un proceso de actualizacion de existencias."
            End If
            If iRegNoClave > 0 Then
                If mMsg.Trim.Length > 0 Then mMsg = mMsg & " y "
                mMsg = mMsg & Format(iRegNoClave, "###,###,###,##0") & " registro(s) no esta(n) asignado(s) a una clave de producto local para afectar existencias."
            End If
        End If
        dgvProductos.Visible = True

        Return mMsg
    End Function

#End Region

    Public Delegate Sub CerrarElControlEventHandler()

End Class

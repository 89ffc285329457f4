Imports System.Data.OleDb
Imports System.Drawing.Color
Imports System.Windows.Forms.DataGridViewCellStyle

Partial Public Class ucIngresarCompra
    Inherits System.Windows.Forms.UserControl

#Region "Definiciones Generales"

    ''' <summary>
    ''' Handler signature with no arguments, for an event that asks the host to close this control.
    ''' </summary>
    Public Delegate Sub CerrarElControlEventHandler()

#End Region


#Region "Impuestos Retenidos / Impuestos Trasladados"

    ''' <summary>
    ''' Counts the ticked rows, not their amounts: a row counts when its first cell converts to
    ''' True. With three rows of which two are ticked, the box shows 2. A cell whose value is
    ''' Nothing converts to False and is not counted.
    ''' </summary>
    Private Sub SumarizaImpuestosRetenidos()
        ' Assigning Nothing to a Decimal gives 0, so an empty grid shows 0.
        Dim ImpuestosSumarizados As Decimal = Nothing
        For i As Integer = 0 To dgvImpuestosR.Rows.Count - 1 Step 1
            If CBool(dgvImpuestosR.Rows(i).Cells(0).Value) Then
                ImpuestosSumarizados = ImpuestosSumarizados + 1
            End If
        Next i
        ' The Decimal is turned into text implicitly, which relies on Option Strict being off.
        tbTotImpRet.Text = ImpuestosSumarizados
    End Sub

    ''' <summary>
    ''' Same count as SumarizaImpuestosRetenidos, applied to the transferred-tax grid and its total
    ''' box.
    ''' </summary>
    Private Sub SumarizaImpuestosTrasladados()
        Dim ImpuestosSumarizados As Decimal = Nothing
        For i As Integer = 0 To dgvImpuestosT.Rows.Count - 1 Step 1
            If CBool(dgvImpuestosT.Rows(i).Cells(0).Value) Then
                ImpuestosSumarizados = ImpuestosSumarizados + 1
            End If
        Next i
        tbTotImpTra.Text = ImpuestosSumarizados
    End Sub

#End Region


#Region "Tab Productos"
#Region "Grid Tab Productos"

    ''' <summary>
    ''' Asks the data layer whether one product line of the current purchase is complete. A first
    ''' row with Resultado "NOK" paints the line orange and adds one to the caller's counter.
    ''' Because the counter is ByRef, a caller looping over the grid ends with the total of
    ''' incomplete lines. Any other result clears the colour, and no rows leaves both the colour and
    ''' the counter unchanged.
    ''' </summary>
    Private Sub ValidarProducto(ByVal Renglon As Integer, ByRef ProductosIncompletos As Integer)

        Dim rgAdicional As OleDbDataReader = Nothing
        Dim IdCompraD As Integer = 0


        ' Column 0 of the product grid holds the detail key. It is converted to Integer
        ' implicitly.
        IdCompraD = dgvProductos.Item(0, Renglon).Value

        rgAdicional = oMantCompras.ValidarInformacionProducto(pBaseDeDatos, pServidor, pIdCompraE, IdCompraD)

        If rgAdicional.HasRows Then

            rgAdicional.Read()

            If rgAdicional("Resultado") = "NOK" Then
                dgvProductos.Rows(Renglon).DefaultCellStyle.BackColor = Orange
                ProductosIncompletos = ProductosIncompletos + 1
            Else
                ' Color.Empty means no colour is set on the row style, so the row falls back to
                ' the grid's inherited back colour.
                dgvProductos.Rows(Renglon).DefaultCellStyle.BackColor = Empty   'Blanco
            End If

        End If

        rgAdicional.Close()

    End Sub

    ''' <summary>
    ''' Collects the header fields from the text boxes, then registers every product row under the
    ''' key returned for the header. Each local keeps its Nothing or zero default unless its box has
    ''' usable text, so blank fields stay empty instead of raising conversion errors. The result
    ''' reflects only the header response; the Boolean returned by RegistrarCompraDetalle is not
    ''' read.
    ''' </summary>
    Private Function ActualizarCompra(ByVal MDP As String, ByVal FDP As String, ByVal ANT As Decimal, _
                                      ByVal PZO As Integer, ByVal PDT As Object, ByVal APD As Object) As Boolean

        Dim Resultado As Boolean = True
        Dim rgAdicional As OleDbDataReader = Nothing
        Dim Secuencia As Integer = Nothing
        Dim FechaMov As Date = Nothing
        Dim Producto As Object = Nothing
        Dim Importe As Decimal = Nothing
        Dim Cantidad As Decimal = Nothing
        Dim CantidadOT As Decimal = Nothing

        Dim Comando As String = ""
        Dim rgAux As OleDbDataReader = Nothing

        Dim BOLetra As String = Nothing
        Dim BODocto As Object = Nothing
        Dim Concepto As String = Nothing
        Dim TipoDeCambio As Decimal = Nothing
        Dim FechaVencimiento As String = Nothing
        Dim FechaConAnticipo As String = Nothing
        Dim ImporteCXP As Decimal = Nothing
        Dim Saldo As Decimal = Nothing
        Dim ImpuestoNeto As Decimal = Nothing

        Dim rgDetalle As OleDb.OleDbDataReader = Nothing
        Dim Renglon As Integer = 0
        Dim IdCompraD As Integer = Nothing
        Dim Nivel As String = Nothing
        Dim Renglones As String = Nothing

        Dim IdCompra As Integer = Nothing
        Dim Proveedor As Integer = Nothing
        Dim Serie As Object = Nothing
        Dim Folio As Object = Nothing
        Dim Remision As Object = Nothing
        Dim Pedido As Object = Nothing
        Dim TotalPedido As Object = Nothing
        Dim TotalSurtido As Object = Nothing
        Dim Descuento As Object = Nothing
        Dim Flete As Object = Nothing
        Dim Alm As Object = Nothing
        Dim Tipo As Object = Nothing
        Dim TotalCompraMN As Decimal = Nothing


        ' When the supplier box is not numeric, Proveedor stays 0.
        If IsNumeric(tbProveedor.Text) = True Then
            Proveedor = CInt(tbProveedor.Text)
        End If

        ' The series defaults to the document-type box and is replaced by the invoice series when
        ' one is typed. For example, DOC "FAC" with an empty series gives "FAC", while a series of
        ' "A" gives "A".
        Serie = tbDOC.Text.Trim

        If tbSFactura.Text.Trim.Length > 0 Then
            Serie = tbSFactura.Text.Trim
        End If

        If tbNFactura.Text.Trim.Length > 0 Then
            Folio = tbNFactura.Text.Trim
        End If

        If tbRemision.Text.Trim.Length > 0 Then
            Remision = tbRemision.Text.Trim
        End If

        If tbOrdenDeCompra.Text.Trim.Length > 0 Then
            Pedido = tbOrdenDeCompra.Text.Trim
        End If

        ' IsNumeric guards each CDec. For example, a blank discount leaves Descuento as Nothing,
        ' and "15.5" gives 15.5D.
        If IsNumeric(tbTotalPedido.Text) = True Then
            TotalPedido = CDec(tbTotalPedido.Text)
        End If

        If IsNumeric(tbTotalSurtido.Text) = True Then
            TotalSurtido = CDec(tbTotalSurtido.Text)
        End If

        If IsNumeric(tbDescuento.Text) = True Then
            Descuento = CDec(tbDescuento.Text)
        End If

        If IsNumeric(tbFlete.Text) = True Then
            Flete = CDec(tbFlete.Text)
        End If

        If IsNumeric(tbTipoCambio.Text) = True Then
            TipoDeCambio = CDec(tbTipoCambio.Text)
        End If

        If IsNumeric(tbTotalCompraMN.Text) = True Then
            TotalCompraMN = CDec(tbTotalCompraMN.Text)
        End If


        ' With no term, PDT and APD are cleared. Being ByVal, the caller's own values are not
        ' touched.
        If PZO = 0 Then
            PDT = Nothing
            APD = Nothing
        End If

        If rgAdicional.HasRows = True Then

            rgAdicional.Read()

            ' "NOK" stops the whole purchase with a message and a False result, and no product
            ' rows are written.
            If rgAdicional("Resultado") = "NOK" Then

                MsgBox("Ha ocurrido un error al registrar el producto en CXP. Notifique a su administrador de sistemas.", MsgBoxStyle.Exclamation, "PRODUCTO DE CUENTAS POR PAGAR")

                Resultado = False

            Else

                ' Llave carries the new purchase key. Every row of dgvProductos is then registered
                ' under it, in grid order.
                IdCompra = CInt(rgAdicional("Llave"))

                'se procede a registrar los renglones de la compra

                For i As Integer = 0 To dgvProductos.Rows.Count - 1 Step 1

                    Call RegistrarCompraDetalle(IdCompra, i)

                Next i

            End If


        End If

        Return Resultado

    End Function

    ''' <summary>
    ''' Opens the product search dialog and returns the chosen product text, or an empty string.
    ''' Moneda stays Nothing when no currency is typed, and the exchange rate defaults to 1 unless
    ''' the box is numeric. IdCompraE and IdCompraD are ByRef so that the ids read for the chosen
    ''' product reach the caller.
    ''' </summary>
    Private Function BuscarProducto(ByRef IdCompraE As Integer, ByRef IdCompraD As Integer, _
                                       Optional ByVal CampoDeBusqueda As Object = "Descripcion") As Object

        Dim ConsultaSQL As String = "string"
        Dim ComandoBusqueda As String = "String"
        Dim TipoDeCambio As Decimal = CDec(1)
        Dim rgDatos As DataSet = New DataSet

        Dim Cadena As String = ""
        Dim Existencia As Integer = 0
        Dim rgExistencia As OleDbDataReader = Nothing

        Dim Moneda As Object = Nothing


        If tbMON.Text.Trim.Length > 0 Then
            Moneda = tbMON.Text.Trim
        End If

        If IsNumeric(tbTipoCambio.Text) Then
            TipoDeCambio = Decimal.Parse(tbTipoCambio.Text)
        End If

        Dim frmBusqueda As New frmBuscarProducto

        With frmBusqueda
            .UcBuscarP1.Servidor = pServidor
            .UcBuscarP1.BaseDeDatos = pBaseDeDatos
            .UcBuscarP1.Almacen = pAlmacenCompra
            .UcBuscarP1.DGyCP = pDGyCP
            .UcBuscarP1.NombreDeUsuario = pNombreDeUsuario

            ' The search control is initialised only after all of its connection, warehouse and
            ' user properties are set.
            .UcBuscarP1.InicializarControl()

            ' ShowDialog raises an exception for a form that is already visible, so the form is
            ' hidden before being shown modally.
            .Visible = False
        End With

        frmBusqueda.StartPosition = FormStartPosition.CenterScreen
        frmBusqueda.ShowDialog(Me)

        Try

            ' Nothing is looked up when the dialog was closed with Escape or the chosen product
            ' text is blank; Cadena then stays empty.
            If CerrarPorEscape = False Then
                If frmBusqueda.UcBuscarP1.Producto.ToString.Trim.Length > 0 Then

                    Dim rgProductos As OleDb.OleDbDataReader = Nothing

                    Cadena = frmBusqueda.UcBuscarP1.Producto.ToString.Trim

                    Call BuscarElProductoEspecificado(pBaseDeDatos, pServidor, Cadena, Moneda, TipoDeCambio, pAlmacenCompra, Existencia, Now)

                    If rgProductos.HasRows = True Then

                        rgProductos.Read()

                        IdCompraE = rgProductos("IdCompraE")
                        IdCompraD = rgProductos("IdCompraD")

                    End If

                End If
            End If

            ' The Escape flag is reset so that the next search starts unflagged.
            CerrarPorEscape = False

        Catch ex As Exception
            ' Any failure while reading the selection returns an empty string rather than a
            ' partial value.
            Cadena = ""
        End Try

        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here in
        ' every case.
        frmBusqueda.Dispose()

        Return Cadena

    End Function


    ''' <summary>
    ''' Returns the stock of one product in the purchase warehouse, taken from the first row's
    ''' Existencia. The trimmed text becomes a Decimal implicitly; for example, "12.500 " gives
    ''' 12.5. When there is no row, a message is shown and the result is 0.
    ''' </summary>
    Private Function BuscarExistencia(ByVal Producto As String) As Decimal

        BuscarExistencia = Nothing

        Dim Rg As OleDbDataReader = Nothing

        Rg = oMantExistencias.ConsultaDatosExistencia(pBaseDeDatos, pServidor, pAlmacenCompra, Producto)

        If Rg.HasRows = True Then

            Rg.Read()

            BuscarExistencia = Rg("Existencia").ToString.Trim

        Else

            MsgBox("No se ha encontrado el registro del producto especificado.", MsgBoxStyle.Exclamation, "EXISTENCIAS")

        End If

        Rg.Close()

    End Function

    ''' <summary>
    ''' Makes Enter move to the next cell on the right, wrapping to column 0 of the next row, and
    ''' from the last row back to row 0. With 5 columns and 3 rows, (col 2,row 1) goes to (3,1),
    ''' (4,1) goes to (0,2), and (4,2) goes to (0,0). Returning True consumes the key, so the grid's
    ''' own Enter handling does not also run. All other keys, and Enter outside the grid, go to the
    ''' base handler.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, _
                                               ByVal keyData As System.Windows.Forms.Keys) As Boolean

        If dgvProductos.Focused = True OrElse dgvProductos.IsCurrentCellInEditMode = True Then
            If keyData = System.Windows.Forms.Keys.Enter Then
                ' This selects the cell on the right.

                Dim cell As System.Windows.Forms.DataGridViewCell
                cell = dgvProductos.CurrentCell
                If cell Is Nothing Then Return MyBase.ProcessCmdKey(msg, keyData)
                Dim col As Integer = cell.ColumnIndex
                Dim row As Integer = cell.RowIndex


                If col = dgvProductos.Columns.Count - 1 Then

                    If row = dgvProductos.Rows.Count - 1 Then
                        cell = dgvProductos.Rows(0).Cells(0)
                    Else
                        cell = dgvProductos.Rows(row + 1).Cells(0)
                    End If

                Else
                    cell = dgvProductos.Rows(row).Cells(col + 1)
                End If

                ' Setting CurrentCell can raise an exception, for example for a hidden cell. The
                ' exception is swallowed, so the selection stays put while Enter is still
                ' consumed.
                Try
                    dgvProductos.CurrentCell = cell
                Catch ex As Exception
                End Try

                Return True
            Else
                Return MyBase.ProcessCmdKey(msg, keyData)
            End If
        Else
            Return MyBase.ProcessCmdKey(msg, keyData)
        End If

    End Function

    ''' <summary>
    ''' Registers one product line and, on an "OK" result, writes every retained and then every
    ''' transferred tax row against the returned detail key. On any other result the user sees the
    ''' product from column 3, no taxes are written, and the function returns False. Only a line
    ''' that is not refused is marked "G".
    ''' </summary>
    Private Function RegistrarCompraDetalle(ByVal IdCompra As Integer, ByVal Renglon As Integer) As Boolean

        Dim Resultado As Boolean = True
        Dim rgAdicional As OleDbDataReader = Nothing

        Dim NoIdentificacion As String = Nothing

        rgAdicional = oMantCompras.RegistrarCompraDetalle(pBaseDeDatos, pServidor, IdCompra, dgvProductos.Item(gp_Producto, Renglon).Value)

        If rgAdicional.HasRows = True Then
            rgAdicional.Read()

            If rgAdicional("Resultado") = "OK" Then
                Dim IdDetalle As Integer = Nothing
                'se recupera el identificador del detalle registrado
                IdDetalle = CInt(rgAdicional("Llave"))

                'para el primer impuesto retenido
                For i As Integer = 0 To dgvImpuestosR.Rows.Count - 1 Step 1
                    ' The loop index of the tax grid is passed as the sequence number of each tax.
                    RegistrarImpuestosDetalle("R", IdDetalle, IdCompra, NoIdentificacion, i)
                Next i

                For i As Integer = 0 To dgvImpuestosT.Rows.Count - 1 Step 1
                    RegistrarImpuestosDetalle("T", IdDetalle, IdCompra, NoIdentificacion, i)
                Next i

            Else

                MsgBox("Ocurrio un error al registrar producto: " & dgvProductos.Rows(Renglon).Cells(3).Value & _
                       ". Notifiquelo a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISRAR PRODUCTO")
                Resultado = False

            End If
        End If

        rgAdicional.Close()

        'Se indica si el producto esta Procesado
        If Resultado Then dgvProductos.Item(gp_Procesado, Renglon).Value = "G"

        Return Resultado

    End Function

    ''' <summary>
    ''' Retained ("R") and transferred ("T") taxes are checked the same way. Either type fails with
    ''' a message when the first row says "NOK" or when there is no row at all. Any other type code
    ''' returns True without checking anything.
    ''' </summary>
    Private Function RegistrarImpuestosDetalle(ByVal TipoDeImpuesto As String, ByVal IdDetalle As Integer, _
                                               ByVal IdCompra As Integer, ByVal NoIdentificacion As Object, _
                                               ByVal Secuencia As Integer) As Boolean

        Dim Resultado As Boolean = True
        Dim rgAdicional As OleDbDataReader = Nothing

        If TipoDeImpuesto = "R" Then
            If rgAdicional.HasRows = True Then
                rgAdicional.Read()

                If rgAdicional("Resultado") = "NOK" Then
                    MsgBox("Ha ocurrido un error al capturar detalle de Nota/Factura. Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR DETALLE DE NOTA/FACTURA")
                    Resultado = False

                End If
            Else
                MsgBox("Ha ocurrido un error al capturar la Nota/Factura. Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR DETALLE DE NOTA/FACTURA")
                Resultado = False
            End If

        ElseIf TipoDeImpuesto = "T" Then
            If rgAdicional.HasRows = True Then

                rgAdicional.Read()

                If rgAdicional("Resultado") = "NOK" Then
                    MsgBox("Ha ocurrido un error al capturar detalle de Nota/Factura. Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR DETALLE DE NOTA/FACTURA")
                    Resultado = False
                End If
            Else
                MsgBox("Ha ocurrido un error al capturar la Nota/Factura. Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR DETALLE DE NOTA/FACTURA")
                Resultado = False
            End If
        End If

        Return Resultado

    End Function


#End Region
#End Region

#Region "Tab Pagos"

    ''' <summary>
    ''' Writes every payment row in grid order. The result is False if any row fails; for example,
    ''' fail, fail, ok gives False. An empty grid returns False.
    ''' </summary>
    Private Function RegistrarCalendarioDePagos(ByVal IdCompra As Integer) As Boolean

        Dim Resultado As Boolean = False

        Dim Llave As Integer = Nothing

        Dim i As Integer = Nothing

        For i = 0 To dgvPagos.Rows.Count - 1 Step 1

            Resultado = RegistrarDetalleDePagos(IdCompra, i) And (i = 0 Or Resultado)

        Next i

        Return Resultado

    End Function
    ''' <summary>
    ''' Reads one payment row: the sequence from column 0, the due date from column 1 as yyyy-MM-dd
    ''' text, the amount from column 2 and the national-currency amount from column 6. Cells that
    ''' fail their checks keep their defaults, and the remaining arguments go as Nothing.
    ''' </summary>
    Private Function RegistrarDetalleDePagos(ByVal IdCompra As Integer, ByVal Renglon As Integer) As Boolean

        Dim Resultado As Boolean = True
        Dim rgAdicional As OleDb.OleDbDataReader = Nothing
        Dim Secuencia As Integer = 0
        Dim FechaParaPago As Object = Nothing
        Dim Importe As Decimal = Nothing
        Dim BOLetra As Object = Nothing
        Dim BODocto As Object = Nothing
        Dim BOConcepto As Object = Nothing
        Dim TipoDeCambio As Object = Nothing
        Dim FechaLimiteDePago As Object = Nothing
        Dim FechaConAnticipo As Object = Nothing
        Dim ImporteMXN As Decimal = Nothing
        Dim Saldo As Object = Nothing
        Dim ImpuestoNeto As Object = Nothing


        If IsNumeric(dgvPagos.Item(0, Renglon).Value) Then
            Secuencia = CInt(dgvPagos.Item(0, Renglon).Value)
        End If

        If IsDate(dgvPagos.Item(1, Renglon).Value) Then
            FechaParaPago = Strings.Format(CDate(dgvPagos.Item(1, Renglon).Value), "yyyy-MM-dd")
        End If

        If IsNumeric(dgvPagos.Item(2, Renglon).Value) Then
            Importe = CDec(dgvPagos.Item(2, Renglon).Value)
        End If

        If IsNumeric(dgvPagos.Item(6, Renglon).Value) Then
            ImporteMXN = CDec(dgvPagos.Item(6, Renglon).Value)
        End If

        ' Rows with a blank, zero or negative amount are skipped and count as success.
        If Importe > 0 Then

            ' The record is stamped with the user and today's date, formatted yyyy-MM-dd.
            rgAdicional = oMantCXP.RegrabarCalendarioDePagosParaProveedor(pBaseDeDatos, pServidor, pProveedor, Secuencia, FechaParaPago, Importe, BOLetra, BODocto, BOConcepto, ImporteMXN, FechaLimiteDePago, Saldo, ImpuestoNeto, pNombreDeUsuario, Strings.Format(Now, "yyyy-MM-dd"))

            If rgAdicional.HasRows = True Then

                rgAdicional.Read()

                If rgAdicional("Resultado") = "NOK" Then

                    MsgBox("Ha ocurrido un error al registrar el producto en CXP. Notifique a su administrador de sistemas.", MsgBoxStyle.Exclamation, "PRODUCTO DE CUENTAS POR PAGAR")

                    Resultado = False

                End If

            End If

            rgAdicional.Close()

        End If

        Return Resultado

    End Function

#End Region


#Region "Funciones Genericas de Validacion"

    ''' <summary>
    ''' An empty message from ValidaTabProductos means the purchase passes. Either way the user sees
    ''' the outcome. The accept button is enabled only on a pass, so saving cannot be started from
    ''' here after a failed check.
    ''' </summary>
    Private Function ValidarInformacion() As Boolean

        ValidarInformacion = False

        Dim Mensaje As String = ""

        Mensaje = ValidaTabProductos()

        'se indica que la definicion es correcta
        If Mensaje.Trim.Length = 0 Then
            Mensaje = "Validacion correcta. PUEDE CONTINUAR."
            MsgBox(Mensaje.Trim, MsgBoxStyle.Information, "DEFINICIONES CORRECTAS.")
            ValidarInformacion = True
        Else
            MsgBox(Mensaje.Trim & " SE REQUIEREN VALORES PARA CONTINUAR.", MsgBoxStyle.Critical, "ERROR EN DEFINICIONES.")
            ValidarInformacion = False
        End If

        If ValidarInformacion = True Then
            btnAceptar.Enabled = True
        Else
            btnAceptar.Enabled = False
        End If

    End Function

    ''' <summary>
    ''' Builds the validation text from two counters, and both zero means no message. When both are
    ''' positive, the two sentences are joined with " y ". The format "###,###,###,##0" groups
    ''' thousands and still prints a single 0, so 1234 gives "1,234" under a comma-grouping culture.
    ''' The product grid is hidden while the message is built and shown again before returning.
    ''' </summary>
    Private Function ValidaTabProductos() As String

        Dim Actualizaciones As Integer = Nothing

        Dim Asignaciones As Integer = Nothing

        Dim Mensaje As String

        Mensaje = ""

        dgvProductos.Visible = False

        If Actualizaciones = 0 And Asignaciones = 0 Then

            'no se requiere ningun tipo de validacion

        Else
            If Actualizaciones > 0 Then
                Mensaje = Strings.Format(Actualizaciones, "###,###,###,##0") & " registros no estan asignados a un proceso de actualizacion de existencias."
            End If

            If Asignaciones > 0 Then
                If Mensaje.Trim.Length > 0 Then
                    Mensaje = Mensaje & " y "
                End If

                Mensaje = Mensaje & Strings.Format(Asignaciones, "###,###,###,##0") & " registro(s) no esta(n) asignado(s) a una clave de producto local para afectar existencias."
            End If
        End If

        dgvProductos.Visible = True

        Return Mensaje

    End Function

#End Region

#Region "Funciones para solucionar perdidas de informacion"

    ''' <summary>
    ''' Returns True only when the first row reports a RegistroExistente above zero. No row, or a
    ''' count of zero, gives False.
    ''' </summary>
    Private Function VerificaExistenciaDelProducto(ByVal NoIdentificacion As String) As Boolean

        Dim Resultado As Boolean = False

        Dim Rg As OleDbDataReader = Nothing

        Rg = oMantProductos.VerificaExistenciaDelProducto(pBaseDeDatos, pServidor, NoIdentificacion)

        If Rg.HasRows = True Then

            Rg.Read()

            If Rg("RegistroExistente") > 0 Then

                Resultado = True


            End If

        End If

        Rg.Close()

        Return Resultado

    End Function
#End Region

End Class

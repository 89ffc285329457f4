' Saves and reads purchase data for the ucCompra control: it writes product detail lines, their
' taxes and price-list prices, deletes a purchase, looks up stock, loads the payable and
' payment-calendar sections onto the screen, and makes Enter move across the products grid. Each
' database step calls a maintenance object (oMantCompras, oMantListasDePrecios, oMantExistencias)
' with the pBaseDeDatos and pServidor values the class holds. Most of these calls return an
' OleDbDataReader whose first row's "Resultado" column reads "NOK" on failure; the method then
' shows a message, returns False and closes the reader before returning.
Imports System.Data.OleDb
Partial Public Class ucCompra
   Inherits System.Windows.Forms.UserControl

   ''' <summary>
   ''' Builds the long argument list for oMantCompras.ActualizarRegistroCompraDetalle from one
   ''' products-grid DataRow plus the location ids ALM, NAV, ZNA and ANA. Supplier number, currency
   ''' flags, year, month, sequence, category, identification number, SKU, barcode, serial,
   ''' pedimento and remission are sent with the default values they are declared with here.
   ''' </summary>
   Private Function ActualizarRegistroCompraDetalleInventario(ByVal IdCompraD As Integer, ByVal ALM As Integer, ByVal NAV As Integer, ByVal ZNA As Integer, ByVal ANA As Integer, ByVal dr As DataRow) As Boolean
      Dim EstadoDelCambio As Boolean = True
      Dim dtrDatosGenerales As OleDbDataReader = Nothing
      Dim NumeroDeProveedor As Object = Nothing, UsarMonedaLocal As Boolean = False, ProductoPropio As Boolean = False, ProductoServicio As Boolean = False, ConceptoTipo As Integer = 0, Año As Object = Nothing, _
          Mes As Integer = 0, Secuencia As Integer = 0, Categoria As Integer = 0, TipoCambio As Decimal = 0, NumeroDeIdentificacion As Object = Nothing, SKU As Object = Nothing, CodigoDeBarras As Object = Nothing, Descuento As Decimal = 0
      ' RevisionYActualizacion and DescripcionDetallada start as DBNull rather than Nothing, so
      ' the call receives database nulls for them.
      Dim NumeroSerie As Object = Nothing, NumeroPedimento As Object = Nothing, Remision As Object = Nothing, RevisionYActualizacion As Object = System.DBNull.Value, DescripcionDetallada As Object = System.DBNull.Value
      Dim NumeroDeFila As Integer = 0
      Dim Producto As Object = Nothing, Descripcion As String = Nothing, ClaveProdServ As Object = Nothing, _
          Presentacion As Integer = 0, Contenido As Decimal = 0, UnidadMedida As String = Nothing, Marc As Object = System.DBNull.Value, Depto As Object = System.DBNull.Value, Famil As Object = System.DBNull.Value
      Dim MonedaAEstablecer As Object = "MXN", TipoCambioAEstablecer As Decimal = 1, Cantidad As Decimal = 0, CostoUnitario As Decimal = 0, CostoFinal As Decimal = 0
      NumeroDeFila = dr.Item("Secuencia")
      Producto = dr.Item("Producto").ToString.Trim
      Descripcion = dr.Item("Descripcion").ToString.Trim
      ' A blank ClaveProdServ is replaced with the fixed key "01010101", so the call never gets an
      ' empty key.
      If dr.Item("ClaveProdServ").ToString.Trim.Length = 0 Then ClaveProdServ = "01010101" Else ClaveProdServ = dr.Item("ClaveProdServ").ToString.Trim
      ' A non-numeric Presentacion leaves it at 0. Contenido here and Cantidad below go through
      ' CDec directly, so a non-numeric value in either throws.
      If IsNumeric(dr.Item("Presentacion")) Then Presentacion = CInt(dr.Item("Presentacion"))
      Contenido = CDec(dr.Item("Contenido"))
      ' Reading UnidadMedida is guarded: if the read throws, for example because the column is
      ' absent from the row, the unit becomes "".
      Try
         UnidadMedida = dr.Item("UnidadMedida").ToString.Trim
      Catch ex As Exception
         UnidadMedida = ""
      End Try
      Marc = dr.Item("Marca")
      Depto = dr.Item("Departamento")
      Famil = dr.Item("Familia")
      ' Currency and exchange rate come from the form, not the row. They default to "MXN" and 1
      ' unless a currency is selected or tbTipoCambio holds a number, e.g. "17.25" gives 17.25
      ' through implicit conversion.
      If cmbMoneda.SelectedIndex >= 0 Then MonedaAEstablecer = cmbMoneda.SelectedValue
      If IsNumeric(tbTipoCambio.Text) Then TipoCambioAEstablecer = tbTipoCambio.Text
      Cantidad = CDec(dr.Item("Cantidad"))
      ' Unit cost and final cost both take the same Costo value; a non-numeric cost leaves both at
      ' 0.
      If IsNumeric(dr.Item("Costo")) Then
         CostoUnitario = CDec(dr.Item("Costo"))
         CostoFinal = CDec(dr.Item("Costo"))
      End If
      If IsNumeric(dr.Item("Descuento")) Then Descuento = CDec(dr.Item("Descuento")) Else Descuento = 0
      ' pIdCompraE is the purchase header id kept by the class; pNombreDeUsuario and Now stamp who
      ' made the change and when.
      dtrDatosGenerales = oMantCompras.ActualizarRegistroCompraDetalle(pBaseDeDatos, pServidor, pIdCompraE, IdCompraD, NumeroDeProveedor, Producto, Descripcion, ClaveProdServ, UsarMonedaLocal, ProductoPropio, _
                                           ProductoServicio, ConceptoTipo, Año, Presentacion, Contenido, UnidadMedida, Mes, _
                                           Secuencia, Categoria, TipoCambio, Marc, Depto, Famil, ALM, _
                                           NAV, ZNA, ANA, NumeroDeIdentificacion, SKU, CodigoDeBarras, MonedaAEstablecer, TipoCambioAEstablecer, _
                                           Cantidad, CostoUnitario, CostoFinal, Descuento, _
                                           NumeroSerie, NumeroPedimento, Remision, pNombreDeUsuario, Now, _
                                           RevisionYActualizacion, DescripcionDetallada)
      ' An empty reply counts as success, and the reader is closed either way.
      If dtrDatosGenerales.HasRows Then
         dtrDatosGenerales.Read()
         If dtrDatosGenerales.Item("Resultado") = "NOK" Then
            MsgBox("Ocurrio un error al registrar producto: " & dr.Item("Producto") & ". Notifiquelo a su administrador de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISRAR PRODUCTO")
            EstadoDelCambio = False
         End If
      End If
      dtrDatosGenerales.Close()
      ' An NOK reply shows a message box and returns False.
      Return EstadoDelCambio
   End Function
   ''' <summary>
   ''' Each column i of ArrImpTra (its second dimension) is one tax, e.g. UBound(ArrImpTra, 2) = 2
   ''' gives three taxes, i = 0 to 2. Set against the call in
   ''' ActualizarRegistroImpuestosDetalleInventario, row 0 fills the detail-id slot, rows 2, 4, 5
   ''' and 6 the tax, rate, amount and tax key, and row 7 the percentage. Only taxes whose row 7 is
   ''' above 0 are recorded, always as type "T".
   ''' </summary>
   Private Function ActualizarRegistroImpuestosDetalle(ByVal IdCompraE As Integer, ByVal Base As Decimal, ByVal Moneda As Object, ByVal TipoCambio As Decimal, ByVal ArrImpTra(,) As Object) As Boolean
      Dim EstadoDelCambio As Boolean = True
      For i = 0 To UBound(ArrImpTra, 2) Step 1
         If ArrImpTra(7, i) > 0 Then
            oMantCompras.RegistrarImpuestoCompraDetalle(pBaseDeDatos, pServidor, IdCompraE, ArrImpTra(0, i), "T", ArrImpTra(2, i), ArrImpTra(4, i), ArrImpTra(5, i), Base, ArrImpTra(6, i), ArrImpTra(7, i), Moneda, TipoCambio)
         End If
      Next
      Return EstadoDelCambio
   End Function
   ''' <summary>
   ''' Records a single tax whose values all come from named columns of the given DataRow, using the
   ''' same procedure as the array version; no reply is read.
   ''' </summary>
   Private Function ActualizarRegistroImpuestosDetalleInventario(ByVal IdCompraE As Integer, ByVal IdCompraD As Integer, ByVal Moneda As Object, ByVal TipoCambio As Decimal, ByVal dr As DataRow) As Boolean
      Dim EstadoDelCambio As Boolean = True
      oMantCompras.RegistrarImpuestoCompraDetalle(pBaseDeDatos, pServidor, IdCompraE, IdCompraD, "T", dr.Item("Impuesto"), dr.Item("Tasa"), dr.Item("Importe"), dr.Item("Base"), dr.Item("ClaveImpuesto"), dr.Item("Porcentaje"), Moneda, TipoCambio)
      Return EstadoDelCambio
   End Function
   ''' <summary>
   ''' Passes every price parameter straight to RegrabarPrecioEnLDP. Unlike the detail update, a
   ''' reply with no rows is also treated as failure. A "NOK" reply shows the returned "Codigo de
   ''' error" value in the message.
   ''' </summary>
   Private Function ActualizarListaDePrecioDelProducto(ByVal IdCompraE As Integer, ByVal IdCompraD As Integer, ByVal Lista As Integer, ByVal PrecioDeVenta As Decimal, ByVal Moneda As Object, ByVal TipoCambio As Decimal, _
                                                      ByVal Descuento As Decimal, ByVal HastaAgotarExistencias As Boolean, ByVal FechaDesde As Object, ByVal FechaHasta As Object, ByVal ValorEnPuntos As Decimal, _
                                                      ByVal CantidadInicialDeProductoParaPrecio As Decimal, ByVal CantidadFinalDeProductoParaPrecio As Decimal) As Boolean
      Dim EstadoDelCambio As Boolean = True
      Dim drProductoLDP As OleDbDataReader = Nothing
      drProductoLDP = oMantListasDePrecios.RegrabarPrecioEnLDP(pBaseDeDatos, pServidor, IdCompraE, IdCompraD, Lista, PrecioDeVenta, Moneda, TipoCambio, Descuento, HastaAgotarExistencias, _
                                                                 FechaDesde, FechaHasta, ValorEnPuntos, CantidadInicialDeProductoParaPrecio, CantidadFinalDeProductoParaPrecio)
      If drProductoLDP.HasRows Then
         drProductoLDP.Read()
         If drProductoLDP.Item("Resultado") = "NOK" Then
            MsgBox("Ha ocurrido un error al actualizar los datos del producto para esa lista de precios CodError[" & drProductoLDP.Item("Codigo de error") & "]", MsgBoxStyle.Critical, "ERROR AL ACTUALIZAR INFORMACION")
            EstadoDelCambio = False
         End If
      Else
         MsgBox("Ha ocurrido un error al actualizar los datos del producto para esa lista de precios. [No se obtuvo respuesta]", MsgBoxStyle.Critical, "ERROR AL ACTUALIZAR INFORMACION")
         EstadoDelCambio = False
      End If
      drProductoLDP.Close()
      Return EstadoDelCambio
   End Function
   Private Function BorrarCompra() As Boolean
      Dim EstadoDelCambio As Boolean = True
      Dim drMantCompras As OleDbDataReader = Nothing
      Dim IdCompraE As Integer = 0
      ' Non-numeric text in tbIdCompraE leaves the id at 0, and that 0 is still sent to
      ' BorrarCompra. As elsewhere, a reply with no rows counts as success.
      If IsNumeric(tbIdCompraE.Text) Then IdCompraE = tbIdCompraE.Text
      drMantCompras = oMantCompras.BorrarCompra(pBaseDeDatos, pServidor, IdCompraE)
      If drMantCompras.HasRows Then
         drMantCompras.Read()
         If drMantCompras.Item("Resultado") = "NOK" Then
            MsgBox("Ha ocurrido un error al eliminar la compra. Notifique a su administrador de sistemas.", MsgBoxStyle.Exclamation, "BORRAR COMPRA")
            EstadoDelCambio = False
         End If
      End If
      drMantCompras.Close()
      Return EstadoDelCambio
   End Function
   ''' <summary>
   ''' Shows the product search dialog set up with this control's connection and user data. The
   ''' chosen ids are copied into the ByRef IdCompraE and IdCompraD only when the dialog was not
   ''' closed with Escape and both ids are positive; otherwise the caller's values stay as they
   ''' were.
   ''' </summary>
   Private Function BuscarProducto(ByRef IdCompraE As Integer, ByRef IdCompraD As Integer, Optional ByVal CampoDeBusqueda As Object = "Descripcion") As Object
      Dim Producto As String = ""
      Dim frmBuscarProducto1 As New frmBuscarProducto
      With frmBuscarProducto1
         .UcBuscarP1.BaseDeDatos = pBaseDeDatos
         .UcBuscarP1.Servidor = pServidor
         .UcBuscarP1.DGyCP = pDGyCP
         .UcBuscarP1.NombreDeUsuario = pNombreDeUsuario
         .UcBuscarP1.InicializarControl()
         ' The form is kept hidden before ShowDialog because ShowDialog throws on a form that is
         ' already visible.
         .Visible = False
         .StartPosition = FormStartPosition.CenterScreen
         .ShowDialog(Me)
         Try
            If CerrarPorEscape = False AndAlso (.UcBuscarP1.IdCompraE > 0 And .UcBuscarP1.IdCompraD > 0) Then
               IdCompraE = .UcBuscarP1.IdCompraE
               IdCompraD = .UcBuscarP1.IdCompraD
            End If
            ' Resets CerrarPorEscape so that the next search starts without the Escape flag.
            CerrarPorEscape = False
         Catch ex As Exception
            Producto = ""
         End Try
      End With
      ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
      ' explicitly.
      frmBuscarProducto1.Dispose()
      Return Producto
   End Function
   Private Function BuscarExistencia(ByVal Producto As String) As Decimal
      Dim Existencia As Decimal = 0
      Dim drExis As OleDbDataReader = Nothing
      ' Stock is looked up in the purchase warehouse pAlmacenCompra. If no record is found, a
      ' message is shown and 0 is returned; a found value is converted from its trimmed text to
      ' Decimal.
      drExis = oMantExistencias.ConsultaDatosExistencia(pBaseDeDatos, pServidor, pAlmacenCompra, Producto)
      If drExis.HasRows Then
         drExis.Read()
         Existencia = drExis.Item("Existencia").ToString.Trim
      Else
         MsgBox("No se ha encontrado el registro del producto especificado.", MsgBoxStyle.Exclamation, "EXISTENCIAS")
      End If
      drExis.Close()
      Return Existencia
   End Function
   ''' <summary>
   ''' Fills the payment summary from the first row of the "CXP" table, changing nothing if that
   ''' table is missing or empty. Amounts use the pattern "###,###,###,##0.00", so 1234567.5 shows
   ''' as "1,234,567.50".
   ''' </summary>
   Private Sub MoverInformacionCXPAPantalla(ByVal dsCompra As DataSet)
      Dim drCxP As DataRow = Nothing
      If dsCompra.Tables.Contains("CXP") AndAlso dsCompra.Tables("CXP").Rows.Count > 0 Then
         drCxP = dsCompra.Tables("CXP").Rows(0)
         tbTotalAPagar.Text = Format(drCxP.Item("ImporteCompra"), "###,###,###,##0.00")
         tbMetodoDePago.Text = drCxP.Item("MetodoDePagoDescripcion").ToString.Trim
         tbMDP.Text = drCxP.Item("MetodoDePago").ToString.Trim
         tbFormaDePago.Text = drCxP.Item("FormaDePagoDescripcion").ToString.Trim
         tbFDP.Text = drCxP.Item("FormaDePago").ToString.Trim
         ' With method "PPD", the whole ImporteCompra becomes the credit with no advance, and the
         ' installment fields are filled. Any other method zeroes the credit and clears the
         ' installment fields.
         If drCxP.Item("MetodoDePago") = "PPD" Then
            tbAnticipoDelPago.Text = Format(0, "###,###,###,##0.00")
            tbCreditoPor.Text = Format(drCxP.Item("ImporteCompra"), "###,###,###,##0.00")
            tbAbonos.Text = drCxP.Item("CantidadDeAbonos")
            tbAPagarCada.Text = drCxP.Item("PeriodoDeTiempoDescripcion").ToString.Trim
            tbAPC.Text = drCxP.Item("PeriodoDeTiempo")
            tbAPartirDe.Text = drCxP.Item("APartirDe")
         Else
            tbAnticipoDelPago.Text = Format(0, "###,###,###,##0.00")
            tbCreditoPor.Text = Format(0, "###,###,###,##0.00")
            tbAbonos.Text = 0
            tbAPagarCada.Text = ""
            tbAPC.Text = ""
            tbAPartirDe.Text = ""
         End If
      End If
   End Sub
   Private Sub MoverInformacionDePagosAPantalla(ByVal dsCompra As DataSet)
      ' The grid is cleared first, so reloading never duplicates rows. Each "Calendario" row adds
      ' a grid row of nine empty cells and fills the first five, the fifth being the "Consultar"
      ' label.
      dgvPagos.Rows.Clear()
      If dsCompra.Tables.Contains("Calendario") AndAlso dsCompra.Tables("Calendario").Rows.Count > 0 Then
         For Each drCita As DataRow In dsCompra.Tables("Calendario").Rows
            With dgvPagos
               .Rows.Add(New Object(8) {})
               dgvPagos.Item(0, dgvPagos.Rows.Count - 1).Value = drCita.Item("IdAbonoE")
               dgvPagos.Item(1, dgvPagos.Rows.Count - 1).Value = drCita.Item("FechaDePago")
               dgvPagos.Item(2, dgvPagos.Rows.Count - 1).Value = drCita.Item("TotalAPagar")
               dgvPagos.Item(3, dgvPagos.Rows.Count - 1).Value = drCita.Item("Pagado")
               dgvPagos.Item(4, dgvPagos.Rows.Count - 1).Value = "Consultar"
            End With
         Next
      End If
      dgvPagos.AutoResizeColumns()
   End Sub
   ''' <summary>
   ''' When the products grid neither has focus nor is editing, keys get the default handling.
   ''' Otherwise Enter moves one cell right, wraps to the first cell of the next row, and goes back
   ''' to the top-left cell after the last cell of the last row: with 5 columns, Enter on column 4
   ''' of row 2 goes to column 0 of row 3. Returning True marks Enter as handled, so the default
   ''' Enter handling does not run as well.
   ''' </summary>
   Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
      Dim ProcesoExitoso As Boolean = False
      If dgvProductos.Focused = False AndAlso dgvProductos.IsCurrentCellInEditMode = False Then
         ProcesoExitoso = MyBase.ProcessCmdKey(msg, keyData)
      Else
         Select Case keyData
            Case System.Windows.Forms.Keys.Enter
               Dim CurrentCellBC As DataGridViewCell
               CurrentCellBC = dgvProductos.CurrentCell
               ' With no current cell there is nothing to move from, so the key gets default
               ' handling.
               If CurrentCellBC Is Nothing Then Return MyBase.ProcessCmdKey(msg, keyData)
               Dim colIndex As Integer = CurrentCellBC.ColumnIndex
               Dim rowIndex As Integer = CurrentCellBC.RowIndex
               If colIndex = dgvProductos.Columns.Count - 1 Then
                  If rowIndex = dgvProductos.Rows.Count - 1 Then
                     CurrentCellBC = dgvProductos.Rows(0).Cells(0)
                  Else
                     CurrentCellBC = dgvProductos.Rows(rowIndex + 1).Cells(0)
                  End If
               Else   'si no
                  CurrentCellBC = dgvProductos.Rows(rowIndex).Cells(colIndex + 1)
               End If
               ' If setting CurrentCell throws, the selection stays where it was, and Enter is
               ' still reported as handled.
               Try
                  dgvProductos.CurrentCell = CurrentCellBC
               Catch ex As Exception
               End Try
               ProcesoExitoso = True
            Case Else
               ProcesoExitoso = MyBase.ProcessCmdKey(msg, keyData)
         End Select
      End If
      Return ProcesoExitoso
   End Function
End Class

Partial Public Class ucOrdenDeCompra
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Returns True unless a failure message was shown. A failure for one supplier or line clears
    ''' the flag but does not stop the loops, so the other suppliers are still recorded and shown.
    ''' </summary>
    Private Function btnRegistrarClick() As Boolean

        btnRegistrarClick = True

        Dim dsPedidos As New DataSet

        ' With no selected rows nothing is created and the result stays True.
        If dgvArticulosS.Rows.Count > 0 Then
            Dim frmEspere As New clsEspere.frmEspereRegistrandoInformacion

            frmEspere.BringToFront()
            frmEspere.Show()
            frmEspere.Refresh()

            Try

            ' Both in-memory tables must exist before the loop, because the Select and NewRow
            ' calls below address them by name.
            CrearTablasTemporales(dsPedidos)

            With dgvArticulosS
                For Each r As DataGridViewRow In .Rows
                    Dim Proveedor As Integer

                    ' Integer.Parse throws on a non-numeric cell. ValidarRegistros rejects such
                    ' rows through ValidarProveedor, so running it first keeps this parse from
                    ' failing.
                    Proveedor = Integer.Parse(r.Cells(2).Value)

                    If Proveedor > 0 Then
                        ' A header row is added only for the first sale line of each supplier. For
                        ' example, lines with suppliers 7, 7 and 9 give two PedidosE rows and
                        ' three PedidosD rows. Cliente and IdVentaE therefore come from that first
                        ' line only.
                        If dsPedidos.Tables("PedidosE").Select("Proveedor = " & CStr(Proveedor)).Length = 0 Then
                            Dim rPE As DataRow

                            rPE = dsPedidos.Tables("PedidosE").NewRow

                            rPE("Proveedor") = r.Cells(2).Value
                            rPE("FechaPedido") = Now
                            rPE("Cliente") = r.Cells(gp_Cliente).Value
                            rPE("Usuario") = pUsuario
                            rPE("Observaciones") = ""
                            rPE("Estatus") = "S"
                            rPE("IdVentaE") = r.Cells(0).Value

                            dsPedidos.Tables("PedidosE").Rows.Add(rPE)
                        End If

                        Dim rPD As DataRow

                        rPD = dsPedidos.Tables("PedidosD").NewRow

                        ' The supplier is stored on every detail row as well, because it is the
                        ' only link used later to pick each supplier's lines.
                        rPD("Proveedor") = r.Cells(2).Value
                        rPD("ClaveProdServ") = r.Cells(4).Value
                        rPD("Producto") = r.Cells(5).Value
                        rPD("Descripcion") = r.Cells(6).Value
                        rPD("Cantidad") = r.Cells(7).Value
                        rPD("ClaveUnidad") = r.Cells(8).Value
                        rPD("Moneda") = pMonedaVenta
                        rPD("TipoCambio") = pTdCSel
                        ' The grid shows prices with a currency sign, so "$" is stripped before
                        ' the text is stored in the Decimal column. For example, "$125.50" becomes
                        ' "125.50".
                        rPD("PrecioUnitario") = Replace(r.Cells(11).Value, "$", "")
                        rPD("PrecioUnitarioMN") = Replace(r.Cells(12).Value, "$", "")
                        rPD("IdVentaE") = r.Cells(0).Value
                        rPD("IdVentaD") = r.Cells(1).Value

                        dsPedidos.Tables("PedidosD").Rows.Add(rPD)
                    End If
                Next
            End With

            'Registrar los pedidos------------------------------------------------------------------------------------
            If dsPedidos.Tables.Contains("PedidosE") AndAlso dsPedidos.Tables("PedidosE").Rows.Count > 0 Then
                ' The first step inserts a header and returns its new id. The second step fills
                ' that header in, and the detail lines are only attempted after the fill-in
                ' answers "OK".
                Dim IdPedido As Integer = 0

                For Each rPE As DataRow In dsPedidos.Tables("PedidosE").Rows

                    Dim Proveedor As Integer, FechaPedido As Date
                    Dim Cliente As Object, MonedaVenta As Object, TdCSel As Decimal, CuentaBancaria As Object, Observaciones As Object, Estatus As String

                    Proveedor = rPE("Proveedor")
                    FechaPedido = rPE("FechaPedido")
                    Cliente = rPE("Cliente")
                    MonedaVenta = pMonedaVenta
                    TdCSel = pTdCSel
                    CuentaBancaria = Nothing
                    Observaciones = Nothing
                    Estatus = "S"

                    ' This returns 0 on any failure. RegistrarPedidoE may already have shown its
                    ' own message, so a second message follows below.
                    IdPedido = RegistrarPedidoE(Proveedor, FechaPedido)

                    ' The id is stored on the header row whatever the outcome. The display loop
                    ' later reads it from here.
                    rPE("IdPedidoE") = IdPedido

                    rPE.AcceptChanges()

                    If IdPedido > 0 Then
                        Dim rspPedidoE As OleDb.OleDbDataReader

                        rspPedidoE = Nothing

                        rspPedidoE = oMantPedidos.ActualizarRegistroPedidoEncabezado(pBaseDeDatos, pServidor, IdPedido, Proveedor, Cliente, MonedaVenta, TdCSel, CuentaBancaria, pUsuario, Observaciones, Estatus)

                        If rspPedidoE.HasRows Then
                            rspPedidoE.Read()

                            If rspPedidoE("Resultado") = "OK" Then
                                Dim dtPedidoD As DataTable

                                dtPedidoD = Nothing
                                ' Clone copies only the PedidosD schema. ImportRow then copies the
                                ' values of this supplier's lines into the new table, so the ids
                                ' written below land in dtPedidoD and not in dsPedidos.
                                dtPedidoD = dsPedidos.Tables("PedidosD").Clone

                                ' The filter matches on the integer supplier. With supplier 9 it
                                ' reads "Proveedor=9" and returns only that supplier's detail
                                ' rows.
                                For Each rwPedidoD As DataRow In dsPedidos.Tables("PedidosD").Select("Proveedor=" & Proveedor.ToString)
                                    dtPedidoD.ImportRow(rwPedidoD)
                                Next

                                If dtPedidoD.Rows.Count > 0 Then
                                    Dim rspPedidoD As OleDb.OleDbDataReader

                                    rspPedidoD = Nothing

                                    For Each rwPedidoD As DataRow In dtPedidoD.Rows
                                        Dim ClaveProdServ As Object, Producto As Object, Descripcion As Object, Cantidad As Decimal
                                        Dim ClaveUnidad As Object, Moneda As Object, DblTdC As Decimal, PrecioUnitario As Object, PrecioUnitarioMN As Object, strProductoSobrePedido As Boolean
                                        Dim IdVentaE As Integer, IdVentaD As Integer

                                        ClaveProdServ = rwPedidoD("ClaveProdServ")
                                        Producto = rwPedidoD("Producto")
                                        Descripcion = rwPedidoD("Descripcion")
                                        Cantidad = rwPedidoD("Cantidad")
                                        ClaveUnidad = rwPedidoD("ClaveUnidad")
                                        Moneda = rwPedidoD("Moneda")
                                        DblTdC = rwPedidoD("TipoCambio")
                                        PrecioUnitario = rwPedidoD("PrecioUnitario")
                                        PrecioUnitarioMN = rwPedidoD("PrecioUnitarioMN")
                                        ' Every line registered here is flagged with
                                        ' strProductoSobrePedido set to True.
                                        strProductoSobrePedido = True
                                        IdVentaE = rwPedidoD("IdVentaE")
                                        IdVentaD = rwPedidoD("IdVentaD")

                                        Dim IdPedidoD As Integer

                                        IdPedidoD = 0

                                        ' Each detail line is recorded in two steps, like the
                                        ' header: an insert returns the new IdPedidoD, then
                                        ' ActualizarRegistroPedidoDetalle fills in the rest of the
                                        ' row.
                                        IdPedidoD = RegistrarPedidoD(IdPedido, Producto)

                                        rwPedidoD("IdPedidoE") = IdPedido
                                        rwPedidoD("IdPedidoD") = IdPedidoD

                                        rwPedidoD.AcceptChanges()

                                        If IdPedidoD > 0 Then
                                            rspPedidoD = oMantPedidos.ActualizarRegistroPedidoDetalle(pBaseDeDatos, pServidor, IdPedido, IdPedidoD, ClaveProdServ, Producto, Descripcion, Cantidad, ClaveUnidad, Moneda, DblTdC, PrecioUnitario, PrecioUnitarioMN, strProductoSobrePedido, IdVentaE, IdVentaD)

                                            If rspPedidoD.HasRows Then
                                                rspPedidoD.Read()

                                                ' This compares the reader's "Resultado" field with
                                                ' "OK" through late binding. Any other value counts
                                                ' as a failure for this line only, and the loop
                                                ' continues with the next line.
                                                If Not rspPedidoD("Resultado") = "OK" Then
                                                    MsgBox("Ocurrio un error al actualizar el pedido (D). Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "PEDIDO NO REGISTRADO")
                                                    btnRegistrarClick = False
                                                End If
                                            End If
                                            rspPedidoD.Close()
                                        Else
                                            MsgBox("Ocurrio un error al registrar el pedido (D). Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "PEDIDO NO REGISTRADO")
                                            btnRegistrarClick = False
                                        End If
                                    Next
                                End If
                            Else
                                MsgBox("Ocurrio un error al actualizar el pedido (E). Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "PEDIDO NO REGISTRADO")
                                btnRegistrarClick = False
                            End If
                        End If
                        rspPedidoE.Close()
                    Else
                        MsgBox("Ocurrio un error al registrar el pedido (E). Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "PEDIDO NO REGISTRADO")
                        btnRegistrarClick = False
                    End If
                Next
                '---------------------------------------------------------------------------------

                Try
                    ' Hiding the wait form is wrapped so that an error while hiding it cannot
                    ' block showing the orders.
                    frmEspere.Hide()
                Catch ex As Exception

                End Try

                ' One clsMostrarOC is created per registered header row, so each supplier's order is shown
                ' separately, using the IdPedidoE stored earlier.
                If dsPedidos.Tables.Contains("PedidosE") AndAlso dsPedidos.Tables("PedidosE").Rows.Count > 0 Then
                    For Each rw As DataRow In dsPedidos.Tables("PedidosE").Rows
                        If CInt(rw("IdPedidoE")) > 0 Then
                        Dim mostrarOC As New clsMostrarOC.clsMostrarOC

                        mostrarOC.MostrarOrdenDeCompra(pServidor, pBaseDeDatos, pDGyCP, rw("IdPedidoE"), rw("Proveedor"), pPFIJO)
                        End If
                    Next
                End If
            End If

            Try
                ' This hide also runs when no header rows were built, so the wait form is closed
                ' on that path too.
                frmEspere.Hide()
            Catch ex As Exception

            End Try
            Finally
                frmEspere.Dispose()
            End Try
        End If
    End Function
    ''' <summary>
    ''' This inserts an order header for pAlmacen and the supplier, and returns the IdPedidoE read
    ''' from the first result row. It returns 0 when the result is not "OK", after showing a
    ''' message. It also returns 0 with no message when the reader has no rows.
    ''' </summary>
    Private Function RegistrarPedidoE(Proveedor As Integer, FechaPedido As Date) As Integer
        Dim mantPedidos As clsAVI7N.clsMantPedidos
        Dim rspPedidoE As OleDb.OleDbDataReader

        RegistrarPedidoE = 0

        mantPedidos = New clsAVI7N.clsMantPedidos
        rspPedidoE = Nothing

        rspPedidoE = mantPedidos.RegistrarPedidoEncabezado(pBaseDeDatos, pServidor, pAlmacen, Proveedor, FechaPedido)

        If rspPedidoE.HasRows Then
            rspPedidoE.Read()
            If rspPedidoE("Resultado") = "OK" Then
                RegistrarPedidoE = rspPedidoE("IdPedidoE")
            Else
                MsgBox("Ocurrio un error al registrar el pedido (E). Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "PEDIDO NO REGISTRADO")
                RegistrarPedidoE = 0
            End If
        End If
        rspPedidoE.Close()
    End Function
    ''' <summary>
    ''' This is the detail counterpart of RegistrarPedidoE. It returns the new IdPedidoD for the
    ''' product under IdPedidoE, or 0 when the result is not "OK" or when no row comes back.
    ''' </summary>
    Private Function RegistrarPedidoD(IdPedidoE As Integer, Producto As Object) As Integer
        Dim mantPedidos As clsAVI7N.clsMantPedidos
        Dim rspPedidoD As OleDb.OleDbDataReader

        rspPedidoD = Nothing

        RegistrarPedidoD = 0

        mantPedidos = New clsAVI7N.clsMantPedidos

        rspPedidoD = mantPedidos.RegistrarPedidoDetalle(pBaseDeDatos, pServidor, IdPedidoE, Producto)

        If rspPedidoD.HasRows Then
            rspPedidoD.Read()
            If rspPedidoD("Resultado") = "OK" Then
                RegistrarPedidoD = rspPedidoD("IdPedidoD")
            Else
                MsgBox("Ocurrio un error al registrar el pedido(D). Notifique a su administrador de sistemas.", MsgBoxStyle.Critical, "PEDIDO DETALLE NO REGISTRADO")
                RegistrarPedidoD = 0
            End If
        End If
        rspPedidoD.Close()
    End Function
    ''' <summary>
    ''' This checks whether a sale line, identified by IdVentaE and IdVentaD, is already among the
    ''' selected rows. It stops at the first row that matches both cells.
    ''' </summary>
    Private Function RegistroYASeleccionado(IdVentaE As Integer, IdVentaD As Integer) As Boolean

        RegistroYASeleccionado = False

        For Each r As DataGridViewRow In dgvArticulosS.Rows
            If r.Cells(0).Value = IdVentaE And r.Cells(1).Value = IdVentaD Then
                RegistroYASeleccionado = True
                Exit For
            End If
        Next

    End Function
    ''' <summary>
    ''' The two checks run in order, and the cost check is reached only when every row has a
    ''' supplier, so the user sees at most one message. An empty selection is rejected with its own
    ''' message.
    ''' </summary>
    Private Function ValidarRegistros()
        Dim ReturnValue As Boolean = False


        If dgvArticulosS.Rows.Count > 0 Then
            If ValidarProveedor() = True Then
                If ValidarCostoAsignado() = True Then
                    ReturnValue = True
                End If
            End If
        Else
            MsgBox("No existen registros seleccionados para procesar.", MsgBoxStyle.Critical, "SIN REGISTROS")
            ReturnValue = False
        End If

        Return ReturnValue
    End Function
    ''' <summary>
    ''' Every selected row needs a numeric supplier greater than zero. The first row that fails ends
    ''' the scan and shows a single message. For example, a blank or 0 in column 2 returns False.
    ''' </summary>
    Private Function ValidarProveedor() As Boolean
        ValidarProveedor = True

        For Each r As DataGridViewRow In dgvArticulosS.Rows
            If IsNumeric(r.Cells(2).Value) Then
                If r.Cells(2).Value > 0 Then

                Else
                    ValidarProveedor = False
                    Exit For
                End If
            Else
                ValidarProveedor = False
                Exit For
            End If
        Next

        If ValidarProveedor = False Then
            MsgBox("Algunos registros no tienen asignado un proveedor para su empresa. Verifique.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ASIGNE PROVEEDOR")
        End If
    End Function
    ''' <summary>
    ''' Every selected row's gp_CostoAsignado cell must pass IsNumeric and compare equal to True.
    ''' The first row that fails ends the scan and shows a single message.
    ''' </summary>
    Private Function ValidarCostoAsignado() As Boolean
        ValidarCostoAsignado = True

        For Each r As DataGridViewRow In dgvArticulosS.Rows
            If IsNumeric(r.Cells(gp_CostoAsignado).Value) Then
                If r.Cells(gp_CostoAsignado).Value = True Then

                Else
                    ValidarCostoAsignado = False
                    Exit For
                End If
            Else
                ValidarCostoAsignado = False
                Exit For
            End If
        Next

        If ValidarCostoAsignado = False Then
            MsgBox("Algunos registros no tienen asignado el valor de costo para su empresa. Verifique.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ASIGNE COSTO")
        End If
    End Function
    ''' <summary>
    ''' This counts the rows in dgvArticulosD whose trimmed column 4 equals Descripcion and whose
    ''' column 15 is True. The required quantity comes from column 2 of dgvArticulosA at Indice.
    ''' </summary>
    Private Function VerificaSeleccionDeProductoA(Descripcion As String, Indice As Integer, ByRef Diferencia As Integer) As Integer
        Dim Requeridos As Integer

        VerificaSeleccionDeProductoA = 0

        Requeridos = dgvArticulosA.Item(2, Indice).Value

        ' When the required quantity is 0 or less, the method returns 0 and leaves Diferencia
        ' unchanged.
        If Requeridos > 0 Then
            For Each r As DataGridViewRow In dgvArticulosD.Rows
                If CStr(r.Cells(4).Value.ToString.Trim) = Descripcion Then
                    If r.Cells(15).Value = True Then
                        VerificaSeleccionDeProductoA += 1
                    End If
                End If
            Next

            ' Diferencia is what is still missing. For example, 3 required with 2 checked rows
            ' returns 2 and sets Diferencia to 1. Checking more rows than required makes it
            ' negative.
            Diferencia = Requeridos - VerificaSeleccionDeProductoA
        End If

        Return VerificaSeleccionDeProductoA
    End Function
    ''' <summary>
    ''' This builds the two tables btnRegistrarClick relies on. PedidosE holds one row per supplier,
    ''' and PedidosD holds one row per sale line. The tables are linked only through the Proveedor
    ''' column, and both are filled in later with IdPedidoE, plus IdPedidoD for the detail table.
    ''' </summary>
    Private Sub CrearTablasTemporales(ByRef dsPedidos As DataSet)
        Dim dtE As DataTable, dtD As DataTable

        dtE = New DataTable("PedidosE")
        dtD = New DataTable("PedidosD")

        ' IdPedidoE stays empty until the header is registered.
        dtE.Columns.Add("IdPedidoE", GetType(Integer))
        dtE.Columns.Add("Proveedor", GetType(Integer))
        dtE.Columns.Add("FechaPedido", GetType(Date))
        ' Almacen is never filled in here, because the warehouse is passed straight from pAlmacen
        ' when a header is registered.
        dtE.Columns.Add("Almacen", GetType(Integer))
        dtE.Columns.Add("Cliente", GetType(Integer))
        dtE.Columns.Add("Usuario", GetType(String))
        dtE.Columns.Add("Observaciones", GetType(String))
        dtE.Columns.Add("Estatus", GetType(String))
        dtE.Columns.Add("IdVentaE", GetType(Integer))

        dsPedidos.Tables.Add(dtE)

        dtD.Columns.Add("IdPedidoE", GetType(Integer))
        dtD.Columns.Add("IdPedidoD", GetType(Integer))
        dtD.Columns.Add("Proveedor", GetType(Integer))
        dtD.Columns.Add("ClaveProdServ", GetType(String))
        dtD.Columns.Add("Producto", GetType(String))
        dtD.Columns.Add("Descripcion", GetType(String))
        dtD.Columns.Add("Cantidad", GetType(Decimal))
        dtD.Columns.Add("ClaveUnidad", GetType(String))
        dtD.Columns.Add("Moneda", GetType(String))
        dtD.Columns.Add("TipoCambio", GetType(Decimal))
        dtD.Columns.Add("PrecioUnitario", GetType(Decimal))
        dtD.Columns.Add("PrecioUnitarioMN", GetType(Decimal))
        ' ProductoSobrePedido is not set on these rows, because the detail update takes that value
        ' from a local variable instead.
        dtD.Columns.Add("ProductoSobrePedido", GetType(Boolean))
        dtD.Columns.Add("IdVentaE", GetType(Integer))
        dtD.Columns.Add("IdVentaD", GetType(Integer))

        dsPedidos.Tables.Add(dtD)
    End Sub

End Class

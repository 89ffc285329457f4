Imports System.Drawing.Printing
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Partial Public Class ucCapturarProducto
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Records each withheld ("R") tax and then each transferred ("T") tax of one detail line
    ''' through GrabarVentaDetalleDeImpuestosPorProducto, passing the same Base and BaseMN for every
    ''' tax. Returns "" when nothing reports NOK. Each NOK replaces the message, so the returned
    ''' text names only the last failing tax. A reader without rows counts as success.
    ''' </summary>
    Private Function RegistrarImpuestosVentaPorTabla(ByVal BaseDeDatos As String, ByVal Servidor As String, ByVal IdEncabezado As Integer, _
                                                      ByVal IdDetalle As Integer, ByVal Base As Decimal, ByVal BaseMN As Decimal, _
                                                      ByVal ImpRet(,) As Object, ByVal ImpTra(,) As Object) As String
        Dim MsgError As String = ""
        Dim TR = ""
        Dim Imp = ""
        Dim Tasa As Decimal = 0
        Dim Importe As Decimal = 0
        Dim ImporteMN As Decimal = 0
        Dim ImpName = ""
        Dim ImpNum As Integer = 0
        Dim drDatosImp As OleDb.OleDbDataReader = Nothing

        ' Either array may be Nothing, and then that kind of tax is skipped entirely.
        If Not IsNothing(ImpRet) Then
            For i = 0 To UBound(ImpRet, 2)
                ' An empty key marks an unused tax column, so arrays sized larger than the number
                ' of real taxes still work.
                If ImpRet(0, i) > "" Then
                    TR = "R"
                    Imp = ""
                    Tasa = 0
                    Importe = 0
                    ImporteMN = 0
                    ImpName = ""
                    ImpNum = 0

                    Imp = ImpRet(0, i)
                    Tasa = ImpRet(1, i)
                    Importe = ImpRet(2, i)
                    ImporteMN = ImpRet(3, i)
                    ImpName = ImpRet(4, i)
                    ImpNum = ImpRet(5, i)

                    ' The type letter and the tax key are sent trimmed; the rate, name, number and
                    ' both amounts go exactly as stored in the array.
                    drDatosImp = (oMantOpCaja.GrabarVentaDetalleDeImpuestosPorProducto(BaseDeDatos, Servidor, IdEncabezado, IdDetalle, TR.Trim, _
                                                                                          Imp.Trim, Tasa, ImpName, ImpNum, Base, BaseMN, Importe, ImporteMN))
                    If drDatosImp.HasRows Then
                        drDatosImp.Read()
                        If drDatosImp.Item("Resultado") = "NOK" Then
                            MsgError = "Error al registrar el impuesto venta por producto: [Impuesto]:" & Imp.Trim & ", [Tasa]:" & Tasa & ", [Importe]:" & Importe & ". Notifique a su administrador de sistemas."
                        End If
                    End If
                End If
            Next i
        End If

        If Not IsNothing(ImpTra) Then
            For i = 0 To UBound(ImpTra, 2)
                ' The same empty-key filter as for withheld taxes applies to transferred ones.
                If ImpTra(0, i) > "" Then
                    TR = "T"
                    Imp = ""
                    Tasa = 0
                    Importe = 0
                    ImporteMN = 0
                    ImpName = ""
                    ImpNum = 0

                    Imp = ImpTra(0, i)
                    Tasa = ImpTra(1, i)
                    Importe = ImpTra(2, i)
                    ImporteMN = ImpTra(3, i)
                    ImpName = ImpTra(4, i)
                    ImpNum = ImpTra(5, i)

                    drDatosImp = (oMantOpCaja.GrabarVentaDetalleDeImpuestosPorProducto(BaseDeDatos, Servidor, IdEncabezado, IdDetalle, TR.Trim, _
                                                                                          Imp.Trim, Tasa, ImpName, ImpNum, Base, BaseMN, Importe, ImporteMN))
                    If drDatosImp.HasRows Then
                        drDatosImp.Read()
                        If drDatosImp.Item("Resultado") = "NOK" Then
                            MsgError = "Error al registrar el impuesto venta por producto: [Impuesto]:" & Imp.Trim & ", [Tasa]:" & Tasa & ", [Importe]:" & Importe & ". Notifique a su administrador de sistemas."
                        End If
                    End If
                End If
            Next i
        End If

        Return MsgError
    End Function

    ''' <summary>
    ''' Records each sub-product of a kit line against detail IdDetalle through
    ''' GrabarSubProductosVenta, always passing 0 for both stock figures. Like the tax routine, only
    ''' the last NOK message survives, and btnRegistrarClick shows that message.
    ''' </summary>
    Private Function RegistrarSubProductosVenta(ByVal BaseDeDatos As String, ByVal Servidor As String, ByVal IdEncabezado As Integer, _
                                                ByVal IdDetalle As Long, ByVal ArrSubPro(,) As Object)
        Dim MsgError As String = ""
        Dim Producto = ""
        Dim Descripcion = ""
        Dim Cantidad As Decimal = 0
        Dim Existencia As Decimal = 0
        Dim ExistenciaAc As Decimal = 0
        Dim drDatosSP As OleDb.OleDbDataReader = Nothing

        ' ArrSubPro must not be Nothing because UBound would throw; the only caller checks this
        ' first.
        For i = 0 To UBound(ArrSubPro, 2)
            If ArrSubPro(0, i) > "" Then
                Producto = ""
                Descripcion = ""
                Cantidad = 0
                Existencia = 0
                ExistenciaAc = 0

                Producto = ArrSubPro(0, i)
                Descripcion = ArrSubPro(1, i)
                Cantidad = ArrSubPro(2, i)

                drDatosSP = (oMantOpCaja.GrabarSubProductosVenta(BaseDeDatos, Servidor, IdEncabezado, IdDetalle, Producto.Trim, Descripcion.Trim, Cantidad, _
                                                                 Existencia, ExistenciaAc))
                If drDatosSP.HasRows Then
                    drDatosSP.Read()
                    If drDatosSP.Item("Resultado") = "NOK" Then
                        MsgError = "Error al registrar el sub producto venta por producto: [Producto]:" & Producto.Trim & ", [Descripcion]:" & Descripcion.Trim & ", [Cantidad]:" & Cantidad.ToString & ". Notifique a su administrador de sistemas."
                    End If
                End If
            End If
        Next i

        Return MsgError
    End Function

    ''' <summary>
    ''' The opening code is sent only after PrinterSettings reports the given name as a valid
    ''' printer; otherwise the cashier is warned and nothing is sent.
    ''' </summary>
    Private Sub AbreCajonDeDinero(ByVal NombreImpresora As String)
        ' This code string is passed unchanged to RawPrinter.PrintRaw.
        Dim CodigoDeApertura As String = Chr(27) & "p0@@"
        Dim NI As String = NombreImpresora

        ' Assign a printer. Make sure the printer name is 
        ' correct
        Dim Printer As New System.Drawing.Printing.PrinterSettings

        Printer.PrinterName = NI
        If Printer.IsValid Then
            RawPrinter.PrintRaw(NI, CodigoDeApertura)
        Else
            MsgBox("La asignacion de impresora no es correcta. Revise las impresoras asignadas para esta caja.", vbInformation, "ASIGNACION DE IMPRESORA INCORRECTA")
        End If
    End Sub

#Region "Acumular cantidades"
    ''' <summary>
    ''' Example: text "1,234.500" plus 2 gives 1236.5, shown as "1,236.500". Empty or non-numeric
    ''' text restarts from 0, so the added quantity becomes the whole total, and a negative quantity
    ''' lowers it.
    ''' </summary>
    Private Sub AcumulaCantidad(ByVal Cantidad As Decimal)
        Dim TotalArticulos As Decimal = 0

        If IsNumeric(tbArticulos.Text) Then
            TotalArticulos = tbArticulos.Text
        End If

        TotalArticulos += Cantidad
        tbArticulos.Text = Format(TotalArticulos, "###,###,###,##0.000")
    End Sub
#End Region

#Region "Borrar registro en base de datos"
    ''' <summary>
    ''' Deletes detail IdDetalle of the current sale pIdVentaE. A NOK result shows a critical
    ''' message, a reader without rows reports nothing, and the caller is not told the outcome
    ''' either way.
    ''' </summary>
    Private Sub BorrarRegistroDeProductos(ByVal IdDetalle As Integer)
        Dim drDatos As OleDb.OleDbDataReader = Nothing

        drDatos = (oMantOpCaja.BorrarVentaDetalle(pBaseDeDatos, pServidor, pIdVentaE, IdDetalle))
        If drDatos.HasRows Then
            drDatos.Read()
            If drDatos.Item("Resultado") = "NOK" Then
                MsgBox("Ocurrio un error al borrar el registro original del producto en la base de datos. Notifique al encargado del sistema.", vbCritical + vbOKOnly + vbDefaultButton1, "ERROR AL BORRAR PRODUCTO DETALLE DE BASE DE DATOS")
            End If
        End If
    End Sub
#End Region

#Region "Borrar registro de impuestos en cDetImp__"
    ''' <summary>
    ''' Clears the tax slots of line Secuencia in all four arrays: keys and names become "" and
    ''' rate, amount and number become 0. Field 3 is not touched.
    ''' </summary>
    Private Sub BorrarRegistroDeGridDeImpuestos(ByVal Producto As String, ByVal Secuencia As Integer)
        Dim i As Integer = 0

        ' Any exception, such as an array being Nothing or Secuencia lying outside the first
        ' dimension, ends this block silently, and the transferred-tax block still runs.
        Try
            ' The loop bound comes from the retention array, so its MN twin is indexed as if it
            ' had the same shape.
            For i = 0 To UBound(cDetImpRet, 3)
                cDetImpRet(Secuencia, 0, i) = ""
                cDetImpRet(Secuencia, 1, i) = 0
                cDetImpRet(Secuencia, 2, i) = 0
                cDetImpRet(Secuencia, 4, i) = ""
                cDetImpRet(Secuencia, 5, i) = 0

                cDetImpRetMN(Secuencia, 0, i) = ""
                cDetImpRetMN(Secuencia, 1, i) = 0
                cDetImpRetMN(Secuencia, 2, i) = 0
                cDetImpRetMN(Secuencia, 4, i) = ""
                cDetImpRetMN(Secuencia, 5, i) = 0
            Next
        Catch ex As Exception
        End Try

        i = 0

        Try
            For i = 0 To UBound(cDetImpTra, 3)
                cDetImpTra(Secuencia, 0, i) = ""
                cDetImpTra(Secuencia, 1, i) = 0
                cDetImpTra(Secuencia, 2, i) = 0
                cDetImpTra(Secuencia, 4, i) = ""
                cDetImpTra(Secuencia, 5, i) = 0

                cDetImpTraMN(Secuencia, 0, i) = ""
                cDetImpTraMN(Secuencia, 1, i) = 0
                cDetImpTraMN(Secuencia, 2, i) = 0
                cDetImpTraMN(Secuencia, 4, i) = ""
                cDetImpTraMN(Secuencia, 5, i) = 0
            Next
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Buscar Producto"
    ''' <summary>
    ''' Opens the product search modally with the connection, warehouse and user. On a chosen
    ''' product it puts the code in tbCaptura, reloads dsInformacion through
    ''' BuscarElProductoEspecificado and hands the code to ProcesaLaCapturaDelProducto. An empty
    ''' selection, no match or any exception clears tbCaptura instead.
    ''' </summary>
    Private Sub BuscarProducto()
        Dim Busqueda As Object = Nothing
        Dim CapDesdeBusqueda As Integer = 0
        Dim BuscarPForm As New frmBuscarProducto
        With BuscarPForm
            .UcBuscarP1.Servidor = pServidor
            .UcBuscarP1.BaseDeDatos = pBaseDeDatos
            .UcBuscarP1.Almacen = pAlmacen
            .UcBuscarP1.DGyCP = pDGyCP
            .UcBuscarP1.NombreDeUsuario = pUsuario
            .UcBuscarP1.InicializarControl()
            .ShowDialog(Me)
        End With

        Try
            ' A true CerrarPorEscape skips all processing; the flag is reset to False on every
            ' pass that reaches the reset, so it cannot suppress the next search.
            If Not CerrarPorEscape Then
                If BuscarPForm.UcBuscarP1.Producto.ToString.Trim.Length > 0 Then
                    tbCaptura.Text = BuscarPForm.UcBuscarP1.Producto.ToString.Trim

                    Busqueda = tbCaptura.Text.Trim

                    dsInformacion = BuscarElProductoEspecificado(pBaseDeDatos, pServidor, Busqueda, pMonedaVenta, pTipoCambio, pAlmacen, CapDesdeBusqueda, pFechaDeOperacion)

                    If dsInformacion.Tables("Producto").Rows.Count > 0 Then
                        ' tbProcesoDeCaptura is set to 0 before the captured product is processed.
                        tbProcesoDeCaptura.Text = 0

                        ' If the first table lacks IdCompraE or IdCompraD, the read throws and the
                        ' Catch clears the capture, so ProcesaLaCapturaDelProducto is never
                        ' reached.
                        Dim renglon As DataRow = dsInformacion.Tables(0).Rows(0)
                        Dim id As Integer = renglon.Item("IdCompraE")
                        Dim idd As Integer = renglon.Item("IdCompraD")

                        ProcesaLaCapturaDelProducto(tbCaptura.Text)
                    Else
                        tbCaptura.Text = ""
                    End If
                Else
                    tbCaptura.Text = ""
                End If
            End If
            CerrarPorEscape = False
        Catch error1 As Exception
            tbCaptura.Text = ""
        End Try

        ' Disposed outside the Try, so the dialog is released on every path, including caught
        ' exceptions.
        BuscarPForm.Dispose()
    End Sub
#End Region

#Region "Boton [Registrar]"
    ''' <summary>
    ''' Replaces detail pIdVentaD of sale pIdVentaE with the first grid row and records sub-products
    ''' for kits. When lblNDC is tagged "GNDC", it then creates a credit-note header, then its
    ''' detail, then prints it. Returns False only when the substitution answers with something
    ''' other than OK. The credit-note path runs only when the substitution was not refused, and
    ''' its own failures never change the result.
    ''' </summary>
    Private Function btnRegistrarClick() As Boolean
        Dim drDatos As OleDb.OleDbDataReader = Nothing
        Dim arrCDetImpRet(,) As Object = Nothing
        Dim arrCDetImpTra(,) As Object = Nothing
        Dim Articulo = ""
        Dim Cantidad As Decimal = 0
        Dim Precio As Decimal = 0
        Dim Importe As Decimal = 0
        Dim ImporteMN As Decimal = 0
        Dim TipoDispensario = ""
        Dim AfectaExistencia As Boolean = False
        Dim IdDispA As Integer = 0
        Dim IdDispI As Integer = 0
        Dim ValorP As Decimal = 0
        Dim ValorPMN As Decimal = 0
        Dim Resultado As Boolean = True
        Dim NDCPS As clsContextosGenerales.MDLNDCPS = Nothing
        Dim NDCDPS As clsContextosGenerales.MDLNDCDPS = Nothing
        Dim ClsContextosDG As clsContextosGenerales.clsContextoAVI7N = Nothing
        Dim IdNDCEncab As Integer = 0
        Dim NumNDC As String = ""
        Dim IdNDCDet As Integer = 0
        Dim oCrearNDCPS As clsCrearNDCPS.clsNDCPS = Nothing
        Dim MsgNDC As String = "Nota de crédito por diferencia a favor en cambio de producto."
        Dim MsgSP As String = ""

#Region "Lectura de arreglo de impuestos retencion"
        ' Copies the taxes of line cNumeroDeRenglon into a (field, tax) array, adding one tax
        ' column per pass; an exception stops the copy silently and keeps what was already copied.
        If Not IsNothing(cDetImpRet) Then
            Try
                For i = 0 To UBound(cDetImpRet, 3)
                    If IsNothing(arrCDetImpRet) Then
                        ReDim arrCDetImpRet(5, 0)
                    Else
                        ReDim Preserve arrCDetImpRet(5, UBound(arrCDetImpRet, 2) + 1)
                    End If

                    arrCDetImpRet(0, i) = cDetImpRet(cNumeroDeRenglon, 0, i)
                    arrCDetImpRet(1, i) = cDetImpRet(cNumeroDeRenglon, 1, i)
                    arrCDetImpRet(2, i) = cDetImpRet(cNumeroDeRenglon, 2, i)
                    arrCDetImpRet(3, i) = cDetImpRet(cNumeroDeRenglon, 3, i)
                    arrCDetImpRet(4, i) = cDetImpRet(cNumeroDeRenglon, 4, i)
                    arrCDetImpRet(5, i) = cDetImpRet(cNumeroDeRenglon, 5, i)
                Next i
            Catch ex As Exception

            End Try
        End If
#End Region

#Region "Lectura de arreglo de impuestos traslado"
        If Not IsNothing(cDetImpTra) Then
            Try
                For i = 0 To UBound(cDetImpTra, 3)
                    If IsNothing(arrCDetImpTra) Then
                        ReDim arrCDetImpTra(5, 0)
                    Else
                        ReDim Preserve arrCDetImpTra(5, UBound(arrCDetImpTra, 2) + 1)
                    End If

                    arrCDetImpTra(0, i) = cDetImpTra(cNumeroDeRenglon, 0, i)
                    arrCDetImpTra(1, i) = cDetImpTra(cNumeroDeRenglon, 1, i)
                    arrCDetImpTra(2, i) = cDetImpTra(cNumeroDeRenglon, 2, i)
                    arrCDetImpTra(3, i) = cDetImpTra(cNumeroDeRenglon, 3, i)
                    arrCDetImpTra(4, i) = cDetImpTra(cNumeroDeRenglon, 4, i)
                    arrCDetImpTra(5, i) = cDetImpTra(cNumeroDeRenglon, 5, i)
                Next i
            Catch ex As Exception

            End Try
        End If
#End Region

        ' Defaults are reset so that any cell failing its numeric check below leaves 0, False or
        ' "".
        Articulo = ""
        Cantidad = 0
        Precio = 0
        Importe = 0
        ImporteMN = 0
        TipoDispensario = ""
        AfectaExistencia = Nothing
        IdDispA = 0
        IdDispI = 0
        ValorP = 0
        ValorPMN = 0

        ' Column 8 may carry a "%" sign, which is removed before the check and the parse.
        Articulo = dgvCaja.Item(3, 0).Value.ToString.Trim
        If IsNumeric(dgvCaja.Item(4, 0).Value) Then
            Cantidad = Decimal.Parse(dgvCaja.Item(4, 0).Value)
        End If
        If IsNumeric(dgvCaja.Item(6, 0).Value) Then
            Precio = Decimal.Parse(dgvCaja.Item(6, 0).Value)
        End If
        If IsNumeric(dgvCaja.Item(7, 0).Value) Then
            Importe = Decimal.Parse(dgvCaja.Item(7, 0).Value)
        End If
        If IsNumeric(Replace(dgvCaja.Item(8, 0).Value, "%", "")) Then
            ImporteMN = Decimal.Parse(Replace(dgvCaja.Item(8, 0).Value, "%", ""))
        End If
        If Not (IsNothing(dgvCaja.Item(23, 0).Value) Or String.IsNullOrEmpty(dgvCaja.Item(23, 0).Value)) Then
            TipoDispensario = dgvCaja.Item(23, 0).Value
        End If
        If IsNumeric(dgvCaja.Item(33, 0).Value) Then
            AfectaExistencia = Boolean.Parse(dgvCaja.Item(33, 0).Value)
        End If
        If IsNumeric(dgvCaja.Item(27, 0).Value) Then
            IdDispA = Integer.Parse(dgvCaja.Item(27, 0).Value)
        End If
        If IsNumeric(dgvCaja.Item(28, 0).Value) Then
            IdDispI = Integer.Parse(dgvCaja.Item(28, 0).Value)
        End If
        ' The credit is taken in the sale currency and converted with pTipoCambio; for example,
        ' 100 at 17.5 gives a ValorPMN of 1750.
        If lblNDC.Tag = "GNDC" Then
            If IsNumeric(tbPrecioD.Text) Then
                ValorP = Decimal.Parse(tbPrecioD.Text)
                ValorPMN = ValorP * pTipoCambio
            End If
        End If

        ' Sends the replacement line's article, quantity, currency, prices, price list and
        ' dispenser data for the existing detail id.
        drDatos = (oMantOpCaja.SustituirVentaDetalle(pBaseDeDatos, pServidor, pIdVentaE, pIdVentaD, Articulo, Cantidad, pMonedaVenta, pTipoCambio, _
                                                     Precio, Importe, ImporteMN, pListaDePrecios, TipoDispensario, AfectaExistencia, IdDispA, IdDispI))
        ' A reader without rows leaves Resultado True.
        If drDatos.HasRows Then
            drDatos.Read()
            If drDatos.Item("Resultado") = "OK" Then
                ' Sub-products are recorded only after an OK substitution for a kit that requires
                ' them; a NOK message is shown at the end.
                If cKitArmado <> 0 AndAlso cRequiereSP <> 0 Then
                    If Not IsNothing(ArrSubPro) Then
                        MsgSP = RegistrarSubProductosVenta(pBaseDeDatos, pServidor, pIdVentaE, pIdVentaD, ArrSubPro)
                    End If
                End If
            Else
                Resultado = False
            End If
        End If

#Region "Agregado para crear NDC por diferencia a favor en cambio de producto"
        ' The header carries a fixed description, the operation date, warehouse, customer,
        ' currency, an empty UUID and IdNDCEO 0. The generator returns its ids through
        ' ParametrosNDC.
        If lblNDC.Tag = "GNDC" AndAlso Resultado Then
            IdNDCEncab = 0
            IdNDCDet = 0
            NumNDC = ""

            NDCPS = New clsContextosGenerales.MDLNDCPS
            ClsContextosDG = New clsContextosGenerales.clsContextoAVI7N

            ClsContextosDG.Servidor = pServidor
            ClsContextosDG.BaseDeDatos = pBaseDeDatos

            With NDCPS
                .IdVentaEO = pIdVentaE
                .IdNDCEO = 0
                .Descripcion = MsgNDC
                .Fecha = pFechaDeOperacion
                .Almacen = pAlmacen
                .Cliente = pCliente
                .Moneda = pMonedaVenta
                .TipoCambio = pTipoCambio
                .UUID = ""
            End With

            ClsContextosDG.Usuario = pUsuario
            ClsContextosDG.FechaDeActualizacion = Now

            oCrearNDCPS = New clsCrearNDCPS.clsNDCPS
            oCrearNDCPS.ParametrosNDC = NDCPS
            oCrearNDCPS.ContextoAVI7 = ClsContextosDG

            oCrearNDCPS.GenerarNDCPS()

            IdNDCEncab = oCrearNDCPS.ParametrosNDC.IdNDCSP
            NumNDC = oCrearNDCPS.ParametrosNDC.NotaDeCredito

            ' A header id of 0 stops everything after it, so no detail is created and nothing is
            ' printed.
            If IdNDCEncab > 0 Then
                NDCDPS = New clsContextosGenerales.MDLNDCDPS
                With NDCDPS
                    .IdNDCEPS = IdNDCEncab
                    .IdVentaEO = pIdVentaE
                    .IdVentaDO = pIdVentaD
                    ' The detail links the original sale and line and carries the replaced
                    ' quantity plus ValorP and ValorPMN.
                    .Cantidad = Cantidad
                    .Moneda = pMonedaVenta
                    .TipoCambio = pTipoCambio
                    .Valor = ValorP
                    .ValorMN = ValorPMN
                    .Usuario = pUsuario
                End With

                oCrearNDCPS.ParametrosNDCD = NDCDPS
                oCrearNDCPS.GenerarNDCDPS()

                IdNDCDet = oCrearNDCPS.ParametrosNDCD.IdNDCDSP
                ' Printing needs both ids to be positive and a register row for pAlmacen and
                ' pCaja; otherwise nothing is printed and no message appears.
                If IdNDCEncab > 0 And IdNDCDet > 0 Then
                    Dim cMC As New clsAVI7N.clsMantCajas
                    Dim drConDatosCaja As OleDb.OleDbDataReader = Nothing

                    drConDatosCaja = cMC.ConsultaCajasPorAlmacenYCaja(pBaseDeDatos, pServidor, pAlmacen, pCaja)
                    If drConDatosCaja.HasRows Then
                        drConDatosCaja.Read()

                        Dim ImpresoraTickets As Object = Nothing
                        Dim ITT48 As Boolean = False
                        Dim ITT58 As Boolean = False
                        Dim ITT80 As Boolean = False
                        Dim ImpresoraTickets2 As Object = Nothing
                        Dim IMT48 As Boolean = False
                        Dim IMT58 As Boolean = False
                        Dim IMT80 As Boolean = False

                        ' Each printer is used only when its name column is non-empty; otherwise
                        ' it stays Nothing and its three flags stay False.
                        If Not (IsNothing(drConDatosCaja.Item("ImpresoraTickets1")) OrElse IsDBNull(drConDatosCaja.Item("ImpresoraTickets1")) OrElse String.IsNullOrEmpty(drConDatosCaja.Item("ImpresoraTickets1"))) Then
                            ImpresoraTickets = drConDatosCaja.Item("ImpresoraTickets1")
                            ITT48 = drConDatosCaja.Item("ITT48")
                            ITT58 = drConDatosCaja.Item("ITT58")
                            ITT80 = drConDatosCaja.Item("ITT80")
                        End If

                        If Not (IsNothing(drConDatosCaja.Item("ImpresoraTickets2")) OrElse IsDBNull(drConDatosCaja.Item("ImpresoraTickets2")) OrElse String.IsNullOrEmpty(drConDatosCaja.Item("ImpresoraTickets2"))) Then
                            ImpresoraTickets2 = drConDatosCaja.Item("ImpresoraTickets2")
                            IMT48 = drConDatosCaja.Item("IMT48")
                            IMT58 = drConDatosCaja.Item("IMT58")
                            IMT80 = drConDatosCaja.Item("IMT80")
                        End If

                        Dim cIT As New clsImprimirNotaDeCredito.clsImprimirNotaDeCredito
                        ' Prints by the header id, passing both printers with their flags and
                        ' pPrefijo, with True and 1 as fixed arguments.
                        cIT.ImprimirNotaDeCredito(pServidor, pBaseDeDatos, pAlmacen, IdNDCEncab, True, ImpresoraTickets, ITT48, ITT58, ITT80, ImpresoraTickets2,
                                                  IMT48, IMT58, IMT80, 1, pPrefijo)
                    End If
                End If
            End If
        End If
#End Region

        If MsgSP > "" Then
            MsgBox(MsgSP, vbCritical + vbOKOnly + vbDefaultButton1, "ERROR AL REGISTRAR SUB PRODUCTOS")
        End If

        ' Restores the default cursor on every path that does not throw.
        Cursor = System.Windows.Forms.Cursors.Default
        Return Resultado
    End Function
#End Region

#Region "Propiedades generales"

#End Region

End Class

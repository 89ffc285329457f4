Imports System.ComponentModel

''' <summary>
''' Holds one line's data in private fields, set through write-only properties, and hands them to
''' one of two BackgroundWorkers. IniciarProcesoCotizacion runs the quotation path through
''' oMantCotizaciones, and IniciarProcesoVentas runs the sale path through oMantOpCaja. Every
''' property must be set before a worker starts, because DoWork reads the fields at that moment.
''' Both paths run the same order: customer, salesperson, detail rewrite, taxes, then sub-products.
''' </summary>
Public Class frmGrabaEnSP
    ''' <summary>
    ''' Database and server names are passed unchanged to every data call made by both paths.
    ''' </summary>
    Dim pBaseDeDatos As String = Nothing, pServidor As String = Nothing
    ''' <summary>
    ''' pIdDetalle is both input and output: each DoWork reads it, and the completed handler
    ''' overwrites it with the returned id.
    ''' </summary>
    Dim pIdEncabezado As Integer = 0, pIdDetalle As Integer = 0, pCliente As Integer = 0
    Dim pVendedor As Integer = 0, pPorcentajeDeComision As Decimal = 0, pDescripcion As String = Nothing
    ''' <summary>
    ''' pTipoCambio is declared String while its property takes a Decimal, so the rate is stored as
    ''' text and converted back to Decimal when DoWork passes it to the Decimal parameter.
    ''' </summary>
    Dim pCantidad As Decimal = 0, pMoneda As String = Nothing, pTipoCambio As String = Nothing
    Dim pPrecioPorUnidad As Decimal = 0, pPrecioPorUnidadMN As Decimal = 0, pPorcentajeDeDescuento As Decimal = 0
    Dim pPrecioFinal As Decimal = 0, pPrecioFinalMN As Decimal = 0, pListaDePrecios As Integer = 0
    ''' <summary>
    ''' These three have no declared type, so they are Object and carry whatever the caller assigns
    ''' straight through to the detail rewrite.
    ''' </summary>
    Dim pNumeroDeSerie = 0, pIdCompraE = Nothing, pIdCompraD = Nothing
    ''' <summary>
    ''' Tax tables are indexed (field, row), with rows in the second dimension; fields 0 to 5 are
    ''' read as code, rate, amount, rate read, name text and precedence.
    ''' </summary>
    Dim pImpRet(,) As Object, pImpTra(,) As Object
    Dim pKitArmado As Integer = 0, pRequiereSP As Integer = 0, pProductoSP As Integer = 0
    ''' <summary>
    ''' Sub-product table, also indexed (field, row): field 0 is the product, 1 the description, 2
    ''' the quantity.
    ''' </summary>
    Dim pArrSubPro(,) As Object
    Dim pEjecutarProceso As Boolean = False

    WriteOnly Property BaseDeDatos As String
        Set(value As String)
            pBaseDeDatos = value
        End Set
    End Property
    WriteOnly Property Servidor As String
        Set(value As String)
            pServidor = value
        End Set
    End Property
    WriteOnly Property IdEncabezado As Integer
        Set(value As Integer)
            pIdEncabezado = value
        End Set
    End Property
    WriteOnly Property IdDetalle As Integer
        Set(value As Integer)
            pIdDetalle = value
        End Set
    End Property
    WriteOnly Property Cliente As Integer
        Set(value As Integer)
            pCliente = value
        End Set
    End Property
    WriteOnly Property Vendedor As Integer
        Set(value As Integer)
            pVendedor = value
        End Set
    End Property
    WriteOnly Property PorcentajeDeComision As Decimal
        Set(value As Decimal)
            pPorcentajeDeComision = value
        End Set
    End Property
    WriteOnly Property Descripcion As String
        Set(value As String)
            pDescripcion = value
        End Set
    End Property
    WriteOnly Property Cantidad As Decimal
        Set(value As Decimal)
            pCantidad = value
        End Set
    End Property
    WriteOnly Property Moneda As String
        Set(value As String)
            pMoneda = value
        End Set
    End Property
    WriteOnly Property TipoCambio As Decimal
        Set(value As Decimal)
            pTipoCambio = value
        End Set
    End Property
    WriteOnly Property PrecioPorUnidad As Decimal
        Set(value As Decimal)
            pPrecioPorUnidad = value
        End Set
    End Property
    WriteOnly Property PrecioPorUnidadMN As Decimal
        Set(value As Decimal)
            pPrecioPorUnidadMN = value
        End Set
    End Property
    WriteOnly Property PorcentajeDeDescuento As Decimal
        Set(value As Decimal)
            pPorcentajeDeDescuento = value
        End Set
    End Property
    WriteOnly Property PrecioFinal As Decimal
        Set(value As Decimal)
            pPrecioFinal = value
        End Set
    End Property
    WriteOnly Property PrecioFinalMN As Decimal
        Set(value As Decimal)
            pPrecioFinalMN = value
        End Set
    End Property
    WriteOnly Property ListaDePrecios As Integer
        Set(value As Integer)
            pListaDePrecios = value
        End Set
    End Property
    WriteOnly Property NumeroDeSerie
        Set(value)
            pNumeroDeSerie = value
        End Set
    End Property
    WriteOnly Property IdCompraE
        Set(value)
            pIdCompraE = value
        End Set
    End Property
    WriteOnly Property IdCompraD
        Set(value)
            pIdCompraD = value
        End Set
    End Property
    ''' <summary>
    ''' The untyped value is assigned to an Object(,) field, so it must be a two-dimensional array
    ''' or Nothing; any other value fails the conversion here.
    ''' </summary>
    WriteOnly Property ImpRet()
        Set(value)
            pImpRet = value
        End Set
    End Property
    WriteOnly Property ImpTra()
        Set(value)
            pImpTra = value
        End Set
    End Property
    WriteOnly Property KitArmado As Integer
        Set(value As Integer)
            pKitArmado = value
        End Set
    End Property
    WriteOnly Property RequiereSP As Integer
        Set(value As Integer)
            pRequiereSP = value
        End Set
    End Property
    ''' <summary>
    ''' Stored as Integer but passed to a Boolean parameter, so any nonzero value reaches the detail
    ''' rewrite as True.
    ''' </summary>
    WriteOnly Property ProductoSP As Integer
        Set(value As Integer)
            pProductoSP = value
        End Set
    End Property
    WriteOnly Property ArrSubPro()
        Set(value)
            pArrSubPro = value
        End Set
    End Property
    ''' <summary>
    ''' RunWorkerAsync throws InvalidOperationException while the worker is still busy, so one
    ''' quotation save must finish before the next one starts.
    ''' </summary>
    Public Sub IniciarProcesoCotizacion()
        CotizacionSegundoPlano.RunWorkerAsync()
    End Sub
    ''' <summary>
    ''' Runs on a thread-pool thread and passes the field values as they stand when the work begins.
    ''' </summary>
    Private Sub CotizacionSegundoPlano_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles CotizacionSegundoPlano.DoWork
        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)

        ' The returned id becomes e.Result, which the completed handler reads back on the form's
        ' thread.
        e.Result = RegistrarProductoCotizadorSP(pBaseDeDatos, pServidor, pIdEncabezado, pIdDetalle, pDescripcion, pCliente, pVendedor, pPorcentajeDeComision, pCantidad, pMoneda, pTipoCambio, pPrecioPorUnidad, pPrecioPorUnidadMN, pPorcentajeDeDescuento, pPrecioFinal, pPrecioFinalMN, pListaDePrecios, pNumeroDeSerie, pIdCompraE, pIdCompraD, pImpRet, pImpTra, pKitArmado, pRequiereSP, pProductoSP, pArrSubPro, worker, e)
    End Sub
    ''' <summary>
    ''' Runs after DoWork ends. An exception thrown anywhere in the quotation path arrives here as
    ''' e.Error and is shown; cancellation is never requested, so that branch does nothing.
    ''' </summary>
    Private Sub CotizacionSegundoPlano_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles CotizacionSegundoPlano.RunWorkerCompleted
        If e.Cancelled = True Then
        ElseIf e.Error IsNot Nothing Then
            MsgBox(e.Error.Message, MsgBoxStyle.Critical)
        Else
            ' The result is a boxed Long from the quotation path and is narrowed into the Integer
            ' field.
            pIdDetalle = e.Result
        End If
    End Sub
    ''' <summary>
    ''' Rewrites the customer, the salesperson and the detail in that order. Taxes are written only
    ''' when the detail call answers "OK", while sub-products are attempted whatever the detail
    ''' outcome was. The helpers' messages are shown together in one box at the end. The function
    ''' returns the IdDetalle it was given.
    ''' </summary>
    Private Function RegistrarProductoCotizadorSP(ByVal BaseDeDatos As String, ByVal Servidor As String, ByVal IdEncabezado As Integer, ByVal IdDetalle As Integer, ByVal cDescripcion As Object, ByVal Cliente As Integer, ByVal Vendedor As Integer, ByVal PorcentajeDeComision As Decimal, ByVal cCantidad As Decimal, ByVal cMoneda As String, ByVal cTipoCambio As Decimal, ByVal cPrecioPorUnidad As Decimal, ByVal cPrecioPorUnidadMN As Decimal, ByVal cPorcentajeDeDescuento As Decimal, ByVal cPrecioFinal As Decimal, ByVal cPrecioFinalMN As Decimal, ByVal cListaDePrecios As Integer, ByVal cNumeroDeSerie As Object, ByVal cIdCompraE As Object, ByVal cIdCompraD As Object, ByVal ImpRet(,) As Object, ByVal ImpTra(,) As Object, ByVal KitArmado As Integer, ByVal RequiereSP As Integer, ByVal cProductoSP As Boolean, ByVal ArrSubPro(,) As Object, ByVal worker As BackgroundWorker, ByVal e As DoWorkEventArgs) As Long
        Dim drEsteProducto As System.Data.OleDb.OleDbDataReader = Nothing
        Dim MensRegIngresoCliente As String = "", MensRegIngresoVendedor As String = ""
        Dim MensRegProducto As String = "", MensRegSubProducto As String = ""
        'CLIENTE
        MensRegIngresoCliente = ActualizarClienteCotizacion(BaseDeDatos, Servidor, IdEncabezado, Cliente)
        'VENDEDOR
        MensRegIngresoVendedor = ActualizarVendedorCotizacion(BaseDeDatos, Servidor, IdEncabezado, Vendedor, PorcentajeDeComision)
        'PRODUCTO
        'Grabar el detalle de la cotizacion
        drEsteProducto = oMantCotizaciones.RegrabarCotizacionDetalle(BaseDeDatos, Servidor, IdEncabezado, IdDetalle, cDescripcion, cCantidad, cMoneda, cTipoCambio, cPrecioPorUnidad, cPrecioPorUnidadMN, cPorcentajeDeDescuento, cListaDePrecios, cNumeroDeSerie, cIdCompraE, cIdCompraD)
        ' When the detail call returns no rows, neither taxes nor an error message follow, and
        ' control goes straight to the sub-product step.
        If drEsteProducto.HasRows = True Then
            drEsteProducto.Read()
            ' Only the exact text "OK" in the Resultado column counts as success; any other value
            ' shows the error box.
            If drEsteProducto(drEsteProducto.GetOrdinal("Resultado")) = "OK" Then
                'INSERTAR EN LA TABLA DE IMPUESTOS DETALLE
                If IsNothing(ImpTra) = False Then
                    ' Taxes are written only when the transferred table exists and its first row's
                    ' amount is numeric. Withheld taxes are written inside the same call, so with
                    ' no transferred table no withheld rows are written either. For example,
                    ' ImpTra(2, 0) = "" fails IsNumeric and skips both kinds.
                    If IsNumeric(ImpTra(2, 0)) = True Then
                        MensRegProducto = RegistrarImpuestosCotizacionPorTabla(BaseDeDatos, Servidor, IdEncabezado, IdDetalle, cPrecioFinal * cCantidad, cPrecioFinalMN * cCantidad, ImpRet, ImpTra)
                    End If
                End If
            Else
                ' Shown directly from this method. The sub-product step below still runs after the
                ' user closes it.
                MsgBox("Ha ocurrido un error al actualizar la informacion del producto. Notifique al encargado de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR PRODUCTO")
            End If
        End If
        drEsteProducto.Close()
        'ACTUALIZAR O INSERTAR EL REGISTRO DE SUB PRODUCTOS
        If KitArmado <> 0 Then
            If RequiereSP <> 0 Then
                If IsNothing(ArrSubPro) = False Then
                    MensRegSubProducto = RegistrarSubProductosCotizacion(BaseDeDatos, Servidor, IdEncabezado, IdDetalle, ArrSubPro)
                End If
            End If
        End If
        Dim MensajesError As String = (MensRegIngresoCliente & " " & MensRegIngresoVendedor & " " & MensRegProducto & " " & MensRegSubProducto).Trim
        If MensajesError > "" Then MsgBox(MensajesError, MsgBoxStyle.Critical, "ERROR AL REGISTRAR PRODUCTO")
        ' The value is unchanged from the input, so pIdDetalle keeps the same id after completion.
        Return IdDetalle
    End Function
    ''' <summary>
    ''' Rewrites the header's customer only when Cliente &gt; 0; zero or a negative id skips the
    ''' call and returns "". Only "NOK" produces error text, so a result with no rows, or any other
    ''' value, counts as success.
    ''' </summary>
    Private Function ActualizarClienteCotizacion(ByVal BaseDeDatos As String, ByVal Servidor As String, ByVal IdEncabezado As Integer, ByVal Cliente As Integer) As String
        Dim strRetorno As String = ""
        Dim DrResultadoRegCliente As System.Data.OleDb.OleDbDataReader = Nothing
        If Cliente > 0 Then
            DrResultadoRegCliente = oMantCotizaciones.RegrabarClienteDeCotizacion(BaseDeDatos, Servidor, IdEncabezado, Cliente)
            If DrResultadoRegCliente.HasRows = True Then
                DrResultadoRegCliente.Read()
                If DrResultadoRegCliente(DrResultadoRegCliente.GetOrdinal("Resultado")) = "NOK" Then
                    strRetorno = "Ha ocurrido un error al actualizar la informacion del cliente en la venta. Notifique al encargado de sistemas."
                End If
            End If
            ' The reader is opened only in this branch, so it is closed here as well.
            DrResultadoRegCliente.Close()
        End If
        Return strRetorno
    End Function
    ''' <summary>
    ''' Same rules as the customer update: Vendedor must be &gt; 0, the commission percentage goes
    ''' with it, and only "NOK" yields the returned message.
    ''' </summary>
    Private Function ActualizarVendedorCotizacion(ByVal BaseDeDatos As String, ByVal Servidor As String, ByVal IdEncabezado As Integer, ByVal Vendedor As Integer, ByVal PorcentajeDeComision As Decimal) As String
        Dim strRetorno As String = ""
        Dim DrResultadoRegVendedor As System.Data.OleDb.OleDbDataReader = Nothing
        If Vendedor > 0 Then
            DrResultadoRegVendedor = oMantCotizaciones.RegrabarVendedorDeCotizacion(BaseDeDatos, Servidor, IdEncabezado, Vendedor, PorcentajeDeComision)
            If DrResultadoRegVendedor.HasRows = True Then
                DrResultadoRegVendedor.Read()
                If DrResultadoRegVendedor(DrResultadoRegVendedor.GetOrdinal("Resultado")) = "NOK" Then
                    strRetorno = "Ha ocurrido un error al actualizar la informacion del vendedor. Notifique al encargado de sistemas."
                End If
            End If
            DrResultadoRegVendedor.Close()
        End If
        Return strRetorno
    End Function
    ''' <summary>
    ''' Writes one tax row per filled entry, withheld ones first with key "R", then transferred ones
    ''' with key "T". Every row shares the same base, the line's amount (final price by quantity) in both currencies.
    ''' Each "NOK" overwrites the message, so only the last failure is returned, and "" means none
    ''' was reported.
    ''' </summary>
    Private Function RegistrarImpuestosCotizacionPorTabla(ByVal BaseDeDatos As String, ByVal Servidor As String, ByVal IdEncabezado As Integer, ByVal IdDetalle As Long, ByVal Base As Decimal, ByVal BaseMN As Decimal, ByVal ImpRet(,) As Object, ByVal ImpTra(,) As Object) As String
        Dim MensajeRegistro As String = ""
        Dim ResultadoRegistroImpRet As System.Data.OleDb.OleDbDataReader = Nothing
        Dim ResultadoRegistroImpTra As System.Data.OleDb.OleDbDataReader = Nothing
        ' ImpRet may be Nothing, and then only transferred taxes are written.
        If IsNothing(ImpRet) = False Then
            For I = 0 To UBound(ImpRet, 2)
                ' An empty or Nothing code compares as not greater than "", so that row is
                ' skipped.
                If ImpRet(0, I) > "" Then
                    ' Fields are filled by implicit conversion. A non-numeric rate or amount
                    ' throws, which ends DoWork and surfaces in the completed handler as e.Error.
                    Dim ClaveImpuesto As String = "R", Impuesto As String = "", Tasa As Decimal = 0, Importe As Decimal = 0, TasaLeida As Decimal = 0, TextoNombreImpuesto As String = ""
                    Dim Precedencia As Integer = 0
                    Impuesto = ImpRet(0, I)
                    Tasa = ImpRet(1, I)
                    Importe = ImpRet(2, I)
                    TasaLeida = ImpRet(3, I)
                    TextoNombreImpuesto = ImpRet(4, I)
                    Precedencia = ImpRet(5, I)
                    ' The code and the tax name are trimmed before saving. Precedence and the read
                    ' rate are passed exactly as given.
                    ResultadoRegistroImpRet = oMantCotizaciones.GrabarCotizacionDetalleDeImpuestosPorProducto(BaseDeDatos, Servidor, IdEncabezado, IdDetalle, ClaveImpuesto.Trim, Impuesto.Trim, Tasa, TextoNombreImpuesto, Precedencia, Base, BaseMN, Importe, TasaLeida)
                    If ResultadoRegistroImpRet.HasRows = True Then
                        ResultadoRegistroImpRet.Read()
                        If ResultadoRegistroImpRet(ResultadoRegistroImpRet.GetOrdinal("Resultado")) = "NOK" Then
                            ' Each failure replaces any earlier message.
                            MensajeRegistro = "Error al registrar el impuesto cotizacion por producto: [Impuesto]:" & Impuesto.Trim & ", [Tasa]:" & Tasa & ", [Importe]:" & Importe & ". Notifique a su administrador de sistemas."
                        End If
                    End If
                    ResultadoRegistroImpRet.Close()
                End If
            Next
        End If
        ' Mirrors the withheld loop with key "T"; a Nothing table skips this block.
        If IsNothing(ImpTra) = False Then
            For I = 0 To UBound(ImpTra, 2)
                If ImpTra(0, I) > "" Then
                    Dim ClaveImpuesto As String = "T", Impuesto As String = "", Tasa As Decimal = 0, Importe As Decimal = 0, TasaLeida As Decimal = 0, TextoNombreImpuesto As String = ""
                    Dim Precedencia As Integer = 0
                    Impuesto = ImpTra(0, I)
                    Tasa = ImpTra(1, I)
                    Importe = ImpTra(2, I)
                    TasaLeida = ImpTra(3, I)
                    TextoNombreImpuesto = ImpTra(4, I)
                    Precedencia = ImpTra(5, I)
                    ResultadoRegistroImpTra = oMantCotizaciones.GrabarCotizacionDetalleDeImpuestosPorProducto(BaseDeDatos, Servidor, IdEncabezado, IdDetalle, ClaveImpuesto.Trim, Impuesto.Trim, Tasa, TextoNombreImpuesto, Precedencia, Base, BaseMN, Importe, TasaLeida)
                    If ResultadoRegistroImpTra.HasRows = True Then
                        ResultadoRegistroImpTra.Read()
                        If ResultadoRegistroImpTra(ResultadoRegistroImpTra.GetOrdinal("Resultado")) = "NOK" Then
                            MensajeRegistro = "Error al registrar el impuesto cotizacion por producto: [Impuesto]:" & Impuesto.Trim & ", [Tasa]:" & Tasa & ", [Importe]:" & Importe & ". Notifique a su administrador de sistemas."
                        End If
                    End If
                    ResultadoRegistroImpTra.Close()
                End If
            Next
        End If
        Return MensajeRegistro
    End Function
    ''' <summary>
    ''' No return type is declared, so the result is an Object holding the last failure text, or "".
    ''' There is no Nothing check on ArrSubPro here; the caller performs it.
    ''' </summary>
    Private Function RegistrarSubProductosCotizacion(ByVal BaseDeDatos As String, ByVal Servidor As String, ByVal IdEncabezado As Integer, ByVal IdDetalle As Long, ByVal ArrSubPro(,) As Object)
        Dim MensajeRegistro As String = ""
        Dim ResultadoRegistro As System.Data.OleDb.OleDbDataReader = Nothing
        For I = 0 To UBound(ArrSubPro, 2)
            ' Rows with an empty product code are skipped, just as in the tax loops.
            If ArrSubPro(0, I) > "" Then
                Dim Producto As String = "", Descripcion As String = "", Cantidad As Decimal = 0
                ' Importe and Costo are never assigned from the table, so every sub-product is
                ' saved with zero amount and zero cost.
                Dim Importe As Decimal = 0, Costo As Decimal = 0
                Producto = ArrSubPro(0, I)
                Descripcion = ArrSubPro(1, I)
                Cantidad = ArrSubPro(2, I)
                ' Product and description are trimmed; the quantity is converted from field 2 and
                ' throws if it is not numeric.
                ResultadoRegistro = oMantCotizaciones.GrabarSubProductosCotizacion(BaseDeDatos, Servidor, IdEncabezado, IdDetalle, Producto.Trim, Descripcion.Trim, Cantidad, Importe, Costo)
                If ResultadoRegistro.HasRows = True Then
                    ResultadoRegistro.Read()
                    If ResultadoRegistro(ResultadoRegistro.GetOrdinal("Resultado")) = "NOK" Then
                        MensajeRegistro = "Error al registrar el sub producto cotizacion por producto: [Producto]:" & Producto.Trim & ", [Descripcion]:" & Descripcion.Trim & ", [Cantidad]:" & Cantidad.ToString & ". Notifique a su administrador de sistemas."
                    End If
                End If
                ResultadoRegistro.Close()
            End If
        Next
        Return MensajeRegistro
    End Function
    ''' <summary>
    ''' Nothing reports progress, so this handler never receives calls.
    ''' </summary>
    Private Sub CotizacionSegundoPlano_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles CotizacionSegundoPlano.ProgressChanged
    End Sub
    ''' <summary>
    ''' Like the quotation starter, this one throws if the sale worker is still busy.
    ''' </summary>
    Public Sub IniciarProcesoVentas()
        VentaSegundoPlano.RunWorkerAsync()
    End Sub
    ''' <summary>
    ''' Runs on a worker thread and calls the sale path, which returns an Integer rather than the
    ''' quotation path's Long.
    ''' </summary>
    Private Sub VentaSegundoPlano_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles VentaSegundoPlano.DoWork
        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)
        e.Result = RegistrarProductoVentaSP(pBaseDeDatos, pServidor, pIdEncabezado, pIdDetalle, pDescripcion, pCliente, pVendedor, pPorcentajeDeComision, pCantidad, pMoneda, pTipoCambio, pPrecioPorUnidad, pPrecioPorUnidadMN, pPorcentajeDeDescuento, pPrecioFinal, pPrecioFinalMN, pListaDePrecios, pNumeroDeSerie, pIdCompraE, pIdCompraD, pImpRet, pImpTra, pKitArmado, pRequiereSP, pProductoSP, pArrSubPro, worker, e)
        ' The field is written here on the worker thread, and the completed handler writes the
        ' same value again.
        pIdDetalle = e.Result
    End Sub
    ''' <summary>
    ''' On success it writes pIdDetalle again; an exception from the sale path is shown from
    ''' e.Error.
    ''' </summary>
    Private Sub VentasSegundoPlano_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles VentaSegundoPlano.RunWorkerCompleted
        If e.Cancelled = True Then
        ElseIf e.Error IsNot Nothing Then
            MsgBox(e.Error.Message, MsgBoxStyle.Critical)
        Else
            pIdDetalle = e.Result
        End If
    End Sub
    ''' <summary>
    ''' Same sequence as the quotation path, with each call going to oMantOpCaja: customer,
    ''' salesperson, detail, taxes only after "OK", then kit sub-products. It returns IdDetalle
    ''' unchanged.
    ''' </summary>
    Private Function RegistrarProductoVentaSP(ByVal BaseDeDatos As String, ByVal Servidor As String, ByVal IdEncabezado As Integer, ByVal IdDetalle As Integer, ByVal cDescripcion As Object, ByVal Cliente As Integer, ByVal Vendedor As Integer, ByVal PorcentajeDeComision As Decimal, ByVal cCantidad As Decimal, ByVal cMoneda As String, ByVal cTipoCambio As Decimal, ByVal cPrecioPorUnidad As Decimal, ByVal cPrecioPorUnidadMN As Decimal, ByVal cPorcentajeDeDescuento As Decimal, ByVal cPrecioFinal As Decimal, ByVal cPrecioFinalMN As Decimal, ByVal cListaDePrecios As Integer, ByVal cNumeroDeSerie As Object, ByVal cIdCompraE As Object, ByVal cIdCompraD As Object, ByVal ImpRet(,) As Object, ByVal ImpTra(,) As Object, ByVal KitArmado As Integer, ByVal RequiereSP As Integer, ByVal cProductoSP As Boolean, ByVal ArrSubPro(,) As Object, ByVal worker As BackgroundWorker, ByVal e As DoWorkEventArgs) As Integer
        Dim drEsteProducto As System.Data.OleDb.OleDbDataReader = Nothing
        Dim MensRegIngresoCliente As String = "", MensRegIngresoVendedor As String = ""
        Dim MensRegProducto As String = "", MensRegSubProducto As String = ""
        'CLIENTE
        MensRegIngresoCliente = ActualizarClienteVenta(BaseDeDatos, Servidor, IdEncabezado, Cliente)
        'VENDEDOR
        MensRegIngresoVendedor = ActualizarVendedorVenta(BaseDeDatos, Servidor, IdEncabezado, Vendedor, PorcentajeDeComision)
        'PRODUCTO
        'Grabar el detalle de la venta
        drEsteProducto = oMantOpCaja.RegrabarVentaDetalle(BaseDeDatos, Servidor, IdEncabezado, IdDetalle, cDescripcion, cCantidad, cMoneda, cTipoCambio, cPrecioPorUnidad, cPrecioPorUnidadMN, cPorcentajeDeDescuento, cListaDePrecios, cNumeroDeSerie, cProductoSP, cIdCompraE, cIdCompraD)
        ' With no rows returned, no tax rows and no message follow.
        If drEsteProducto.HasRows = True Then
            drEsteProducto.Read()
            ' Any value other than "OK" shows the error box and skips taxes.
            If drEsteProducto(drEsteProducto.GetOrdinal("Resultado")) = "OK" Then
                'INSERTAR EN LA TABLA DE IMPUESTOS DETALLE
                If IsNothing(ImpTra) = False Then
                    ' The first transferred row's amount must be numeric, or neither withheld nor
                    ' transferred taxes are saved.
                    If IsNumeric(ImpTra(2, 0)) = True Then
                        MensRegProducto = RegistrarImpuestosVentaPorTabla(BaseDeDatos, Servidor, IdEncabezado, IdDetalle, cPrecioFinal, cPrecioFinalMN, ImpRet, ImpTra)
                    End If
                End If
            Else
                ' Sub-products are still attempted after this message.
                MsgBox("Ha ocurrido un error al actualizar la informacion del producto. Notifique al encargado de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR PRODUCTO")
            End If
        End If
        drEsteProducto.Close()
        'ACTUALIZAR O INSERTAR EL REGISTRO DE SUB PRODUCTOS
        If KitArmado <> 0 Then
            If RequiereSP <> 0 Then
                If IsNothing(ArrSubPro) = False Then
                    MensRegSubProducto = RegistrarSubProductosVenta(BaseDeDatos, Servidor, IdEncabezado, IdDetalle, ArrSubPro)
                End If
            End If
        End If
        Dim MensajesError As String = (MensRegIngresoCliente & " " & MensRegIngresoVendedor & " " & MensRegProducto & " " & MensRegSubProducto).Trim
        If MensajesError > "" Then MsgBox(MensajesError, MsgBoxStyle.Critical, "ERROR AL REGISTRAR PRODUCTO")
        Return IdDetalle
    End Function
    ''' <summary>
    ''' Sale version of the customer update. It runs only for Cliente &gt; 0 and returns text only
    ''' on "NOK".
    ''' </summary>
    Private Function ActualizarClienteVenta(ByVal BaseDeDatos As String, ByVal Servidor As String, ByVal IdEncabezado As Integer, ByVal Cliente As Integer) As String
        Dim strRetorno As String = ""
        Dim DrResultadoRegCliente As System.Data.OleDb.OleDbDataReader = Nothing
        If Cliente > 0 Then
            DrResultadoRegCliente = oMantOpCaja.RegrabarClienteDeVenta(BaseDeDatos, Servidor, IdEncabezado, Cliente)
            If DrResultadoRegCliente.HasRows = True Then
                DrResultadoRegCliente.Read()
                If DrResultadoRegCliente(DrResultadoRegCliente.GetOrdinal("Resultado")) = "NOK" Then
                    strRetorno = "Ha ocurrido un error al actualizar la informacion del cliente en la venta. Notifique al encargado de sistemas."
                End If
            End If
            ' Closed only where the reader was opened.
            DrResultadoRegCliente.Close()
        End If
        Return strRetorno
    End Function
    ''' <summary>
    ''' Sale version of the salesperson update. Vendedor must be &gt; 0, and "NOK" is the only
    ''' failure it reports.
    ''' </summary>
    Private Function ActualizarVendedorVenta(ByVal BaseDeDatos As String, ByVal Servidor As String, ByVal IdEncabezado As Integer, ByVal Vendedor As Integer, ByVal PorcentajeDeComision As Decimal) As String
        Dim strRetorno As String = ""
        Dim DrResultadoRegVendedor As System.Data.OleDb.OleDbDataReader = Nothing
        If Vendedor > 0 Then
            DrResultadoRegVendedor = oMantOpCaja.RegrabarVendedorDeVenta(BaseDeDatos, Servidor, IdEncabezado, Vendedor, PorcentajeDeComision)
            If DrResultadoRegVendedor.HasRows = True Then
                DrResultadoRegVendedor.Read()
                If DrResultadoRegVendedor(DrResultadoRegVendedor.GetOrdinal("Resultado")) = "NOK" Then
                    strRetorno = "Ha ocurrido un error al actualizar la informacion del vendedor. Notifique al encargado de sistemas."
                End If
            End If
            DrResultadoRegVendedor.Close()
        End If
        Return strRetorno
    End Function
    ''' <summary>
    ''' Sale version of the tax writer: "R" rows, then "T" rows, all on the same base. It returns
    ''' only the last failure message.
    ''' </summary>
    Private Function RegistrarImpuestosVentaPorTabla(ByVal BaseDeDatos As String, ByVal Servidor As String, ByVal IdEncabezado As Integer, ByVal IdDetalle As Integer, ByVal Base As Decimal, ByVal BaseMN As Decimal, ByVal ImpRet(,) As Object, ByVal ImpTra(,) As Object) As String
        Dim MensajeRegistro As String = ""
        Dim ResultadoRegistroImpRet As System.Data.OleDb.OleDbDataReader = Nothing
        Dim ResultadoRegistroImpTra As System.Data.OleDb.OleDbDataReader = Nothing
        ' A Nothing withheld table skips straight to the transferred loop.
        If IsNothing(ImpRet) = False Then
            For I = 0 To UBound(ImpRet, 2)
                ' Empty codes are skipped.
                If ImpRet(0, I) > "" Then
                    Dim ClaveImpuesto As String = "R", Impuesto As String = "", Tasa As Decimal = 0, Importe As Decimal = 0, TasaLeida As Decimal = 0, TextoNombreImpuesto As String = ""
                    Dim Precedencia As Integer = 0
                    Impuesto = ImpRet(0, I)
                    Tasa = ImpRet(1, I)
                    Importe = ImpRet(2, I)
                    TasaLeida = ImpRet(3, I)
                    TextoNombreImpuesto = ImpRet(4, I)
                    Precedencia = ImpRet(5, I)
                    ' Saves the trimmed code and tax name together with both bases and the row's
                    ' amount, rate and read rate.
                    ResultadoRegistroImpRet = oMantOpCaja.GrabarVentaDetalleDeImpuestosPorProducto(BaseDeDatos, Servidor, IdEncabezado, IdDetalle, ClaveImpuesto.Trim, Impuesto.Trim, Tasa, TextoNombreImpuesto, Precedencia, Base, BaseMN, Importe, TasaLeida)
                    If ResultadoRegistroImpRet.HasRows = True Then
                        ResultadoRegistroImpRet.Read()
                        If ResultadoRegistroImpRet(ResultadoRegistroImpRet.GetOrdinal("Resultado")) = "NOK" Then
                            ' This message is overwritten by any later failure.
                            MensajeRegistro = "Error al registrar el impuesto venta por producto: [Impuesto]:" & Impuesto.Trim & ", [Tasa]:" & Tasa & ", [Importe]:" & Importe & ". Notifique a su administrador de sistemas."
                        End If
                    End If
                    ResultadoRegistroImpRet.Close()
                End If
            Next
        End If
        ' Transferred rows use key "T"; everything else matches the withheld loop.
        If IsNothing(ImpTra) = False Then
            For I = 0 To UBound(ImpTra, 2)
                If ImpTra(0, I) > "" Then
                    Dim ClaveImpuesto As String = "T", Impuesto As String = "", Tasa As Decimal = 0, Importe As Decimal = 0, TasaLeida As Decimal = 0, TextoNombreImpuesto As String = ""
                    Dim Precedencia As Integer = 0
                    Impuesto = ImpTra(0, I)
                    Tasa = ImpTra(1, I)
                    Importe = ImpTra(2, I)
                    TasaLeida = ImpTra(3, I)
                    TextoNombreImpuesto = ImpTra(4, I)
                    Precedencia = ImpTra(5, I)
                    ResultadoRegistroImpTra = oMantOpCaja.GrabarVentaDetalleDeImpuestosPorProducto(BaseDeDatos, Servidor, IdEncabezado, IdDetalle, ClaveImpuesto.Trim, Impuesto.Trim, Tasa, TextoNombreImpuesto, Precedencia, Base, BaseMN, Importe, TasaLeida)
                    If ResultadoRegistroImpTra.HasRows = True Then
                        ResultadoRegistroImpTra.Read()
                        If ResultadoRegistroImpTra(ResultadoRegistroImpTra.GetOrdinal("Resultado")) = "NOK" Then
                            MensajeRegistro = "Error al registrar el impuesto venta por producto: [Impuesto]:" & Impuesto.Trim & ", [Tasa]:" & Tasa & ", [Importe]:" & Importe & ". Notifique a su administrador de sistemas."
                        End If
                    End If
                    ResultadoRegistroImpTra.Close()
                End If
            Next
        End If
        Return MensajeRegistro
    End Function
    ''' <summary>
    ''' Sale version of the sub-product writer, returning Object. Zero amount and cost are sent for
    ''' every row, and only the last "NOK" message survives.
    ''' </summary>
    Private Function RegistrarSubProductosVenta(ByVal BaseDeDatos As String, ByVal Servidor As String, ByVal IdEncabezado As Integer, ByVal IdDetalle As Long, ByVal ArrSubPro(,) As Object)
        Dim MensajeRegistro As String = ""
        Dim ResultadoRegistro As System.Data.OleDb.OleDbDataReader = Nothing
        For I = 0 To UBound(ArrSubPro, 2)
            ' Skips rows whose product code is empty or Nothing.
            If ArrSubPro(0, I) > "" Then
                Dim Producto As String = "", Descripcion As String = "", Cantidad As Decimal = 0
                Dim Importe As Decimal = 0, Costo As Decimal = 0
                Producto = ArrSubPro(0, I)
                Descripcion = ArrSubPro(1, I)
                Cantidad = ArrSubPro(2, I)
                ' The trimmed product and description are saved under this header and detail id.
                ResultadoRegistro = oMantOpCaja.GrabarSubProductosVenta(BaseDeDatos, Servidor, IdEncabezado, IdDetalle, Producto.Trim, Descripcion.Trim, Cantidad, Importe, Costo)
                If ResultadoRegistro.HasRows = True Then
                    ResultadoRegistro.Read()
                    If ResultadoRegistro(ResultadoRegistro.GetOrdinal("Resultado")) = "NOK" Then
                        MensajeRegistro = "Error al registrar el sub producto venta por producto: [Producto]:" & Producto.Trim & ", [Descripcion]:" & Descripcion.Trim & ", [Cantidad]:" & Cantidad.ToString & ". Notifique a su administrador de sistemas."
                    End If
                End If
                ResultadoRegistro.Close()
            End If
        Next
        Return MensajeRegistro
    End Function
    ''' <summary>
    ''' No progress is ever reported, so this handler stays empty.
    ''' </summary>
    Private Sub VentaSegundoPlano_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles VentaSegundoPlano.ProgressChanged
    End Sub
End Class

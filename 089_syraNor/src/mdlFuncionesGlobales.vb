Imports clsAVI7N
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Each lookup here passes its query to one of the oMant, oCons or oProc objects. It then reshapes
''' the result into ByRef outputs, grid rows or combo items, so callers read most results from their
''' own variables rather than from the return value.
''' </summary>
Public Module mdlFuncionesGlobales

#Region "Buscar informacion"


    ''' <summary>
    ''' Buscar la informacion de la cotizacion especificada
    ''' </summary>
    ''' <param name="BaseDeDatos">Base de datos de consulta</param>
    ''' <param name="Servidor">Servidor de consulta</param>
    ''' <param name="Cotizacion">Cotizacion que se desea consultar</param>
    Public Function BuscarInformacionDeCotizacion(ByVal BaseDeDatos As String, ByVal Servidor As String, _
                                                  ByVal Cotizacion As Integer) As OleDbDataReader
        ' The open reader goes straight back to the caller, which has to read it and close it.
        Return oMantCotizaciones.DatosBaseCotizacion(BaseDeDatos, Servidor, Cotizacion)
    End Function
    ''' <summary>
    ''' Buscar la informacion del pedido especificado
    ''' </summary>
    ''' <param name="BaseDeDatos">Base de datos de consulta</param>
    ''' <param name="Servidor">Servidor de consulta</param>
    ''' <param name="Pedido">Pedido que se desea consultar</param>
    Public Function BuscarInformacionDePedido(ByVal BaseDeDatos As String, ByVal Servidor As String, _
                                              ByVal Pedido As Integer) As OleDbDataReader
        ' This is the same pass-through as the quote lookup: the caller receives the open reader
        ' for the order and owns it from here on.
        Return oMantPedidos.DatosBasePedidos(BaseDeDatos, Servidor, Pedido)
    End Function

    ''' <summary>
    ''' Returns True only when the Cliente table has a row. Any ByRef output the code does not reach
    ''' keeps the value the caller passed in, for example Addenda when there is no addenda row or
    ''' Alerta when Disponible is empty.
    ''' </summary>
    Public Function BuscarInformacionDelCliente(ByVal BaseDeDatos As String, ByVal Servidor As String, _
                                                ByVal Cliente As Object, ByVal FechaDeOperacion As Object, _
                                                ByRef RFCCliente As Object, ByVal ManejaSistemaDePuntos As Boolean, _
                                                ByRef LimiteDeCredito As Decimal, ByRef Disponible As Decimal, _
                                                ByRef Alerta As String, ByRef PersonaFoM As String, _
                                                ByRef usoCFDIxCliente As String, ByRef FacturarModoPrueba As Boolean, _
                                                ByRef Addenda As String, _
                                                ByRef ClaveRegimenFiscal As Object, ByRef RegimenFiscal As String, _
                                                Optional ByRef Nombre As String = "", Optional ByRef Lista As String = "", _
                                                Optional ByRef Empresa As String = "", Optional ByRef Informacion As String = "", _
                                                Optional ByRef PuntosAcumulados As String = "", _
                                                Optional ByRef PuntosXVenta As String = "") As Boolean

        Dim DS As New DataSet
        Dim Existe As Boolean = False
        Dim Saldo As Decimal = 0.0, SaldoMN As Decimal = 0.0
        Dim SaldoV As Decimal = 0.0, SaldoVMN As Decimal = 0.0
        Dim LimDeCred As Decimal = 0.0, Dispon As Decimal = 0.0

        ' The returned data set must always contain the Disponible, Cliente and AddendasXCliente
        ' tables, because they are read below without a Contains check; only Saldos may be
        ' missing.
        DS = oMantClientes.DSInformacionGeneralCliente(BaseDeDatos, Servidor, Cliente, FechaDeOperacion)

        ' Every balance row counts toward Saldo and SaldoMN, and rows with DiasVencidos above zero
        ' are also added to the overdue totals. With no Saldos rows SaldoMN stays 0, so the alert
        ' below can only be W.
        If DS.Tables.Contains("Saldos") AndAlso DS.Tables("Saldos").Rows.Count > 0 Then
            For Each F As DataRow In DS.Tables("Saldos").Rows
                If F("DiasVencidos") > 0 Then
                    SaldoV += F("Saldo")
                    SaldoVMN += F("SaldoMN")
                End If
                Saldo += F("Saldo")
                SaldoMN += F("SaldoMN")
            Next
        End If

        ' The limit and the available amount are taken only when numeric, so a null or text value
        ' leaves them at 0, and a 0 turns off the matching alert test.
        If DS.Tables("Disponible").Rows.Count > 0 Then
            If IsNumeric(DS.Tables("Disponible").Rows(0)("LimiteDeCredito")) Then
                LimDeCred = DS.Tables("Disponible").Rows(0)("LimiteDeCredito")
            End If
            If IsNumeric(DS.Tables("Disponible").Rows(0)("Disponible")) Then
                Dispon = DS.Tables("Disponible").Rows(0)("Disponible")
            End If

            ' W is the starting alert. R followed by SaldoMN is set when the balance has reached a
            ' positive limit. Y followed by the available amount is tested only when R was not
            ' set.
            Alerta = "W"

            If SaldoMN > 0 Then

                If LimDeCred > 0 Then
                    ' Example: a limit of 10,000 with SaldoMN of 12,000 gives R followed by the
                    ' balance. With SaldoMN of 4,000 this test fails and the Y test runs instead.
                    If SaldoMN >= LimDeCred Then
                        Alerta = "R" & SaldoMN.ToString().Trim
                    End If
                End If

                If Alerta = "W" Then
                    If Dispon > 0 Then
                        ' Example: a limit of 10,000 with 6,000 available gives Y followed by
                        ' 6,000. If the available amount is zero or above the limit, the alert
                        ' stays W.
                        If LimDeCred >= Dispon Then
                            Alerta = "Y" & Dispon.ToString().Trim
                        End If
                    End If
                End If
            End If
        End If

        If DS.Tables("Cliente").Rows.Count > 0 Then

            ' Nombre, Empresa, Lista and Informacion are optional ByRef outputs, so callers that
            ' leave them out still get the lookup and the return value.
            Nombre = DS.Tables("Cliente").Rows(0)("Nombre").ToString().Trim

            ' Empresa and Lista come back as an empty string when the column is blank. Otherwise
            ' Lista keeps the column value as stored, without trimming.
            Empresa = IIf(Len(DS.Tables("Cliente").Rows(0)("Empresa").ToString().Trim()) > 0, DS.Tables("Cliente").Rows(0)("Empresa").ToString().Trim(), "")
            Lista = IIf(Len(DS.Tables("Cliente").Rows(0)("Lista de precios asignada").ToString().Trim()) = 0, "", DS.Tables("Cliente").Rows(0)("Lista de precios asignada"))

            ' Builds the multi-line contact summary from the first Cliente row. The limit shows
            ' two to four decimals (15000 becomes 15,000.00 and 1234.5678 becomes 1,234.5678), the
            ' available amount always shows two, and points show up to six.
            Informacion = DS.Tables("Cliente").Rows(0)("Nombre").ToString().Trim & _
                vbCrLf & "R.F.C.:     " & DS.Tables("Cliente").Rows(0)("RFC").ToString().Trim & _
                vbCrLf & "Limite Cre: " & Format(LimDeCred, "###,###,###,##0.00##") & _
                vbCrLf & "Disponible: " & Format(Dispon, "###,###,###,##0.00") & _
                vbCrLf & "Domicilio:  " & DS.Tables("Cliente").Rows(0)("Calle").ToString().Trim & " " & _
                DS.Tables("Cliente").Rows(0)("NoExterior").ToString().Trim & " " & _
                DS.Tables("Cliente").Rows(0)("NoInterior").ToString().Trim & _
                vbCrLf & "Colonia:    " & DS.Tables("Cliente").Rows(0)("NombreColonia").ToString().Trim & _
                vbCrLf & "Localidad:  " & DS.Tables("Cliente").Rows(0)("NombreLocalidad").ToString().Trim & _
                vbCrLf & "Referencia: " & DS.Tables("Cliente").Rows(0)("Referencia").ToString().Trim & _
                vbCrLf & "Municipio:  " & DS.Tables("Cliente").Rows(0)("NombreMunicipio").ToString().Trim & _
                vbCrLf & "Estado:     " & DS.Tables("Cliente").Rows(0)("NombreEstado").ToString().Trim & _
                vbCrLf & "País:       " & DS.Tables("Cliente").Rows(0)("NombrePais").ToString().Trim & _
                       " C.P.: " & DS.Tables("Cliente").Rows(0)("CodigoPostal").ToString().Trim & _
                vbCrLf & "Telefono:   " & DS.Tables("Cliente").Rows(0)("Telefono").ToString().Trim & _
                       " Movil: " & DS.Tables("Cliente").Rows(0)("Movil").ToString().Trim & _
                vbCrLf & "e-mail:     " & DS.Tables("Cliente").Rows(0)("e-mail1").ToString().Trim & _
                vbCrLf & "e-mail:     " & DS.Tables("Cliente").Rows(0)("e-mail2").ToString().Trim & _
                vbCrLf & "Reg.Fiscal: " & DS.Tables("Cliente").Rows(0)("ClaveRegimenFiscal").ToString().Trim & " " & _
                vbCrLf & "PUNTOS:     " & Format(DS.Tables("Cliente").Rows(0)("Puntos acumulados"), "###,###,###,##0.00####") & _
                vbCrLf & "Lista:      " & DS.Tables("Cliente").Rows(0)("Lista de precios asignada").ToString().Trim & _
                vbCrLf & "EMPRESA:    " & IIf(Len(DS.Tables("Cliente").Rows(0)("Empresa").ToString().Trim()) > 0, DS.Tables("Cliente").Rows(0)("Empresa").ToString().Trim(), "") & " " & _
                IIf(Len(DS.Tables("Cliente").Rows(0)("NombreEmpresa").ToString().Trim()) > 0,
                    DS.Tables("Cliente").Rows(0)("NombreEmpresa").ToString().Trim(), "")

            ' The fiscal and identity outputs are all trimmed text from the same first row.
            PersonaFoM = DS.Tables("Cliente").Rows(0)("PersonaFisicaOMoral").ToString().Trim
            RFCCliente = DS.Tables("Cliente").Rows(0)("RFC").ToString().Trim
            ClaveRegimenFiscal = DS.Tables("Cliente").Rows(0)("ClaveRegimenFiscal").ToString().Trim
            ' RegimenFiscal receives the same ClaveRegimenFiscal column as ClaveRegimenFiscal
            ' above.
            RegimenFiscal = DS.Tables("Cliente").Rows(0)("ClaveRegimenFiscal").ToString().Trim

            usoCFDIxCliente = DS.Tables("Cliente").Rows(0)("UsoCFDI").ToString().Trim


            ' When points are not handled, both point outputs come back as the string "0".
            ' Otherwise only PuntosAcumulados is set, and PuntosXVenta keeps the caller's value.
            If ManejaSistemaDePuntos = True Then
                PuntosAcumulados = DS.Tables("Cliente").Rows(0)("Puntos acumulados")
            Else
                PuntosAcumulados = 0
                PuntosXVenta = 0
            End If

            Existe = True
        Else
            Existe = False
        End If

        ' Only the first addenda row is used, and Addenda is written only when such a row exists.
        If DS.Tables("AddendasXCliente").Rows.Count > 0 Then
            Addenda = DS.Tables("AddendasXCliente").Rows(0)("Addenda")
        End If

        Return Existe
    End Function

    ''' <summary>
    ''' Returns True when the Proveedor table has a row, and fills every output from that first row.
    ''' When there is no row, all ByRef values stay as passed.
    ''' </summary>
    Public Function BuscarInformacionDelProveedor(ByVal BaseDeDatos As String, ByVal Servidor As String, _
                                                  ByVal Proveedor As Integer, _
                                                  ByRef RFCProveedor As Object, _
                                                  ByRef Alerta As String, ByRef PersonaFoM As String, _
                                                  ByRef ClaveRegimenFiscal As Object, _
                                                  ByRef RegimenFiscal As String, _
                                                  Optional ByRef Nombre As String = "", _
                                                  Optional ByRef Informacion As String = "") As Boolean

        Dim DS As New DataSet
        Dim Existe As Boolean = False

        ' The Proveedor table is read below without a Contains check, so the returned data set
        ' must always carry it.
        DS = oMantProveedores.DSInformacionGeneralproveedor(BaseDeDatos, Servidor, Proveedor)

        If DS.Tables("Proveedor").Rows.Count > 0 Then

            Nombre = DS.Tables("Proveedor").Rows(0)("Nombre").ToString().Trim

            Informacion = DS.Tables("Proveedor").Rows(0)("Nombre").ToString().Trim & _
                          vbCrLf & "R.F.C.:     " & DS.Tables("Proveedor").Rows(0)("RFC").ToString().Trim & _
                          vbCrLf & "Domicilio:  " & DS.Tables("Proveedor").Rows(0)("Calle").ToString().Trim & " " & _
                          DS.Tables("Proveedor").Rows(0)("NoExterior").ToString().Trim & " " & _
                          DS.Tables("Proveedor").Rows(0)("NoInterior").ToString().Trim & _
                          vbCrLf & "Colonia:    " & DS.Tables("Proveedor").Rows(0)("Colonia").ToString().Trim & _
                          vbCrLf & "Localidad:  " & DS.Tables("Proveedor").Rows(0)("Localidad").ToString().Trim & _
                          vbCrLf & "Referencia: " & DS.Tables("Proveedor").Rows(0)("Referencia").ToString().Trim & _
                          vbCrLf & "Municipio:  " & DS.Tables("Proveedor").Rows(0)("NombreMunicipio").ToString().Trim & _
                          vbCrLf & "Estado:     " & DS.Tables("Proveedor").Rows(0)("NombreEstado").ToString().Trim & _
                          vbCrLf & "País:       " & DS.Tables("Proveedor").Rows(0)("NombrePais").ToString().Trim & _
                                 " C.P.: " & DS.Tables("Proveedor").Rows(0)("Codigo Postal").ToString().Trim & _
                          vbCrLf & "Telefono:   " & DS.Tables("Proveedor").Rows(0)("Telefono1").ToString().Trim & _
                                 " Movil: " & DS.Tables("Proveedor").Rows(0)("Movil").ToString().Trim & _
                          vbCrLf & "e-mail:     " & DS.Tables("Proveedor").Rows(0)("eMail1").ToString().Trim & _
                          vbCrLf & "e-mail:     " & DS.Tables("Proveedor").Rows(0)("eMail2").ToString().Trim & _
                          vbCrLf & "Reg.Fiscal: " & DS.Tables("Proveedor").Rows(0)("RegimenFiscal").ToString().Trim & " " & _
                          vbCrLf & DS.Tables("Proveedor").Rows(0)("PersonaFisicaOMoral").ToString().Trim

            ' ClaveRegimenFiscal receives the regime key, and RegimenFiscal receives its
            ' description column.
            PersonaFoM = DS.Tables("Proveedor").Rows(0)("PersonaFisicaOMoral").ToString().Trim
            RFCProveedor = DS.Tables("Proveedor").Rows(0)("RFC").ToString().Trim
            ClaveRegimenFiscal = DS.Tables("Proveedor").Rows(0)("RegimenFiscal").ToString().Trim
            RegimenFiscal = DS.Tables("Proveedor").Rows(0)("RegimenFiscalDescripcion").ToString().Trim

            Existe = True
        Else
            Existe = False
        End If

        Return Existe
    End Function

    ''' <summary>
    ''' Fills the sub-customer combo from the whole sub-customer list and returns True when at least
    ''' one exists. When there are no rows, the combo is left as it was.
    ''' </summary>
    Public Function BuscarInformacionSubCliente(ByVal BaseDeDatos As String, ByVal Servidor As String, _
                                                ByRef cboSubCliente As System.Windows.Forms.ComboBox, _
                                                ByRef ArrSubCliente As Object) As Boolean

        Dim Existe As Boolean = False
        Dim oRs As OleDbDataReader = Nothing
        Dim DS As New DataSet
        Dim i As Integer = 0

        oRs = oConsSubClientes.ConsultaSubClientesPorNombre(BaseDeDatos, Servidor)

        If oRs.HasRows = True Then
            ' The reader is loaded into a named table so it can be handed to the combo helper with
            ' Descripcion as the shown column.
            DS.Tables.Add("SubClientes")
            DS.Tables("SubClientes").Load(oRs)

            oProcGenerales.LlenarComboDS(cboSubCliente, DS.Tables("SubClientes"), "Descripcion", "Sub cliente")

            Existe = True
        Else
            Existe = False
        End If
        ' The reader is closed on both paths, after Load has consumed it in the found case.
        oRs.Close()
        Return Existe
    End Function

    ''' <summary>
    ''' Buscar la informacion del vendedor especificado
    ''' </summary>
    ''' <param name="BaseDeDatos">Base de datos de consulta</param>
    ''' <param name="Servidor">Servidor de consulta</param>
    ''' <param name="Vendedor">Vendedor que se desea consultar</param>
    ''' <param name="NombreDelVendedor">Regresa el nombre del vendedor</param>
    ''' <param name="PorcentajeDeComision">Regresa el porcentaje de comision del vendedor</param>
    Public Function BuscarInformacionDelVendedor(ByVal BaseDeDatos As String, ByVal Servidor As String, _
                                                 ByVal Vendedor As Integer, _
                                                 Optional ByRef NombreDelVendedor As String = "", _
                                                 Optional ByRef PorcentajeDeComision As String = "") As Boolean
        Dim Existe As Boolean = False
        Dim oRs As OleDbDataReader = Nothing

        ' Only the first row of the result is read. The commission comes back as trimmed text,
        ' just as stored, and both outputs keep their passed values when the salesperson is not
        ' found.
        oRs = oMantVendedor.ConsultaDatosVendedor(BaseDeDatos, Servidor, Vendedor)
        If oRs.HasRows = True Then
            oRs.Read()
            NombreDelVendedor = oRs("NombreCompleto").ToString().Trim
            PorcentajeDeComision = oRs("PorcentajeComision").ToString().Trim
            Existe = True
        Else
            Existe = False
        End If

        oRs.Close()
        Return Existe
    End Function

    ''' <summary>
    ''' Rebuilds the grid from the quote detail rows. The grid is cleared first, so an unknown quote
    ''' leaves it empty and the function returns False.
    ''' </summary>
    Public Function BuscarDetalleDeCotizacion(ByVal BaseDeDatos As String, ByVal Servidor As String, _
                                              ByVal IdCotizacionE As Integer, _
                                              ByRef dgv As DataGridView) As Boolean

        Dim Existe As Boolean = False
        Dim oRs As OleDbDataReader = Nothing
        Dim Renglon() As String
        Dim NoDeSerie As String = ""

        dgv.Rows.Clear()

        oRs = oMantCotizaciones.DatosCotizacionDetalle(BaseDeDatos, Servidor, IdCotizacionE)

        If oRs.HasRows = True Then

            Do While oRs.Read()

                'Seccion de determinacion de NumeroDeSerie
                If Len(oRs("Numero de serie").ToString().Trim) = 0 Then
                    NoDeSerie = ""
                Else
                    NoDeSerie = oRs("Numero de serie").ToString().Trim
                End If

                With dgv

                    ' The fourteen values must stay in the grid's column order. The extended
                    ' amount is quantity times unit price before discount, so 2.5 at 100 gives
                    ' 250.00. Quantity shows three decimals (1234.5 becomes 1,234.500) and money
                    ' columns show two.
                    Renglon = New String() _
                        {oRs("Secuencia"), _
                         oRs("Producto").ToString().Trim(), _
                         oRs("Descripcion").ToString().Trim(), _
                         Format(oRs("Cantidad"), "###,##0.000"), _
                         oRs("Unidad").ToString().Trim(), _
                         Format(oRs("Precio unitario"), "###,###,##0.00"), _
                         Format(oRs("Cantidad") * oRs("Precio unitario"), "###,###,##0.00"), _
                         Format(oRs("Importe de descuento"), "###,###,##0.00"), _
                          NoDeSerie.Trim(), _
                         Format(oRs("Impuestos retenidos"), "###,###,##0.00"), _
                         Format(oRs("Impuestos trasladados"), "###,###,##0.00"), _
                         Format(oRs("Importe de aportacion excenta"), "###,###,##0.00"), _
                         oRs("Valor significativo"), _
                         oRs("Lista de precios")}
                    ' A String array is accepted as the ParamArray of cell values, so each element
                    ' fills one cell in order.
                    .Rows.Add(Renglon)
                End With
            Loop

            Existe = True
        Else
            Existe = False
        End If

        oRs.Close()
        Return Existe
    End Function

#End Region

    ''' <summary>
    ''' Buscar la informacion del producto especificado
    ''' </summary>
    ''' <param name="BDD">Base de datos de consulta</param>
    ''' <param name="SVR">Servidor de consulta</param>
    ''' <param name="IdCompraE">Llave de compra encabezado de la compra relacionada al cargo que se desea encontrar</param>
    ''' <param name="IdCompraD">Llave de compra detalle de la compra del cargo que se desea consultar</param>
    ''' <param name="Moneda">Moneda de operacion</param>
    ''' <param name="TipoDeCambio">Tipo de cambio de operacion</param>
    ''' <param name="Almacen">Almacen seleccionado</param>
    ''' <param name="Cliente">Cliente al que se le hace la venta</param>
    ''' <param name="Fecha">Fecha de operacion</param>
    ''' <returns>Regresa un DataSet con la informacion del producto indicado</returns>
    Public Function BuscarElProductoEspecificado(ByVal BDD As String, ByVal SVR As String, _
                                                 ByVal IdCompraE As Integer, ByVal IdCompraD As Integer, _
                                                 ByVal Moneda As String, ByVal TipoDeCambio As Decimal, _
                                                 ByVal Almacen As Integer, ByVal Cliente As Integer, _
                                                 ByVal Fecha As Date) As DataSet
        Dim DS As New DataSet
        ' Looks the product up by purchase header and detail keys. Currency, exchange rate,
        ' warehouse, customer and date are passed along unchanged, and the result data set goes
        ' straight back to the caller.
        Return oMantProductos.DSDatosProductoVenta(BDD, SVR, IdCompraE, IdCompraD, Moneda, TipoDeCambio,
                                                   Almacen, Cliente, Fecha)
    End Function

    Public Function BuscarElProductoEspecificado(ByVal BDD As String, ByVal SVR As String, _
                                                 ByVal Producto As String, ByVal Moneda As String, _
                                                 ByVal TipoCambio As Decimal, ByVal Almacen As Integer, _
                                                 ByVal Cliente As Integer, ByVal Fecha As Date) As DataSet
        Dim DS As New DataSet
        ' This is the same lookup keyed by product code instead of by purchase keys.
        Return oMantProductos.DSDatosProductoVenta(BDD, SVR, Producto, Moneda, TipoCambio, Almacen,
                                                   Cliente, Fecha)
    End Function

    Public Function BuscarElProductoEspecificadoPOS(ByVal BDD As String, ByVal SVR As String, _
                                                 ByVal Codigo As String) As DataSet
        Dim DS As New DataSet
        ' The point-of-sale lookup uses only the code, with no currency, warehouse or customer
        ' context.
        Return oMantPOS.DSConsultaProductosYServicios(BDD, SVR, Codigo)
    End Function

    ''' <summary>
    ''' Adds one to the quantity shown on the screen, keeping any fraction.
    ''' </summary>
    Public Function ClicEnBtnMas1(ByVal Base As Decimal) As Decimal
        Dim RegresoValor As Decimal = 0.0

        If IsNumeric(Base) Then
            RegresoValor = Base
        End If

        ' Example: 2.5 becomes 3.5, and 0 becomes 1.
        RegresoValor = RegresoValor + 1

        Return RegresoValor
    End Function

    Public Function ClicEnBtnMenos1(ByVal Base As Decimal) As Decimal
        Dim RegresoValor As Decimal = 0.0

        If IsNumeric(Base) Then
            RegresoValor = Base
        End If

        ' Subtracting one never goes below zero: 3 becomes 2, and 0.5 becomes 0 rather than -0.5.
        RegresoValor = RegresoValor - 1

        If RegresoValor < 0 Then
            RegresoValor = 0
        End If

        Return RegresoValor
    End Function

    ''' <summary>
    ''' Elimina los siguientes caracteres que estan en la cadena enviada y que se usaron para presentacion 
    ''' al usuario: Enter, Return y Tabulador
    ''' </summary>
    ''' <param name="Texto">Informacion a la que se van a eliminar los caracteres</param>
    Public Function QuitarSaltosYTabuladores(ByVal Texto As String) As String
        Dim RegresoValor As String = ""

        Try
            ' Line feed, carriage return and tab are removed, so "A" & vbCrLf & vbTab & "B"
            ' becomes "AB". If the replacement throws, an empty string is returned.
            RegresoValor = RegresoValor & Replace(Replace(Replace(Texto, Chr(10), ""), Chr(13), ""), Chr(9), "")
        Catch ex As Exception

        End Try

        Return RegresoValor
    End Function
End Module

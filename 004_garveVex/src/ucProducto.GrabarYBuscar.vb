Imports clsGARLERA7NL.clsMantCompras
Imports clsGARLERA7NL.clsMantCatSAT
Imports clsGARLERA7NL.clsMantProductos
Imports clsGARLERA7NL.clsMantPedidos

Partial Public Class ucProducto
    Inherits System.Windows.Forms.UserControl

#Region "Subrutinas"
#End Region

#Region "Funciones"
    ''' <summary>
    ''' Reads every input into locals, then, for an existing line, fills a clsRegistrarProductoSP
    ''' object. Empty text stays Nothing, an unselected combo becomes DBNull.Value, and numeric
    ''' boxes that fail IsNumeric stay 0. The IDs that go into the object are the fields pIdCompraE
    ''' and pIdCompraD.
    ''' </summary>
    Private Function ActualizarRegistroCompraDetalle(ByVal IdCompraE As Integer, ByVal IdCompraD As Integer) As Integer
        Dim iNumeroDeActualizacionesDeEsteProducto As Integer = 0
        Dim NoIdentificacion = Nothing
        Dim Producto As String = Nothing
        Dim Cantidad As Decimal = 0
        Dim Descripcion As String = Nothing
        Dim ClaveProdServ As String = Nothing
        Dim ProductoPP As Boolean = False
        Dim KitArmado As Boolean = False
        Dim RequiereSP As Boolean = False
        Dim CantidadSP As Integer = 0
        Dim Presentacion = Nothing
        Dim Contenido As Decimal = 0
        Dim ClaveUnidad = Nothing
        Dim Marca = Nothing
        Dim Departamento = Nothing
        Dim Familia = Nothing
        Dim Almacen = Nothing
        Dim Nave = Nothing
        Dim Zona = Nothing
        Dim Anaquel = Nothing
        Dim Moneda = Nothing
        Dim TipoCambio As Decimal = Nothing
        Dim Costo As Decimal = 0
        Dim CostoMN As Decimal = 0
        Dim PorcentajeDescuento As Decimal = 0
        Dim CodigoAlterno = Nothing
        Dim Modelo = Nothing
        Dim Color = Nothing
        Dim Talla = Nothing
        Dim Alto As Integer = 0
        Dim Ancho As Integer = 0
        Dim Largo As Integer = 0
        Dim Volumen As Decimal = 0
        Dim Observaciones = Nothing
        Dim ProductoS1 = Nothing
        Dim ProductoS2 = Nothing
        Dim ProductoS3 = Nothing
        Dim RequiereSN As Boolean = Nothing
        Dim IdPedidoD = Nothing

        If Me.tbProducto.Text.Trim.Length > 0 Then
            Producto = Me.tbProducto.Text.Trim
        End If
        If IsNumeric(Me.tbCantidad.Text) = True Then
            Cantidad = Me.tbCantidad.Text.Trim
        End If
        If Me.tbDescripcion.Text.Trim.Length > 0 Then
            Descripcion = Me.tbDescripcion.Text.Trim
        End If
        If Me.tbClaveSAT.Text.Trim.Length > 0 Then
            ClaveProdServ = Me.tbClaveSAT.Text.Trim
        End If
        If Me.chbProductoPP.Checked Then
            ProductoPP = True
        End If
        If Me.tbCodigoAlterno.Text.Trim.Length > 0 Then
            CodigoAlterno = Me.tbCodigoAlterno.Text.Trim
        End If
        ' SelectedIndex is -1 when nothing is chosen. DBNull.Value is then stored, which is why
        ' these locals are untyped: they must hold either a selected value or DBNull.
        If Me.cmbPresentacion.SelectedIndex >= 0 Then
            Presentacion = Me.cmbPresentacion.SelectedValue
        Else
            Presentacion = DBNull.Value
        End If
        ' IsNumeric keeps blank or text entries at 0 instead of failing the conversion: "abc"
        ' gives 0 and "2.5" gives 2.5.
        If IsNumeric(Me.tbContenido.Text) = True Then
            Contenido = Me.tbContenido.Text
        End If
        If Me.cmbUnidadDeMedida.SelectedIndex >= 0 Then
            ClaveUnidad = Me.cmbUnidadDeMedida.SelectedValue
        Else
            ClaveUnidad = DBNull.Value
        End If
        ' Alto, Ancho and Largo are Integer, so the text is rounded: "12.6" becomes 13 and "12.5"
        ' becomes 12, by banker's rounding.
        If IsNumeric(Me.tbAlto.Text) = True Then
            Alto = Me.tbAlto.Text
        End If
        If IsNumeric(Me.tbAncho.Text) = True Then
            Ancho = Me.tbAncho.Text
        End If
        If IsNumeric(Me.tbLargo.Text) = True Then
            Largo = Me.tbLargo.Text
        End If
        If IsNumeric(Me.tbVolumen.Text) = True Then
            Volumen = Me.tbVolumen.Text
        End If
        If Me.cmbMarca.SelectedIndex >= 0 Then
            Marca = Me.cmbMarca.SelectedValue
        Else
            Marca = DBNull.Value
        End If
        If Me.cmbDepartamento.SelectedIndex >= 0 Then
            Departamento = Me.cmbDepartamento.SelectedValue
        Else
            Departamento = DBNull.Value
        End If
        If Me.cmbFamilia.SelectedIndex >= 0 Then
            Familia = Me.cmbFamilia.SelectedValue
        Else
            Familia = DBNull.Value
        End If
        If Me.cmbAlmacen.SelectedIndex >= 0 Then
            Almacen = Me.cmbAlmacen.SelectedValue
        Else
            Almacen = DBNull.Value
        End If
        If Me.cmbNave.SelectedIndex >= 0 Then
            Nave = Me.cmbNave.SelectedValue
        Else
            Nave = DBNull.Value
        End If
        If Me.cmbZona.SelectedIndex >= 0 Then
            Zona = Me.cmbZona.SelectedValue
        Else
            Zona = DBNull.Value
        End If
        If Me.cmbAnaquel.SelectedIndex >= 0 Then
            Anaquel = Me.cmbAnaquel.SelectedValue
        Else
            Anaquel = DBNull.Value
        End If
        ' IdPedidoD keeps the numeric text itself, not a converted number; the rewrite object
        ' receives that string.
        If IsNumeric(Me.tbIdPedidoD.Text) = True Then
            IdPedidoD = Me.tbIdPedidoD.Text
        End If
        If Len(Me.tbModelo.Text.Trim) > 0 Then
            Modelo = Me.tbModelo.Text.Trim
        Else
            Modelo = DBNull.Value
        End If
        If Me.cmbColor.SelectedIndex >= 0 Then
            Color = Me.cmbColor.SelectedValue
        Else
            Color = DBNull.Value
        End If
        If Me.cmbTalla.SelectedIndex >= 0 Then
            Talla = Me.cmbTalla.SelectedValue
        Else
            Talla = DBNull.Value
        End If
        ' Header values are copied from the fields set by the host, so lines share the purchase
        ' order's currency, rate and discount.
        Moneda = pMoneda
        TipoCambio = pTipoCambio
        PorcentajeDescuento = pPorcentajeDescuento
        If IsNumeric(Me.tbCosto.Text) = True Then
            Costo = Me.tbCosto.Text
        End If
        If IsNumeric(Me.tbCostoMN.Text) = True Then
            CostoMN = Me.tbCostoMN.Text
        End If
        ' These DBNull-or-text values are computed here, while the rewrite object below is given
        ' the trimmed text of each box directly, so an empty box goes as an empty string.
        If Len(Me.tbProductoS1.Text.Trim) > 0 Then
            ProductoS1 = Me.tbProductoS1.Text.Trim
        Else
            ProductoS1 = DBNull.Value
        End If
        If Len(Me.tbProductoS2.Text.Trim) > 0 Then
            ProductoS2 = Me.tbProductoS2.Text.Trim
        Else
            ProductoS2 = DBNull.Value
        End If
        If Len(Me.tbProductoS3.Text.Trim) > 0 Then
            ProductoS3 = Me.tbProductoS3.Text.Trim
        Else
            ProductoS3 = DBNull.Value
        End If
        ' The checkbox state is sent as ProductoSP.
        RequiereSN = Me.chbProductoSP.Checked
        If IsNumeric(Me.tbIdPedidoD.Text) = True Then
            IdPedidoD = Me.tbIdPedidoD.Text
        End If
        ' With no background image, both images are cleared so the picture box shows nothing.
        If IsNothing(Me.pbFotografia.BackgroundImage) Then
            Me.pbFotografia.Image = Nothing
            Me.pbFotografia.BackgroundImage = Nothing
        End If
        ' Only an existing line is rewritten. When pIdCompraD is 0, nothing is sent and the method
        ' returns 0.
        If pIdCompraD > 0 Then
            Dim oRecompraDetalleSP As New clsRegistrarProductoSP
            oRecompraDetalleSP.BaseDeDatos = pBDD.Trim
            oRecompraDetalleSP.Servidor = pSRV.Trim
            oRecompraDetalleSP.IdCompraE = pIdCompraE
            oRecompraDetalleSP.IdCompraD = pIdCompraD
            oRecompraDetalleSP.NoIdentificacion = NoIdentificacion
            oRecompraDetalleSP.Producto = Producto
            oRecompraDetalleSP.Cantidad = Cantidad
            oRecompraDetalleSP.Descripcion = Descripcion
            oRecompraDetalleSP.ClaveProdServ = ClaveProdServ
            oRecompraDetalleSP.ProductoPP = ProductoPP
            oRecompraDetalleSP.KitArmado = KitArmado
            oRecompraDetalleSP.RequiereSP = RequiereSP
            oRecompraDetalleSP.CantidadSP = CantidadSP
            oRecompraDetalleSP.Presentacion = Presentacion
            oRecompraDetalleSP.Contenido = Contenido
            oRecompraDetalleSP.ClaveUnidad = ClaveUnidad
            oRecompraDetalleSP.Marca = Marca
            oRecompraDetalleSP.Departamento = Departamento
            oRecompraDetalleSP.Familia = Familia
            oRecompraDetalleSP.Almacen = Almacen
            oRecompraDetalleSP.Nave = Nave
            oRecompraDetalleSP.Zona = Zona
            oRecompraDetalleSP.Anaquel = Anaquel
            oRecompraDetalleSP.Moneda = Moneda
            oRecompraDetalleSP.TipoCambio = TipoCambio
            oRecompraDetalleSP.Costo = Costo
            oRecompraDetalleSP.CostoMN = CostoMN
            oRecompraDetalleSP.PorcentajeDescuento = PorcentajeDescuento
            oRecompraDetalleSP.CodigoAlterno = CodigoAlterno
            oRecompraDetalleSP.Modelo = Modelo
            oRecompraDetalleSP.Color = Color
            oRecompraDetalleSP.Talla = Talla
            oRecompraDetalleSP.Alto = Alto
            oRecompraDetalleSP.Ancho = Ancho
            oRecompraDetalleSP.Largo = Largo
            oRecompraDetalleSP.Volumen = Volumen
            oRecompraDetalleSP.Observaciones = Observaciones
            oRecompraDetalleSP.ProductoS1 = Me.tbProductoS1.Text.Trim
            oRecompraDetalleSP.ProductoS2 = Me.tbProductoS2.Text.Trim
            oRecompraDetalleSP.ProductoS3 = Me.tbProductoS3.Text.Trim
            oRecompraDetalleSP.ProductoSP = RequiereSN
            oRecompraDetalleSP.IdPedidoD = IdPedidoD
            ' The photo is converted to bytes by oProcGenerales.Image2Bytes only when an image was
            ' loaded on this control; otherwise Nothing is sent.
            If ImagenCargada = True Then
                oRecompraDetalleSP.Fotografia = oProcGenerales.Image2Bytes(Me.pbFotografia)
            Else
                oRecompraDetalleSP.Fotografia = Nothing
            End If
            oRecompraDetalleSP.Usuario = pNombreDeUsuario
            ' Now gives the workstation's local time, not the server's.
            oRecompraDetalleSP.Fecha = Now
            oRecompraDetalleSP.IdCompraEO = pIdCompraEO
            oRecompraDetalleSP.IdCompraDO = pIdCompraDO
            oRecompraDetalleSP.RegrabarRegistro = True

            oRecompraDetalleSP = Nothing
        End If
        Return iNumeroDeActualizacionesDeEsteProducto
    End Function
    ''' <summary>
    ''' Deletes the line pIdCompraE/pIdCompraD through oMantCompras.BorrarRegistro. DoEvents after
    ''' each cursor change lets the wait cursor paint before the blocking call and the default
    ''' cursor return after it.
    ''' </summary>
    Private Function BorrarRegistro() As Boolean
        Dim iRegistrosAfectados As Boolean
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        iRegistrosAfectados = oMantCompras.BorrarRegistro(pBDD, pSRV, pIdCompraE, pIdCompraD)
        Me.Cursor = Cursors.Default
        Application.DoEvents()
        Return iRegistrosAfectados
    End Function

    ''' <summary>
    ''' Opens frmBuscarProducto modally, configured with the connection, warehouse, pDGyCP and user.
    ''' If the user did not cancel with Escape and picked a code, the code is checked with
    ''' BuscarElProductoEspecificado. Returns that code, Nothing when nothing was chosen, or "" on
    ''' any exception.
    ''' </summary>
    Private Function BuscarProducto() As String
        Dim DSBuscarProducto As New DataSet
        Dim Producto = Nothing
        Dim iDepositoSeriesEncontrados As Integer = 0

        '/ VALIDACION 1: Cargamos la forma para ingresar la busqueda del producto
        Dim oBuscarProducto As New clsBuscarP.frmBuscarProducto
        With oBuscarProducto
            .UcBuscarP1.Servidor = pSRV
            .UcBuscarP1.BaseDeDatos = pBDD
            .UcBuscarP1.Almacen = pAlmacenCompra
            .UcBuscarP1.DGyCP = pDGyCP
            .UcBuscarP1.NombreDeUsuario = pNombreDeUsuario
            ' InicializarControl runs only after all five properties above are set.
            .UcBuscarP1.InicializarControl()
            ' ShowDialog raises InvalidOperationException on a form that is already visible, so
            ' visibility is forced off first.
            .Visible = False
            .StartPosition = FormStartPosition.CenterScreen
            .ShowDialog(Me)
            Try
                If pCerrarPorEscape = False Then
                    ' A selection is taken only when the dialog was not closed by Escape and
                    ' returned a non-blank code.
                    If .UcBuscarP1.Producto.ToString.Trim.Length > 0 Then
                        Producto = .UcBuscarP1.Producto.ToString.Trim
                        ' The lookup takes the header's currency, rate and warehouse plus the
                        ' current time, so the product is priced for this purchase.
                        DSBuscarProducto = mdlProcesosGenerales.BuscarElProductoEspecificado(pBDD, pSRV, Producto, pMoneda, pTipoCambio, pAlmacenCompra, iDepositoSeriesEncontrados, Now)
                        If DSBuscarProducto.Tables("Producto").Rows.Count > 0 Then
                            Dim drRenglon = DSBuscarProducto.Tables(0).Rows(0)
                            Dim IdCompraE As Integer = drRenglon("IdCompraE")
                            Dim IdCompraD As Integer = drRenglon("IdCompraD")
                        End If
                    End If
                End If
                ' Reset here so the next search starts uncancelled.
                pCerrarPorEscape = False
            Catch ex As Exception
                ' Any failure, for example a missing "Producto" table, returns "" instead of
                ' propagating.
                Producto = ""
            End Try
        End With
        ' Forms shown with ShowDialog are not disposed when closed, so it is disposed here.
        oBuscarProducto.Dispose()
        Return Producto
    End Function
    ''' <summary>
    ''' Esta rutina hace una busqueda reducida del producto especificado por el parametro
    ''' </summary>
    ''' <param name="Descripcion">Parámetro de búsqueda de datos del producto.</param>
    ''' <returns>String</returns>
    Private Function BuscarCodigoDelProducto(ByVal Descripcion As String) As String
        ' Looks up an exact description in JALRENOR's "Productos" table. On a match, it fills the code
        ' and the alternate code and locks those inputs. With no match, it unlocks them and clears
        ' both codes so the user can type new ones.
        Dim DTX = Me.JALRENOR.Tables("Productos").Clone
        Dim coincidencias() As DataRow
        Dim ITem = Nothing
        ' Single quotes are doubled for DataTable.Select syntax: O'Neil becomes 'O''Neil'. The
        ' argument is trimmed, and the match must be exact.
        coincidencias = JALRENOR.Tables("Productos").Select("Descripcion = '" & Descripcion.Trim.Replace("'", "''") & "'")
        ' With duplicate descriptions, only the first matching row is used.
        If coincidencias.Count > 0 Then
            Me.tbProducto.Text = coincidencias.ElementAt(0)("Producto")
            ' CodigoAlterno may be DBNull, and converting DBNull to String raises an exception, so
            ' it is checked before it is assigned.
            If Not IsNothing(coincidencias.ElementAt(0)("CodigoAlterno")) AndAlso Not IsDBNull(coincidencias.ElementAt(0)("CodigoAlterno")) Then
                Me.tbCodigoAlterno.Text = coincidencias.ElementAt(0)("CodigoAlterno")

            Else
                Me.tbCodigoAlterno.Text = ""
            End If
            ' After a catalog match, the code, description and search button are disabled so the
            ' row stays tied to that catalog product.
            Me.btnProducto.Enabled = False
            Me.tbDescripcion.Enabled = False
            Me.tbProducto.Enabled = False
            Me.tbCodigoAlterno.Enabled = False
        Else
            Me.tbDescripcion.Enabled = True
            Me.btnProducto.Enabled = True
            Me.tbProducto.Enabled = True
            Me.tbCodigoAlterno.Enabled = True
            Me.tbProducto.Text = ""
            Me.tbCodigoAlterno.Text = ""
        End If
        Return ITem
    End Function
    ''' <summary>
    ''' Esta rutina hace una busqueda reducida del nombre del producto especificado por el parametro
    ''' </summary>
    ''' <param name="CodigoABuscar">Parámetro de búsqueda de datos del producto.</param>
    ''' <returns>String</returns>
    Private Function BuscarNombreDelProducto(ByVal CodigoABuscar As String) As String
        ' Returns the Descripcion of the first row from oMantCompras.NombreDelProducto. Returns ""
        ' when the code is blank or nothing is found.
        Dim Nombre As String = ""
        Dim ConsultaNombreDelProducto As OleDb.OleDbDataReader = Nothing
        ' Under binary string comparison, any non-empty string is greater than "", so this skips
        ' blank or all-space codes.
        If CodigoABuscar.Trim > "" Then
            ConsultaNombreDelProducto = oMantCompras.NombreDelProducto(pBDD, pSRV, CodigoABuscar)
            If ConsultaNombreDelProducto.HasRows Then
                ConsultaNombreDelProducto.Read()
                Nombre = ConsultaNombreDelProducto!Descripcion
            End If
            ConsultaNombreDelProducto.Close()
        End If
        Return Nombre
    End Function
    ''' <summary>
    ''' Esta rutina hace una busqueda reducida del nombre del producto especificado por el parametro en el catalogo SAT
    ''' </summary>
    ''' <param name="CodigoABuscar">Parámetro de búsqueda de datos del producto.</param>
    ''' <returns>String</returns>
    Private Function BuscarNombreDelProductoSAT(ByVal CodigoABuscar As String) As String
        ' Returns the trimmed Descripcion of the first "ProductoSAT" row for the code, or "" when
        ' there is none; ToString turns DBNull into "".
        Dim Descripcion As String = ""
        Dim DSConsealorCSAT As DataSet
        DSConsealorCSAT = Me.oConsCatSAT.DSConsultaNombreDeProducto(pBDD, pSRV, CodigoABuscar)
        If DSConsealorCSAT.Tables("ProductoSAT").Rows.Count > 0 Then
            Descripcion = DSConsealorCSAT.Tables("ProductoSAT").Rows(0)("Descripcion").ToString.Trim
        End If
        Return Descripcion
    End Function
    Private Function BuscarYValidarIdPedidoD(ByVal IdPedidoD As Integer) As Boolean
        ' Checks that the sales order line exists and that its CantidadD matches tbCantidad. It
        ' returns true silently only on an exact match; any mismatch or missing line asks the
        ' user, and No returns false.
        BuscarYValidarIdPedidoD = True
        Dim ConsultaIdPedidoD As OleDb.OleDbDataReader = Nothing
        Dim dsPedidoD As New DataSet
        ConsultaIdPedidoD = oMantPedidos.ConsultaPedidoD(pBDD, pSRV, IdPedidoD)
        If ConsultaIdPedidoD.HasRows Then
            dsPedidoD.Tables.Add("PedidoD")
            ' Load reads the reader's rows into the table so the columns can be read by name
            ' afterwards.
            dsPedidoD.Tables("PedidoD").Load(ConsultaIdPedidoD)
            If dsPedidoD.Tables.Contains("PedidoD") Then
                If dsPedidoD.Tables("PedidoD").Rows.Count > 0 Then
                    Dim Cantidad As Decimal = 0
                    ' A non-numeric quantity counts as 0 in the comparison.
                    If IsNumeric(Me.tbCantidad.Text) Then
                        Cantidad = Me.tbCantidad.Text
                    End If

                    ' Example: CantidadD 10 and tbCantidad "8" are not equal, so the user is
                    ' asked; Yes returns true. With "10" it returns true without asking.
                    If Not dsPedidoD.Tables("PedidoD").Rows(0).Item("CantidadD") = Cantidad Then
                        ' DefaultButton2 makes No the default, so pressing Enter declines the
                        ' mismatch.
                        If MsgBox("La cantidad del pedido especificado es diferente a la cantidad de producto ingresada." & ControlChars.CrLf & "    Cantidad pedido [" & dsPedidoD.Tables("PedidoD").Rows(0).Item("CantidadD").ToString.Trim & "]." & ControlChars.CrLf & "    Descripcion producto pedido [" & dsPedidoD.Tables("PedidoD").Rows(0).Item("Descripcion").ToString.Trim & "]. Es correcto?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Question, "CANTIDADES DIFERENTES") = MsgBoxResult.Yes Then
                            BuscarYValidarIdPedidoD = True
                        Else
                            BuscarYValidarIdPedidoD = False
                        End If
                    Else
                        BuscarYValidarIdPedidoD = True
                    End If

                Else
                    ' The line was found but returned no rows; the user may still accept the
                    ' product without the link.
                    If MsgBox("El registro [IdPedidoD] No existe. Ingresar el producto de todos modos?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Question, "IdPedidoD NO EXISTE") = MsgBoxResult.Yes Then
                        BuscarYValidarIdPedidoD = True
                    Else
                        BuscarYValidarIdPedidoD = False
                    End If
                End If
            Else
                If MsgBox("El registro [IdPedidoD] No existe. Ingresar el producto de todos modos?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Question, "IdPedidoD NO EXISTE") = MsgBoxResult.Yes Then
                    BuscarYValidarIdPedidoD = True
                Else
                    BuscarYValidarIdPedidoD = False
                End If
            End If
        Else
            ConsultaIdPedidoD.Close()
            If MsgBox("El registro [IdPedidoD] No existe. Ingresar el producto de todos modos?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Question, "IdPedidoD NO EXISTE") = MsgBoxResult.Yes Then
                BuscarYValidarIdPedidoD = True
            Else
                BuscarYValidarIdPedidoD = False
            End If
        End If
        Return BuscarYValidarIdPedidoD
    End Function
    ''' <summary>
    ''' Funcion que guarda la informacion de los productos adquiridos que se encuentran en la forma.
    ''' </summary>
    ''' <returns>Devuelve un valor de [0] en caso de que no se haya podido actualizar el renglon de la partida en el pedido de compra, si es mayor a cero [0] es por que ya esta registraodo ese producto en la partida del pedido</returns>
    Private Function GrabarRegistroCompraDetalle() As Integer
        ' Registers the code on header pIdCompraE through RegistrarCompraDetalle. It expects a row
        ' with Resultado "OK" and returns its IdCompraD. Otherwise it shows an error and returns
        ' 0; a blank code returns 0 without a message.
        Dim iRegistroProductoAceptado As Integer = 0
        Dim ConsultaRegistroDetalle As OleDb.OleDbDataReader = Nothing
        Dim Producto As String = Nothing

        If Me.tbProducto.Text.Trim.Length > 0 Then
            Producto = Me.tbProducto.Text.Trim
            ConsultaRegistroDetalle = oMantCompras.RegistrarCompraDetalle(pBDD, pSRV, pIdCompraE, Producto)
            If ConsultaRegistroDetalle.HasRows Then
                ConsultaRegistroDetalle.Read()
                ' Only the first row is read; any other Resultado is treated as a failure.
                If ConsultaRegistroDetalle.Item("Resultado") = "OK" Then
                    iRegistroProductoAceptado = ConsultaRegistroDetalle.Item("IdCompraD")
                Else
                    iRegistroProductoAceptado = 0
                    MsgBox("Ocurrio un error al actualizar el registro", MsgBoxStyle.Critical, "ERROR AL REGRABAR")
                End If
            Else
                iRegistroProductoAceptado = 0
                MsgBox("Ocurrio un error al actualizar el registro", MsgBoxStyle.Critical, "ERROR AL REGRABAR")
            End If
            ConsultaRegistroDetalle.Close()
        End If
        Return iRegistroProductoAceptado
    End Function
    Private Function ObtenerNombreDelProducto(ByVal Producto As String) As String
        ' Same lookup as BuscarNombreDelProducto, through mdlDefinicionesGlobales.oMantCompras,
        ' with the result trimmed and no check for a blank code; ToString turns DBNull into "".
        Dim Descripcion As String = ""
        Dim ConsultaNombreDelProducto As OleDb.OleDbDataReader = Nothing
        ConsultaNombreDelProducto = mdlDefinicionesGlobales.oMantCompras.NombreDelProducto(pBDD, pSRV, Producto)
        If ConsultaNombreDelProducto.HasRows Then
            ConsultaNombreDelProducto.Read()
            Descripcion = ConsultaNombreDelProducto!Descripcion.ToString.Trim
        End If
        ConsultaNombreDelProducto.Close()
        Return Descripcion
    End Function



    Private Function ValidaProductoUtilizado() As Integer
        ' ValidarSiExisteElProducto returns 1 when the code matches an existing product and 2 when
        ' it matches an alternate code, as the prompts state; any other value is treated as no
        ' match. In every non-blank case, UcCapturarPrecios1 gets the current line and code. A
        ' blank code changes nothing and returns 0.
        ValidaProductoUtilizado = 0
        ' The first check runs whenever a code is present. Example: with Privez false and
        ' CodigoCapturado "A1", typing "A1" again skips the lookup, while "B2" triggers it.
        If Privez = True Then
            If Me.tbProducto.Text.Trim.Length > 0 Then
                ValidaProductoUtilizado = ValidarSiExisteElProducto()
            End If
        Else
            If CodigoCapturado <> Me.tbProducto.Text.Trim Then
                If Me.tbProducto.Text.Trim.Length > 0 Then
                    ValidaProductoUtilizado = ValidarSiExisteElProducto()
                End If
            End If
        End If
        If ValidaProductoUtilizado = 1 Then
            ' Yes fills the form from the existing product; No keeps the typed data, but the code
            ' is still recorded as handled.
            If MsgBox("Ya existe un producto registrado con el codigo [" & Me.tbProducto.Text.Trim & "]. Desea utilizar la información para alimentar este registro?.", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "PRODUCTO REGISTRADO") = MsgBoxResult.Yes Then
                UsarProducto = True
                BuscarInformacionDelProducto()
            End If
            CodigoCapturado = Me.tbProducto.Text.Trim
            ' Reuse IDs go to the pricing control only when the user accepted; the current line
            ' IDs and code are sent either way.
            If UsarProducto = True Then
                Me.UcCapturarPrecios1.UsarIdCompraE = UsarIdCompraE
                Me.UcCapturarPrecios1.UsarIdCompraD = UsarIdCompraD
                Me.UcCapturarPrecios1.UsarProducto = UsarProducto
            End If
            Me.UcCapturarPrecios1.IdCompraE = pIdCompraE
            Me.UcCapturarPrecios1.IdCompraD = pIdCompraD
            Me.UcCapturarPrecios1.Producto = Me.tbProducto.Text.Trim
            Privez = True
        ElseIf ValidaProductoUtilizado = 2 Then
            ' Same flow as the branch above, except that the data comes from
            ' BuscarInformacionDelCodigoAlterno.
            If MsgBox("Ya existe un producto registrado con el codigo alterno [" & Me.tbProducto.Text.Trim & "]. Desea utilizar la información para alimentar este registro?.", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "PRODUCTO REGISTRADO") = MsgBoxResult.Yes Then
                UsarProducto = True
                BuscarInformacionDelCodigoAlterno()
            End If
            CodigoCapturado = Me.tbProducto.Text.Trim
            If UsarProducto = True Then
                Me.UcCapturarPrecios1.UsarIdCompraE = UsarIdCompraE
                Me.UcCapturarPrecios1.UsarIdCompraD = UsarIdCompraD
                Me.UcCapturarPrecios1.UsarProducto = UsarProducto
            End If
            Me.UcCapturarPrecios1.IdCompraE = pIdCompraE
            Me.UcCapturarPrecios1.IdCompraD = pIdCompraD
            Me.UcCapturarPrecios1.Producto = Me.tbProducto.Text.Trim
            Privez = True
        Else
            ' No existing product: the code is only recorded and passed to the pricing control.
            If Me.tbProducto.Text.Trim.Length > 0 Then
                CodigoCapturado = Me.tbProducto.Text.Trim
                Me.UcCapturarPrecios1.IdCompraE = pIdCompraE
                Me.UcCapturarPrecios1.IdCompraD = pIdCompraD
                Me.UcCapturarPrecios1.Producto = Me.tbProducto.Text.Trim
                Privez = True
            End If
        End If
        Return ValidaProductoUtilizado
    End Function

#End Region

End Class

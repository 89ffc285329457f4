Imports garveVex.mdlDefinicionesGlobales
Imports System.ComponentModel

''' <summary>
''' Saves an edited product on a purchase line by running a chain of data calls on a
''' BackgroundWorker while this small progress-bar window stays up. The caller first assigns every
''' input through the write-only properties, which only copy values into matching private fields,
''' and then calls RegrabarProcesoRegistro. The DoWork handler passes those fields to
''' RegrabarProductoSP, which updates the detail record, then the photo, and then, if asked, copies
''' prices from a previous product. Each step is judged by a Resultado column equal to OK, and
''' failures are reported with message boxes. When the work ends, any thrown exception is shown and
''' the window is hidden, not closed.
''' </summary>
Public Class frmGrabaEnSP

    ''' <summary>
    ''' The database and server names go unchanged to every data call. Set them, like all other
    ''' inputs, before RegrabarProcesoRegistro, because the worker reads the fields when it runs.
    ''' </summary>
    Public WriteOnly Property BaseDeDatos As String
        Set(value As String)
            pBaseDeDatos = value
        End Set
    End Property

    Public WriteOnly Property Servidor As String
        Set(value As String)
            pServidor = value
        End Set
    End Property

    ''' <summary>
    ''' IdCompraE and IdCompraD pick the purchase header and detail line. Both go to the detail
    ''' update and to the photo update.
    ''' </summary>
    Public WriteOnly Property IdCompraE As Integer
        Set(value As Integer)
            pIdCompraE = value
        End Set
    End Property

    Public WriteOnly Property IdCompraD As Integer
        Set(value As Integer)
            pIdCompraD = value
        End Set
    End Property

    ''' <summary>
    ''' Object-typed inputs like this one are passed on without conversion, so whatever the caller
    ''' stores, including Nothing, reaches the data layer as it is.
    ''' </summary>
    Public WriteOnly Property NoIdentificacion As Object
        Set(value As Object)
            pNoIdentificacion = value
        End Set
    End Property


    Public WriteOnly Property Producto As String
        Set(value As String)
            pProducto = value
        End Set
    End Property


    ''' <summary>
    ''' Cantidad goes to the detail update just after TipoCambio, not in the position it holds among
    ''' RegrabarProductoSP's parameters. Keep that order if either signature changes.
    ''' </summary>
    Public WriteOnly Property Cantidad As Decimal
        Set(value As Decimal)
            pCantidad = value
        End Set
    End Property


    Public WriteOnly Property Descripcion As String
        Set(value As String)
            pDescripcion = value
        End Set
    End Property

    ''' <summary>
    ''' The value arrives as a String but is kept in an Object field and forwarded as Object.
    ''' </summary>
    Public WriteOnly Property ClaveProdServ As String
        Set(value As String)
            pClaveProdServ = value
        End Set
    End Property

    Public WriteOnly Property ProductoPP As Boolean
        Set(value As Boolean)
            pProductoPP = value
        End Set
    End Property

    Public WriteOnly Property KitArmado As Boolean
        Set(value As Boolean)
            pKitArmado = value
        End Set
    End Property

    Public WriteOnly Property RequiereSP As Boolean
        Set(value As Boolean)
            pRequiereSP = value
        End Set
    End Property

    Public WriteOnly Property CantidadSP As Integer
        Set(value As Integer)
            pCantidadSP = value
        End Set
    End Property

    Public WriteOnly Property Presentacion As Object
        Set(value As Object)
            pPresentacion = value
        End Set
    End Property


    Public WriteOnly Property Contenido As Decimal
        Set(value As Decimal)
            pContenido = value
        End Set
    End Property

    Public WriteOnly Property ClaveUnidad As Object
        Set(value As Object)
            pClaveUnidad = value
        End Set
    End Property

    Public WriteOnly Property Marca As Object
        Set(value As Object)
            pMarca = value
        End Set
    End Property

    Public WriteOnly Property Departamento As Object
        Set(value As Object)
            pDepartamento = value
        End Set
    End Property

    Public WriteOnly Property Familia As Object
        Set(value As Object)
            pFamilia = value
        End Set
    End Property

    Public WriteOnly Property Almacen As Object
        Set(value As Object)
            pAlmacen = value
        End Set
    End Property

    Public WriteOnly Property Nave As Object
        Set(value As Object)
            pNave = value
        End Set
    End Property

    Public WriteOnly Property Zona As Object
        Set(value As Object)
            pZona = value
        End Set
    End Property

    Public WriteOnly Property Anaquel As Object
        Set(value As Object)
            pAnaquel = value
        End Set
    End Property


    Public WriteOnly Property Moneda As String
        Set(value As String)
            pMoneda = value
        End Set
    End Property


    Public WriteOnly Property TipoCambio As Decimal
        Set(value As Decimal)
            pTipoCambio = value
        End Set
    End Property


    Public WriteOnly Property Costo As Decimal
        Set(value As Decimal)
            pCosto = value
        End Set
    End Property


    Public WriteOnly Property CostoMN As Decimal
        Set(value As Decimal)
            pCostoMN = value
        End Set
    End Property


    Public WriteOnly Property PorcentajeDescuento As Decimal
        Set(value As Decimal)
            pPorcentajeDescuento = value
        End Set
    End Property


    Public WriteOnly Property CodigoAlterno As Object
        Set(value As Object)
            pCodigoAlterno = value
        End Set
    End Property

    Public WriteOnly Property Modelo As Object
        Set(value As Object)
            pModelo = value
        End Set
    End Property

    Public WriteOnly Property Color As Object
        Set(value As Object)
            pColor = value
        End Set
    End Property


    Public WriteOnly Property Talla As Object
        Set(value As Object)
            pTalla = value
        End Set
    End Property

    Public WriteOnly Property Alto As Integer
        Set(value As Integer)
            pAlto = value
        End Set
    End Property


    Public WriteOnly Property Ancho As Integer
        Set(value As Integer)
            pAncho = value
        End Set
    End Property


    Public WriteOnly Property Largo As Integer
        Set(value As Integer)
            pLargo = value
        End Set
    End Property


    Public WriteOnly Property Volumen As Decimal
        Set(value As Decimal)
            pVolumen = value
        End Set
    End Property


    Public WriteOnly Property Observaciones As Object
        Set(value As Object)
            pObservaciones = value
        End Set
    End Property


    Public WriteOnly Property ProductoS1 As Object
        Set(value As Object)
            pProductoS1 = value
        End Set
    End Property

    Public WriteOnly Property ProductoS2 As Object
        Set(value As Object)
            pProductoS2 = value
        End Set
    End Property

    Public WriteOnly Property ProductoS3 As Object
        Set(value As Object)
            pProductoS3 = value
        End Set
    End Property

    Public WriteOnly Property ProductoSP As Boolean
        Set(value As Boolean)
            pProductoSP = value
        End Set
    End Property


    Public WriteOnly Property IdPedidoD As Object
        Set(value As Object)
            pIdPedidoD = value
        End Set
    End Property


    ''' <summary>
    ''' Fotografia is not part of the detail update. It is sent on its own to RegrabarFotografia,
    ''' and only after the detail update returns OK.
    ''' </summary>
    Public WriteOnly Property Fotografia As Object
        Set(value As Object)
            pFotografia = value
        End Set
    End Property

    Public WriteOnly Property Usuario As String
        Set(value As String)
            pUsuario = value
        End Set
    End Property

    Public WriteOnly Property Fecha As Date
        Set(value As Date)
            pFecha = value
        End Set
    End Property

    ''' <summary>
    ''' IdCompraEO and IdCompraDO are forwarded to the detail update together with the current
    ''' line's ids and have no other use here.
    ''' </summary>
    Public WriteOnly Property IdCompraEO As Object
        Set(value As Object)
            pIdCompraEO = value
        End Set
    End Property

    Public WriteOnly Property IdCompraDO As Object
        Set(value As Object)
            pIdCompraDO = value
        End Set
    End Property

    ''' <summary>
    ''' When True, prices are copied from ProductoAnterior to Producto after the detail and photo
    ''' steps. When False, that step and its failure code are skipped.
    ''' </summary>
    Public WriteOnly Property CopiarPrecios As Boolean
        Set(value As Boolean)
            pCopiarPrecios = value
        End Set
    End Property

    ''' <summary>
    ''' Only the price copy reads this value, so it matters only when CopiarPrecios is True.
    ''' </summary>
    Public WriteOnly Property ProductoAnterior As Object
        Set(value As Object)
            pProductoAnterior = value
        End Set
    End Property


    ''' <summary>
    ''' These are the backing fields for the write-only properties, and only the DoWork handler
    ''' reads them. A field whose property was never set keeps its initial value.
    ''' </summary>
    Dim pBaseDeDatos As String = Nothing
    Dim pServidor As String = Nothing
    ''' <summary>
    ''' Assigning Nothing to a value-type field gives its default: 0 for Integer and Decimal, False
    ''' for Boolean, and the minimum Date for pFecha. An unset number is therefore sent as 0, not as
    ''' a database null.
    ''' </summary>
    Dim pIdCompraE As Integer = Nothing
    Dim pIdCompraD As Integer = Nothing
    Dim pNoIdentificacion As Object = Nothing
    Dim pProducto As String = Nothing
    Dim pCantidad As Decimal = Nothing
    Dim pDescripcion As String = Nothing
    Dim pClaveProdServ As Object = Nothing
    Dim pProductoPP As Boolean = Nothing
    Dim pKitArmado As Boolean = Nothing
    Dim pRequiereSP As Boolean = Nothing
    Dim pCantidadSP As Integer = Nothing
    Dim pPresentacion As Object = Nothing
    Dim pContenido As Decimal = Nothing
    Dim pClaveUnidad As Object = Nothing
    Dim pMarca As Object = Nothing
    Dim pDepartamento As Object = Nothing
    Dim pFamilia As Object = Nothing
    Dim pAlmacen As Object = Nothing
    Dim pNave As Object = Nothing
    Dim pZona As Object = Nothing
    Dim pAnaquel As Object = Nothing
    Dim pMoneda As String = Nothing
    Dim pTipoCambio As Decimal = Nothing
    Dim pCosto As Decimal = Nothing
    Dim pCostoMN As Decimal = Nothing
    Dim pPorcentajeDescuento As Decimal = Nothing
    Dim pCodigoAlterno As Object = Nothing
    Dim pModelo As Object = Nothing
    Dim pColor As Object = Nothing
    Dim pTalla As Object = Nothing
    Dim pAlto As Integer = Nothing
    Dim pAncho As Integer = Nothing
    Dim pLargo As Integer = Nothing
    Dim pVolumen As Decimal = Nothing
    Dim pObservaciones As Object = Nothing
    Dim pProductoS1 As Object = Nothing
    Dim pProductoS2 As Object = Nothing
    Dim pProductoS3 As Object = Nothing
    Dim pProductoSP As Boolean = Nothing
    Dim pIdPedidoD As Object = Nothing
    Dim pFotografia As Object = Nothing
    Dim pUsuario As String = Nothing
    Dim pFecha As Date = Nothing
    Dim pIdCompraEO As Object = Nothing
    Dim pIdCompraDO As Object = Nothing
    Dim pCopiarPrecios As Boolean = Nothing
    Dim pProductoAnterior As Object = Nothing

    ''' <summary>
    ''' Starts the save on a thread-pool thread and returns at once. BackgroundWorker throws
    ''' InvalidOperationException if a previous run is still busy, so start only one run at a time.
    ''' </summary>
    Public Sub RegrabarProcesoRegistro()
        RegrabarSegundoPlano.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. It passes the current field values, the worker and the event
    ''' arguments to RegrabarProductoSP and stores the returned code in e.Result.
    ''' </summary>
    Private Sub RegrabarSegundoPlano_DoWork(ByVal sender As Object,
                                     ByVal e As System.ComponentModel.DoWorkEventArgs) _
                                     Handles RegrabarSegundoPlano.DoWork
        Dim resultado As Long
        ' The sender is the worker that raised DoWork, RegrabarSegundoPlano.
        Dim oBackgroundWorker As BackgroundWorker = CType(sender, BackgroundWorker)

        resultado = RegrabarProductoSP(pBaseDeDatos, pServidor, pIdCompraE, pIdCompraD, pNoIdentificacion, pProducto, pCantidad, pDescripcion, pClaveProdServ, pProductoPP, pKitArmado, pRequiereSP, pCantidadSP, pPresentacion, pContenido, pClaveUnidad, pMarca, pDepartamento, pFamilia, pAlmacen, pNave, pZona, pAnaquel, pMoneda, pTipoCambio, pCosto, pCostoMN, pPorcentajeDescuento, pCodigoAlterno, pModelo, pColor, pTalla, pAlto, pAncho, pLargo, pVolumen, pObservaciones, pProductoS1, pProductoS2, pProductoS3, pProductoSP, pIdPedidoD, pFotografia, pUsuario, pFecha, pIdCompraEO, pIdCompraDO, pCopiarPrecios, pProductoAnterior, oBackgroundWorker, e)
        ' e.Result becomes a boxed Long: 1 when the price copy fails and 0 otherwise.
        e.Result = resultado
    End Sub

    ''' <summary>
    ''' Runs the steps in order and shows a message box for each failed step. Example: detail OK,
    ''' photo fails, CopiarPrecios False gives a photo error message and returns 0. Detail OK,
    ''' CopiarPrecios True and a copy result other than OK gives 1.
    ''' </summary>
    Private Function RegrabarProductoSP(ByVal BaseDeDatos As String, ByVal Servidor As String, ByVal IdCompraE As Integer, ByVal IdCompraD As Integer, ByVal NoIdentificacion As Object, ByVal Producto As String, ByVal Cantidad As Decimal, ByVal Descripcion As String, ByVal ClaveProdServ As Object, ByVal ProductoPP As Boolean, ByVal KitArmado As Boolean, ByVal RequiereSP As Boolean, ByVal CantidadSP As Integer, ByVal Presentacion As Object, ByVal Contenido As Decimal, ByVal ClaveUnidad As Object, ByVal Marca As Object, ByVal Departamento As Object, ByVal Familia As Object, ByVal Almacen As Object, ByVal Nave As Object, ByVal Zona As Object, ByVal Anaquel As Object, ByVal Moneda As String, ByVal TipoCambio As Decimal, ByVal Costo As Decimal, ByVal CostoMN As Decimal, ByVal PorcentajeDescuento As Decimal, ByVal CodigoAlterno As Object, ByVal Modelo As Object, ByVal Color As Object, ByVal Talla As Object, ByVal Alto As Integer, ByVal Ancho As Integer, ByVal Largo As Integer, ByVal Volumen As Decimal, ByVal Observaciones As Object, ByVal ProductoS1 As Object, ByVal ProductoS2 As Object, ByVal ProductoS3 As Object, ByVal ProductoSP As Boolean, ByVal IdPedidoD As Object, ByVal Fotografia As Object, ByVal Usuario As String, ByVal Fecha As Date, ByVal IdCompraEO As Object, ByVal IdCompraDO As Object, ByVal CopiarPrecios As Boolean, ByVal ProductoAnterior As Object, worker As System.ComponentModel.BackgroundWorker, e As System.ComponentModel.DoWorkEventArgs) As Long
        ' Starts at 0, and only a failed price copy sets it to 1. A rejected detail update
        ' therefore also ends with 0, and its message box is the only sign of it.
        Dim resultado As Long = 0
        Dim lector As System.Data.OleDb.OleDbDataReader = Nothing

        ' The detail update returns a reader whose first row must carry Resultado equal to OK. An
        ' empty result or any other value counts as failure.
        lector = oMantCompras.ActualizarRegistroCompraDetalle(BaseDeDatos, Servidor, IdCompraE, IdCompraD, NoIdentificacion, Producto, Descripcion, ClaveProdServ, ProductoPP, KitArmado, RequiereSP, CantidadSP, Presentacion, Contenido, ClaveUnidad, Marca, Departamento, Familia, Almacen, Nave, Zona, Anaquel, Moneda, TipoCambio, Cantidad, Costo, PorcentajeDescuento, CodigoAlterno, Modelo, Color, Talla, Alto, Ancho, Largo, Volumen, Observaciones, ProductoS1, ProductoS2, ProductoS3, Usuario, Fecha, IdCompraEO, IdCompraDO)

        ' Only the first row is read; any later rows are ignored.
        If lector.HasRows = True Then
            lector.Read()
            ' With late binding, the column value is compared with OK as a string.
            If lector("Resultado") = "OK" Then
                ' The reader is closed before lector is reassigned to the photo call's reader, so
                ' the detail reader is not left open.
                lector.Close()
                'Actualiza la fotografia del producto
                lector = oMantCompras.RegrabarFotografia(BaseDeDatos, Servidor, IdCompraE, IdCompraD, Fotografia)
                ' A failed photo update only shows a message. It leaves resultado unchanged and
                ' does not stop the price copy.
                If lector.HasRows = True Then
                    lector.Read()
                    If lector("Resultado") = "OK" Then
                        'No hay problema
                    Else
                        'Si hay un error al actualizar la foto
                        MsgBox("Ocurrio un error al actualizar la imagen", vbCritical, "ERROR AL GRABAR IMAGEN")
                    End If
                Else
                    'Si hay un error al actualizar la foto
                    MsgBox("Ocurrio un error al actualizar la imagen", vbCritical, "ERROR AL GRABAR IMAGEN")
                End If
                ' Closes the photo reader on every path before the optional price copy.
                lector.Close()

                'Copia los precios del producto anterior si asi se solicita
                If CopiarPrecios = True Then
                    ' This call gets only the connection and the two product values, not the
                    ' purchase ids.
                    lector = oMantCompras.CopiarPreciosDelProducto(BaseDeDatos, Servidor, Producto, ProductoAnterior)
                    If lector.HasRows = True Then
                        lector.Read()
                        If lector("Resultado") = "OK" Then
                            'No hay problema
                            lector.Close()
                            ' A successful copy keeps the result at 0.
                            resultado = 0
                        Else
                            ' 1 marks a failed price copy. This reader stays open here and is
                            ' closed after the branch.
                            resultado = 1
                            MsgBox("Ocurrio un error al actualizar el registro IMPORTES", vbCritical, "ERROR AL REGRABAR")
                        End If
                    Else
                        ' An empty reply from the price copy counts as a failure, just like a
                        ' value other than OK.
                        resultado = 1
                        MsgBox("Ocurrio un error al actualizar el registro IMPORTES", vbCritical, "ERROR AL REGRABAR")
                    End If
                Else
                    ' With no price copy, lector still refers to the photo reader closed above.
                    lector.Close()
                    resultado = 0
                End If
                ' Closes the price reader left open by the failure branches. On the other paths it
                ' repeats a close already done.
                lector.Close()
            Else
                ' A detail row other than OK stops the chain, so neither the photo update nor the
                ' price copy runs.
                lector.Close()
                MsgBox("Ocurrio un error al actualizar el registro de producto", vbCritical, "ERROR AL REGRABAR")
            End If
        Else
            ' A detail update that returns no rows is treated like a rejected update.
            lector.Close()
            MsgBox("Ocurrio un error al actualizar el registro de producto", vbCritical, "ERROR AL REGRABAR")
        End If


        Return resultado
    End Function


    Private Sub RegrabarSegundoPlano_ProgressChanged(ByVal sender As Object,
    ByVal e As System.ComponentModel.ProgressChangedEventArgs) _
    Handles RegrabarSegundoPlano.ProgressChanged

    End Sub

    ''' <summary>
    ''' Runs after the worker ends, whether or not it succeeded. e.Error is set when anything in
    ''' RegrabarProductoSP threw, such as an exception from a data call.
    ''' </summary>
    Private Sub RegrabarSegundoPlano_RunWorkerCompleted(ByVal sender As Object,
                                                 ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) _
                                                 Handles RegrabarSegundoPlano.RunWorkerCompleted
        ' After any error message the form is hidden rather than closed, so the instance and its
        ' worker remain and can be started again.
        If e.Error IsNot Nothing Then
            MsgBox(e.Error.Message, MsgBoxStyle.Critical)
        End If

        'Ocultar la ventana de progreso
        Me.Hide()

    End Sub

End Class

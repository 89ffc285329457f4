Imports System.ComponentModel

''' <summary>
''' A hidden helper window that only hosts the PedidoSegundoPlano worker. Callers assign the
''' write-only properties, then call IniciarProcesoPedido, and the worker thread passes the stored
''' values to RegistrarProductoPedidoSP.
''' </summary>
Public Class frmGrabaEnSP

    ''' <summary>
    ''' These are the backing fields for the write-only properties. DoWork reads them on the worker
    ''' thread, so they must all be assigned before IniciarProcesoPedido and left alone until the
    ''' work ends.
    ''' </summary>
    Dim pBaseDeDatos As String = Nothing
    Dim pServidor As String = Nothing
    Dim pIdEncabezado As Integer = 0
    Dim pIdDetalle As Integer = 0
    Dim pProveedor As Integer = 0
    Dim pCliente As Integer = 0
    Dim pVendedor As Integer = 0
    Dim pCLaveProdServ As Object = Nothing
    Dim pProducto As Object = Nothing
    Dim pDescripcion As String = Nothing
    ''' <summary>
    ''' Nothing on a Decimal yields 0, so an unset quantity or amount is sent as zero.
    ''' </summary>
    Dim pCantidad As Decimal = Nothing
    Dim pClaveUnidad As Object = Nothing
    Dim pMoneda As String = Nothing
    Dim pTipoCambio As String = Nothing
    Dim pPrecioPorUnidad As Decimal = Nothing
    Dim pPrecioPorUnidadMN As Decimal = Nothing
    Dim pImportePedido As Decimal = Nothing
    Dim pImportePedidoMN As Decimal = Nothing
    Dim pIdVentaE As Object = Nothing
    Dim pIdVentaD As Object = Nothing
    Dim pEjecutarProceso As Boolean = False

    ''' <summary>
    ''' The properties have setters only, so stored values cannot be read back through them, and
    ''' nothing checks a value before it is kept.
    ''' </summary>
    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            pBaseDeDatos = value
        End Set
    End Property

    Public WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            pServidor = value
        End Set
    End Property

    Public WriteOnly Property IdEncabezado() As Integer
        Set(ByVal value As Integer)
            pIdEncabezado = value
        End Set
    End Property

    Public WriteOnly Property IdDetalle() As Integer
        Set(ByVal value As Integer)
            pIdDetalle = value
        End Set
    End Property

    Public WriteOnly Property Proveedor() As Integer
        Set(ByVal value As Integer)
            pProveedor = value
        End Set
    End Property

    Public WriteOnly Property Cliente() As Integer
        Set(ByVal value As Integer)
            pCliente = value
        End Set
    End Property

    Public WriteOnly Property Vendedor() As Integer
        Set(ByVal value As Integer)
            pVendedor = value
        End Set
    End Property

    Public WriteOnly Property ClaveProdServ() As Object
        Set(ByVal value As Object)
            pCLaveProdServ = value
        End Set
    End Property

    Public WriteOnly Property Producto() As Object
        Set(ByVal value As Object)
            pProducto = value
        End Set
    End Property

    Public WriteOnly Property Descripcion() As String
        Set(ByVal value As String)
            pDescripcion = value
        End Set
    End Property

    Public WriteOnly Property Cantidad() As Decimal
        Set(ByVal value As Decimal)
            pCantidad = value
        End Set
    End Property

    Public WriteOnly Property ClaveUnidad() As Object
        Set(ByVal value As Object)
            pClaveUnidad = value
        End Set
    End Property

    Public WriteOnly Property Moneda() As String
        Set(ByVal value As String)
            pMoneda = value
        End Set
    End Property

    Public WriteOnly Property TipoCambio() As Decimal
        Set(ByVal value As Decimal)
            pTipoCambio = value
        End Set
    End Property

    Public WriteOnly Property PrecioPorUnidad() As Decimal
        Set(ByVal value As Decimal)
            pPrecioPorUnidad = value
        End Set
    End Property

    Public WriteOnly Property PrecioPorUnidadMN() As Decimal
        Set(ByVal value As Decimal)
            pPrecioPorUnidadMN = value
        End Set
    End Property

    Public WriteOnly Property ImportePedido() As Decimal
        Set(ByVal value As Decimal)
            pImportePedido = value
        End Set
    End Property

    Public WriteOnly Property ImportePedidoMN() As Decimal
        Set(ByVal value As Decimal)
            pImportePedidoMN = value
        End Set
    End Property

    Public WriteOnly Property IdVentaE() As Object
        Set(ByVal value As Object)
            pIdVentaE = value
        End Set
    End Property

    Public WriteOnly Property IdVentaD() As Object
        Set(ByVal value As Object)
            pIdVentaD = value
        End Set
    End Property

    ''' <summary>
    ''' Starts DoWork on a thread-pool thread and returns at once; calling it again while the worker
    ''' is still busy makes BackgroundWorker throw InvalidOperationException.
    ''' </summary>
    Public Sub IniciarProcesoPedido()
        PedidoSegundoPlano.RunWorkerAsync()
    End Sub

    Private Sub PedidoSegundoPlano_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles PedidoSegundoPlano.DoWork
        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)
        ' Any exception thrown by the header or detail updates ends DoWork early, and
        ' BackgroundWorker hands it to RunWorkerCompleted in e.Error.
        e.Result = RegistrarProductoPedidoSP(pBaseDeDatos, pServidor, pIdEncabezado, pIdDetalle, pProveedor, pCliente, pVendedor, pCLaveProdServ, pProducto, pDescripcion, pCantidad, pClaveUnidad, pMoneda, pTipoCambio, pPrecioPorUnidad, pPrecioPorUnidadMN, pIdVentaE, pIdVentaD, worker, e)
        ' The Object result is converted back to Integer; the field keeps its value because the
        ' detail id comes back unchanged.
        pIdDetalle = e.Result
    End Sub

    ''' <summary>
    ''' Runs back on the UI thread once DoWork ends; e.Result is not looked at, and any e.Error is
    ''' shown in a critical message box.
    ''' </summary>
    Private Sub VentasSegundoPlano_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles PedidoSegundoPlano.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            MsgBox(e.Error.Message, MsgBoxStyle.Critical, "ERROR AL REGISTRAR PRODUCTO")
        End If
    End Sub

    ''' <summary>
    ''' Rewrites the order header's supplier, customer and salesperson first, then the detail line,
    ''' in that order; each header step is skipped when its id is zero or negative.
    ''' </summary>
    Private Function RegistrarProductoPedidoSP(ByVal BaseDeDatos As String, ByVal Servidor As String, ByVal IdEncabezado As Integer, ByVal IdDetalle As Integer, ByVal Proveedor As Integer, ByVal Cliente As Integer, ByVal Vendedor As Integer, ByVal cClaveProdServ As Object, ByVal cProducto As Object, ByVal cDescripcion As Object, ByVal cCantidad As Decimal, ByVal cClaveUnidad As Object, ByVal cMoneda As String, ByVal cTipoCambio As Decimal, ByVal cPrecioPorUnidad As Decimal, ByVal cPrecioPorUnidadMN As Decimal, ByVal cIdVentaE As Object, ByVal cIdVentaD As Object, ByVal worker As BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs) As Integer
        Dim rsDatos As OleDb.OleDbDataReader = Nothing
        Dim abrio As Boolean = False

        Dim Respuesta As String = (ActualizarProveedorPedido(BaseDeDatos, Servidor, IdEncabezado, Proveedor) & " " &
                                   ActualizarClientePedido(BaseDeDatos, Servidor, IdEncabezado, Cliente) & " " &
                                   ActualizarVendedorVenta(BaseDeDatos, Servidor, IdEncabezado, Vendedor)).Trim

        ' The detail call is expected to return a reader whose first row holds a Resultado column.
        rsDatos = oMantPedidos.ActualizarRegistroPedidoDetalle(BaseDeDatos, Servidor, IdEncabezado, IdDetalle, cClaveProdServ, cProducto, cDescripcion, cCantidad, cClaveUnidad, cMoneda, cTipoCambio, cPrecioPorUnidad, cPrecioPorUnidadMN, abrio, cIdVentaE, cIdVentaD)
        ' No rows means no check at all: the function goes on silently as if it had succeeded.
        If rsDatos.HasRows Then
            rsDatos.Read()
            ' Unlike the header updates, which only react to the text NOK, anything other than
            ' exactly OK counts as failure here.
            If rsDatos.Item("Resultado") = "OK" Then
            Else
                Respuesta = (Respuesta & " Ha ocurrido un error al actualizar la informacion del producto. Notifique al encargado de sistemas.").Trim
            End If
        End If
        rsDatos.Close()
        ' The messages are raised for RunWorkerCompleted, which shows them on the UI thread.
        If Respuesta <> "" Then Throw New Exception(Respuesta)

        ' The IdDetalle argument is returned as received, so the caller's detail id is never
        ' replaced by a value from the database.
        Return IdDetalle
    End Function
    
    ''' <summary>
    ''' Returns an empty string on success, on skip, or when the reply has no rows; only a Resultado
    ''' of exactly NOK yields the error text.
    ''' </summary>
    Private Function ActualizarProveedorPedido(ByVal BaseDeDatos As String, ByVal Servidor As String, ByVal IdEncabezado As Integer, ByVal Proveedor As Integer) As String
        Dim Respuesta As String = ""
        Dim rsDatos As OleDb.OleDbDataReader = Nothing

        ' A supplier id of 0, the field default, means none was assigned, so the header is left
        ' unchanged.
        If Proveedor > 0 Then
            rsDatos = oMantPedidos.RegrabarProveedorDePedido(BaseDeDatos, Servidor, IdEncabezado, Proveedor)
            If rsDatos.HasRows Then
                rsDatos.Read()
                If rsDatos.Item("Resultado") = "NOK" Then
                    Respuesta = "Ha ocurrido un error al actualizar la informacion del cliente en el pedido. Notifique al encargado de sistemas."
                End If
            End If
            ' Closed inside the If because a reader exists only when RegrabarProveedorDePedido was
            ' called.
            rsDatos.Close()
        End If

        Return Respuesta
    End Function

    ''' <summary>
    ''' Same pattern as ActualizarProveedorPedido for the customer: skipped for ids of 0 or less,
    ''' and an empty string unless Resultado is NOK.
    ''' </summary>
    Private Function ActualizarClientePedido(ByVal BaseDeDatos As String, ByVal Servidor As String, ByVal IdEncabezado As Integer, ByVal Cliente As Integer) As String
        Dim Respuesta As String = ""
        Dim rsDatos As OleDb.OleDbDataReader = Nothing

        If Cliente > 0 Then
            rsDatos = oMantPedidos.RegrabarClienteDePedido(BaseDeDatos, Servidor, IdEncabezado, Cliente)
            If rsDatos.HasRows Then
                rsDatos.Read()
                If rsDatos.Item("Resultado") = "NOK" Then
                    Respuesta = "Ha ocurrido un error al actualizar la informacion del cliente en el pedido. Notifique al encargado de sistemas."
                End If
            End If
            rsDatos.Close()
        End If

        Return Respuesta
    End Function


    ''' <summary>
    ''' Same pattern again for the salesperson, using RegrabarVendedorDePedido with the same header
    ''' id.
    ''' </summary>
    Private Function ActualizarVendedorVenta(ByVal BaseDeDatos As String, ByVal Servidor As String, ByVal IdEncabezado As Integer, ByVal Vendedor As Integer) As String
        Dim Respuesta As String = ""
        Dim rsDatos As OleDb.OleDbDataReader = Nothing

        If Vendedor > 0 Then
            rsDatos = oMantPedidos.RegrabarVendedorDePedido(BaseDeDatos, Servidor, IdEncabezado, Vendedor)
            If rsDatos.HasRows Then
                rsDatos.Read()
                If rsDatos.Item("Resultado") = "NOK" Then
                    Respuesta = "Ha ocurrido un error al actualizar la informacion del vendedor. Notifique al encargado de sistemas."
                End If
            End If
            rsDatos.Close()
        End If

        Return Respuesta
    End Function

End Class

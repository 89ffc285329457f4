''' <summary>
''' What the till's expenses screen (056 ucCajaEgresos) holds to pay an expense: the values set go
''' to ucCapturaDePagosPOS in frmCapturaDePagosPOS (the module's frmCapPagPOS), CapturarInformacion
''' shows it as a dialog, and CodigoDeFin gives back its end; Finalizar closes it.
''' </summary>
Public Class clsCapturaDePagosPOS

    ''' <summary>
    ''' Returns the live UcCapturaDePagosPOS1, first building a frmCapturaDePagosPOS when
    ''' frmCapPagPOS is Nothing or disposed. Values set on a form that was later replaced do not
    ''' survive into the new one.
    ''' </summary>
    Private ReadOnly Property Captura As ucCapturaDePagosPOS
        Get
            If frmCapPagPOS Is Nothing OrElse frmCapPagPOS.IsDisposed Then frmCapPagPOS = New frmCapturaDePagosPOS
            Return frmCapPagPOS.UcCapturaDePagosPOS1
        End Get
    End Property

    Public WriteOnly Property Servidor As String
        Set(value As String)
            Captura.Servidor = value
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos As String
        Set(value As String)
            Captura.BaseDeDatos = value
        End Set
    End Property
    Public WriteOnly Property Almacen As Integer
        Set(value As Integer)
            Captura.Almacen = value
        End Set
    End Property
    Public WriteOnly Property Caja As Integer
        Set(value As Integer)
            Captura.Caja = value
        End Set
    End Property
    Public WriteOnly Property TipoDeDocumento As String
        Set(value As String)
            Captura.TipoDeDocumento = value
        End Set
    End Property
    Public WriteOnly Property MonedaNacional As String
        Set(value As String)
            Captura.MonedaNacional = value
        End Set
    End Property
    Public WriteOnly Property MonedaPago As String
        Set(value As String)
            Captura.MonedaPago = value
        End Set
    End Property
    Public WriteOnly Property TipoCambio As Decimal
        Set(value As Decimal)
            Captura.TipoCambio = value
        End Set
    End Property
    Public WriteOnly Property IdPOSE As Integer
        Set(value As Integer)
            Captura.IdPOSE = value
        End Set
    End Property
    ''' <summary>
    ''' The public name NombreDeUsuario maps to the control's Usuario property, so the two sides
    ''' carry different names.
    ''' </summary>
    Public WriteOnly Property NombreDeUsuario As String
        Set(value As String)
            Captura.Usuario = value
        End Set
    End Property
    Public WriteOnly Property TotalAPagar As Decimal
        Set(value As Decimal)
            Captura.TotalAPagar = value
        End Set
    End Property
    Public WriteOnly Property TotalAPagarMN As Decimal
        Set(value As Decimal)
            Captura.TotalAPagarMN = value
        End Set
    End Property
    ''' <summary>
    ''' CodigoDeFin is the only result offered. Read it after CapturarInformacion and before
    ''' Finalizar, because afterwards the getter would build a new form and report that control's
    ''' value.
    ''' </summary>
    Public ReadOnly Property CodigoDeFin As String
        Get
            Return Captura.CodigoDeFin
        End Get
    End Property

    ''' <summary>
    ''' Initialises the control and blocks in ShowDialog until the form closes. The closed form
    ''' stays undisposed, so CodigoDeFin can still be read.
    ''' </summary>
    Public Sub CapturarInformacion()
        Captura.InicializarElFormulario()
        frmCapPagPOS.StartPosition = FormStartPosition.CenterScreen
        frmCapPagPOS.ShowDialog()
    End Sub

    ''' <summary>
    ''' Disposes the form and clears frmCapPagPOS, so the next access through Captura starts afresh.
    ''' </summary>
    Public Sub Finalizar()
        If frmCapPagPOS IsNot Nothing Then frmCapPagPOS.Dispose()
        frmCapPagPOS = Nothing
    End Sub
End Class

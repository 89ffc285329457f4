''' <summary>
''' What the sale, receivables and till screens (009, 056, 097) hold to take a payment: the values
''' set go to ucCapturaDePagos in frmCapturaDePagos (the module's frmCapPag), CapturarInformacion
''' shows it as a dialog, and CodigoDeFin and Cambio give back its end; Finalizar closes it.
''' </summary>
Public Class clsCapturaDePagos

    ''' <summary>
    ''' Creates frmCapturaDePagos on first use, or when frmCapPag has been disposed, and returns its
    ''' UcCapturaDePagos1. Every setter, getter and CapturarInformacion goes through it, so a
    ''' replacement form starts from its control's own defaults.
    ''' </summary>
    Private ReadOnly Property Captura As ucCapturaDePagos
        Get
            If frmCapPag Is Nothing OrElse frmCapPag.IsDisposed Then frmCapPag = New frmCapturaDePagos
            Return frmCapPag.UcCapturaDePagos1
        End Get
    End Property

    ''' <summary>
    ''' The setters keep nothing in this class and only pass values on to the control. They take
    ''' effect in the dialog when made before CapturarInformacion, and their order does not matter.
    ''' </summary>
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
    Public WriteOnly Property FechaDeOperacion As Date
        Set(value As Date)
            Captura.FechaDeOperacion = value
        End Set
    End Property
    Public WriteOnly Property DGyCP As DataSet
        Set(value As DataSet)
            Captura.DGyCP = value
        End Set
    End Property
    Public WriteOnly Property MonedaNacional As String
        Set(value As String)
            Captura.MonedaNacional = value
        End Set
    End Property
    Public WriteOnly Property MonedaVenta As String
        Set(value As String)
            Captura.MonedaVenta = value
        End Set
    End Property
    Public WriteOnly Property TipoCambio As Decimal
        Set(value As Decimal)
            Captura.TipoCambio = value
        End Set
    End Property
    Public WriteOnly Property Cliente As Integer
        Set(value As Integer)
            Captura.Cliente = value
        End Set
    End Property
    ''' <summary>
    ''' RFC, Regimen and ProgramaOrigen are Object-typed and passed on without conversion, so
    ''' whatever type the caller supplies reaches the control as it is.
    ''' </summary>
    Public WriteOnly Property RFC As Object
        Set(value As Object)
            Captura.RFC = value
        End Set
    End Property
    Public WriteOnly Property Regimen As Object
        Set(value As Object)
            Captura.Regimen = value
        End Set
    End Property
    Public WriteOnly Property IdVentaE As Integer
        Set(value As Integer)
            Captura.IdVentaE = value
        End Set
    End Property
    Public WriteOnly Property IdPagoE As Integer
        Set(value As Integer)
            Captura.IdPagoE = value
        End Set
    End Property
    ''' <summary>
    ''' The DataTable is handed to the control as given; this class itself neither reads nor changes
    ''' it.
    ''' </summary>
    Public WriteOnly Property AbonosAPagar As DataTable
        Set(value As DataTable)
            Captura.AbonosAPagar = value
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
    Public WriteOnly Property NombreDeUsuario As String
        Set(value As String)
            Captura.NombreDeUsuario = value
        End Set
    End Property
    Public WriteOnly Property ProgramaOrigen As Object
        Set(value As Object)
            Captura.ProgramaOrigen = value
        End Set
    End Property
    ''' <summary>
    ''' Cambio, PagoInicial, PagoInicialMN, NumeroDePagos and CodigoDeFin hold the dialog's outcome.
    ''' Read them after CapturarInformacion returns and before Finalizar: ShowDialog leaves a closed
    ''' form undisposed, but Finalizar discards it, and a later read would create a fresh form.
    ''' </summary>
    Public ReadOnly Property Cambio As Decimal
        Get
            Return Captura.Cambio
        End Get
    End Property
    Public ReadOnly Property PagoInicial As Decimal
        Get
            Return Captura.PagoInicial
        End Get
    End Property
    Public ReadOnly Property PagoInicialMN As Decimal
        Get
            Return Captura.PagoInicialMN
        End Get
    End Property
    Public ReadOnly Property NumeroDePagos As Integer
        Get
            Return Captura.NumeroDePagos
        End Get
    End Property
    Public ReadOnly Property CodigoDeFin As String
        Get
            Return Captura.CodigoDeFin
        End Get
    End Property

    ''' <summary>
    ''' Initialises the control, centres the form on screen and waits in ShowDialog until it closes.
    ''' The Captura call comes first so that frmCapPag exists.
    ''' </summary>
    Public Sub CapturarInformacion()
        Captura.InicializarElFormulario()
        frmCapPag.StartPosition = FormStartPosition.CenterScreen
        frmCapPag.ShowDialog()
    End Sub

    ''' <summary>
    ''' Ends the cycle by disposing the form and setting frmCapPag to Nothing, so the next caller's
    ''' first property access builds a new one.
    ''' </summary>
    Public Sub Finalizar()
        If frmCapPag IsNot Nothing Then frmCapPag.Dispose()
        frmCapPag = Nothing
    End Sub
End Class

''' <summary>
''' What accounts payable (052) holds to pay a supplier's instalment: the values set go to
''' ucCapturaDeAbonos in frmCapturaDeAbonos (the module's frmCapAbo), CapturarInformacion shows it
''' as a dialog, and CodigoDeFin and Cambio give back its end; Finalizar closes it.
''' </summary>
Public Class clsCapturaDeAbonos

    ''' <summary>
    ''' Every property and method below reaches the form through this getter. It builds a new
    ''' frmCapturaDeAbonos when frmCapAbo is Nothing or already disposed, and a replacement form
    ''' brings its own new control, so values set on the old one are not carried over.
    ''' </summary>
    Private ReadOnly Property Captura As ucCapturaDeAbonos
        Get
            If frmCapAbo Is Nothing OrElse frmCapAbo.IsDisposed Then frmCapAbo = New frmCapturaDeAbonos
            Return frmCapAbo.UcCapturaDeAbonos1
        End Get
    End Property

    ''' <summary>
    ''' Setters pass their values straight to the control, in any order; the dialog only sees those
    ''' set before CapturarInformacion.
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
    Public WriteOnly Property TipoDeDocumento As String
        Set(value As String)
            Captura.TipoDeDocumento = value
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
    Public WriteOnly Property MonedaCompra As String
        Set(value As String)
            Captura.MonedaCompra = value
        End Set
    End Property
    Public WriteOnly Property TipoCambio As Decimal
        Set(value As Decimal)
            Captura.TipoCambio = value
        End Set
    End Property
    Public WriteOnly Property Proveedor As Integer
        Set(value As Integer)
            Captura.Proveedor = value
        End Set
    End Property
    Public WriteOnly Property IdCompraE As Integer
        Set(value As Integer)
            Captura.IdCompraE = value
        End Set
    End Property
    Public WriteOnly Property IdAbonoE As Integer
        Set(value As Integer)
            Captura.IdAbonoE = value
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
    ''' <summary>
    ''' Read Cambio and CodigoDeFin once CapturarInformacion returns. A form closed from ShowDialog
    ''' is hidden, not disposed, so the same control still holds its results. After Finalizar, a
    ''' read builds a new form and answers from that control instead.
    ''' </summary>
    Public ReadOnly Property Cambio As Decimal
        Get
            Return Captura.Cambio
        End Get
    End Property
    Public ReadOnly Property CodigoDeFin As String
        Get
            Return Captura.CodigoDeFin
        End Get
    End Property

    ''' <summary>
    ''' Runs the control's InicializarElFormulario, then blocks in ShowDialog until the user closes
    ''' the form. frmCapAbo can be used directly because the Captura call just before guarantees it
    ''' exists.
    ''' </summary>
    Public Sub CapturarInformacion()
        Captura.InicializarElFormulario()
        frmCapAbo.StartPosition = FormStartPosition.CenterScreen
        frmCapAbo.ShowDialog()
    End Sub

    ''' <summary>
    ''' Disposes the form and clears frmCapAbo so the next use starts a new one; with no form open
    ''' it only sets the field to Nothing.
    ''' </summary>
    Public Sub Finalizar()
        If frmCapAbo IsNot Nothing Then frmCapAbo.Dispose()
        frmCapAbo = Nothing
    End Sub
End Class

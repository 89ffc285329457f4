''' <summary>
''' Opens frmUUIDEmisorCliente so the user picks the related CFDI UUIDs of one client, and hands
''' back the picked invoice IDs, payment IDs and UUIDs. Used by valtaRo frmMotivo and valvoTra
''' ucSeleccionDeImpresion: they set the connection, the client (Receptor) and VentaOAbono ("V"
''' invoices, "A" payments), call SeleccionarUUIDs and read the arrays when Resultado is True.
''' </summary>
Public Class clsUUIDEmisorCliente
    '--- Variables propiedades
    Private pBaseDeDatos As String = ""
    Private pServidor As String = ""
    Private pReceptor As Integer = 0
    Private pVentaOAbono As String = ""
    Private pResultado As Boolean = False
    Private pArrIFE As Object = Nothing, pArrIAE As Object = Nothing, pArrUUID As Object = Nothing

    ''' <summary>
    ''' Propiedad de entrada: Base de datos
    ''' </summary>
    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            pBaseDeDatos = value
        End Set
    End Property

    ''' <summary>
    ''' Propiedad de entrada: Servidor
    ''' </summary>
    Public WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            pServidor = value
        End Set
    End Property

    ''' <summary>
    ''' Propiedad de entrada: Receptor (IdSocio del cliente; la forma lo llama Cliente)
    ''' </summary>
    Public WriteOnly Property Receptor() As Integer
        Set(ByVal value As Integer)
            pReceptor = value
        End Set
    End Property

    ''' <summary>
    ''' Propiedad de entrada: Venta ("V") o Abono ("A")
    ''' </summary>
    Public WriteOnly Property VentaOAbono() As String
        Set(ByVal value As String)
            pVentaOAbono = value
        End Set
    End Property

    ''' <summary>
    ''' Propiedad de salida: True si la selección se cerró con Aceptar
    ''' </summary>
    Public ReadOnly Property Resultado() As Boolean
        Get
            Return pResultado
        End Get
    End Property

    ''' <summary>
    ''' Propiedad de salida: ArregloIdFacturaE
    ''' </summary>
    Public ReadOnly Property ArrIFE() As Object
        Get
            Return pArrIFE
        End Get
    End Property

    ''' <summary>
    ''' Propiedad de salida: ArregloIdAbonoE
    ''' </summary>
    Public ReadOnly Property ArrIAE() As Object
        Get
            Return pArrIAE
        End Get
    End Property

    ''' <summary>
    ''' Propiedad de salida: ArregloUUID
    ''' </summary>
    Public ReadOnly Property ArrUUID() As Object
        Get
            Return pArrUUID
        End Get
    End Property

    ''' <summary>
    ''' Muestra la forma de selección de UUIDs y copia a las propiedades de salida lo aceptado
    ''' </summary>
    Public Sub SeleccionarUUIDs()
        Using wForma As New frmUUIDEmisorCliente
            wForma.BaseDeDatos = pBaseDeDatos
            wForma.Servidor = pServidor
            wForma.Cliente = pReceptor
            wForma.VentaOAbono = pVentaOAbono

            wForma.ShowDialog()

            ' The form writes "A" in tbSalir only when it is left through Aceptar.
            pResultado = (wForma.tbSalir.Text = "A")
            If pResultado Then
                pArrIFE = wForma.ArrIFE
                pArrIAE = wForma.ArrIAE
                pArrUUID = wForma.ArrUUID
            Else
                pArrIFE = Nothing
                pArrIAE = Nothing
                pArrUUID = Nothing
            End If
        End Using
    End Sub
End Class

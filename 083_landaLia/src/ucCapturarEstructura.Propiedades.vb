Imports clsProcGenerales.clsProcGenerales
Imports clsGARLERA7N.clsCdeN
Imports clsArchivosXML.clsArchivosXML

Partial Public Class ucCapturarEstructura
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The host form subscribes to these two events. Their signatures come from the
    ''' CerrarElControlEventHandler and EstructuraSeleccionadaEventHandler delegate types, so any
    ''' handler must match those delegates.
    ''' </summary>
    Public Event CerrarElControl As CerrarElControlEventHandler
    Public Event EstructuraSeleccionada As EstructuraSeleccionadaEventHandler


    'Asignacion de las propiudades para generar el nombre del proceso 
    Public WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            pServidor = value
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            pBaseDeDatos = value
        End Set
    End Property

    ''' <summary>
    ''' DataSet is a reference type, so pDGyCP keeps the same object the caller passed in. Any later
    ''' change the caller makes to that DataSet is seen through this field.
    ''' </summary>
    Public WriteOnly Property DGyCP() As DataSet
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property

    ''' <summary>
    ''' The setter accepts any Integer, including zero and negative values, because it applies no
    ''' range check.
    ''' </summary>
    Public WriteOnly Property Registro() As Integer
        Set(ByVal value As Integer)
            pRegistro = value
            pNEstructura = value
        End Set
    End Property

    Public WriteOnly Property Usuario() As String
        Set(ByVal value As String)
            pUsuario = value
        End Set
    End Property

    ''' <summary>
    ''' Like Registro, this is stored as given, with no validation at this point.
    ''' </summary>
    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property

    ''' <summary>
    ''' This is the only value the host can read back from the panel, and the getter returns
    ''' pNEstructura exactly as it stands.
    ''' </summary>
    Public ReadOnly Property NEstructura() As Integer
        Get
            Return pNEstructura
        End Get
    End Property

End Class

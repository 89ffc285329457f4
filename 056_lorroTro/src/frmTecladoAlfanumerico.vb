Partial Public Class frmTecladoAlfanumerico

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Passes straight through to the embedded keyboard control, so the target text box is
    ''' stored only there; the designer starts it as Nothing.
    ''' </summary>
    Public Property CampoDestino() As System.Windows.Forms.TextBox
        Get
            Return Me.UcTecladoAlfanumerico1.CampoDestino
        End Get
        Set(ByVal Value As System.Windows.Forms.TextBox)
            Me.UcTecladoAlfanumerico1.CampoDestino = Value
        End Set
    End Property
End Class

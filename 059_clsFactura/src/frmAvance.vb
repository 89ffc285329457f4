''' <summary>
''' Progress window whose state is driven entirely from outside through write-only properties; it
''' has no close box (ControlBox is off), so the caller must close it. Every setter touches controls
''' directly, so it must be called on the thread that created the form.
''' </summary>
Public Class frmAvance
    ''' <summary>
    ''' Puts every step mark back to unchecked and the stamp count to "0", so each new instance
    ''' starts with no step shown as started or finished.
    ''' </summary>
    Sub New()
        InitializeComponent()

        txtTDisponibles.Text = "0"

        chbTimbresDisponibles.CheckState = CheckState.Unchecked
        chbRecopilandoInformacion.CheckState = CheckState.Unchecked
        chbArmandoFactura.CheckState = CheckState.Unchecked
        chbSellandoFactura.CheckState = CheckState.Unchecked
        chbGenerandoXML.CheckState = CheckState.Unchecked
        chbTimbrandoFactura.CheckState = CheckState.Unchecked
        chbGrabandoInformacion.CheckState = CheckState.Unchecked
        chbGenerandoImpresion.CheckState = CheckState.Unchecked

        chbTDisponiblesOk.CheckState = CheckState.Unchecked
        chbRInformacionOk.CheckState = CheckState.Unchecked
        chbAFacturaOk.CheckState = CheckState.Unchecked
        chbSFacturaOk.CheckState = CheckState.Unchecked
        chbGXMLOk.CheckState = CheckState.Unchecked
        chbTFacturaOk.CheckState = CheckState.Unchecked
        chbGInformacionOk.CheckState = CheckState.Unchecked
        chbGImpresionOk.CheckState = CheckState.Unchecked
    End Sub

    ''' <summary>
    ''' Backing values for the properties below. Only pDisponibles is read back, by the Disponibles
    ''' getter; the Boolean flags just keep the last value each setter received.
    ''' </summary>
    Private pDisponibles As Integer = 0
    Private pTimbresDisponibles As Boolean = False
    Private pRecopilandoInformacion As Boolean = False
    Private pArmandoFactura As Boolean = False
    Private pSellandoFactura As Boolean = False
    Private pGenerandoXML As Boolean = False
    Private pTimbrandoFactura As Boolean = False
    Private pGrabandoInformacion As Boolean = False
    Private pGenerandoImpresion As Boolean = False
    Private pTDisponibles As Boolean = False
    Private pRInformacion As Boolean = False
    Private pAFactura As Boolean = False
    Private pSFactura As Boolean = False
    Private pGXML As Boolean = False
    Private pTFactura As Boolean = False
    Private pGInformacion As Boolean = False
    Private pGImpresion As Boolean = False

    ''' <summary>
    ''' The getter returns the stored integer, not the text box contents, so edits to the box would
    ''' not show up here.
    ''' </summary>
    Public Property Disponibles As Integer
        Get
            Disponibles = pDisponibles
        End Get
        Set(ByVal pValue As Integer)
            pDisponibles = pValue
            ' Relies on implicit Integer-to-String conversion; a value of 25 appears as "25" and
            ' -1 as "-1", with no range check.
            txtTDisponibles.Text = pDisponibles
        End Set
    End Property

    ''' <summary>
    ''' Each of the eight "in progress" properties (TimbresDisponibles through GenerandoImpresion)
    ''' drives one labelled check box in the left column. True shows the box as indeterminate and
    ''' False clears it. None of them changes the matching Ok box, so finishing a step takes a
    ''' second call to its Ok property.
    ''' </summary>
    Public WriteOnly Property TimbresDisponibles As Boolean
        Set(pValue As Boolean)
            pTimbresDisponibles = pValue
            If pTimbresDisponibles Then
                MarcaIndeterminado(chbTimbresDisponibles)
            Else
                MarcaNoRealizado(chbTimbresDisponibles)
            End If
        End Set
    End Property

    Public WriteOnly Property RecopilandoInformacion As Boolean
        Set(pValue As Boolean)
            pRecopilandoInformacion = pValue
            If pRecopilandoInformacion Then
                MarcaIndeterminado(chbRecopilandoInformacion)
            Else
                MarcaNoRealizado(chbRecopilandoInformacion)
            End If
        End Set
    End Property

    Public WriteOnly Property ArmandoFactura As Boolean
        Set(pValue As Boolean)
            pArmandoFactura = pValue
            If pArmandoFactura Then
                MarcaIndeterminado(chbArmandoFactura)
            Else
                MarcaNoRealizado(chbArmandoFactura)
            End If
        End Set
    End Property

    Public WriteOnly Property SellandoFactura As Boolean
        Set(pValue As Boolean)
            pSellandoFactura = pValue
            If pSellandoFactura Then
                MarcaIndeterminado(chbSellandoFactura)
            Else
                MarcaNoRealizado(chbSellandoFactura)
            End If
        End Set
    End Property

    Public WriteOnly Property GenerandoXML As Boolean
        Set(pValue As Boolean)
            pGenerandoXML = pValue
            If pGenerandoXML Then
                MarcaIndeterminado(chbGenerandoXML)
            Else
                MarcaNoRealizado(chbGenerandoXML)
            End If
        End Set
    End Property

    Public WriteOnly Property TimbrandoFactura As Boolean
        Set(pValue As Boolean)
            pTimbrandoFactura = pValue
            If pTimbrandoFactura Then
                MarcaIndeterminado(chbTimbrandoFactura)
            Else
                MarcaNoRealizado(chbTimbrandoFactura)
            End If
        End Set
    End Property

    Public WriteOnly Property GrabandoInformacion As Boolean
        Set(pValue As Boolean)
            pGrabandoInformacion = pValue
            If pGrabandoInformacion Then
                MarcaIndeterminado(chbGrabandoInformacion)
            Else
                MarcaNoRealizado(chbGrabandoInformacion)
            End If
        End Set
    End Property

    Public WriteOnly Property GenerandoImpresion As Boolean
        Set(pValue As Boolean)
            pGenerandoImpresion = pValue
            If pGenerandoImpresion Then
                MarcaIndeterminado(chbGenerandoImpresion)
            Else
                MarcaNoRealizado(chbGenerandoImpresion)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Each of the eight "done" properties (TDisponibles through GImpresion) drives the unlabelled
    ''' Ok box that sits on the same row as its step. For example, SFactura sets chbSFacturaOk at
    ''' Y=135, beside chbSellandoFactura. True checks the box and False clears it. Nothing enforces
    ''' step order, so a caller can mark a later step done before an earlier one.
    ''' </summary>
    Public WriteOnly Property TDisponibles As Boolean
        Set(pValue As Boolean)
            pTDisponibles = pValue
            If pTDisponibles Then
                MarcaRealizado(chbTDisponiblesOk)
            Else
                MarcaNoRealizado(chbTDisponiblesOk)
            End If
        End Set
    End Property

    Public WriteOnly Property RInformacion As Boolean
        Set(pValue As Boolean)
            pRInformacion = pValue
            If pRInformacion Then
                MarcaRealizado(chbRInformacionOk)
            Else
                MarcaNoRealizado(chbRInformacionOk)
            End If
        End Set
    End Property

    Public WriteOnly Property AFactura As Boolean
        Set(pValue As Boolean)
            pAFactura = pValue
            If pAFactura Then
                MarcaRealizado(chbAFacturaOk)
            Else
                MarcaNoRealizado(chbAFacturaOk)
            End If
        End Set
    End Property

    Public WriteOnly Property SFactura As Boolean
        Set(pValue As Boolean)
            pSFactura = pValue
            If pSFactura Then
                MarcaRealizado(chbSFacturaOk)
            Else
                MarcaNoRealizado(chbSFacturaOk)
            End If
        End Set
    End Property

    Public WriteOnly Property GXML As Boolean
        Set(pValue As Boolean)
            pGXML = pValue
            If pGXML Then
                MarcaRealizado(chbGXMLOk)
            Else
                MarcaNoRealizado(chbGXMLOk)
            End If
        End Set
    End Property

    Public WriteOnly Property TFactura As Boolean
        Set(pValue As Boolean)
            pTFactura = pValue
            If pTFactura Then
                MarcaRealizado(chbTFacturaOk)
            Else
                MarcaNoRealizado(chbTFacturaOk)
            End If
        End Set
    End Property

    Public WriteOnly Property GInformacion As Boolean
        Set(pValue As Boolean)
            pGInformacion = pValue
            If pGInformacion Then
                MarcaRealizado(chbGInformacionOk)
            Else
                MarcaNoRealizado(chbGInformacionOk)
            End If
        End Set
    End Property

    Public WriteOnly Property GImpresion As Boolean
        Set(pValue As Boolean)
            pGImpresion = pValue
            If pGImpresion Then
                MarcaRealizado(chbGImpresionOk)
            Else
                MarcaNoRealizado(chbGImpresionOk)
            End If
        End Set
    End Property

    ''' <summary>
    ''' The indeterminate state is what tells a running step apart from a finished one, which is
    ''' shown as Checked. The three Marca helpers give the check boxes the only three states the
    ''' properties use.
    ''' </summary>
    Private Sub MarcaIndeterminado(ByRef CheckBox As CheckBox)
        CheckBox.CheckState = CheckState.Indeterminate
    End Sub

    Private Sub MarcaRealizado(ByRef CheckBox As CheckBox)
        CheckBox.CheckState = CheckState.Checked
    End Sub

    ''' <summary>
    ''' The reset state shared by every property's False branch and the constructor.
    ''' </summary>
    Private Sub MarcaNoRealizado(ByRef CheckBox As CheckBox)
        CheckBox.CheckState = CheckState.Unchecked
    End Sub

    ''' <summary>
    ''' Disables the whole form while the mouse pointer is over it, on top of the group box and
    ''' check boxes already being disabled in the designer.
    ''' </summary>
    Private Sub frmAvance_MouseEnter(sender As Object, e As EventArgs) Handles MyBase.MouseEnter
        Me.Enabled = False
    End Sub

    ''' <summary>
    ''' Turns the form back on when the pointer leaves, so the form is enabled again whenever the
    ''' pointer is outside it.
    ''' </summary>
    Private Sub frmAvance_MouseLeave(sender As Object, e As EventArgs) Handles MyBase.MouseLeave
        Me.Enabled = True
    End Sub

End Class

''' <summary>
''' User control that looks up one level entry by code and then adds, updates, shows or deletes it,
''' depending on pProcesoDeOperacion; the host sets the write-only properties, calls
''' InicializarControl, and listens for CerrarElControl.
''' </summary>
Public Class ucCapturaNivel
    Dim pCargando As boolean = True
    'Conexio a la base de datos
    Dim pBDD As String = Nothing
    Dim pSRV As String = Nothing
    Dim pDGyCP As DataSet = Nothing
    Dim pTabla as String = Nothing
    ''' <summary>
    ''' Passed unchanged to every data-layer call together with pBDD and pSRV.
    ''' </summary>
    Dim pEstructura As Integer = 0
    Dim pCodigo As String = Nothing
    Dim pTipoDeCaracteres as String = Nothing
    Dim pCantidadDeCaracteres As Integer = Nothing
    ''' <summary>
    ''' Operation code: 0 is a plain lookup by code, 2 adds, 3 modifies, 7 views and 4 deletes;
    ''' btnAceptarClick and InicializarControl branch on it.
    ''' </summary>
    Dim pProcesoDeOperacion as Integer = 0
    Dim pUsuario as String = Nothing
    
    ''' <summary>
    ''' oProcGenerales supplies the key filters used by tbCodigo_KeyPress, and oMantNiveles performs
    ''' every database read and write.
    ''' </summary>
    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales
    Dim oMantNiveles As New clsALVIVIO.clsMantNivelesCDP
    
    ''' <summary>
    ''' Raised after a successful add or update, on Aceptar in view mode, and after a delete the
    ''' data layer does not reject; the control never closes itself.
    ''' </summary>
    Public Event CerrarElControl()
    
    ''' <summary>
    ''' Settings arrive only through these write-only properties, so the host must set them before
    ''' calling InicializarControl, which reads pCodigo, pCantidadDeCaracteres and
    ''' pProcesoDeOperacion.
    ''' </summary>
    Public WriteOnly Property Servidor() As String
        Set(Value As String)
            pSRV = Value
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos() As String
        Set(Value As String)
            pBDD = Value
        End Set
    End Property

    Public WriteOnly Property DGyCP As DataSet
        Set(Value As DataSet)
            pDGyCP = Value
        End Set
    End Property

    Public WriteOnly Property Tabla As String
        Set(Value As String)
            pTabla = Value
        End Set
    End Property

    Public WriteOnly Property Estructura As Integer
        Set(Value As Integer)
            pEstructura = Value
        End Set
    End Property
    Public WriteOnly Property Codigo As String
        Set(Value As String)
            pCodigo = Value
        End Set
    End Property
    Public WriteOnly Property TipoDeCaracteres As String
        Set(Value As String)
            pTipoDeCaracteres = Value
        End Set
    End Property
    Public WriteOnly Property CantidadDeCaracteres As Integer
        Set(Value As Integer)
            pCantidadDeCaracteres = Value
        End Set
    End Property
    Public WriteOnly Property ProcesoDeOperacion As Integer
        Set(Value As Integer)
            pProcesoDeOperacion = Value
        End Set
    End Property
    Public WriteOnly Property Usuario As String
        Set(Value As String)
            pUsuario = Value
        End Set
    End Property

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        btnAceptarClick()
    End Sub
    ''' <summary>
    ''' Shared by both text boxes and late-bound through sender; it highlights the box and selects
    ''' its text so typing replaces it, and any failure is ignored.
    ''' </summary>
    Private Sub tbCodigo_GotFocus(sender As Object, e As EventArgs) Handles tbCodigo.GotFocus, tbDescripcion.GotFocus
        Try
            sender.backcolor = Color.Yellow
            sender.selectall
        Catch ex as Exception
        
        End Try
    End Sub
    Private Sub tbCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbCodigo.KeyPress
        ' The key is upper-cased before filtering, so the letter filters see capitals; tbCodigo
        ' also upper-cases what it shows.
        Dim iResultado As Int16 = Asc(UCase(e.KeyChar))
        If iResultado <> 13 Then    'dif ENTER
            ' A value other than "A", "AN" or "N" applies no filter, leaving iResultado as the key
            ' code.
            Select Case pTipoDeCaracteres
                Case "A"
                    iResultado = oProcGenerales.SoloLetras(iResultado, False, False, False)
                Case "AN"
                    iResultado = oProcGenerales.SoloLetrasYNumeros(iResultado, False, False, False, False)
                Case "N"
                    iResultado = oProcGenerales.SoloNumeros(iResultado, False)
            End Select
            ' A zero returned by a filter marks the key as rejected, and Handled stops it from
            ' reaching the box.
            If (iResultado = 0) Then e.Handled = True    ' No admitido
        End If
        ' Enter and Escape are always swallowed so they never enter the text, even though Enter
        ' skips the filter above.
        If (e.KeyChar = vbCr) Or (e.KeyChar = ChrW(27)) Then e.Handled = True
    End Sub
    ''' <summary>
    ''' Restores the normal background set yellow on focus, for either text box.
    ''' </summary>
    Private Sub tbCodigo_LostFocus(sender As Object, e As EventArgs) Handles tbCodigo.LostFocus, tbDescripcion.LostFocus
        Try
            sender.backcolor = System.Drawing.SystemColors.Window
        Catch ex as Exception
        
        End Try
    End Sub
    ''' <summary>
    ''' Inserts the entry into the level table named by pTabla and returns True only when the data
    ''' layer answers "OK"; on False the caller keeps the control open.
    ''' </summary>
    Private Function GrabarRegistro() As Boolean
        GrabarRegistro = True
        Dim DRAVI7Nx As OleDb.OleDbDataReader = Nothing

        Dim VCodigo As String = Nothing
        Dim VDesc As Object = Nothing

        ' Blank fields stay Nothing; the code is trimmed (" AB " becomes "AB") but the description
        ' is sent as typed.
        If tbCodigo.Text.Trim.Length > 0 Then
            VCodigo = tbCodigo.Text.Trim
        End If
        If tbDescripcion.Text.Trim.Length > 0 Then
            VDesc = tbDescripcion.Text
        End If

        ' pTabla chooses which of the six level procedures receives the same arguments.
        Select Case pTabla
            Case "AVI015CNFN1"
                DRAVI7Nx = oMantNiveles.GrabarNivel1(pBDD, pSRV, pEstructura, VCodigo, VDesc)
            Case "AVI015CNFN2"
                DRAVI7Nx = oMantNiveles.GrabarNivel2(pBDD, pSRV, pEstructura, VCodigo, VDesc)
            Case "AVI015CNFN3"
                DRAVI7Nx = oMantNiveles.GrabarNivel3(pBDD, pSRV, pEstructura, VCodigo, VDesc)
            Case "AVI015CNFN4"
                DRAVI7Nx = oMantNiveles.GrabarNivel4(pBDD, pSRV, pEstructura, VCodigo, VDesc)
            Case "AVI015CNFN5"
                DRAVI7Nx = oMantNiveles.GrabarNivel5(pBDD, pSRV, pEstructura, VCodigo, VDesc)
            Case "AVI015CNFN6"
                DRAVI7Nx = oMantNiveles.GrabarNivel6(pBDD, pSRV, pEstructura, VCodigo, VDesc)
        End Select

        ' The reader's first row carries a Resultado column: "OK" is success, "DUP" means the code
        ' already exists at this level, and anything else is a general error.
        If DRAVI7Nx.HasRows Then
            DRAVI7Nx.Read()
            If DRAVI7Nx("Resultado") = "OK" Then
                MsgBox("El registro se grabo correctamente.",
                       MsgBoxStyle.Information,
                       "REGISTRO GRABADO")
            ElseIf DRAVI7Nx("Resultado") = "DUP" Then
                MsgBox("El codigo del registro ya existe para el nivel.",
                       MsgBoxStyle.Information,
                       "ERROR AL GRABAR")
                GrabarRegistro = False
            Else
                MsgBox("Ocurrio un error al registrar el nivel.",
                       MsgBoxStyle.Information,
                       "ERROR AL GRABAR")
                GrabarRegistro = False
            End If
            DRAVI7Nx.Close()
        Else
            ' An empty reply fails silently, with no message shown.
            GrabarRegistro = False
            DRAVI7Nx.Close()
        End If
    End Function
    ''' <summary>
    ''' Same flow as GrabarRegistro, but calls the update procedures and has no duplicate case:
    ''' anything other than "OK" is reported as an update error.
    ''' </summary>
    Private Function RegrabarRegistro() As Boolean
        RegrabarRegistro = True
        Dim DRAVI7Nx As OleDb.OleDbDataReader = Nothing

        Dim VCodigo As String = Nothing
        Dim VDesc As Object = Nothing

        If tbCodigo.Text.Trim.Length > 0 Then
            VCodigo = tbCodigo.Text.Trim
        End If
        If tbDescripcion.Text.Trim.Length > 0 Then
            VDesc = tbDescripcion.Text
        End If
        Select Case pTabla
            Case "AVI015CNFN1"
                DRAVI7Nx = oMantNiveles.RegrabarNivel1(pBDD, pSRV, pEstructura, VCodigo, VDesc)
            Case "AVI015CNFN2"
                DRAVI7Nx = oMantNiveles.RegrabarNivel2(pBDD, pSRV, pEstructura, VCodigo, VDesc)
            Case "AVI015CNFN3"
                DRAVI7Nx = oMantNiveles.RegrabarNivel3(pBDD, pSRV, pEstructura, VCodigo, VDesc)
            Case "AVI015CNFN4"
                DRAVI7Nx = oMantNiveles.RegrabarNivel4(pBDD, pSRV, pEstructura, VCodigo, VDesc)
            Case "AVI015CNFN5"
                DRAVI7Nx = oMantNiveles.RegrabarNivel5(pBDD, pSRV, pEstructura, VCodigo, VDesc)
            Case "AVI015CNFN6"
                DRAVI7Nx = oMantNiveles.RegrabarNivel6(pBDD, pSRV, pEstructura, VCodigo, VDesc)
        End Select

        If DRAVI7Nx.HasRows Then
            DRAVI7Nx.Read()
            If DRAVI7Nx("Resultado") = "OK" Then
                MsgBox("El registro se actualizó correctamente.",
                       MsgBoxStyle.Information,
                       "REGISTRO ACTUALIZADO")
            Else
                MsgBox("Ocurrio un error al actualizar el nivel.",
                       MsgBoxStyle.Information,
                       "ERROR AL ACTUALIZAR")
                RegrabarRegistro = False
            End If
            DRAVI7Nx.Close()
        Else
            RegrabarRegistro = False
            DRAVI7Nx.Close()
        End If
    End Function
    ''' <summary>
    ''' Deletes after the user confirms; unlike saving, it passes pTabla to a single BorrarNivel
    ''' procedure rather than choosing a per-level method.
    ''' </summary>
    Private sub BorrarRegistro()
        dim MBoxGeneral As Object = False
        Dim DRAVI7Nx As OleDb.OleDbDataReader = Nothing

        Dim VCodigo As String = Nothing
        Dim VDesc As Object = Nothing

        If tbCodigo.Text.Trim.Length > 0 Then
            VCodigo = tbCodigo.Text.Trim
        End If
        If tbDescripcion.Text.Trim.Length > 0 Then
            VDesc = tbDescripcion.Text
        End If

        ' vbDefaultButton2 makes No the default, so pressing Enter on the prompt cancels the
        ' delete.
        MBoxGeneral = MsgBox("El registro será eliminado de la base de datos" & vbCrLf &
               vbCrLf & "Esto podría llevarse algo de tiempo" & vbCrLf &
               "desea continuar con la operación...?",
               vbYesNo + vbQuestion + vbDefaultButton2,
               "BORRAR REGISTRO")
        If MBoxGeneral = vbYes Then
            DRAVI7Nx = oMantNiveles.BorrarNivel(pBDD, pSRV, pTabla, pEstructura, VCodigo)
            If DRAVI7Nx.HasRows Then
                DRAVI7Nx.Read()
                ' Only "NOK", meaning the entry is referenced elsewhere, blocks closing; any other
                ' result raises CerrarElControl, while an empty reply leaves the control open with
                ' no message.
                If DRAVI7Nx("Resultado") = "NOK" Then
                    MsgBox("El registro ya tiene relacion con otras tablas." & vbCrLf &
                           "No se permite borrar el registro para no afectar el historial de movimientos.",
                           MsgBoxStyle.Critical,
                           "BORRAR REGISTRO")
                    DRAVI7Nx.Close()
                    Exit Sub
                Else
                    RaiseEvent CerrarElControl()
                End If
            End If
            DRAVI7Nx.Close()
        End If
    End sub

    ''' <summary>
    ''' Stops at the first failure, so a blank code is reported without also checking the
    ''' description.
    ''' </summary>
    Private Function ValidarInformacionIntroducida() As Boolean
        ValidarInformacionIntroducida = True
        If Len(Trim(tbCodigo.Text)) = 0 Then
            MsgBox("Debe especificar un codigo para el nivel correspondiente. Maximo 5 letras, números o la combinacion de ambos.",
                   MsgBoxStyle.Exclamation,
                   "CODIGO INCORRECTO")
            ValidarInformacionIntroducida = False
            Exit Function
        End If
        If Len(Trim(tbDescripcion.Text)) = 0 Then
            MsgBox("Debe incluir una descripcion para el codigo especificado.",
                   MsgBoxStyle.Exclamation,
                   "DESCRIPCION INCORRECTA")
            ValidarInformacionIntroducida = False
        End If
    End Function
    ''' <summary>
    ''' Single entry point for Aceptar; with operation 0 it only loads the entry, otherwise it
    ''' performs the pending operation.
    ''' </summary>
    Private Sub btnAceptarClick
        Dim vCodigo As String = Nothing
        Dim DS As DataSet = Nothing
        If tbCodigo.Text.Trim.Length > 0 Then 'cargar info
            ' The code is kept untrimmed here, unlike the save procedures, which trim it.
            vCodigo = tbCodigo.Text
        End If

        If pProcesoDeOperacion = 0 Then
            ' In Visual Basic, a Nothing string compares equal to "", so an empty code takes the
            ' message branch.
            If vCodigo > "" Then 'cargar info
                DS = oMantNiveles.DSInformacionNivel(pBDD, pSRV, pTabla, pEstructura, vCodigo)
                ' The data layer's DataSet must hold a table named "Registro" with at least one
                ' row; a missing table and an empty table both report that the entry does not
                ' exist.
                If DS.Tables.Contains("Registro") Then
                    If DS.Tables("Registro").Rows.Count > 0 Then
                        MoverDatosRsAFormulario(DS)
                        ' Locks both boxes after a load; modify mode re-enables the description
                        ' afterwards.
                        ControlesEnOperacion()
                    Else
                        MsgBox("El registro no existe.",
                               vbExclamation,
                               "REGISTRO NO ENCONTRADO")
                        Exit Sub
                    End If
                Else
                    MsgBox("El registro no existe.",
                           vbExclamation,
                           "REGISTRO NO ENCONTRADO")
                    exit sub
                End If
            Else
                MsgBox("Debe digitar un código de cliente",
                       vbExclamation,
                       "CÓDIGO DE CLIENTE")
            End If 'incloude codigo
        Else
            If pProcesoDeOperacion = 2 Then             'agregar
                If ValidarInformacionIntroducida() Then
                    If GrabarRegistro() Then
                        RaiseEvent CerrarElControl()
                    End If
                End If
            ElseIf pProcesoDeOperacion = 3 Then          'modificar
                If ValidarInformacionIntroducida() Then
                    If RegrabarRegistro() Then
                        RaiseEvent CerrarElControl()
                    End If
                End If
            ElseIf pProcesoDeOperacion = 7 Then          'consultar
                ' View mode has nothing to save, so accepting just closes.
                RaiseEvent CerrarElControl()
            ElseIf pProcesoDeOperacion = 4 Then          'Borrar
                BorrarRegistro
            End If
        End If
    End Sub

    Private Sub ControlesAgregaModifica()
        If pProcesoDeOperacion = 2 Then             'agregar
            tbCodigo.Enabled = True
        ElseIf pProcesoDeOperacion = 3 Then          'modificar
            tbCodigo.Enabled = False
        End If
        tbDescripcion.Enabled = True
        btnAceptar.Enabled = True
    End Sub
    ''' <summary>
    ''' Same locked state as after a load, with the button left enabled so the delete can be
    ''' confirmed.
    ''' </summary>
    Private Sub ControlesBorrar()
        ControlesEnOperacion()
        btnAceptar.Enabled = True
    End Sub
    Private Sub ControlesEnOperacion()
        tbCodigo.Enabled = False
        tbDescripcion.Enabled = False
        btnAceptar.Enabled = True
    End Sub
    ''' <summary>
    ''' Start state for a lookup: only the code box is editable and both boxes are blank.
    ''' </summary>
    Private Sub ControlesInicioOperacion()
        tbCodigo.Enabled = True
        tbCodigo.Text = ""
        tbDescripcion.Enabled = False
        tbDescripcion.Text = ""
        btnAceptar.Enabled = True
    End Sub
    ''' <summary>
    ''' Call after setting the properties; it resets the boxes, then for modify, view and delete
    ''' preloads the entry for pCodigo.
    ''' </summary>
    Public Sub InicializarControl()
        pCargando = True
        Try
            tbCodigo.Text = ""
            tbDescripcion.Text = ""
            
            ' Replaces the designer's limit of five; zero, the property's default, removes the
            ' limit, and a negative value throws, which the Catch swallows, leaving pCargando True
            ' and the start state unapplied.
            tbCodigo.MaxLength = pCantidadDeCaracteres
             
            ControlesInicioOperacion
            pCargando = False
        Catch ex as Exception
            
        End Try
        
        If pProcesoDeOperacion = 0 Then             'No hay ninguna operacion
            Exit Sub
        ElseIf pProcesoDeOperacion = 2 Then         'agregar
            ControlesAgregaModifica()
            tbCodigo.Text = ""
            tbCodigo.Focus
        ElseIf pProcesoDeOperacion = 3 Then         'modificar
            ' The operation code is set to 0 temporarily so btnAceptarClick acts as a loader, then
            ' restored so the next Aceptar click updates; if the load fails, the code box is still
            ' locked and the description enabled.
            tbCodigo.Text = pCodigo
            pProcesoDeOperacion = 0
            btnAceptarClick()

            ControlesAgregaModifica()
            pProcesoDeOperacion = 3
        ElseIf pProcesoDeOperacion = 7 Then         'consultar
            tbCodigo.Text = pCodigo
            pProcesoDeOperacion = 0
            btnAceptarClick()

            ' The fields stay locked from the load, so the next Aceptar only closes the control.
            pProcesoDeOperacion = 7
        ElseIf pProcesoDeOperacion = 4 Then         'Borrar
            tbCodigo.Text = pCodigo 
            pProcesoDeOperacion = 0
            btnAceptarClick()
           
            ' With both boxes locked, the next Aceptar goes to BorrarRegistro for the loaded code.
            pProcesoDeOperacion = 4
        End If
    End Sub
    ''' <summary>
    ''' Only the description is copied from the first row; the code box already holds the code that
    ''' was searched.
    ''' </summary>
    Private Sub MoverDatosRsAFormulario(DS As DataSet)
        Dim VX As DataRow = DS.Tables("Registro").Rows(0)
        ' A blank or DBNull description, whose ToString is "", shows as an empty box; otherwise
        ' the trimmed text is shown.
        tbDescripcion.Text = IIf(Len(VX("Descripcion").ToString.Trim) = 0, "", VX("Descripcion").ToString.Trim)
    End Sub
End Class

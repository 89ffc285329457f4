''' <summary>
''' A user control for viewing and editing one base price-list percentage record, picked by list
''' number. The host sets the connection properties, Registro and ProcesoDeOperacion, then calls
''' InicializarControl. In modify or delete mode, InicializarControl briefly switches to waiting
''' mode so that the shared btnAceptarClick path runs a lookup, and then restores the mode. Once in
''' modify mode, pressing Accept or Enter in a numeric box validates the fields, rewrites the record
''' and raises CerrarElControl on success. pCargando stops the description from being rebuilt while
''' fields are being filled from the data reader.
''' </summary>
Public Class ucPorcentajeLDPBase
    Public Event CerrarElControl()

    ''' <summary>
    ''' Starts True, so tbPorcentaje_TextChanged leaves the description alone until
    ''' MoverDatosRsAFormulario has loaded a record and set it to False.
    ''' </summary>
    Private pCargando As Boolean = True
    Private pServidor As String = ""
    Private pBaseDeDatos As String = ""
    Private pNombreDeUsuario As String = ""
    Private pRegistro As Integer = 0
    ''' <summary>
    ''' Current mode, compared against the constants below. The default 3 is ModificandoRegistro.
    ''' btnAceptarClick acts only on EnEspera (lookup) and ModificandoRegistro (save).
    ''' </summary>
    Private pProcesoDeOperacion As Integer = 3

    Private Const EnEspera As Integer = 0
    Private Const BuscandoRegistro As Integer = 1
    Private Const AgregandoRegistro As Integer = 2
    Private Const ModificandoRegistro As Integer = 3
    Private Const BorrandoRegistro As Integer = 4

    Private Const MascaraFechaAMD As String = "yyyy-MM-dd"

    Private oMantPorcentajesBase As New clsALVIVIO.clsMantPorcentajesBase
    Private oProcGrales As New clsProcGenerales.clsProcGenerales

#Region "Propiedades"
    Public WriteOnly Property Servidor() As String
        Set(Value As String)
            pServidor = Value
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos() As String
        Set(Value As String)
            pBaseDeDatos = Value
        End Set
    End Property

    Public WriteOnly Property NombreDeUsuario() As String
        Set(Value As String)
            pNombreDeUsuario = Value
        End Set
    End Property

    ''' <summary>
    ''' The list number that InicializarControl copies into tbLista in modify or delete mode.
    ''' </summary>
    Public WriteOnly Property Registro() As Integer
        Set(Value As Integer)
            pRegistro = Value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before InicializarControl is called, because that method branches on it.
    ''' </summary>
    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(Value As Integer)
            pProcesoDeOperacion = Value
        End Set
    End Property
#End Region

#Region "Metodos Publicos"
    Private Sub btnAceptar_Click(sender As Object, e As System.EventArgs) Handles btnAceptar.Click
        btnAceptarClick()
    End Sub

    ''' <summary>
    ''' Highlights the focused field in yellow and selects its contents. Any exception is swallowed,
    ''' so focus changes never raise errors.
    ''' </summary>
    Private Sub CamposAlfanumericos_GotFocus(sender As Object, e As System.EventArgs) Handles chbMostrarOP.GotFocus,
                                                                                            tbPorcentaje.GotFocus,
                                                                                            tbCantidadDeProducto.GotFocus
        Try
            oProcGrales.PintaFondoDelObjeto(sender, System.Drawing.Color.Yellow)
            sender.selectall()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub tbNumero_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles tbPorcentaje.KeyPress,
                                                                                                          tbCantidadDeProducto.KeyPress
        ' The key is upper-cased and turned into its character code. Code 13 is Enter.
        Dim iKeyAscii As Short = Asc(UCase(e.KeyChar))

        ' Enter takes the same path as the Accept button, so in modify mode it validates and
        ' saves.
        If iKeyAscii = 13 Then
            btnAceptarClick()
        Else
            ' A zero result from SoloNumeros means the key is rejected, and marking the event
            ' handled drops the keystroke.
            iKeyAscii = oProcGrales.SoloNumeros(iKeyAscii, False)
            If iKeyAscii = 0 Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub chbMostrarOP_LostFocus(sender As Object, e As System.EventArgs) Handles chbMostrarOP.LostFocus
        Try
            oProcGrales.PintaFondoDelObjeto(sender, System.Drawing.SystemColors.Window)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub CamposNumericos_LostFocus(sender As Object, e As System.EventArgs) Handles tbPorcentaje.LostFocus,
                                                                                            tbCantidadDeProducto.LostFocus
        Try
            ' Runs the empty-text check before restoring the normal background. Errors are
            ' ignored, like in the focus handlers above.
            oProcGrales.ValidaQueElTextoNoQuedeVacio(sender)
            oProcGrales.PintaFondoDelObjeto(sender, System.Drawing.SystemColors.Window)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The caption mirrors the check state as "Si" or "No".
    ''' </summary>
    Private Sub chbMostrarOP_CheckedChanged(sender As Object, e As System.EventArgs) Handles chbMostrarOP.CheckedChanged
        If chbMostrarOP.Checked = True Then
            chbMostrarOP.Text = "Si"
        Else
            chbMostrarOP.Text = "No"
        End If
    End Sub

    Private Sub chbRequiereAutorizacion_CheckedChanged(sender As Object, e As System.EventArgs) Handles chbRequiereAutorizacion.CheckedChanged
        If chbRequiereAutorizacion.Checked = True Then
            chbRequiereAutorizacion.Text = "Si"
        Else
            chbRequiereAutorizacion.Text = "No"
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the description only after loading has finished. For example, list 3 with
    ''' percentage 10 gives "LISTA DE PRECIOS [3]. CON UN DESCUENTO EN RELACION A LA LISTA 0 DEL
    ''' 10%". Zero, negative or non-numeric text clears the description.
    ''' </summary>
    Private Sub tbPorcentaje_TextChanged(sender As Object, e As System.EventArgs) Handles tbPorcentaje.TextChanged
        Dim D_Porcentaje As Decimal = 0.0
        Dim Cadena As String = ""

        If pCargando = False Then
            D_Porcentaje = 0.0
            If IsNumeric(tbPorcentaje.Text) = True Then
                D_Porcentaje = CDec(tbPorcentaje.Text)
            End If

            If D_Porcentaje > 0.0 Then
                Cadena = "LISTA DE PRECIOS [" + tbLista.Text.Trim + "]. CON UN DESCUENTO EN RELACION A LA LISTA 0 DEL " + D_Porcentaje.ToString.Trim + "%"
                tbDescripcion.Text = Cadena.Trim
            Else
                tbDescripcion.Text = ""
            End If
        End If
    End Sub
#End Region

#Region "Metodos Privados"
    Private Sub btnAceptarClick()
        Dim rs As OleDb.OleDbDataReader = Nothing
        Dim I_Departamento As Integer = 0

        ' Non-numeric list text leaves the value at 0. That skips the lookup below, and
        ' RegrabarRegistro refuses it as list 0.
        If IsNumeric(tbLista.Text) Then
            I_Departamento = CInt(tbLista.Text)
        End If

        ' In waiting mode Accept only looks the record up, and it enables the edit fields only
        ' when a row is returned. The mode itself is not changed here.
        If pProcesoDeOperacion = EnEspera Then
            If I_Departamento > 0 Then
                rs = oMantPorcentajesBase.ConsultaListaDePreciosBase(pBaseDeDatos, pServidor, I_Departamento)
                If rs.HasRows Then
                    MoverDatosRsAFormulario(rs)
                    ControlesModifica()
                End If
                ' The reader is closed whether or not it returned rows.
                rs.Close()
            End If
        ElseIf pProcesoDeOperacion = ModificandoRegistro Then
            ' Saves only after validation passes. The close event is raised only when
            ' RegrabarRegistro reports success by returning 1.
            If ValidarInformacionIntroducida() = True Then
                If RegrabarRegistro() > 0 Then
                    RaiseEvent CerrarElControl()
                End If
            End If
        End If

    End Sub

    Private Sub ControlesAgrega()
        tbPorcentaje.Enabled = True
        ' Assigning the number 0 to Text shows "0" through implicit conversion.
        tbPorcentaje.Text = 0
        chbMostrarOP.Enabled = True
        chbMostrarOP.Checked = False
        tbCantidadDeProducto.Enabled = True
        tbCantidadDeProducto.Text = 0
    End Sub

    Private Sub ControlesModifica()
        tbPorcentaje.Enabled = True
        chbMostrarOP.Enabled = True
        tbCantidadDeProducto.Enabled = True
    End Sub

    Private Sub ControlesBorrar()
        tbPorcentaje.Enabled = False
        chbMostrarOP.Enabled = False
        tbCantidadDeProducto.Enabled = False
    End Sub

    Private Sub ControlesEnOperacion()
        tbPorcentaje.Enabled = False
        chbMostrarOP.Enabled = False
        tbCantidadDeProducto.Enabled = False
    End Sub

    ''' <summary>
    ''' Resets the edit fields to disabled defaults and clears the audit fields. tbLista and
    ''' chbRequiereAutorizacion are left unchanged.
    ''' </summary>
    Private Sub ControlesInicioOperacion()
        tbPorcentaje.Enabled = False
        chbMostrarOP.Enabled = False
        tbCantidadDeProducto.Enabled = False

        tbPorcentaje.Text = 0
        chbMostrarOP.Checked = False
        tbCantidadDeProducto.Text = 0

        tbDescripcion.Text = Nothing
        tbUsuario.Text = ""
        tbFecha.Text = ""
    End Sub

    Public Sub InicializarControl()

        ControlesInicioOperacion()

        ' Waiting mode does nothing beyond the reset above.
        If pProcesoDeOperacion = EnEspera Then
        ElseIf pProcesoDeOperacion = AgregandoRegistro Then
            ControlesAgrega()
            tbPorcentaje.Select()
            tbPorcentaje.Focus()
        ElseIf pProcesoDeOperacion = ModificandoRegistro Then
            tbLista.Text = pRegistro
            ' Switching to EnEspera makes btnAceptarClick do a lookup instead of a save. Restoring
            ' 3 (ModificandoRegistro) afterwards makes the next Accept save.
            pProcesoDeOperacion = EnEspera
            btnAceptarClick()
            ControlesModifica()
            pProcesoDeOperacion = 3
        ElseIf pProcesoDeOperacion = BorrandoRegistro Then
            tbLista.Text = pRegistro
            ' Same lookup trick as in modify mode. Mode 4 (BorrandoRegistro) has no branch in
            ' btnAceptarClick, so Accept does nothing while it is set.
            pProcesoDeOperacion = EnEspera
            btnAceptarClick()
            ControlesBorrar()
            pProcesoDeOperacion = 4
        End If
    End Sub

    ''' <summary>
    ''' Reads only the first row of the reader. The percentage, flags, quantity and description are
    ''' assigned directly, while Usuario and the update date are checked for DBNull and shown as
    ''' blank when null.
    ''' </summary>
    Private Sub MoverDatosRsAFormulario(ByVal rsData As OleDb.OleDbDataReader)

        'Cargando = True como la propiedad que define si ya se cargo el formulario. 
        pCargando = True
        'Movemos los datos obtenidos al formulario
        rsData.Read()

        tbPorcentaje.Text = rsData("Porcentaje")

        chbMostrarOP.Checked = rsData("Mostrar como opcion de precio")
        tbCantidadDeProducto.Text = rsData("Cantidad de producto")

        tbDescripcion.Text = rsData("Descripcion").ToString.Trim

        chbRequiereAutorizacion.Checked = rsData("Requiere autorizacion")

        If Not IsDBNull(rsData("Usuario")) Then
            tbUsuario.Text = rsData("Usuario")
        Else
            tbUsuario.Text = ""
        End If

        If Not IsDBNull(rsData("Fecha de actualizacion")) Then
            ' Shown as day/month/year. For example, a stored date of 2 March gives "02/03/"
            ' followed by the year.
            tbFecha.Text = Format(CDate(rsData("Fecha de actualizacion")), "dd/MM/yyyy")
        Else
            tbFecha.Text = ""
        End If

        'La propiedad de Cargando = False indica que ya se termino de cargar el formulario. 
        pCargando = False

    End Sub

    ''' <summary>
    ''' Returns 1 when the server replies "OK". It returns 0 for list 0, for a non-OK reply or for
    ''' an empty reply, and shows a message in each case.
    ''' </summary>
    Private Function RegrabarRegistro() As Integer
        Dim I_Resultado As Integer = 1
        Dim rs As OleDb.OleDbDataReader = Nothing
        Dim I_Departamento As Integer = 0
        Dim D_Porcentaje As Decimal = 0.0
        Dim B_MostrarOP As Boolean = False
        Dim D_CantidadDeProducto As Decimal = 0.0
        Dim B_RequiereAutorizacion As Boolean = False

        If IsNumeric(tbLista.Text) Then
            I_Departamento = CInt(tbLista.Text)
        End If

        If IsNumeric(tbPorcentaje.Text) Then
            D_Porcentaje = CDec(tbPorcentaje.Text)
        End If

        If chbMostrarOP.Checked = True Then
            B_MostrarOP = True
        Else
            B_MostrarOP = False
        End If

        If IsNumeric(tbCantidadDeProducto.Text) Then
            D_CantidadDeProducto = CDec(tbCantidadDeProducto.Text)
        End If

        If chbRequiereAutorizacion.Checked = True Then
            B_RequiereAutorizacion = True
        Else
            B_RequiereAutorizacion = False
        End If

        ' List 0 is refused before any database call is made.
        If I_Departamento = 0 Then
            MsgBox("No se permite modificar la lista 0, ya que es la base para las demas listas.", MsgBoxStyle.Exclamation, "LISTA 0 NO MODIFICABLE")
            I_Resultado = 0
            Return (I_Resultado)
        End If

        ' A positive percentage is sent negated, so 12.5 is stored as -12.5. Values that are
        ' already negative are passed through unchanged.
        If D_Porcentaje > 0 Then
            D_Porcentaje = D_Porcentaje * -1
        End If

        rs = oMantPorcentajesBase.ModificaListaDePreciosBase(pBaseDeDatos, pServidor, I_Departamento, D_Porcentaje, B_MostrarOP, D_CantidadDeProducto, B_RequiereAutorizacion, pNombreDeUsuario)

        If rs.HasRows Then
            rs.Read()
            ' Success requires the first returned row to have a Resultado column equal to "OK".
            If rs("Resultado") = "OK" Then
                MsgBox("El registro se grabo correctamente.", MsgBoxStyle.Information, "REGISTRO GRABADO")
            Else
                I_Resultado = 0
                MsgBox("Ha ocurrido un error al grabar el departamento. Notifique a su administrador del sistema.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR DEPARTAMENTO")
            End If
        Else
            I_Resultado = 0
            MsgBox("Ha ocurrido un error al grabar el departamento. Notifique a su administrador del sistema.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR DEPARTAMENTO")
        End If

        rs.Close()

        Return (I_Resultado)

    End Function

    ''' <summary>
    ''' Only the percentage is checked. Non-numeric text counts as zero and is rejected, while
    ''' negative values pass.
    ''' </summary>
    Private Function ValidarInformacionIntroducida() As Boolean
        Dim B_Return As Boolean = True
        Dim D_Valor As Decimal = 0.0

        If IsNumeric(tbPorcentaje.Text) Then
            D_Valor = CDec(tbPorcentaje.Text)
        End If

        If D_Valor = 0.0 Then
            MsgBox("Debe especificar un porcentaje diferente de cero.", MsgBoxStyle.Exclamation, "VALOR INCORRECTO")
            B_Return = False
            Return (B_Return)
        End If

        Return (B_Return)
    End Function

#End Region

End Class

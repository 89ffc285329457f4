Imports System.Data.SqlClient
Imports clsAVI7N
Imports System.Data.OleDb

''' <summary>
''' Reusable panel for the unit-of-measure catalogue. The host sets the write-only properties, calls
''' InicializarControl and closes the panel when CerrarElControl is raised.
''' </summary>
Public Class ucUnidadesDeMedida

#Region "DESCRIPCION DE VARIABLES"
    '+---- Eventos que genera este control
    '-- Este evento se debe ejecutar cuando se cierra el control en ejecución y desde el
    '-- formulario que hizo el llamado.
    Public Event CerrarElControl()

    '+---- Propiedades que recibe este control
    Private pServidor As String = ""                        '-- Nombre del servidor
    Private pBaseDeDatos As String = ""                     '-- Nombre de la base de datos
    Private pNombreDeUsuario As String = ""                 '-- Nombre de grabados en base de datos
    Private pRegistro As Integer = 0                        '-- Registro a mostrar en el control
    ''' <summary>
    ''' Takes one of the five mode constants below. InicializarControl reads it to prepare the
    ''' panel, and btnAceptarClick reads it to decide what a click does.
    ''' </summary>
    Private pProcesoDeOperacion As Integer = 0              '-- Modo en el que inicializara el control

    Private Const EnEspera As Integer = 0                   '+ Esperando accion del usuario en la temporada especificada
    Private Const BuscandoRegistro As Integer = 1           '+ Buscando el registro especificado
    Private Const AgregandoRegistro As Integer = 2          '+ Agregando un nuevo registro
    Private Const ModificandoRegistro As Integer = 3        '+ Modificando un registro ya existente
    Private Const BorrandoRegistro As Integer = 4           '+ Borrando un registro de la tabla

    '+ Constantes manejadas por este proceso
    Private Const MascaraFechaAMD As String = "yyyy-MM-dd"  '-- Formato de fecha año-mes-dia

    '+ Objetos manejados por esta clase
    Private oMantUDM As New clsMantUnidadesDeMedida
    Private oProcGrales As New clsProcGenerales.clsProcGenerales
    '- Conjuntos de datos
    Private rsDocumentos As OleDb.OleDbDataReader = Nothing
#End Region

#Region "PROPIEDADES Y CONTROLES EXPUESTOS EN LA INTERFAZ"
    ''' <summary>
    ''' The connection and user properties must be set before InicializarControl runs, because every
    ''' lookup, save and delete reads them.
    ''' </summary>
    Public WriteOnly Property Servidor() As String
        Set(value As String)
            pServidor = value
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos() As String
        Set(value As String)
            pBaseDeDatos = value
        End Set
    End Property
    Public WriteOnly Property NombreDeUsuario() As String
        Set(value As String)
            pNombreDeUsuario = value
        End Set
    End Property
    Public WriteOnly Property Registro() As Integer
        Set(value As Integer)
            pRegistro = value
        End Set
    End Property
    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property

#End Region

#Region "EVENTOS GENERADOS POR LOS CONTROLES"
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        btnAceptarClick()
    End Sub
    '- Controles
    Private Sub tbDescripcion_GotFocus(sender As Object, e As EventArgs) Handles tbDescripcion.GotFocus
        ' The field that has focus turns yellow, and its LostFocus handler restores the normal
        ' colour.
        oProcGrales.PintaFondoDelObjeto(sender, Color.Yellow)
    End Sub
    Private Sub tbNumero_GotFocus(sender As Object, e As EventArgs) Handles tbNumero.GotFocus
        oProcGrales.PintaFondoDelObjeto(sender, Color.Yellow)
    End Sub
    Private Sub tbNumero_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbNumero.KeyPress
        ' Enter runs the same action as the accept button. Any other key goes through SoloNumeros,
        ' and a result of 0 throws the key away.
        Dim lnKeyAscii As Int16 = Asc(UCase(e.KeyChar))

        If lnKeyAscii = 13 Then     '-- ENTER
            btnAceptarClick()
        Else
            lnKeyAscii = oProcGrales.SoloNumeros(lnKeyAscii, True)
            If lnKeyAscii = 0 Then e.Handled = True
        End If
    End Sub
    Private Sub tbNumero_KeyDown(sender As Object, e As KeyEventArgs) Handles tbNumero.KeyDown
        Dim keyCode As Integer = e.KeyCode
    End Sub
    Private Sub tbDescripcion_LostFocus(sender As Object, e As EventArgs) Handles tbDescripcion.LostFocus
        oProcGrales.PintaFondoDelObjeto(sender, SystemColors.Control)
    End Sub

    Private Sub tbNumero_LostFocus(sender As Object, e As EventArgs) Handles tbNumero.LostFocus
        oProcGrales.PintaFondoDelObjeto(sender, SystemColors.Control)
        Call oProcGrales.ValidaQueElTextoNoQuedeVacio(sender)
    End Sub

#End Region

#Region "PROCESOS Y FUNCIONES GLOBALES DEL CONTROL"
    Private Sub btnAceptarClick()
        If pProcesoDeOperacion = EnEspera Then
            ' ControlesInicioOperacion puts "0" in this box, so a lookup runs only after a
            ' positive number has been typed.
            If Val(tbNumero.Text) > 0 Then
                '+ 1.- Llamo al objeto de conexión y obtengo el data reader
                rsDocumentos = oMantUDM.ConsultaDatosUnidadDeMedida(pBaseDeDatos, pServidor, tbNumero.Text)
                If rsDocumentos.HasRows Then
                    '+ 2.- Aviento la información del data reader a los controles del operador
                    Call MoverDatosRsAFormulario(rsDocumentos)
                    '+ 3.- Me preparo para mostrar los datos
                    Call ControlesEnOperacion()
                Else
                    MsgBox("El registro no existe.", MsgBoxStyle.Exclamation, "REGISTRO NO ENCONTRADO")
                    tbNumero.Focus()
                End If
                rsDocumentos.Close()
            Else
                MsgBox("Debe digitar un código de documento", MsgBoxStyle.Exclamation, "CÓDIGO DE DOCUMENTO")
                tbNumero.Focus()
            End If
        ElseIf pProcesoDeOperacion = AgregandoRegistro Then
            ' GrabarRegistro returns the new key, or 0 on failure. AndAlso skips the save when
            ' validation fails.
            If ValidarInformacionIntroducida() AndAlso (GrabarRegistro() > 0) Then
                RaiseEvent CerrarElControl()
            End If
        ElseIf pProcesoDeOperacion = ModificandoRegistro Then
            ' RegrabarRegistro has no declared return type and returns 1 on success or 0 on
            ' failure, so its result is converted before the comparison.
            If ValidarInformacionIntroducida() AndAlso (CLng(RegrabarRegistro()) > 0) Then
                RaiseEvent CerrarElControl()
            End If
        ElseIf pProcesoDeOperacion = BorrandoRegistro Then
            Call btnBorrarClick()

        End If  'Si el proceso de oepración es igual a 0, entonces espero hasta que capture un número, 
        '       caso contrario validare la información
    End Sub
    Private Sub btnBorrarClick()
        '+ Limpio la pantalla y me preparo para borrar
        If MsgBox("El registro será eliminado de la base de datos" & vbCrLf & vbCrLf &
                   "Esto podría llevarse algo de tiempo" & vbCrLf &
                   "desea continuar con la operación...?",
                    MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "BORRAR REGISTRO") = vbYes Then

            ' 4 is BorrandoRegistro, so the panel stays in delete mode while the deletion runs.
            Me.ProcesoDeOperacion = 4

            ' BorrarRegistro returns 0 for success, which closes the panel. Any other value leaves
            ' the panel open.
            Select Case BorrarRegistro()
                Case 0
                    MsgBox("El registro ha sido borrado", MsgBoxStyle.Information, "REGISTRO BORRADO")
                    ' The host must handle this event to close the panel after a successful
                    ' delete, add or update.
                    RaiseEvent CerrarElControl()     '-- Mando llamar la rutina que cerrara al control
                Case -2147217900
                    MsgBox("El registro tiene relacion con otras tablas." & vbCrLf &
                           "Debe borrar primero los registros relacionados", MsgBoxStyle.Critical, "BORRAR REGISTRO")
                    ControlesEnOperacion()
                    Me.ProcesoDeOperacion = 0

                Case Else
                    MsgBox("Ha ocurrido un error al borrar el registro. Notifique al administrador del sistema.", MsgBoxStyle.Critical, "BORRAR REGISTRO")
            End Select

        End If
    End Sub

    Private Sub ControlesAgregaModifica()
        tbNumero.Enabled = False
        tbDescripcion.Enabled = True
        btnAceptar.Enabled = True
    End Sub
    Private Sub ControlesBorrar()
        tbNumero.Enabled = False
        tbDescripcion.Enabled = False
        btnAceptar.Enabled = True
    End Sub
    Private Sub ControlesEnOperacion()
        tbNumero.Enabled = False
        tbDescripcion.Enabled = False
        btnAceptar.Enabled = False
    End Sub
    Private Sub ControlesInicioOperacion()
        tbNumero.Enabled = True
        ' Both the number and the description are reset here, so reopening the panel in EnEspera
        ' mode never shows the previous record.
        tbNumero.Text = 0
        tbDescripcion.Enabled = False
        tbDescripcion.Text = ""
        btnAceptar.Enabled = True
        tbUsuario.Text = ""
        tbFecha.Text = ""
    End Sub

    '- Inicializa los controles en el modo solicitado
    Public Sub InicializarControl()
        Call ControlesInicioOperacion()
        If pProcesoDeOperacion = EnEspera Then
            Exit Sub
        End If

        If pProcesoDeOperacion = AgregandoRegistro Then
            Call ControlesAgregaModifica()
            tbNumero.Text = 0
            tbDescripcion.Focus()
        ElseIf pProcesoDeOperacion = ModificandoRegistro Then
            tbNumero.Text = pRegistro       '+ Traigo el registro
            ' The mode is set to EnEspera for a moment so btnAceptarClick runs its lookup branch
            ' and loads the record. The real mode is put back afterwards so that the next click
            ' saves.
            pProcesoDeOperacion = EnEspera
            Call btnAceptarClick()           '+ Lo muestro en pantalla
            ' This must come after the lookup, because a successful lookup calls
            ' ControlesEnOperacion, which disables every control.
            ControlesAgregaModifica()       '+ Prendo los controles para su edición
            pProcesoDeOperacion = ModificandoRegistro
        ElseIf pProcesoDeOperacion = BorrandoRegistro Then
            tbNumero.Text = pRegistro       '+ Traigo el registro
            ' This uses the same lookup trick as modify mode. ControlesBorrar then leaves only the
            ' accept button on, so the next click asks to confirm the delete.
            pProcesoDeOperacion = EnEspera
            Call btnAceptarClick()           '+ Lo muestro en pantalla
            Call ControlesBorrar()          '+ Me preparo para borrar
            pProcesoDeOperacion = BorrandoRegistro
        End If
    End Sub
    '- Mover los datos del data reader al formulario
    Private Sub MoverDatosRsAFormulario(ByVal rsData As OleDb.OleDbDataReader)

        ' The reader starts before the first row. The caller has already checked HasRows, so this
        ' Read lands on a row.
        rsData.Read()
        tbDescripcion.Text = Trim(rsData.Item("Descripcion").ToString.Trim)

        ' IsDBNull returns False, which compares equal to 0, when the column has a value. A null
        ' column leaves the box empty.
        If IsDBNull(rsData.Item("Usuario")) = 0 Then
            tbUsuario.Text = rsData.Item("Usuario")
        Else
            tbUsuario.Text = ""
        End If
        If IsDBNull(rsData.Item("Fecha de actualizacion")) = 0 Then
            ' The stored date is shown as day/month/year with two-digit day and month.
            tbFecha.Text = Format(CDate(rsData.Item("Fecha de actualizacion")), "dd/MM/yyyy")
        Else
            tbFecha.Text = ""
        End If

    End Sub
    Private Function BorrarRegistro() As Integer
        Dim lnError As Integer = 0
        Dim rsData As OleDb.OleDbDataReader = Nothing

        '-- 1.- Mando borrar la información del registro en la base de datos
        rsData = oMantUDM.BorrarDatosUnidadDeMedida(pBaseDeDatos, pServidor, tbNumero.Text)

        '-- 2.- Verifico que haya datos en el data reader
        If rsData.HasRows Then
            rsData.Read()

            ' Only the exact text "OK" in column Resultado counts as success. Any other value, or
            ' no row at all, returns 1.
            If rsData.Item("Resultado") = "OK" Then
                '-- 3.1- Todo salio bien
                lnError = 0
            Else
                '-- 3.2- Hubo un error
                lnError = 1
            End If
        Else
            '-- 2.- No se generó un registro
            lnError = 1
        End If

        rsData.Close()
        BorrarRegistro = lnError
    End Function
    Private Function GrabarRegistro() As Integer
        Dim lnError As Integer = 0
        Dim rsData As OleDb.OleDbDataReader = Nothing

        '-- 1.- Inserta el registro con la información recabada
        rsData = oMantUDM.GrabarDatosUnidadDeMedida(pBaseDeDatos, pServidor, tbDescripcion.Text.Trim, pNombreDeUsuario, Now)

        '-- 2.- Verifico que se haya agregado correctamente el registro
        If rsData.HasRows Then
            rsData.Read()

            ' On success the Llave column holds the key of the new row; it is returned and shown
            ' to the user. On failure the result stays 0.
            If rsData.Item("Resultado") = "OK" Then
                '-- 3.1- Todo salio bien, asi que regreso la llave agregada al registro
                lnError = rsData.Item("Llave")
                MsgBox("El registro se grabo con el numero " & lnError, MsgBoxStyle.Information, "REGISTRO GRABADO")
            Else
                '-- 3.2- Hubo un error. El id será 0, lo cual indica que hubo un error
                MsgBox("Ha ocurrido un error al grabar la unidad de medida. Notifique a su administrador del sistema.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR unidad de medida")
            End If
        Else
            MsgBox("Ha ocurrido un error al grabar la unidad de medida. Notifique a su administrador del sistema.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR unidad de medida")
        End If

        rsData.Close()
        GrabarRegistro = lnError
    End Function
    Private Function RegrabarRegistro()
        Dim lnError As Integer = 0
        Dim rsData As OleDb.OleDbDataReader = Nothing

        '-- 1.- Actualiza el registro con la información recabada
        rsData = oMantUDM.RegrabarDatosUnidadDeMedida(pBaseDeDatos, pServidor, tbNumero.Text, tbDescripcion.Text.Trim, pNombreDeUsuario, Now)

        '-- 2.- Verifico que se haya actualizado correctamente el registro
        If rsData.HasRows Then
            rsData.Read()

            ' The result is 1 on success and 0 otherwise, so the caller closes the panel only
            ' after a confirmed update.
            If rsData.Item("Resultado") = "OK" Then
                '-- 3.1- Todo salio bien, asi que regreso 1
                lnError = 1
                MsgBox("El registro [" & tbNumero.Text.Trim & "] se actualizo correctamente.", MsgBoxStyle.Information, "REGISTRO GRABADO")
            Else
                '-- 3.2- Hubo un error. El resultado será 0, lo cual indica que hubo un error
                MsgBox("Ha ocurrido un error al actualizar la unidad de medida. Notifique a su administrador del sistema.",
                        MsgBoxStyle.Critical, "ERROR AL REGISTRAR DOCUMENTO")
            End If
        Else
            MsgBox("Ha ocurrido un error al actualizar la unidad de medida. Notifique a su administrador del sistema.",
                      MsgBoxStyle.Critical, "ERROR AL REGISTRAR DOCUMENTO")
        End If

        rsData.Close()
        RegrabarRegistro = lnError
    End Function

    Private Function ValidarInformacionIntroducida() As Boolean
        Dim lvOkDatos As Boolean = True

        ' Only the description is checked, because the number is assigned when the record is
        ' saved.
        If Len(tbDescripcion.Text.Trim) = 0 Then
            MsgBox("Debe especificar una Unidad de Medida", MsgBoxStyle.Exclamation, "DESCRIPCION DE UNIDAD DE MEDIDA")
            lvOkDatos = False

        End If

        ValidarInformacionIntroducida = lvOkDatos
    End Function

#End Region

End Class

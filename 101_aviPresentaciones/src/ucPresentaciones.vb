' Maintains presentation records through one user control. The host sets server, database, user,
' record number and operation code through the write-only properties, then calls
' InicializarControl, which lays out the controls for that operation. btnAceptarClick is the
' single dispatcher, reached from the Aceptar button and from Enter in tbNumero. It branches on
' pProcesoDeOperacion to look up, add, update, show or delete a record through
' clsMantPresentaciones, and each of those calls returns an OleDbDataReader whose first row is
' read and then closed. When an operation completes, the control raises CerrarElControl to tell
' the host it is done.
Option Explicit On
Imports clsVideoTutorial
Imports clsProcGenerales
Imports clsAVI7N
Imports System.Data.OleDb

Public Class ucPresentaciones

#Region " Declaraciones "

    ''' <summary>
    ''' Raised after a successful save, update or delete, and when Aceptar is pressed in consult
    ''' mode.
    ''' </summary>
    Public Event CerrarElControl()

    '//PROPIEDADES DE BASES DE DATOS
    Dim pServidor As String = ""            'Parametro servidor
    Dim pBaseDeDatos As String = ""         'Parametro basedatos
    Dim pNombreDeUsuario As String = ""     'Parametro nombre de usuario
    ''' <summary>
    ''' Record number used by InicializarControl for modify, consult and delete; it is copied into
    ''' tbNumero before the lookup runs.
    ''' </summary>
    Dim pRegistro As Integer = 0            'Registro a operar
    ''' <summary>
    ''' Holds one of the operation constants below. btnAceptarClick branches on it, and
    ''' InicializarControl briefly sets it to EnEspera so it can reuse the lookup path.
    ''' </summary>
    Dim pProcesoDeOperacion As Integer = 0  'Proceso a realizar

    '// VARIABLES DE PROCEDIMIENTO
    Const EnEspera = 0
    ''' <summary>
    ''' Operation codes kept in pProcesoDeOperacion; EnEspera (0) means the control is waiting for a
    ''' record number to look up.
    ''' </summary>
    Const BuscandoRegistro = 1
    Const AgregandoRegistro = 2
    Const ModificandoRegistro = 3
    Const BorrandoRegistro = 4
    Const ConsultandoRegistro = 7

    '/// CREDENCIALES DE OPERACION
    Const MascaraFechaAMD As String = "yyyy-MM-dd"

    '// OBJETOS DLL
    Dim oMantPresentaciones As New clsMantPresentaciones
    Dim oProcGrales As New clsProcGenerales.clsProcGenerales

    ''' <summary>
    ''' Reader shared by btnAceptarClick and MoverDatosRsAFormulario; it is closed as soon as the
    ''' form has been filled.
    ''' </summary>
    Dim rsDocumentos As OleDbDataReader = Nothing

#End Region

#Region " Propiedades Publicas "

    Public WriteOnly Property Servidor As String
        Set(value As String)
            pServidor = value
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos As String
        Set(value As String)
            pBaseDeDatos = value
        End Set
    End Property

    Public WriteOnly Property NombreDeUsuario As String
        Set(value As String)
            pNombreDeUsuario = value
        End Set
    End Property

    Public WriteOnly Property Registro As Integer
        Set(value As Integer)
            pRegistro = value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before InicializarControl, which reads it to pick the layout and to decide
    ''' whether pRegistro is loaded.
    ''' </summary>
    Public WriteOnly Property ProcesoDeOperacion As Integer
        Set(value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property

#End Region

#Region " Controles "

    ''' <summary>
    ''' Shared by the four option checkboxes, so each caption shows its own state as Si or No. It
    ''' uses late binding on sender, so it works only on controls that expose CheckState and Text.
    ''' </summary>
    Private Sub chkFracciones_CheckedChanged(sender As Object, e As EventArgs) Handles chkFracciones.CheckedChanged, chkCantidad.CheckedChanged, chkDescripcion.CheckedChanged, chkImporte.CheckedChanged
        If sender.CheckState = CheckState.Checked Then
            sender.text = "Si"
        Else
            sender.text = "No"
        End If
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        btnAceptarClick()
    End Sub

    ''' <summary>
    ''' Opens the help video in the shared tutorial viewer.
    ''' </summary>
    Private Sub pbVideoTutorial_Click(sender As Object, e As EventArgs) Handles pbVideoTutorial.Click
        Dim oVisorDeVideoTutorial = New clsVideoTutorial.clsVideoTutorial
        oVisorDeVideoTutorial.Video = "https://www.youtube.com/embed/zGumlf0pcjQ"
        oVisorDeVideoTutorial.VideoTutorial()
    End Sub

    ''' <summary>
    ''' The description and number fields turn yellow while focused. On leaving, tbDescripcion goes
    ''' back to the system control colour, while tbNumero runs the non-empty check instead.
    ''' </summary>
    Private Sub tbDescripcion_GotFocus(sender As Object, e As EventArgs) Handles tbDescripcion.GotFocus
        oProcGrales.PintaFondoDelObjeto(sender, Color.Yellow)
    End Sub

    Private Sub tbNumero_GotFocus(sender As Object, e As EventArgs) Handles tbNumero.GotFocus
        oProcGrales.PintaFondoDelObjeto(sender, Color.Yellow)
    End Sub

    ''' <summary>
    ''' Enter (code 13) does the same as the Aceptar button. Any other key goes through SoloNumeros,
    ''' and a returned 0 swallows the key by setting Handled. UCase before Asc means letters are
    ''' compared in upper case.
    ''' </summary>
    Private Sub tbNumero_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbNumero.KeyPress
        Dim strCaracter As Short
        strCaracter = Asc(UCase(e.KeyChar))
        If strCaracter = 13 Then
            btnAceptarClick()
            Exit Sub
        Else
            strCaracter = oProcGrales.SoloNumeros(strCaracter, True)
            If strCaracter = 0 Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub tbNumero_KeyDown(sender As Object, e As KeyEventArgs) Handles tbNumero.KeyDown
        Dim intKeyCode As Short
        intKeyCode = e.KeyCode
    End Sub

    Private Sub tbDescripcion_LostFocus(sender As Object, e As EventArgs) Handles tbDescripcion.LostFocus
        oProcGrales.PintaFondoDelObjeto(sender, SystemColors.Control)
    End Sub

    Private Sub tbNumero_LostFocus(sender As Object, e As EventArgs) Handles tbNumero.LostFocus
        oProcGrales.ValidaQueElTextoNoQuedeVacio(sender)
    End Sub

    ''' <summary>
    ''' Dispatcher for Aceptar. In EnEspera, tbNumero is the key: Val of "12" gives 12, so the
    ''' lookup runs, while "0", an empty box or "abc" give 0 and only a prompt is shown. Add and
    ''' modify validate first and close only when the save returns a value above zero. Consult just
    ''' closes, and delete hands off to btnBorrarClick.
    ''' </summary>
    Private Sub btnAceptarClick()
        If pProcesoDeOperacion = EnEspera Then
            If Val(tbNumero.Text) > 0 Then
                rsDocumentos = oMantPresentaciones.ConsultaDatosPresentaciones(pBaseDeDatos, pServidor, tbNumero.Text)
                ' When the record is found, the form is filled and every input is locked by
                ' ControlesEnOperacion; the callers in InicializarControl then re-enable whatever
                ' their mode needs.
                If rsDocumentos.HasRows Then
                    MoverDatosRsAFormulario(rsDocumentos)
                    ControlesEnOperacion()
                Else
                    MsgBox("El registro no existe.", vbOKOnly + vbExclamation, "REGISTRO NO ENCONTRADO")
                    tbNumero.Focus()
                End If
                ' The reader is closed on both the found and not-found paths before the next
                ' lookup reuses rsDocumentos.
                rsDocumentos.Close()
            Else
                MsgBox("Debe digitar un código de documento", vbOKOnly + vbExclamation, "CÓDIGO DE DOCUMENTO")
                tbNumero.Focus()
            End If
        ElseIf pProcesoDeOperacion = AgregandoRegistro Then
            If ValidarInformacionIntroducida() Then
                If GrabarRegistro() > 0 Then
                    RaiseEvent CerrarElControl()
                End If
            End If
        ElseIf pProcesoDeOperacion = ModificandoRegistro Then
            If ValidarInformacionIntroducida() Then
                If RegrabarRegistro() > 0 Then
                    RaiseEvent CerrarElControl()
                End If
            End If
        ElseIf pProcesoDeOperacion = ConsultandoRegistro Then
            RaiseEvent CerrarElControl()
        ElseIf pProcesoDeOperacion = BorrandoRegistro Then
            btnBorrarClick()
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation with No as the default button; only Yes goes on to delete.
    ''' </summary>
    Private Sub btnBorrarClick()
        Dim strMensaje As String
        Dim lngResultado As Long

        strMensaje = MsgBox("El registro será eliminado de la base de datos" + vbCrLf + vbCrLf + _
                         "Esto podría llevarse algo de tiempo" + vbCrLf + _
                         "desea continuar con la operación...?", vbQuestion + vbYesNo + vbDefaultButton2, "BORRAR REGISTRO")
        If strMensaje = vbYes Then
            ProcesoDeOperacion = BorrandoRegistro
            lngResultado = BorrarRegistro()
            ' A result equal to this constant shows the related-records message, locks every
            ' control and puts the control back in EnEspera. A result of 0 reports success and
            ' closes. Any other value falls through to the generic error message below.
            If lngResultado <> -2147217900 Then
                If lngResultado = 0 Then
                    MsgBox("El registro ha sido borrado", vbInformation, "REGISTRO BORRADO")
                    RaiseEvent CerrarElControl()
                    Exit Sub
                End If
            Else
                MsgBox("El registro tiene relacion con otras tablas." + vbCrLf + _
                            "Debe borrar primero los registros relacionados", vbOKOnly + vbCritical, "BORRAR REGISTRO")
                ControlesEnOperacion()
                ProcesoDeOperacion = EnEspera
                Exit Sub
            End If
            MsgBox("Ha ocurrido un error al borrar el registro. Notifique al administrador del sistema.", vbCritical, "BORRAR REGISTRO")
        End If
    End Sub

    Private Sub ControlesAgregaModifica()
        tbNumero.Enabled = False
        tbDescripcion.Enabled = True
        chkFracciones.Enabled = True
        chkCantidad.Enabled = True
        chkImporte.Enabled = True
        chkDescripcion.Enabled = True
        btnAceptar.Enabled = True
    End Sub

    ''' <summary>
    ''' Read-only layout used for consult and delete: only Aceptar stays enabled, so the user can do
    ''' nothing but confirm.
    ''' </summary>
    Private Sub ControlesBorrar()
        tbNumero.Enabled = False
        tbDescripcion.Enabled = False
        chkFracciones.Enabled = False
        chkCantidad.Enabled = False
        chkImporte.Enabled = False
        chkDescripcion.Enabled = False
        btnAceptar.Enabled = True
    End Sub

    Private Sub ControlesEnOperacion()
        tbNumero.Enabled = False
        tbDescripcion.Enabled = False
        chkFracciones.Enabled = False
        chkCantidad.Enabled = False
        chkImporte.Enabled = False
        chkDescripcion.Enabled = False
        btnAceptar.Enabled = False
    End Sub

    ''' <summary>
    ''' Clears every field and unchecks every box, leaving only the number and Aceptar enabled.
    ''' InicializarControl always runs this first, so nothing from an earlier record remains.
    ''' Unchecking fires chkFracciones_CheckedChanged, so the captions also go back to No.
    ''' </summary>
    Private Sub ControlesInicioOperacion()
        tbNumero.Enabled = True
        tbNumero.Text = 0
        tbDescripcion.Enabled = False
        tbDescripcion.Text = ""
        chkFracciones.Enabled = False
        chkFracciones.Checked = False
        chkCantidad.Enabled = False
        chkCantidad.Checked = False
        chkImporte.Enabled = False
        chkImporte.Checked = False
        chkDescripcion.Enabled = False
        chkDescripcion.Checked = False
        btnAceptar.Enabled = True
        tbUsuario.Text = ""
        tbFecha.Text = ""
    End Sub

    ''' <summary>
    ''' Must be called after the properties are set, because it reads pProcesoDeOperacion and
    ''' pRegistro.
    ''' </summary>
    Public Sub InicializarControl()
        ControlesInicioOperacion()
        If pProcesoDeOperacion <> EnEspera Then
            If pProcesoDeOperacion = AgregandoRegistro Then
                ControlesAgregaModifica()
                tbNumero.Text = 0
                tbDescripcion.Focus()
            ElseIf pProcesoDeOperacion = ModificandoRegistro Then
                ' Modify, consult and delete load the record the same way: switch to EnEspera,
                ' call btnAceptarClick as a lookup, apply the layout for the mode, then restore
                ' the code. The restore must come last, or Aceptar would keep acting as a lookup.
                ' Example: Registro = 5 with ModificandoRegistro loads record 5, unlocks the
                ' fields, and the next Aceptar calls RegrabarRegistro. If the lookup finds
                ' nothing, the not-found message appears and the layout is still applied.
                tbNumero.Text = pRegistro
                pProcesoDeOperacion = EnEspera
                btnAceptarClick()
                ControlesAgregaModifica()
                pProcesoDeOperacion = ModificandoRegistro
            ElseIf pProcesoDeOperacion = ConsultandoRegistro Then
                tbNumero.Text = pRegistro
                pProcesoDeOperacion = EnEspera
                btnAceptarClick()
                ControlesBorrar()
                pProcesoDeOperacion = ConsultandoRegistro
            ElseIf pProcesoDeOperacion = BorrandoRegistro Then
                tbNumero.Text = pRegistro
                pProcesoDeOperacion = EnEspera
                btnAceptarClick()
                ControlesBorrar()
                pProcesoDeOperacion = BorrandoRegistro
            End If
        End If
    End Sub

#End Region

#Region " Mover DataReader a Formulario "

    ''' <summary>
    ''' Reads only the first row and fetches columns by their display names. The four flags go
    ''' through CBool. Only Usuario and the update date are checked for DBNull; each is shown blank
    ''' when null, and the date is shown as dd/MM/yyyy.
    ''' </summary>
    Private Sub MoverDatosRsAFormulario(ByVal rsData As OleDbDataReader)
        '/// Número del documento
        rsData.Read()
        '/// Descripcion
        tbDescripcion.Text = Trim(rsData.Item("Descripcion").ToString.Trim)
        '/// Permite fracciones
        chkFracciones.Checked = CBool(rsData.Item("Permite fracciones"))
        '/// Permitir cambiar cantidad de producto
        chkCantidad.Checked = CBool(rsData.Item("Permitir cambiar cantidad de producto"))
        '/// Permitir cambiar importe de producto
        chkImporte.Checked = CBool(rsData.Item("Permitir cambiar importe del producto"))
        '/// Permitir cambiar descripcion de producto
        chkDescripcion.Checked = CBool(rsData.Item("Permitir cambiar descripcion del producto"))

        If Not IsDBNull(rsData.Item("Usuario")) Then
            tbUsuario.Text = rsData.Item("Usuario")
        Else
            tbUsuario.Text = ""
        End If
        If Not IsDBNull(rsData.Item("Fecha de actualizacion")) Then
            tbFecha.Text = Format(CDate(rsData.Item("Fecha de actualizacion")), "dd/MM/yyyy")
        Else
            tbFecha.Text = ""
        End If
    End Sub

#End Region

#Region "Procedimiento Borrar "

    ''' <summary>
    ''' Returns 0 only when the reader's first row has Resultado = OK; an empty reader or any other
    ''' value gives 1. The reader is closed before returning.
    ''' </summary>
    Private Function BorrarRegistro() As Integer
        BorrarRegistro = 0
        Dim rstResultado As OleDbDataReader = Nothing

        rstResultado = oMantPresentaciones.BorrarDatosPresentacion(pBaseDeDatos, pServidor, tbNumero.Text)
        If rstResultado.HasRows Then
            rstResultado.Read()
            If rstResultado.Item("Resultado") = "OK" Then
                BorrarRegistro = 0
            Else
                BorrarRegistro = 1
            End If
        Else
            BorrarRegistro = 1
        End If
        rstResultado.Close()
    End Function

#End Region

#Region " Procedimiento Agregar "

    ''' <summary>
    ''' Sends the trimmed description, the four CheckState values, the user name and the current
    ''' time. On OK it shows and returns the new key from the Llave column (for example 37).
    ''' Otherwise it shows an error and returns 0, which btnAceptarClick treats as failure, so the
    ''' control stays open.
    ''' </summary>
    Private Function GrabarRegistro() As Integer
        GrabarRegistro = 0
        Dim rstResultado As OleDbDataReader = Nothing
        Dim nNuevoRegistro As Integer = 0

        rstResultado = oMantPresentaciones.GrabarDatosPresentacion(pBaseDeDatos, pServidor, _
                                                    tbDescripcion.Text.Trim, _
                                                    chkFracciones.CheckState, _
                                                    chkCantidad.CheckState, _
                                                    chkImporte.CheckState, _
                                                    chkDescripcion.CheckState, _
                                                    pNombreDeUsuario, Now)
        If rstResultado.HasRows Then
            rstResultado.Read()
            If rstResultado.Item("Resultado") = "OK" Then
                nNuevoRegistro = CInt(rstResultado.Item("Llave"))
                MsgBox("El registro se grabo con el numero " & nNuevoRegistro, vbOKOnly + vbInformation, "REGISTRO GRABADO")
                GrabarRegistro = nNuevoRegistro
            Else
                MsgBox("Ha ocurrido un error al grabar el departamento. Notifique a su administrador del sistema.", _
                    vbOKOnly + vbCritical, "ERROR AL REGISTRAR DEPARTAMENTO")
                rstResultado.Close()
                Exit Function
            End If
        Else
            MsgBox("Ha ocurrido un error al grabar el departamento. Notifique a su administrador del sistema.", _
                vbOKOnly + vbCritical, "ERROR AL REGISTRAR DEPARTAMENTO")
            rstResultado.Close()
            Exit Function
        End If
        rstResultado.Close()
    End Function

#End Region

#Region " Procedimiento Modificar "

    ''' <summary>
    ''' No return type is declared, so it returns Object. 1 means updated and 0 means failure, which
    ''' btnAceptarClick tests with &gt; 0. The key sent is tbNumero.Text, as loaded by
    ''' InicializarControl.
    ''' </summary>
    Private Function RegrabarRegistro()
        RegrabarRegistro = 0
        Dim rstResultado As OleDbDataReader = Nothing

        rstResultado = oMantPresentaciones.RegrabarDatosPresentacion(pBaseDeDatos, pServidor, tbNumero.Text, _
                                                    tbDescripcion.Text.Trim, _
                                                    chkFracciones.CheckState, _
                                                    chkCantidad.CheckState, _
                                                    chkImporte.CheckState, _
                                                    chkDescripcion.CheckState, _
                                                    pNombreDeUsuario, Now)

        If rstResultado.HasRows Then
            rstResultado.Read()
            If rstResultado.Item("Resultado") = "OK" Then
                RegrabarRegistro = 1
                MsgBox("El registro [" & tbNumero.Text.Trim & "] se actualizo correctamente.", vbOKOnly + vbInformation, "REGISTRO GRABADO")
            Else
                MsgBox("Ha ocurrido un error al actualizar el documento. Notifique a su administrador del sistema.", _
                       vbOKOnly + vbCritical, "ERROR AL REGISTRAR DOCUMENTO")
                rstResultado.Close()
                Exit Function
            End If
        Else
            MsgBox("Ha ocurrido un error al actualizar el documento. Notifique a su administrador del sistema.", _
                vbOKOnly + vbCritical, "ERROR AL REGISTRAR DOCUMENTO")
            rstResultado.Close()
            Exit Function
        End If
        rstResultado.Close()
    End Function

#End Region

#Region " Procedimientos Auxiliares "

    ''' <summary>
    ''' Only checks that the description is not empty. Len counts spaces, so a description made only
    ''' of blanks passes here; the save methods trim it afterwards.
    ''' </summary>
    Private Function ValidarInformacionIntroducida() As Boolean
        ValidarInformacionIntroducida = True
        If Len(tbDescripcion.Text) = 0 Then
            MsgBox("Debe especificar una descripcion", vbOKOnly + vbExclamation, "DESCRIPCION")
            ValidarInformacionIntroducida = False
            Exit Function
        End If
    End Function

#End Region

End Class

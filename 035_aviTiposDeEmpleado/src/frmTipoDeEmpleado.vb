' Edits one employee-type record in the mode set by ProcesoDeOperacion. The caller sets the
' write-only properties, calls InicializarControl to load the record and enable the fields, then
' shows the form, and btnAceptar_Click carries out the mode. Mode 2 saves a new description, 3
' rewrites the loaded one, 4 asks for confirmation and then deletes, and any other mode just
' closes. Each write goes through clsMantTiposDeEmpleado, and the form closes only when its reader
' returns a Resultado of "OK". Otherwise the reader is closed, an error is shown, and the typed
' data stays on screen.
Imports clsAVI7N
''' <summary>
''' The employee-type editor that ucTiposDeEmpleado opens, after the sibling editors of this group (026 ucNivel):
''' ProcesoDeOperacion 2 adds, 3 modifies, 8 shows and 4 deletes the record TipoEmpleado; the form closes
''' when the operation is done and stays open with the typed data when it fails.
''' </summary>
Public Class frmTipoDeEmpleado
    Private pServidor As String = ""
    Private pBaseDeDatos As String = ""
    Private pUsuario As String = ""
    ''' <summary>
    ''' Held as Object because the list passes the grid cell's value. It is converted with CInt only
    ''' when a record is read, so in mode 2 it stays unused.
    ''' </summary>
    Private pTipoEmpleado As Object = Nothing
    Private pProcesoDeOperacion As Integer = 0

    Private oMantTiposDeEmpleado As New clsALVIVIO.clsMantTiposDeEmpleado

    Public WriteOnly Property Servidor() As String
        Set(ByVal Value As String)
            pServidor = Value
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal Value As String)
            pBaseDeDatos = Value
        End Set
    End Property
    Public WriteOnly Property Usuario() As String
        Set(ByVal Value As String)
            pUsuario = Value
        End Set
    End Property
    Public WriteOnly Property TipoEmpleado() As Object
        Set(ByVal Value As Object)
            pTipoEmpleado = Value
        End Set
    End Property
    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal Value As Integer)
            pProcesoDeOperacion = Value
        End Set
    End Property

    ''' <summary>Brings the record for modes 3, 8 and 4 and sets the fields for the mode.</summary>
    Public Sub InicializarControl()
        ' Clearing the fields first means a key with no row leaves the form blank.
        tbTipoEmpleado.Text = ""
        tbDescripcion.Text = ""
        tbUsuario.Text = ""
        tbFecha.Text = ""
        If pProcesoDeOperacion <> 2 Then
            Dim rsTipoEmpleado As OleDb.OleDbDataReader = oMantTiposDeEmpleado.DatosTipoDeEmpleado(pBaseDeDatos, pServidor, CInt(pTipoEmpleado))
            If rsTipoEmpleado.Read() Then
                tbTipoEmpleado.Text = CStr(rsTipoEmpleado("TipoEmpleado"))
                tbDescripcion.Text = rsTipoEmpleado("Descripcion").ToString.Trim
                tbUsuario.Text = rsTipoEmpleado("Usuario").ToString
                ' A null update date leaves tbFecha empty. Other dates show as day/month/year.
                If Not IsDBNull(rsTipoEmpleado("Fecha de actualizacion")) Then tbFecha.Text = Format$(CDate(rsTipoEmpleado("Fecha de actualizacion")), "dd/MM/yyyy")
            End If
            rsTipoEmpleado.Close()
        End If
        ' Only adding and modifying let the description be edited. Modes 8 and 4 show it
        ' read-only.
        tbDescripcion.Enabled = pProcesoDeOperacion = 2 OrElse pProcesoDeOperacion = 3
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim rsResultado As OleDb.OleDbDataReader = Nothing
        If pProcesoDeOperacion = 2 OrElse pProcesoDeOperacion = 3 Then
            ' A blank or all-space description is rejected before any database call, and focus
            ' returns to the field.
            If tbDescripcion.Text.Trim.Length = 0 Then
                MsgBox("Debe especificar una descripción", MsgBoxStyle.Exclamation, "DESCRIPCION DEL TIPO DE EMPLEADO")
                tbDescripcion.Focus()
                Exit Sub
            End If
            If pProcesoDeOperacion = 2 Then
                rsResultado = oMantTiposDeEmpleado.GrabarTipoDeEmpleado(pBaseDeDatos, pServidor, tbDescripcion.Text.Trim, pUsuario)
            Else
                ' Modifying uses the key shown in tbTipoEmpleado, which was read from the record,
                ' not pTipoEmpleado.
                rsResultado = oMantTiposDeEmpleado.RegrabarTipoDeEmpleado(pBaseDeDatos, pServidor, CInt(tbTipoEmpleado.Text), tbDescripcion.Text.Trim, pUsuario)
            End If
            ' AndAlso reads Resultado only when a row came back, so an empty reader counts as a
            ' failure.
            If rsResultado.Read() AndAlso rsResultado("Resultado") = "OK" Then
                If pProcesoDeOperacion = 2 Then
                    ' Llave is the key the save assigned to the new record.
                    MsgBox("El registro se grabo con el numero " & rsResultado("Llave"), MsgBoxStyle.Information, "REGISTRO GRABADO")
                Else
                    MsgBox("El registro [" & tbTipoEmpleado.Text & "] se actualizo correctamente.", MsgBoxStyle.Information, "REGISTRO GRABADO")
                End If
                rsResultado.Close()
                Me.Close()
            Else
                rsResultado.Close()
                MsgBox("Ha ocurrido un error al grabar el tipo de empleado. Notifique a su administrador del sistema.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR TIPO DE EMPLEADO")
            End If
        ElseIf pProcesoDeOperacion = 4 Then
            ' DefaultButton2 makes No the default, so pressing Enter on the question does not
            ' delete.
            If MsgBox("El registro será eliminado de la base de datos" & vbCrLf & vbCrLf & "desea continuar con la operación...?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "BORRAR REGISTRO") = MsgBoxResult.Yes Then
                rsResultado = oMantTiposDeEmpleado.BorrarTipoDeEmpleado(pBaseDeDatos, pServidor, CInt(tbTipoEmpleado.Text))
                If rsResultado.Read() AndAlso rsResultado("Resultado") = "OK" Then
                    rsResultado.Close()
                    MsgBox("El registro ha sido borrado", MsgBoxStyle.Information, "REGISTRO BORRADO")
                    Me.Close()
                Else
                    rsResultado.Close()
                    MsgBox("Ha ocurrido un error al borrar el registro. Notifique al administrador del sistema.", MsgBoxStyle.Critical, "BORRAR REGISTRO")
                End If
            End If
        Else
            ' Mode 8 and any unknown mode do nothing but close.
            Me.Close()
        End If
    End Sub
End Class

' Edits one user-group record through clsMantGrupos. The caller sets the five write-only
' properties, calls InicializarControl and then shows the form, and btnAceptar_Click runs the
' save, update or delete for the mode. Each data call returns an OleDbDataReader whose first row
' carries a Resultado column, and only the value "OK" counts as success and closes the form. The
' group key arrives as an Object taken from the list's grid.
Imports clsAVI7N
''' <summary>
''' The group editor that ucGrupos opens, after the sibling editors of this group (026 ucNivel):
''' ProcesoDeOperacion 2 adds, 3 modifies, 8 shows and 4 deletes the record Grupo; the form closes
''' when the operation is done and stays open with the typed data when it fails.
''' </summary>
Public Class frmGrupo
    Private pServidor As String = ""
    Private pBaseDeDatos As String = ""
    Private pUsuario As String = ""
    ''' <summary>
    ''' Holds the grid cell value as given. It is read only for modes other than 2, so the 0 that
    ''' the list passes for a new record is never used.
    ''' </summary>
    Private pGrupo As Object = Nothing
    Private pProcesoDeOperacion As Integer = 0

    Private oMantGrupos As New clsALVIVIO.clsMantGrupos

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
    Public WriteOnly Property Grupo() As Object
        Set(ByVal Value As Object)
            pGrupo = Value
        End Set
    End Property
    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal Value As Integer)
            pProcesoDeOperacion = Value
        End Set
    End Property

    ''' <summary>Brings the record for modes 3, 8 and 4 and sets the fields for the mode.</summary>
    Public Sub InicializarControl()
        ' All four boxes are blanked first, so a new record starts empty, and a group that is not
        ' found leaves them empty.
        tbGrupo.Text = ""
        tbDescripcion.Text = ""
        tbUsuario.Text = ""
        tbFecha.Text = ""
        If pProcesoDeOperacion <> 2 Then
            Dim rsGrupo As OleDb.OleDbDataReader = oMantGrupos.DatosGrupo(pBaseDeDatos, pServidor, CInt(pGrupo))
            If rsGrupo.Read() Then
                tbGrupo.Text = CStr(rsGrupo("Grupo"))
                tbDescripcion.Text = rsGrupo("Descripcion").ToString.Trim
                tbUsuario.Text = rsGrupo("Usuario").ToString
                If Not IsDBNull(rsGrupo("Fecha de actualizacion")) Then tbFecha.Text = Format$(CDate(rsGrupo("Fecha de actualizacion")), "dd/MM/yyyy")
            End If
            rsGrupo.Close()
        End If
        ' Only modes 2 and 3 let the description be typed. Modes 8 and 4 show it read-only.
        tbDescripcion.Enabled = pProcesoDeOperacion = 2 OrElse pProcesoDeOperacion = 3
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim rsResultado As OleDb.OleDbDataReader = Nothing
        If pProcesoDeOperacion = 2 OrElse pProcesoDeOperacion = 3 Then
            ' A blank or all-space description is rejected before any database call, and the form
            ' stays open with focus on the box.
            If tbDescripcion.Text.Trim.Length = 0 Then
                MsgBox("Debe especificar una descripción", MsgBoxStyle.Exclamation, "DESCRIPCION DEL GRUPO")
                tbDescripcion.Focus()
                Exit Sub
            End If
            If pProcesoDeOperacion = 2 Then
                rsResultado = oMantGrupos.GrabarGrupo(pBaseDeDatos, pServidor, tbDescripcion.Text.Trim, pUsuario)
            Else
                ' The update takes its key from tbGrupo, which InicializarControl filled from the
                ' stored record, not from pGrupo.
                rsResultado = oMantGrupos.RegrabarGrupo(pBaseDeDatos, pServidor, CInt(tbGrupo.Text), tbDescripcion.Text.Trim, pUsuario)
            End If
            ' Read must succeed before Resultado is checked. An empty reader or any value other
            ' than "OK" takes the error branch, which closes the reader but keeps the form open
            ' with the typed data.
            If rsResultado.Read() AndAlso rsResultado("Resultado") = "OK" Then
                If pProcesoDeOperacion = 2 Then
                    ' Llave holds the key the database assigned to the new group.
                    MsgBox("El registro se grabo con el numero " & rsResultado("Llave"), MsgBoxStyle.Information, "REGISTRO GRABADO")
                Else
                    MsgBox("El registro [" & tbGrupo.Text & "] se actualizo correctamente.", MsgBoxStyle.Information, "REGISTRO GRABADO")
                End If
                rsResultado.Close()
                Me.Close()
            Else
                rsResultado.Close()
                MsgBox("Ha ocurrido un error al grabar el grupo. Notifique a su administrador del sistema.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR GRUPO")
            End If
        ElseIf pProcesoDeOperacion = 4 Then
            ' DefaultButton2 makes No the default, so pressing Enter does not delete.
            If MsgBox("El registro será eliminado de la base de datos" & vbCrLf & vbCrLf & "desea continuar con la operación...?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "BORRAR REGISTRO") = MsgBoxResult.Yes Then
                rsResultado = oMantGrupos.BorrarGrupo(pBaseDeDatos, pServidor, CInt(tbGrupo.Text))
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
            ' Mode 8 and any other code only close the form.
            Me.Close()
        End If
    End Sub
End Class

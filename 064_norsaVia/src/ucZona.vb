Imports System.Windows.Forms
Imports System.Data.Odbc
Imports System.Drawing.Color
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic

''' <summary>
''' Shows and maintains one storage zone. The host sets the connection, warehouse, bay, record key
''' and operation code through write-only properties, then calls InicializarControl. For modify,
''' delete and description modes, InicializarControl briefly sets the operation to 0 and reuses
''' btnAceptarClick to fetch the row through mdlDefinicionesGlobales.oMantAnaqueles, then restores
''' the code and sets which fields can be edited. The accept button branches on the same code to
''' validate, then insert, update or delete. It raises CerrarElControl when the action returns a
''' positive value. Each data-layer call returns a reader whose first row carries a Resultado
''' column, which is compared with "OK".
''' </summary>
Public Class ucZona

#Region "EVENTOS QUE DISPARA EL CONTROL"
    ''' <summary>
    ''' Raised after an insert, update or delete that returns a positive value, and always on accept
    ''' in description mode 5; the control resets none of its own state before raising it.
    ''' </summary>
    Public Event CerrarElControl()
#End Region

#Region "Variables Privadas"
    Private pCargando As Boolean = True

    ''' <summary>
    ''' Passed unchanged to every data-layer call made by this control.
    ''' </summary>
    Private pServidor As String = Nothing
    Private pBaseDeDatos As String = Nothing
    ''' <summary>
    ''' Sent with a new zone on insert; an update instead reads warehouse and bay back from the text
    ''' boxes that MoverDatosRsAFormulario filled.
    ''' </summary>
    Private pAlmacen As Integer = 0
    ''' <summary>
    ''' Trim is called on this and pNaveDescripcion in add mode, so both must be set before
    ''' InicializarControl runs with operation 2.
    ''' </summary>
    Private pAlmacenNombre As String = Nothing
    Private pNave As Integer = 0
    Private pNaveDescripcion As String = Nothing
    Private pNombreDeUsuario As String = Nothing
    ''' <summary>
    ''' Key of an existing zone, copied into tbIdZona for modes 3, 4 and 5 and ignored when adding.
    ''' </summary>
    Private pRegistro As Integer = 0

    'EN ESTA VARIABLE RECIBIREMOS EL VALOR DEL PROCESO QUE SE VA A REALIZAR SOBRE EL
    'REGISTRO. ESTOS SON LOS VALORES POSIBLES:
    '0=NO SE HA DEFINIDO
    '1=CONSULTAR
    '2=AGREGAR
    '3=MODIFICAR
    '4=BORRAR
    '5=DESCRIPCION
    Private pProcesoDeOperacion As Integer = 0
#End Region

#Region "PROPIEDADES PUBLICAS"
    ''' <summary>
    ''' Every property is a plain setter with no validation; the values are only read later, so all
    ''' of them must be set before InicializarControl is called.
    ''' </summary>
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
    Public WriteOnly Property Almacen() As Integer
        Set(ByVal value As Integer)
            pAlmacen = value
        End Set
    End Property
    Public WriteOnly Property AlmacenNombre() As String
        Set(ByVal value As String)
            pAlmacenNombre = value
        End Set
    End Property
    Public WriteOnly Property Nave() As Integer
        Set(ByVal value As Integer)
            pNave = value
        End Set
    End Property
    Public WriteOnly Property NaveDescripcion() As String
        Set(ByVal value As String)
            pNaveDescripcion = value
        End Set
    End Property
    Public WriteOnly Property NombreDeUsuario() As String
        Set(ByVal value As String)
            pNombreDeUsuario = value
        End Set
    End Property
    Public WriteOnly Property Registro() As Integer
        Set(ByVal value As Integer)
            pRegistro = value
        End Set
    End Property
    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Shows Si or No beside the box and follows every change, including those made by code when a
    ''' record is loaded.
    ''' </summary>
    Private Sub chbActivo_CheckedChanged(sender As Object, e As EventArgs) Handles chbActivo.CheckedChanged
        If chbActivo.Checked = True Then
            chbActivo.Text = "Si"
        Else
            chbActivo.Text = "No"
        End If
    End Sub

    ''' <summary>
    ''' Delegates to btnAceptarClick so that InicializarControl can run the same logic without a
    ''' click.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        btnAceptarClick()
    End Sub

    ''' <summary>
    ''' Hands the tutorial address to clsVideoTutorial, which is left to open it.
    ''' </summary>
    Private Sub pbVideoTutorial_Click(sender As Object, e As EventArgs) Handles pbVideoTutorial.Click
        Dim cVideoTutorial As New clsVideoTutorial.clsVideoTutorial

        cVideoTutorial.Video = "https://www.youtube.com/watch?v=QYuBuCG-7dA"
        cVideoTutorial.VideoTutorial()
    End Sub

    ''' <summary>
    ''' sender is late-bound here; any failure to colour or select is swallowed, and LostFocus
    ''' restores the window colour.
    ''' </summary>
    Private Sub tbDescripcion_GotFocus(sender As Object, e As EventArgs) Handles tbDescripcion.GotFocus
        Try
            sender.backcolor = Color.Yellow
            sender.selectall()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Puts the cursor in the description box when the control loads.
    ''' </summary>
    Private Sub ucZona_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            tbDescripcion.Select()
            tbDescripcion.Focus()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tbDescripcion_LostFocus(sender As Object, e As EventArgs) Handles tbDescripcion.LostFocus
        Try
            sender.backcolor = System.Drawing.SystemColors.Window
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Branches on pProcesoDeOperacion: 0 looks up the zone in tbIdZona, 2 inserts, 3 updates, 4
    ''' deletes and 5 only closes; code 1 has no branch, so a click in that mode does nothing.
    ''' </summary>
    Private Sub btnAceptarClick()
        Dim rsData As OleDbDataReader = Nothing
        Dim iIdZona As Integer

        If pProcesoDeOperacion = 0 Then
            'Si la variable pProcesoDeOperacion = 0, es porque se ha invocado el evento Click del boton, despues de haber
            'digitado el No. de documento. Se ha llamado al evento click variando el valor de esa variable, una vez que se
            'ha validado que el documento existe y que es del tipo que se va a consultar, para poder aprovecahar toda esta
            'rutina de click, que tambien se utiliza para otro proceso

            If IsNumeric(tbIdZona.Text) AndAlso CDbl(tbIdZona.Text) > 0 Then
                ' With 7 in tbIdZona, zone 7 is requested; an empty reader shows the not-found
                ' message and leaves the form as it was.
                rsData = mdlDefinicionesGlobales.oMantAnaqueles.ConsultaDatosZona(pBaseDeDatos, pServidor, CInt(tbIdZona.Text))

                If rsData.HasRows Then
                    MoverDatosRsAFormulario(rsData)
                Else
                    MsgBox("El registro no existe.", MsgBoxStyle.Exclamation, "REGISTRO NO ENCONTRADO")
                    tbIdZona.Focus()
                End If
                rsData.Close()
            Else
                MsgBox("Debe digitar un código de documento", MsgBoxStyle.Exclamation, "CÓDIGO DE DOCUMENTO")
                tbIdZona.Focus()
            End If
        ElseIf pProcesoDeOperacion = 2 Then
            'AGREGAR
            If ValidarInformacionIntroducida() Then
                ' GrabarRegistro returns 0 on any failure, so the control stays open and the user
                ' can try again.
                iIdZona = GrabarRegistro()
                If iIdZona > 0 Then
                    RaiseEvent CerrarElControl()
                End If
            End If
        ElseIf pProcesoDeOperacion = 3 Then
            'MODIFICAR
            If ValidarInformacionIntroducida() Then
                ' The value returned is the key read from tbIdZona when the update reports OK,
                ' and 0 otherwise, so a failed update keeps the control open.
                iIdZona = RegrabarRegistro()
                If iIdZona > 0 Then
                    RaiseEvent CerrarElControl()
                End If
            End If
        ElseIf pProcesoDeOperacion = 4 Then
            'BORRAR
            iIdZona = BorrarRegistro()
            ' BorrarRegistro returns 1 only when the user confirmed and the data layer replied OK;
            ' a No answer gives 0 and the control stays open.
            If iIdZona > 0 Then
                RaiseEvent CerrarElControl()
            End If
        ElseIf pProcesoDeOperacion = 5 Then
            ' Description mode only displays the record, so accepting just closes.
            RaiseEvent CerrarElControl()
        End If

    End Sub

    Private Sub ControlesAgrega()
        'Solo habilita los controles que debemos de digitar para poder hacer el alta

        tbDescripcion.Enabled = True
        tbDescripcion.Text = ""
        ' A new zone always starts active: the box is checked and locked, so the flag can only be
        ' changed later through modify mode.
        chbActivo.Enabled = False
        chbActivo.Checked = True
    End Sub

    Private Sub ControlesModifica()
        'Solo habilita los controles que se pueden editar
        tbDescripcion.Enabled = True
        ' Modify is the only mode in which the active flag can be edited.
        chbActivo.Enabled = True
    End Sub

    Private Sub ControlesConsultaBorra()
        'Solo habilita los controles que se pueden poner visibles en la busqueda, pero que no se debe habilitar el acceso
        'para editarlos
        tbDescripcion.Enabled = False
        chbActivo.Enabled = False
    End Sub

    ''' <summary>
    ''' Runs first in InicializarControl so each mode starts from an empty, locked form and then
    ''' enables only its own fields.
    ''' </summary>
    Private Sub ControlesInicioOperacion()
        'Deshabilita todos los controles y los inicializa. Ningun control se puede editar una vez que entra a la pantalla

        tbDescripcion.Enabled = False
        tbDescripcion.Text = Nothing
        chbActivo.Enabled = False
        chbActivo.Checked = False
    End Sub

    Public Sub InicializarControl()
        'Una vez que se han pasado los valores a las variables globales, estas se pasan a los objetos del formulario, para
        'que el usuario pueda ver el almacen que estaba seleccionado
        If pProcesoDeOperacion = 2 Then
            ' The header boxes come from the properties only when adding; in the other modes the
            ' fetched row fills them.
            tbAlmacen.Text = pAlmacen
            tbAlmacenNombre.Text = pAlmacenNombre.Trim
            tbNave.Text = pNave
            tbNaveDescripcion.Text = pNaveDescripcion.Trim
        End If

        'Iniciamos todos los controles del formulario en blanco
        ControlesInicioOperacion()

        If pProcesoDeOperacion = 0 Then
            'Si no se especificó el proceso de operacion, salimos de la rutina normalmente
        ElseIf pProcesoDeOperacion = 2 Then
            'AGREGAR
            'Llamamos a la rutina que prepara los controles para poder agregar registros. Esta rutina hace visibles y habilitados
            'los controles que se pueden editar
            ControlesAgrega()
            'Como vamos a agregar un nuevo registro, le ponemos cero a la llave primaria del registro. La rutina que se encarga
            'de guardar/actualizar los datos en la BD, será la encargada de averiguar cual será el valor que le corresponderá
            'al registro
            tbIdZona.Text = 0
            tbDescripcion.Select()
            tbDescripcion.Focus()
        ElseIf pProcesoDeOperacion = 3 Then
            'MODIFICAR
            tbIdZona.Text = pRegistro

            ' Setting 0 sends btnAceptarClick down its lookup branch, which loads the row for
            ' pRegistro; restoring 3 afterwards makes the next real click update instead of
            ' looking up again.
            pProcesoDeOperacion = 0
            btnAceptarClick()

            'Una vez que se han desplegado los datos del registro, preparamos todo para poder realizar cambios
            ControlesModifica()
            pProcesoDeOperacion = 3

        ElseIf pProcesoDeOperacion = 4 Then
            'BORRAR
            tbIdZona.Text = pRegistro

            ' Same lookup as in mode 3, but the fields stay locked so the user sees the record
            ' before confirming the delete.
            pProcesoDeOperacion = 0
            btnAceptarClick()

            ControlesConsultaBorra()
            pProcesoDeOperacion = 4

        ElseIf pProcesoDeOperacion = 5 Then
            'DESCRIPCION
            tbIdZona.Text = pRegistro

            ' Same lookup again; the record is shown read-only and accepting simply closes.
            pProcesoDeOperacion = 0
            btnAceptarClick()

            ControlesConsultaBorra()
            pProcesoDeOperacion = 5
        End If
    End Sub

    ''' <summary>
    ''' Reads only the first row and needs the columns Almacen, Nombre, IdNave, NaveDescripcion,
    ''' IdZona, ZonaDescripcion and ZonaActivo; ZonaActivo is converted to Boolean for the checkbox.
    ''' </summary>
    Private Sub MoverDatosRsAFormulario(ByVal rsData As OleDbDataReader)
        'Pasa la información del RecordSet hacia el formulario

        rsData.Read()
        tbAlmacen.Text = rsData("Almacen")
        tbAlmacenNombre.Text = rsData("Nombre").ToString.Trim
        tbNave.Text = rsData("IdNave")
        tbNaveDescripcion.Text = rsData("NaveDescripcion").ToString.Trim
        tbIdZona.Text = rsData("IdZona")
        tbDescripcion.Text = rsData("ZonaDescripcion").ToString.Trim
        chbActivo.Checked = rsData("ZonaActivo")
    End Sub

    ''' <summary>
    ''' Returns 1 after a confirmed delete that the data layer reports as OK, otherwise 0; the key
    ''' itself is not returned.
    ''' </summary>
    Private Function BorrarRegistro() As Integer
        Dim iResultado As Integer = 0
        Dim rsResultado As OleDbDataReader = Nothing
        Dim iIdZona As Integer = 0
        Dim bContinuar As Boolean

        ' Text that is not numeric, such as a blank box, becomes 0, which skips the prompt and
        ' returns 0.
        If IsNumeric(tbIdZona.Text) Then
            iIdZona = CInt(tbIdZona.Text)
        Else
            iIdZona = 0
        End If

        bContinuar = False
        If iIdZona > 0 Then
            ' DefaultButton2 makes No the default, so pressing Enter does not delete.
            If MsgBox("Esta a punto de borrar el registro [" & iIdZona.ToString.Trim & "]. Desea continuar con la operacion.?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, "BORRAR ZONA") = VB.vbYes Then
                bContinuar = True
            End If
        End If

        If bContinuar Then
            rsResultado = mdlDefinicionesGlobales.oMantAnaqueles.BorrarDatosZona(pBaseDeDatos, pServidor, iIdZona)
            If rsResultado.HasRows Then
                rsResultado.Read()

                ' For example, with tbIdZona at 12, a Yes answer and a reply of OK, the success
                ' message is shown and 1 is returned.
                If rsResultado("Resultado") = "OK" Then
                    MsgBox("El registro ha sido borrado correctamente.", MsgBoxStyle.OkOnly, "BORRADO COMPLETO")
                    iResultado = 1
                Else
                    iResultado = 0
                End If
            Else
                iResultado = 0
            End If
            rsResultado.Close()
        End If

        Return iResultado
    End Function

    ''' <summary>
    ''' Inserts the trimmed description under pAlmacen and pNave and returns the new key, or 0 on
    ''' any failure.
    ''' </summary>
    Private Function GrabarRegistro() As Integer
        'Graba los datos en la BD
        Dim rsResultado As OleDbDataReader = Nothing
        Dim iIdZona As Integer = 0

        Dim sZona As String = Nothing

        sZona = tbDescripcion.Text.Trim

        rsResultado = mdlDefinicionesGlobales.oMantAnaqueles.GrabarDatosZona(pBaseDeDatos, pServidor, pAlmacen, pNave, sZona)
        If rsResultado.HasRows Then
            rsResultado.Read()

            If rsResultado("Resultado") = "OK" Then
                ' For example, a reply of Resultado OK with Llave 15 shows 15 in tbIdZona and
                ' returns 15, so btnAceptarClick raises CerrarElControl.
                iIdZona = CInt(rsResultado("Llave"))
                tbIdZona.Text = iIdZona
                MsgBox("El registro se grabo con el numero " & iIdZona, MsgBoxStyle.Information, "REGISTRO GRABADO")
            Else
                MsgBox("Ha ocurrido un error al grabar la zona. Notifique a su administrador del sistema.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR ZONA")
            End If
        Else
            MsgBox("Ha ocurrido un error al grabar la zona. Notifique a su administrador del sistema.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR ZONA")
        End If
        rsResultado.Close()

        Return iIdZona
    End Function

    ''' <summary>
    ''' Warehouse, bay and key come from the text boxes, so they rely on MoverDatosRsAFormulario
    ''' having filled them; any text that is not numeric becomes 0.
    ''' </summary>
    Private Function RegrabarRegistro() As Integer
        'Actualiza el registro en la BD
        Dim rsResultado As OleDbDataReader = Nothing
        Dim iAlmacen As Integer = 0
        Dim iNave As Integer = 0
        Dim iIdZona As Integer = 0
        Dim sZona As String = Nothing
        Dim bActivo As Boolean = True

        If IsNumeric(tbAlmacen.Text) Then
            iAlmacen = CInt(tbAlmacen.Text)
        End If
        If IsNumeric(tbNave.Text) Then
            iNave = CInt(tbNave.Text)
        End If
        If IsNumeric(tbIdZona.Text) Then
            iIdZona = CInt(tbIdZona.Text)
        End If
        sZona = tbDescripcion.Text.Trim

        If chbActivo.Checked Then
            bActivo = True
        Else
            bActivo = False
        End If

        ' The active flag is sent only on update; an insert never sends one.
        rsResultado = mdlDefinicionesGlobales.oMantAnaqueles.RegrabarDatosZona(pBaseDeDatos, pServidor, iAlmacen, iNave, iIdZona, sZona, bActivo)
        If rsResultado.HasRows Then
            rsResultado.Read()

            If rsResultado("Resultado") = "OK" Then
                MsgBox("El registro [" & iIdZona & "] se actualizo correctamente.", MsgBoxStyle.Information, "REGISTRO GRABADO")
            Else
                MsgBox("Ha ocurrido un error al actualizar la base de datos. Notifique a su administrador del sistema.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR ZONA")
                iIdZona = 0
            End If
        Else
            MsgBox("Ha ocurrido un error al actualizar la base de datos. Notifique a su administrador del sistema.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR ZONA")
            iIdZona = 0
        End If
        rsResultado.Close()

        ' Returns the key from the text box when Resultado is OK and 0 otherwise, so a failed
        ' update leaves the control open.
        Return iIdZona
    End Function

    ''' <summary>
    ''' Only the description is required: text of spaces only trims to length 0, shows the message
    ''' and returns False, which blocks both insert and update.
    ''' </summary>
    Private Function ValidarInformacionIntroducida() As Boolean
        Dim bBandera As Boolean = True

        If tbDescripcion.Text.Trim.Length = 0 Then
            MsgBox("Debe especificar la descripción de la zona", MsgBoxStyle.Exclamation, "ZONA")
            bBandera = False
        End If

        Return bBandera
    End Function
End Class
